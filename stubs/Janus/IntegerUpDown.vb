' Stand-in for the Janus IntegerUpDown (Janus.Windows.GridEX.EditControls): a whole-number box with up
' and down buttons whose Text may also be empty.

Namespace Janus.Windows.GridEX.EditControls

    Public Class IntegerUpDown
        Inherits UserControl

        Private WithEvents m_TextBox As New System.Windows.Forms.TextBox
        Private WithEvents m_Up As New Button
        Private WithEvents m_Down As New Button
        Private m_Value As Integer
        Private m_Minimum As Integer = 0
        Private m_Maximum As Integer = 100

        ' Looks only: kept.
        Public Property NullBehavior As NumericEditNullBehavior
        Public Property TextAlignment As Global.Janus.Windows.GridEX.TextAlignment

        Public Sub New()
            Dim buttons As New Panel
            buttons.Dock = DockStyle.Right
            buttons.Width = 16
            For Each b As Button In New Button() {m_Up, m_Down}
                b.TabStop = False
                b.Height = 10
                AddHandler b.Paint, AddressOf PaintArrow
            Next
            m_Up.Dock = DockStyle.Top
            m_Down.Dock = DockStyle.Fill
            buttons.Controls.Add(m_Down)
            buttons.Controls.Add(m_Up)
            m_TextBox.Dock = DockStyle.Fill
            Controls.Add(m_TextBox)
            Controls.Add(buttons)
        End Sub

        ''' <summary>The typed number, or "" for no number.</summary>
        Public Overrides Property Text As String
            Get
                Return m_TextBox.Text
            End Get
            Set(ByVal value As String)
                m_TextBox.Text = value
            End Set
        End Property

        Public Property Value As Integer
            Get
                Dim typed As Integer
                If Integer.TryParse(m_TextBox.Text, typed) Then Return Math.Min(Math.Max(typed, m_Minimum), m_Maximum)
                Return m_Value
            End Get
            Set(ByVal value As Integer)
                m_Value = Math.Min(Math.Max(value, m_Minimum), m_Maximum)
                m_TextBox.Text = CStr(m_Value)
            End Set
        End Property

        Public Property Minimum As Integer
            Get
                Return m_Minimum
            End Get
            Set(ByVal value As Integer)
                m_Minimum = value
            End Set
        End Property

        Public Property Maximum As Integer
            Get
                Return m_Maximum
            End Get
            Set(ByVal value As Integer)
                m_Maximum = value
            End Set
        End Property

        Private Sub PaintArrow(ByVal sender As Object, ByVal e As PaintEventArgs)
            Dim b As Button = DirectCast(sender, Button)
            ControlPaint.DrawScrollButton(e.Graphics, b.ClientRectangle, If(b Is m_Up, ScrollButton.Up, ScrollButton.Down), ButtonState.Normal)
        End Sub

        Private Sub m_Up_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_Up.Click
            Value = Value + 1
        End Sub

        Private Sub m_Down_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_Down.Click
            Value = Value - 1
        End Sub

        Private Sub m_TextBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles m_TextBox.KeyDown
            If e.KeyCode = Keys.Up Then Value = Value + 1
            If e.KeyCode = Keys.Down Then Value = Value - 1
        End Sub

        ' Only digits can be typed.
        Private Sub m_TextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles m_TextBox.KeyPress
            If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
        End Sub

        ' A number out of range becomes the nearest limit when the box is left; "" stays.
        Private Sub m_TextBox_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles m_TextBox.Leave
            If m_TextBox.Text <> "" Then Value = Value
        End Sub

    End Class

End Namespace
