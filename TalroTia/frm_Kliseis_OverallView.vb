Imports System.Windows.Forms
Imports System.Data.SqlClient

Public Class frm_Kliseis_OverallView
    Dim ds As New DataSet

    Private Sub frm_Kliseis_OverallView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Uses the "Kliseis" connection; the stored procedure is called with no parameters.
        Dim iConn As SqlConnection = DAL.Globals.GetNewConnection("Kliseis")
        Dim myCommand As New SqlCommand("usp_MIS_Kliseis_Synola", iConn)
        Try
            myCommand.CommandType = CommandType.StoredProcedure
            Dim myAdapt As New SqlDataAdapter(myCommand)
            ' Fill opens the connection and closes it again on its own, so the later Close in
            ' Finally finds it already closed and does nothing.
            myAdapt.Fill(ds)
            GridEX1.DataSource = ds.Tables(0)
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & Chr(13) & Chr(10) & "[" & ex.Message & "]")
            ' BeginInvoke defers Close until the Load handler has finished, so the form never
            ' closes from inside its own Load.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        Finally
            myCommand.Dispose()
            iConn.Close()
            iConn.Dispose()
        End Try
    End Sub

    Private Sub frm_Kliseis_OverallView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        ' The grid needs its own Escape handler because keys go to the focused grid rather than
        ' the form.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub
End Class
