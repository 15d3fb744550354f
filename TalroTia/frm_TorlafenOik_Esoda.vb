''' <summary>
''' One row per fiscal year, newest first, as usp_MIS_Esoda returns them.
''' </summary>
Public Class frm_TorlafenOik_Esoda

    ''' <summary>
    ''' Load fills this once, and the graph form receives the whole set.
    ''' </summary>
    Private ds As New DataSet

    Private Sub frm_TorlafenOik_Esoda_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Cursor = Cursors.WaitCursor
            Populate_Data()
            ' Tables(0) is the first result set of usp_MIS_Esoda. If there is none, this throws
            ' and the form closes.
            GridEX1.DataSource = ds.Tables(0)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & vbCrLf & "[" & ex.Message & "]")
            ' Closing is delayed until Load returns.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End Try
    End Sub

    ''' <summary>
    ''' There is no Catch here, so errors reach Load's handler after Finally has closed the
    ''' connection.
    ''' </summary>
    Private Sub Populate_Data()
        Dim conn As SqlClient.SqlConnection = DAL.Globals.GetNewConnection("TorlafenOik")
        Dim cmd As New SqlClient.SqlCommand("usp_MIS_Esoda", conn)
        Try
            cmd.CommandType = CommandType.StoredProcedure
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            ' Fill adds to the existing set. Load calls this only once, so the rows appear once.
            da.Fill(ds)
        Finally
            cmd.Dispose()
            conn.Close()
            conn.Dispose()
        End Try
    End Sub

    Private Sub bt_Graph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Graph.Click
        ' The graph is skipped when the grid is empty.
        If GridEX1.RowCount < 1 Then Exit Sub
        Dim f As New frm_TorlafenOik_Graphs_Esoda
        f.Init_Data(ds)
        f.StartPosition = FormStartPosition.CenterParent
        f.ShowDialog(Me)
        ' The modal form is disposed once ShowDialog returns.
        f.Dispose()
    End Sub

    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub

    Private Sub frm_TorlafenOik_Esoda_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

End Class
