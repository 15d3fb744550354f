' Stand-in for the Janus UIComboBox: a Windows Forms ComboBox, bound (DataSource/DisplayMember/ValueMember)
' or holding UIComboBoxItem items, whose SelectedItem always has a Text and whose Text selects the
' matching item.

Namespace Janus.Windows.EditControls

    ''' <summary>An unbound item: Text is shown, Value is the SelectedValue.</summary>
    Public Class UIComboBoxItem
        Public Property Text As String = ""
        Public Property Value As Object
        Public ReadOnly Property FormatStyle As New UIFormatStyle

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Public Class UIComboBox
        Inherits ComboBox

        Private m_DisplayMember As String = ""

        ' Looks only: kept.
        Public Property VisualStyle As Global.Janus.Windows.UI.VisualStyle
        Public Property StringFormat As StringFormat

        Public Shadows Property DataSource As Object
            Get
                Return MyBase.DataSource
            End Get
            Set(ByVal value As Object)
                If value IsNot Nothing Then MyBase.DisplayMember = m_DisplayMember
                MyBase.DataSource = value
            End Set
        End Property

        ''' <summary>Applies to bound items only; UIComboBoxItem items always show their Text.</summary>
        Public Shadows Property DisplayMember As String
            Get
                Return m_DisplayMember
            End Get
            Set(ByVal value As String)
                m_DisplayMember = value
                If MyBase.DataSource IsNot Nothing Then MyBase.DisplayMember = value
            End Set
        End Property

        ''' <summary>The selected item as a UIComboBoxItem (made from a bound item when bound), or Nothing.</summary>
        Public Shadows ReadOnly Property SelectedItem As UIComboBoxItem
            Get
                Dim item As Object = MyBase.SelectedItem
                If item Is Nothing Then Return Nothing
                If TypeOf item Is UIComboBoxItem Then Return DirectCast(item, UIComboBoxItem)
                Dim result As New UIComboBoxItem
                result.Text = GetItemText(item)
                result.Value = If(ValueMember <> "", FilterItemOnProperty(item, ValueMember), item)
                Return result
            End Get
        End Property

        ''' <summary>Bound: the ValueMember of the selected item. Unbound: the item's Value. Nothing clears.</summary>
        Public Shadows Property SelectedValue As Object
            Get
                If MyBase.DataSource IsNot Nothing Then Return MyBase.SelectedValue
                Dim item As UIComboBoxItem = SelectedItem
                If item Is Nothing Then Return Nothing
                Return item.Value
            End Get
            Set(ByVal value As Object)
                If value Is Nothing OrElse value Is DBNull.Value Then
                    SelectedIndex = -1
                ElseIf MyBase.DataSource IsNot Nothing Then
                    MyBase.SelectedValue = value
                Else
                    For i As Integer = 0 To Items.Count - 1
                        Dim v As Object = Items(i)
                        If TypeOf v Is UIComboBoxItem Then v = DirectCast(v, UIComboBoxItem).Value
                        If v IsNot Nothing AndAlso v.ToString = value.ToString Then
                            SelectedIndex = i
                            Return
                        End If
                    Next
                    SelectedIndex = -1
                End If
            End Set
        End Property

        ''' <summary>-1 clears the selection, also when bound (the list may otherwise select again).</summary>
        Public Overrides Property SelectedIndex As Integer
            Get
                Return MyBase.SelectedIndex
            End Get
            Set(ByVal value As Integer)
                MyBase.SelectedIndex = value
                If value = -1 AndAlso MyBase.SelectedIndex <> -1 Then MyBase.SelectedIndex = -1
            End Set
        End Property

        ''' <summary>Setting Text selects the item showing that text; other text leaves no item selected.</summary>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                Dim i As Integer = -1
                If Not String.IsNullOrEmpty(value) Then i = FindStringExact(value)
                If i >= 0 Then
                    SelectedIndex = i
                Else
                    SelectedIndex = -1
                    MyBase.Text = value
                End If
            End Set
        End Property

    End Class

End Namespace
