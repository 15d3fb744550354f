''' <summary>
''' The chosen fiscal year's amounts per month, as the procedure in Procedure returns them. The years list is newest
''' first, so the window opens on the latest year.
''' </summary>
Public Class frm_TorlafenOik_Plirotheda

    Private ds As New DataSet
    Protected Procedure As String = "usp_MIS_Plirotheda_PerMonth"

    Private Sub frm_TorlafenOik_Plirotheda_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim ds_Xrisis As DataSet = DAL.Globals.GetDataSet("select * from MIS_Xriseis order by Xrisi desc", "TorlafenOik")
            If ds_Xrisis.Tables(0).Rows.Count > 0 Then
                cmb_Xrisis.DisplayMember = "Xrisi"
                cmb_Xrisis.DataSource = ds_Xrisis.Tables(0)
                Populate_Data()
                AddHandler cmb_Xrisis.SelectedIndexChanged, AddressOf cmb_Xrisis_SelectedIndexChanged
            Else
                MessageBox.Show("Αδύνατη ανάκτηση δεδομένων. Δεν υπάρχει Χρήση.")
            End If
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & vbCrLf & "[" & ex.Message & "]")
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End Try
    End Sub

    Private Sub Populate_Data()
        Dim conn As SqlClient.SqlConnection = DAL.Globals.GetNewConnection("TorlafenOik")
        Dim cmd As New SqlClient.SqlCommand(Procedure, conn)
        Try
            Me.Cursor = Cursors.WaitCursor
            cmd.CommandType = CommandType.StoredProcedure
            Dim p As New SqlClient.SqlParameter("@Xrisi", SqlDbType.Int) : p.Value = cmb_Xrisis.SelectedItem.Text : cmd.Parameters.Add(p)
            ds = New DataSet
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(ds)
            GridEX1.DataSource = ds.Tables(0)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & vbCrLf & "[" & ex.Message & "]")
        Finally
            cmd.Dispose()
            conn.Close()
            conn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Joined in Load once the list is bound, so binding does not load a year twice.
    ''' </summary>
    Private Sub cmb_Xrisis_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Populate_Data()
    End Sub

    Private Sub cmb_Xrisis_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_Xrisis.KeyPress
        ' A year can only come from the list.
        e.Handled = True
    End Sub

    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub

    Private Sub frm_TorlafenOik_Plirotheda_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

End Class
