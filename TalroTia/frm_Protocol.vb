' Works as a small launcher: each button creates a new window, attaches it to the MDI container
' two parent levels up, and shows it with a wait cursor during the call. Failures appear in an
' error box.
Imports System.Windows.Forms

Public Class frm_Protocol

    Private Sub bt_Prot_Main_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Prot_Main.Click
        ' A fresh instance is created on every click, so repeated clicks open separate windows.
        Dim FrmProtocol_Main As New frm_Protocol_Prot_Main

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Me.Parent.Parent must be an MDI container form. If it isn't, or Parent is Nothing,
            ' the error is shown and the window never opens.
            FrmProtocol_Main.MdiParent = Me.Parent.Parent
            FrmProtocol_Main.Show()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            ' The cursor is reset on the failure path too, so the wait cursor never sticks after
            ' an error.
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub frm_Protocol_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frm_Protocol_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Pins the form one pixel from its container's top-left corner on every load.
        Me.Location = New Point(1, 1)
    End Sub

    Private Sub bt_Frequently_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Frequently.Click
        Dim Frm_ApostApod As New frm_Protocol_Frequently_ApostApod

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Follows the same two-level MDI parent rule as the other button.
            Frm_ApostApod.MdiParent = Me.Parent.Parent
            Frm_ApostApod.Show()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
End Class
