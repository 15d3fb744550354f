' Stand-in for the Janus EditBox (Janus.Windows.GridEX.EditControls): a text box with a "..." button
' that raises ButtonClick; the inner text box's keys and text changes are raised by the EditBox itself.

Namespace Janus.Windows.GridEX.EditControls

    Public Class EditBox
        Inherits UserControl

        Public Event ButtonClick As EventHandler

        Private WithEvents m_TextBox As New System.Windows.Forms.TextBox
        Private WithEvents m_Button As New Button

        ' Looks only: kept. Both styles the program uses show the button.
        Public Property ButtonStyle As EditButtonStyle
        ''' <summary>
        ''' TextAlignment is stored but never given to the inner text box, so text stays
        ''' left-aligned here, unlike the Janus EditBox, which aligns its text by this setting.
        ''' </summary>
        Public Property TextAlignment As Global.Janus.Windows.GridEX.TextAlignment

        Public Sub New()
            m_TextBox.Dock = DockStyle.Fill
            m_Button.Dock = DockStyle.Right
            m_Button.Width = 22
            m_Button.TabStop = False
            Controls.Add(m_TextBox)
            Controls.Add(m_Button)
        End Sub

        Public ReadOnly Property TextBox As System.Windows.Forms.TextBox
            Get
                Return m_TextBox
            End Get
        End Property

        Public Overrides Property Text As String
            Get
                Return m_TextBox.Text
            End Get
            Set(ByVal value As String)
                m_TextBox.Text = value
            End Set
        End Property

        Public Property [ReadOnly] As Boolean
            Get
                Return m_TextBox.ReadOnly
            End Get
            Set(ByVal value As Boolean)
                m_TextBox.ReadOnly = value
            End Set
        End Property

        Public Property ButtonEnabled As Boolean
            Get
                Return m_Button.Enabled
            End Get
            Set(ByVal value As Boolean)
                m_Button.Enabled = value
            End Set
        End Property

        Public Overrides Property BackColor As Color
            Get
                Return MyBase.BackColor
            End Get
            Set(ByVal value As Color)
                MyBase.BackColor = value
                m_TextBox.BackColor = value
            End Set
        End Property

        Public Overloads Sub [Select](ByVal start As Integer, ByVal length As Integer)
            m_TextBox.Select(start, length)
        End Sub

        Public Sub SelectAll()
            m_TextBox.SelectAll()
        End Sub

        Public Shadows Function Focus() As Boolean
            Return m_TextBox.Focus()
        End Function

        Private Sub m_Button_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles m_Button.Paint
            TextRenderer.DrawText(e.Graphics, "...", m_Button.Font, m_Button.ClientRectangle, If(m_Button.Enabled, SystemColors.ControlText, SystemColors.GrayText), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub

        Private Sub m_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_Button.Click
            RaiseEvent ButtonClick(Me, EventArgs.Empty)
        End Sub

        Private Sub m_TextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_TextBox.TextChanged
            OnTextChanged(e)
        End Sub

        ' Enter reaches KeyDown; when no handler takes it, it presses the form's AcceptButton.
        Private Sub m_TextBox_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs) Handles m_TextBox.PreviewKeyDown
            If e.KeyCode = Keys.Enter Then e.IsInputKey = True
        End Sub

        Private Sub m_TextBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles m_TextBox.KeyDown
            OnKeyDown(e)
            If e.KeyCode = Keys.Enter AndAlso Not e.Handled Then
                Dim f As Form = FindForm()
                If f IsNot Nothing AndAlso f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick()
            End If
        End Sub

        Private Sub m_TextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles m_TextBox.KeyPress
            OnKeyPress(e)
        End Sub

    End Class

End Namespace
