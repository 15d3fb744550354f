''' <summary>
''' Shows one year's per-month death counts in a Janus GridEX grid, with a total label and a button
''' that opens a chart form. Callers must call Init_Data before the form loads, because Load passes
''' Etos to Populate_Data, which runs usp_MIS_Death_PerMonth and fills ds_Main. The grid binds to
''' ds_Main, and bt_Graph_Click later passes it to the chart form.
''' </summary>
Public Class frm_Torlafen_Gardetro_Death_PerMonth
    Dim Etos As String = ""
    Dim Synolo_Etous As String = ""

    Dim ds_Main As DataSet

    Dim table_main As DataTable = New DataTable("Main")


    Private g1 As DataColumn = New DataColumn("etos", Type.GetType("System.Int32"), "")
    Private g2 As DataColumn = New DataColumn("male", Type.GetType("System.Int32"), "")
    Private g3 As DataColumn = New DataColumn("female", Type.GetType("System.Int32"), "")
    Private g4 As DataColumn = New DataColumn("Synolo", Type.GetType("System.Int32"), "")
    Private g5 As DataColumn = New DataColumn("M_Short_Name", Type.GetType("System.String"), "")

    ''' <summary>
    ''' Stores the year and the total as given. Synolo_Etous appears in Label1 as plain text and is
    ''' not compared with the grid's sums.
    ''' </summary>
    Public Sub Init_Data(ByVal pEtos As String, ByVal pSyn As String)
        Etos = pEtos
        Synolo_Etous = pSyn
    End Sub

    Private Sub frm_Torlafen_Gardetro_Death_PerMonth_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then Me.Close()

    End Sub

    Private Sub frm_Torlafen_Gardetro_Death_PerMonth_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Cursor = Cursors.WaitCursor

            Populate_Data(Etos)

            GridEX1.DataSource = ds_Main.Tables(0)

            Me.Text = "Θάνατοι - Έτος " & Etos & Me.Text

            Me.Label1.Text = "Σύνολο :      " & Synolo_Etous
            
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & vbCrLf & "[" & ex.Message & "]")
            Me.Close()
        End Try

    End Sub

    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown

        If e.KeyCode = Keys.Escape Then Me.Close()

    End Sub

    Private Sub Populate_Data(ByVal pEtos As String)
        Dim connGardetroRep As SqlClient.SqlConnection
        Dim cmdMain As SqlClient.SqlCommand
        Dim Atot As Integer

        connGardetroRep = DAL.Globals.GetNewConnection("Torlafen_Gardetro")
        cmdMain = New SqlClient.SqlCommand
        Dim ds As New DataSet
        Dim parEtos As SqlClient.SqlParameter
        Dim r As DataRow = Nothing

        Try

            cmdMain = New SqlClient.SqlCommand("usp_MIS_Death_PerMonth", connGardetroRep)
            cmdMain.CommandType = CommandType.StoredProcedure
            ' pEtos is a string bound to an Int parameter, so a non-numeric year fails when the
            ' command runs and reaches Load's Catch.
            parEtos = New SqlClient.SqlParameter("@Etos", SqlDbType.Int) : parEtos.Value = pEtos : cmdMain.Parameters.Add(parEtos)

            Dim adpMain As New SqlClient.SqlDataAdapter(cmdMain)
            adpMain.Fill(ds)

            ds_Main = New DataSet
            ' The column objects are attached here, so table_main gets its schema only when this
            ' method runs.
            ds_Main.Tables.Add(table_main)

            table_main.Columns.Add(g1)
            table_main.Columns.Add(g2)
            table_main.Columns.Add(g3)
            table_main.Columns.Add(g4)
            table_main.Columns.Add(g5)

            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then

                    ' Consecutive source rows with the same M_Short_Name merge into one output
                    ' row, so the procedure must return rows grouped by that name. A name that
                    ' reappears later starts a separate row. Example: ('Jan', male 3, female 0,
                    ' Synolo 3) followed by ('Jan', male 0, female 2, Synolo 2) gives one 'Jan'
                    ' row with male 3, female 2 and Synolo 5.
                    For i As Integer = 0 To ds.Tables(0).Rows.Count - 1 Step 1

                        If i = 0 Then
                            r = table_main.NewRow
                            r("M_Short_Name") = ds.Tables(0).Rows(i)("M_Short_Name")
                            r("etos") = ds.Tables(0).Rows(i)("Etos")
                            r("male") = ds.Tables(0).Rows(i)("male")
                            r("female") = ds.Tables(0).Rows(i)("female")
                            Atot = ds.Tables(0).Rows(i)("Synolo")
                        Else
                            ' A new name completes the pending row: its running total is written
                            ' and the row is added, then the next row starts from the current
                            ' source row.
                            If ds.Tables(0).Rows(i)("M_Short_Name") <> ds.Tables(0).Rows(i - 1)("M_Short_Name") Then
                                r("Synolo") = Atot
                                ds_Main.Tables(0).Rows.Add(r)

                                r = table_main.NewRow
                                r("M_Short_Name") = ds.Tables(0).Rows(i)("M_Short_Name")
                                r("etos") = ds.Tables(0).Rows(i)("Etos")
                                r("male") = ds.Tables(0).Rows(i)("male")
                                r("female") = ds.Tables(0).Rows(i)("female")
                                Atot = ds.Tables(0).Rows(i)("Synolo")

                            Else
                                ' Within a group, male and female are replaced only by positive
                                ' values, so a later zero keeps an earlier count. Synolo is summed
                                ' across the group.
                                If ds.Tables(0).Rows(i)("male") > 0 Then
                                    r("male") = ds.Tables(0).Rows(i)("male")
                                End If
                                If ds.Tables(0).Rows(i)("female") > 0 Then
                                    r("female") = ds.Tables(0).Rows(i)("female")
                                End If
                                r("etos") = ds.Tables(0).Rows(i)("Etos")
                                Atot += ds.Tables(0).Rows(i)("Synolo")
                            End If
                        End If
                    Next
                    ' The last group is still pending after the loop and is added here. With no
                    ' source rows, the table stays empty.
                    r("Synolo") = Atot
                    ds_Main.Tables(0).Rows.Add(r)
                End If
            End If

        Finally
            ' Cleanup runs even when the query or the merge throws, and the exception still
            ' reaches Load.
            cmdMain.Dispose()
            connGardetroRep.Close()
            connGardetroRep.Dispose()
        End Try
    End Sub

    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub

    Private Sub GridEX1_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GridEX1.FormattingRow

        ' '#,#0' adds thousands separators and shows zero as 0, so 1234 displays as 1,234.
        e.Row.Cells("male").Column.FormatString = "#,#0"
        e.Row.Cells("female").Column.FormatString = "#,#0"
        e.Row.Cells("Synolo").Column.FormatString = "#,#0"

    End Sub

    Private Sub bt_Graph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Graph.Click
        Dim f As New frm_Torlafen_Gardetro_Graphs_Death_PerMonth

        ' An empty grid has no current row to read the year from, so the chart form is disposed
        ' without being shown.
        If Me.GridEX1.RowCount < 1 Then
            f.Dispose()
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            ' The chart form receives all of ds_Main plus the Etos text from the current grid row.
            ' It is shown modally and disposed in Finally.
            f.Init_Data(ds_Main, Me.GridEX1.GetRow.Cells("Etos").Text)
            f.StartPosition = FormStartPosition.CenterParent
            f.ShowDialog(Me)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα." & vbCrLf & "[" & ex.Message & "]")
        Finally
            f.Dispose()
        End Try

    End Sub

End Class
