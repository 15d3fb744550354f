''' <summary>
''' Menu form that opens report windows as MDI children of the form two levels up its parent chain,
''' namely Me.Parent.Parent. Each button builds a new report form, sets its MdiParent, and shows it
''' with a wait cursor. Failures are reported in a message box. The overall view opens in any mode,
''' while the other two reports are blocked when DAL.Globals.Mode_Demo is set.
''' </summary>
Public Class frm_TorlafenOTA

    Private Sub bt_Prot_Main_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Prot_Main.Click
        Dim FormOverallView As New TalroTia.frm_TorlafenOTA_OverallView

        Try
            Cursor = Cursors.WaitCursor
            ' Me.Parent.Parent must be the MDI main form. If it is missing or is not an MDI
            ' container, this line throws: the error is shown and the report is not.
            FormOverallView.MdiParent = Me.Parent.Parent
            FormOverallView.Show()
            Cursor = Cursors.Default
        Catch ex As Exception
            ' The reset in the Try is skipped when MdiParent or Show throws, so the cursor must
            ' also be restored here.
            Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frm_TorlafenOTA_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Only this menu form closes; the report forms it opened have another MdiParent and stay
        ' open.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frm_TorlafenOTA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Pins the form one pixel in from the top-left of its container's client area on every
        ' load.
        Me.Location = New Point(1, 1)
    End Sub

    Private Sub bt_Frequently_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Frequently.Click
        ' In demo mode no report form is created; only the notice is shown.
        If Not DAL.Globals.Mode_Demo Then
            Dim CountIthag As New TalroTia.frm_TorlafenOTA_Count_Ithag
            Try
                Cursor = Cursors.WaitCursor
                CountIthag.MdiParent = Me.Parent.Parent
                CountIthag.Show()
                Cursor = Cursors.Default
            Catch ex As Exception
                Cursor = Cursors.Default
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            MessageBox.Show("Demo Version", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub ubt_AgePerDecade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_AgePerDecade.Click
        If Not DAL.Globals.Mode_Demo Then
            Dim AgePerDecade As New TalroTia.frm_TorlafenOTA_AgePerDecade
            Try
                Cursor = Cursors.WaitCursor
                AgePerDecade.MdiParent = Me.Parent.Parent
                AgePerDecade.Show()
                Cursor = Cursors.Default
            Catch ex As Exception
                Cursor = Cursors.Default
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            MessageBox.Show("Demo Version", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
End Class
