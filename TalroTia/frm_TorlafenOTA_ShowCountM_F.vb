Imports System.Data.SqlClient

Public Class frm_TorlafenOTA_ShowCountM_F

    Private ds As New DataSet("TorlafenOTA_CountM_F")

    ''' <summary>
    ''' Any exception from Populate_Data ends up here: the message is shown first, then the form is
    ''' closed.
    ''' </summary>
    Private Sub frm_TorlafenOTA_ShowCountM_F_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Populate_Data()
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & ControlChars.NewLine & "[" & ex.Message & "]")
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' One row per age band, the same bands as frm_TorlafenOTA_AgePerDecade: unknown age (-1,-1),
    ''' 0 - 10, 11 - 20 … 71 - 80 and 81 - ... (81 to 200), with men, women and their total.
    ''' </summary>
    Private Sub Populate_Data()
        ' One connection serves all ten band queries. The Finally block closes it even when a
        ' query throws, and the exception then goes on to Load's handler.
        Dim cn As SqlConnection = TalroTia.DAL.Globals.GetNewConnection("TorlafenOTA")
        Dim table As New DataTable("TorlafenOTA_CountM_F")
        table.Columns.Add("Years", GetType(String))
        table.Columns.Add("Male", GetType(Integer))
        table.Columns.Add("Female", GetType(Integer))
        table.Columns.Add("Synolo", GetType(Integer))

        Try
            Me.Cursor = Cursors.WaitCursor
            Dim ix As Integer
            ' The loop runs ten times, with ix = -9, 1, 11 … 81. The default label is ix to ix +
            ' 9, so ix = 11 gives "11 - 20".
            For ix = -9 To 81 Step 10
                Dim ageFrom As Integer = ix
                Dim ageTo As Integer = ix + 9
                Dim name As String = CStr(ix) & " - " & CStr(ix + 9)
                ' The -9 pass does not stand for a real range. It is turned into -1..-1 for the
                ' unknown-age row.
                If ix = -9 Then
                    ageFrom = -1
                    ageTo = -1
                    name = "Άγνωστη Ηλικία"
                ElseIf ix = 1 Then
                    ageFrom = 0
                    name = "0 - 10"
                ElseIf ix = 81 Then
                    ageTo = 200
                    name = "81 - ..."
                End If

                ' Each band gets its own command on the shared connection, and the command is
                ' disposed after Fill.
                Dim cmd As New SqlCommand("usp_MIS_TorlafenOTA_CountM_F", cn)
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Add("@AgeFrom", SqlDbType.Int).Value = ageFrom
                cmd.Parameters.Add("@AgeTo", SqlDbType.Int).Value = ageTo
                Dim result As New DataTable
                Dim da As New SqlDataAdapter(cmd)
                da.Fill(result)
                cmd.Dispose()

                ' A band whose procedure returns no row is left out, so the grid can show fewer
                ' than ten rows.
                If result.Rows.Count > 0 Then
                    ' The total is added here, not by the procedure. For example, 12 men and 15
                    ' women give 27.
                    table.Rows.Add(name, result.Rows(0)("Male"), result.Rows(0)("Female"), result.Rows(0)("Male") + result.Rows(0)("Female"))
                End If
            Next

            ' Clearing first keeps the set at one table. Adding a second table with the same name
            ' would throw.
            ds.Tables.Clear()
            ds.Tables.Add(table)
            GridEX1.DataSource = ds.Tables(0)
        Finally
            Me.Cursor = Cursors.Default
            cn.Close()
            cn.Dispose()
        End Try
    End Sub

    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub

    Private Sub frm_TorlafenOTA_ShowCountM_F_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

End Class
