' Turns one edit box with a button into a lookup field. The button, or Enter in the box, opens a
' modal lookup form seeded with ObjectName and the current text, so Init should set ObjectName
' before the first lookup. An OK result copies back the chosen text and two result objects, then
' raises SelectionChanged. Every paint stretches the box to the control's width.
Option Strict Off
Option Explicit On 

Imports System.Windows.Forms

Public Class TorlafenParamTextBox
    Inherits System.Windows.Forms.UserControl

    Public ObjectName As String
    Public SecondaryInfo As Object
    Public ObjectInfo As Object
    Dim tp As New ToolTip

    Public Event SelectionChanged()


    Public Property BoundText() As String
        Get
            Return CType(Me.EditBox1.Text, String)
        End Get
        Set(ByVal Value As String)
            Dim p As Integer
            ' Rough count of characters that fit in the box: width / 8 + 6, converted to Integer.
            ' A 160-pixel box gives 26, so a 30-character value gets a tooltip and a 20-character
            ' one does not.
            p = Me.EditBox1.TextBox.Width / 8 + 6
            Me.EditBox1.Text = Value
            If Not Value Is Nothing Then
                If Value <> "" And p < Value.Length Then
                    tp.SetToolTip(Me.EditBox1.TextBox, Value)
                Else
                    tp.RemoveAll()
                End If
            Else
                tp.RemoveAll()
            End If
        End Set
    End Property

    Public Property [ReadOnly]() As Boolean
        Get
            Return EditBox1.ReadOnly
        End Get
        Set(ByVal Value As Boolean)
            EditBox1.ReadOnly = Value
            ' Read-only also disables the lookup button and greys the background, so neither
            ' typing nor lookup can change the value.
            EditBox1.ButtonEnabled = Not Value
            If Value Then
                EditBox1.BackColor = SystemColors.Control
            Else
                EditBox1.BackColor = SystemColors.Window
            End If
        End Set
    End Property

    Public Sub Init(ByVal sObjectName As String)
        ObjectName = sObjectName
    End Sub

    Private Sub EditBox1_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditBox1.ButtonClick

        ' Needed because the Enter handler calls this directly, bypassing the disabled button.
        If EditBox1.ReadOnly Then Exit Sub
        Dim frm As New frm_LookUp
        frm.Init(ObjectName, EditBox1.Text)
        frm.ShowDialog(Me.ParentForm)
        ' All properties are filled before the event, so SelectionChanged handlers read the new
        ' text and objects.
        If frm.DialogResult = DialogResult.OK Then
            Me.BoundText = frm.RetText
            Me.EditBox1.Select(0, 0)
            Me.ObjectInfo = frm.RetObject
            Me.SecondaryInfo = frm.RetSecondaryObject
            RaiseEvent SelectionChanged()
        End If
        frm.Dispose()
    End Sub


    Private Sub EditBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles EditBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            EditBox1_ButtonClick(Nothing, Nothing)
        End If

    End Sub

    Private Sub EditBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles EditBox1.KeyPress
        ' Swallows the carriage return that follows Enter, which KeyDown has already turned into a
        ' lookup.
        If e.KeyChar = vbCr Then
            e.Handled = True
        End If
    End Sub


    Public Sub ResizeControls()
        EditBox1.SetBounds(0, 0, Me.Width, EditBox1.Height)

    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        ResizeControls()
    End Sub

End Class
