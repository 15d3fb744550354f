' Displays, for one year, a per-month grid of male, female and total births read from the
' Torlafen_Gardetro database, and can open a chart of the same data. The caller must set the year
' and a precomputed grand total through Init_Data before the form loads. On load, Populate_Data
' runs the stored procedure usp_MIS_Gen_PerMonth and folds its rows into one row per month in
' ds_Main. The grid binds to that table, and the graph button passes the same DataSet to the chart
' form.
Imports System.Data.SqlClient
Imports TalroTia.DAL.Globals

Public Class frm_Torlafen_Gardetro_Gen_PerMonth

    Private Etos As String = ""
    Private ds_Main As DataSet

    ''' <summary>
    ''' Output table built by Populate_Data from the fields g1–g5, one row per month, and the grid's
    ''' data source.
    ''' </summary>
    Private table_main As New DataTable("Main")
    Private g1 As System.Data.DataColumn = New System.Data.DataColumn("etos", System.Type.GetType("System.Int32"), "")
    Private g2 As System.Data.DataColumn = New System.Data.DataColumn("male", System.Type.GetType("System.Int32"), "")
    Private g3 As System.Data.DataColumn = New System.Data.DataColumn("female", System.Type.GetType("System.Int32"), "")
    Private g4 As System.Data.DataColumn = New System.Data.DataColumn("Synolo", System.Type.GetType("System.Int32"), "")
    Private g5 As System.Data.DataColumn = New System.Data.DataColumn("M_Short_Name", System.Type.GetType("System.String"), "")

    ''' <summary>
    ''' Grand total supplied by the caller and shown in Label1 as given; nothing here computes or
    ''' checks it against the grid.
    ''' </summary>
    Private Synolo_Etous As String = ""

    ''' <summary>
    ''' Call before Show or ShowDialog, because the Load handler reads both values.
    ''' </summary>
    Public Sub Init_Data(ByVal pEtos As String, ByVal pSyn As String)
        Me.Etos = pEtos
        Me.Synolo_Etous = pSyn
    End Sub

    Private Sub frm_Torlafen_Gardetro_Gen_PerMonth_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frm_Torlafen_Gardetro_Gen_PerMonth_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Me.Cursor = Cursors.WaitCursor

            Me.Populate_Data(Etos)

            ' An error in Populate_Data reaches the Catch below, which shows it and closes the form.
            Me.GridEX1.DataSource = ds_Main.Tables(0)
            ' Places the year in front of the designer title instead of replacing it.
            Me.Text = "Γεννήσεις - Έτος " & Etos & Me.Text

            Me.Label1.Text = "Σύνολο :      " & Synolo_Etous

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & Chr(13) & Chr(10) & "[" & ex.Message & "]")
            Me.Close()
        End Try
    End Sub

    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub Populate_Data(ByVal pEtos As String)

        '*******************************************************
        '***  Object and variable initialization
        '*******************************************************
        Dim Synolo As Integer
        Dim myConnection As SqlConnection = GetNewConnection("Torlafen_Gardetro")
        Dim myCommand As New SqlCommand

        '------------------------------------------------------
        'Datatable
        Dim ds As New DataSet
        Dim i As Integer
        Dim dNewRow As DataRow = Nothing

        Try
            '*******************************************************
            '***  Call SP
            '*******************************************************
            myCommand = New SqlCommand("usp_MIS_Gen_PerMonth", myConnection)
            myCommand.CommandType = CommandType.StoredProcedure

            '*******************************************************
            '***  Define parameters' value
            '*******************************************************
            '*******************************************************
            '***  ΠΕΡΙΓΡΑΦΗ ΟΡΩΝ ΑΝΑΖΗΤΗΣΗΣ
            '*******************************************************
            '------------------------------------------------------
            'val_Etos
            Dim p1 As New SqlParameter("@Etos", SqlDbType.Int)
            ' The year stays a string here and is converted to the Int parameter when the command
            ' runs, so a non-numeric year fails at Fill and ends up in Load's Catch.
            p1.Value = pEtos
            myCommand.Parameters.Add(p1)

            '*******************************************************
            '***  ΕΚΤΕΛΕΣΗ SP
            '*******************************************************
            Dim dataAdapter As New SqlDataAdapter(myCommand)
            ' Fill opens the closed connection itself and closes it again afterwards.
            dataAdapter.Fill(ds)

            ds_Main = New DataSet
            ds_Main.Tables.Add(table_main)

            table_main.Columns.Add(g1)
            table_main.Columns.Add(g2)
            table_main.Columns.Add(g3)
            table_main.Columns.Add(g4)
            table_main.Columns.Add(g5)

            ' If the procedure returns nothing, table_main keeps its columns but has no rows, so
            ' the grid is empty and the graph button returns without opening the chart.
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    ' Groups consecutive source rows that share M_Short_Name into one output row.
                    ' For example, (Jan, male 10, female 0, Synolo 10), (Jan, male 0, female 8,
                    ' Synolo 8) and (Feb, male 5, female 0, Synolo 5) give Jan 10/8/18 and Feb
                    ' 5/0/5.
                    For i = 0 To ds.Tables(0).Rows.Count - 1

                        If i = 0 Then
                            dNewRow = table_main.NewRow()

                            dNewRow("M_Short_Name") = ds.Tables(0).Rows(i)("M_Short_Name")
                            dNewRow("etos") = ds.Tables(0).Rows(i)("Etos")
                            dNewRow("male") = ds.Tables(0).Rows(i)("male")
                            dNewRow("female") = ds.Tables(0).Rows(i)("female")
                            Synolo = CInt(ds.Tables(0).Rows(i)("Synolo"))
                        Else
                            ' Only adjacent rows are compared, so the procedure must return each
                            ' month's rows together, or a month appears more than once.
                            If ds.Tables(0).Rows(i)("M_Short_Name") <> ds.Tables(0).Rows(i - 1)("M_Short_Name") Then
                                dNewRow("Synolo") = Synolo
                                ds_Main.Tables(0).Rows.Add(dNewRow)

                                ' The first row of the new month seeds all fields and starts a
                                ' fresh running total.
                                dNewRow = table_main.NewRow()

                                dNewRow("M_Short_Name") = ds.Tables(0).Rows(i)("M_Short_Name")
                                dNewRow("etos") = ds.Tables(0).Rows(i)("Etos")
                                dNewRow("male") = ds.Tables(0).Rows(i)("male")
                                dNewRow("female") = ds.Tables(0).Rows(i)("female")
                                Synolo = CInt(ds.Tables(0).Rows(i)("Synolo"))
                            Else
                                ' A nonzero value replaces the held value rather than adding to
                                ' it, and a zero never wipes an earlier count. Synolo, by
                                ' contrast, is summed.
                                If ds.Tables(0).Rows(i)("male") > 0 Then
                                    dNewRow("male") = ds.Tables(0).Rows(i)("male")
                                End If
                                If ds.Tables(0).Rows(i)("female") > 0 Then
                                    dNewRow("female") = ds.Tables(0).Rows(i)("female")
                                End If
                                dNewRow("etos") = ds.Tables(0).Rows(i)("Etos")

                                Synolo = Synolo + ds.Tables(0).Rows(i)("Synolo")
                            End If
                        End If
                    Next
                    ' The loop only writes a month when the next month starts, so the last month
                    ' is finished and added here.
                    dNewRow("Synolo") = Synolo
                    ds_Main.Tables(0).Rows.Add(dNewRow)

                End If
            End If

        Finally
            ' Runs on success or failure, so the connection is released even when Fill throws.
            myCommand.Dispose()
            myConnection.Close()
            myConnection.Dispose()
        End Try

    End Sub

    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub

    Private Sub GridEX1_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GridEX1.FormattingRow
        ' Sets the format on the shared column each time a row is formatted. "#,#0" shows group
        ' separators and at least one digit, so 1234 appears as 1,234 with the current culture's
        ' separator.
        e.Row.Cells("male").Column.FormatString = "#,#0"
        e.Row.Cells("female").Column.FormatString = "#,#0"
        e.Row.Cells("Synolo").Column.FormatString = "#,#0"
    End Sub

    Private Sub bt_Graph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Graph.Click

        Dim fGraphs As New frm_Torlafen_Gardetro_Graphs_Gen_PerMonth

        ' With no rows there is no current row to read Etos from, so the unused chart form is
        ' disposed and the method returns.
        If Me.GridEX1.RowCount < 1 Then
            fGraphs.Dispose()
            Exit Sub
        End If

        Try

            Me.Cursor = Cursors.WaitCursor

            ' Passes the whole monthly table plus the year text of the currently selected grid
            ' row.
            fGraphs.Init_Data(ds_Main, Me.GridEX1.GetRow().Cells("Etos").Text)
            fGraphs.StartPosition = FormStartPosition.CenterParent
            fGraphs.ShowDialog(Me)

            Me.Cursor = Cursors.Default

        Catch exc As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & Chr(13) & Chr(10) & "[" & exc.Message & "]")
        Finally
            ' Disposes the modal chart form in both the success and the error path.
            fGraphs.Dispose()
        End Try

    End Sub
End Class
