''' <summary>
''' A Windows Forms window that runs the stored procedure usp_MIS_Wed_PerMonth for one year and
''' collapses each run of consecutive rows with the same M_Short_Name into one row. It shows the
''' result in GridEX1. Init_Data must be called before the form loads, because Load reads Etos and
''' Synolo_Etous. Load calls Populate_Data to build ds_Main, binds the grid to its first table, and
''' bt_Graph hands that same DataSet to a graph form. Escape in the form or the grid, or bt_Close,
''' closes the window.
''' </summary>
Public Class frm_Torlafen_Gardetro_Wed_PerMonth

    Private Etos As String = ""
    Private Synolo_Etous As String = ""

#Region "   Data"

    Private ds_Main As DataSet
    ''' <summary>
    ''' table_main and columns g1 to g5 are created once per form instance. Populate_Data attaches
    ''' them to a new ds_Main, so it relies on running only once for each instance.
    ''' </summary>
    Private table_main As New DataTable("Main")
    Private g1 As New DataColumn("etos", System.Type.GetType("System.Int32"), "")
    Private g2 As New DataColumn("Thr", System.Type.GetType("System.Int32"), "")
    Private g3 As New DataColumn("Others", System.Type.GetType("System.Int32"), "")
    Private g4 As New DataColumn("Synolo", System.Type.GetType("System.Int32"), "")
    Private g5 As New DataColumn("M_Short_Name", System.Type.GetType("System.String"), "")


#End Region


#Region " Public Sub "

    Public Sub Init_Data(ByVal pEtos As String, ByVal pSyn As String)
        Etos = pEtos
        Synolo_Etous = pSyn
    End Sub


#End Region


#Region " Form "

    Private Sub frm_Torlafen_Gardetro_Wed_PerMonth_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Any failure resets the cursor, shows the exception text in a message box and closes the
    ''' form. This includes a bad year or a query error.
    ''' </summary>
    Private Sub frm_Torlafen_Gardetro_Wed_PerMonth_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Me.Cursor = Cursors.WaitCursor

            Populate_Data(Etos)

            GridEX1.DataSource = ds_Main.Tables(0)

            ' Prefixes the caption set in the designer rather than replacing it.
            Me.Text = "Γάμοι - Έτος " & Etos & Me.Text
            Label1.Text = "Σύνολο :      " & Synolo_Etous

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & ChrW(13) & ChrW(10) & _
                            "[" & ex.Message & "]")
            Me.Close()
            Exit Sub
        End Try


    End Sub

    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
        End If
    End Sub

#End Region


    Private Sub Populate_Data(ByVal pEtos As String)


        Dim SqlConnection1 As System.Data.SqlClient.SqlConnection = DAL.Globals.GetNewConnection("Torlafen_Gardetro")

        Dim SqlSelectCommand1 As New SqlClient.SqlCommand
        Dim dataAdapter As SqlClient.SqlDataAdapter
        Dim dataset As DataSet = New DataSet()
        Dim dataRow As DataRow = Nothing

        Try

            SqlSelectCommand1 = New System.Data.SqlClient.SqlCommand
            SqlSelectCommand1 = New System.Data.SqlClient.SqlCommand("usp_MIS_Wed_PerMonth", SqlConnection1)
            SqlSelectCommand1.CommandType = System.Data.CommandType.StoredProcedure

            ' @Etos
            Dim param As New SqlClient.SqlParameter("@Etos", SqlDbType.Int)
            ' The string is converted to an integer when Fill executes the command. A non-numeric
            ' pEtos therefore surfaces as an exception caught by Load.
            param.Value = pEtos
            SqlSelectCommand1.Parameters.Add(param)

            dataAdapter = New SqlClient.SqlDataAdapter(SqlSelectCommand1)
            dataAdapter.Fill(dataset)


            ds_Main = New DataSet()
            ds_Main.Tables.Add(table_main)

            table_main.Columns.Add(g1)
            table_main.Columns.Add(g2)
            table_main.Columns.Add(g3)
            table_main.Columns.Add(g4)
            table_main.Columns.Add(g5)

            Dim synolo As Integer
            ' With no result table or no rows, table_main keeps its columns but stays empty.
            ' bt_Graph then exits early because RowCount is below 1.
            If dataset.Tables().Count > 0 Then
                If dataset.Tables(0).Rows.Count > 0 Then

                    Dim i As Integer
                    For i = 0 To dataset.Tables(0).Rows.Count - 1

                        If i = 0 Then
                            dataRow = table_main.NewRow
                            dataRow("M_Short_Name") = dataset.Tables(0).Rows(i)("M_Short_Name")
                            dataRow("etos") = dataset.Tables(0).Rows(i)("Etos")
                            dataRow("Thr") = dataset.Tables(0).Rows(i)("Thr")
                            dataRow("Others") = dataset.Tables(0).Rows(i)("Others")
                            synolo = dataset.Tables(0).Rows(i)("Synolo")

                        Else
                            ' Grouping assumes the procedure returns rows with equal M_Short_Name
                            ' values next to each other. A name change stores the accumulated
                            ' synolo in the pending row, adds that row, and opens a new one.
                            ' Example: (Jan, Thr 3, Others 0, Synolo 3), then (Jan, Thr 0, Others
                            ' 2, Synolo 2), then Feb gives a Jan row with Thr 3, Others 2 and
                            ' Synolo 5.
                            If dataset.Tables(0).Rows(i)("M_Short_Name") <> dataset.Tables(0).Rows(i - 1)("M_Short_Name") Then
                                dataRow("Synolo") = synolo
                                ds_Main.Tables(0).Rows.Add(dataRow)

                                dataRow = table_main.NewRow
                                dataRow("M_Short_Name") = dataset.Tables(0).Rows(i)("M_Short_Name")
                                dataRow("etos") = dataset.Tables(0).Rows(i)("Etos")
                                dataRow("Thr") = dataset.Tables(0).Rows(i)("Thr")
                                dataRow("Others") = dataset.Tables(0).Rows(i)("Others")
                                synolo = dataset.Tables(0).Rows(i)("Synolo")
                            Else
                                ' Inside a group, Thr and Others are replaced only by positive
                                ' values, so a later zero keeps an earlier count. Two positive
                                ' values keep the later one rather than their sum. Synolo, by
                                ' contrast, is added up, and etos takes the last row's value.
                                If dataset.Tables(0).Rows(i)("Thr") > 0 Then
                                    dataRow("Thr") = dataset.Tables(0).Rows(i)("Thr")
                                End If
                                If dataset.Tables(0).Rows(i)("Others") > 0 Then
                                    dataRow("Others") = dataset.Tables(0).Rows(i)("Others")
                                End If
                                dataRow("etos") = dataset.Tables(0).Rows(i)("Etos")
                                synolo = synolo + dataset.Tables(0).Rows(i)("Synolo")
                            End If
                        End If

                    Next
                    ' The final group is still pending when the loop ends, so it is closed and
                    ' added here.
                    dataRow("Synolo") = synolo
                    ds_Main.Tables(0).Rows.Add(dataRow)
                End If
            End If

        Finally
            ' Runs whether or not Fill succeeded, releasing the command and connection before any
            ' exception reaches Load.
            SqlSelectCommand1.Dispose()
            SqlConnection1.Close()
            SqlConnection1.Dispose()
        End Try

    End Sub

    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Close()
    End Sub

    Private Sub GridEX1_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GridEX1.FormattingRow
        Try
            ' "#,#0" shows whole numbers with group separators, so 12345 appears as 12,345 with
            ' the culture's separator. Failures such as a missing column are written to the
            ' console and otherwise ignored.
            e.Row.Cells("Thr").Column.FormatString = "#,#0"
            e.Row.Cells("Others").Column.FormatString = "#,#0"
            e.Row.Cells("Synolo").Column.FormatString = "#,#0"
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
    End Sub

    Private Sub bt_Graph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Graph.Click

        ' The graph form is created before the row check, so the early exit must dispose it.
        Dim frm As New frm_Torlafen_Gardetro_Graphs_Wed_PerMonth
        If GridEX1.RowCount < 1 Then
            frm.Dispose()
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor

            ' Passes the entire ds_Main plus the Etos cell text of the grid's current row.
            frm.Init_Data(ds_Main, GridEX1.GetRow.Cells("Etos").Text)
            frm.StartPosition = FormStartPosition.CenterParent
            frm.ShowDialog(Me)

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & vbCrLf & "[" & ex.Message & "]")
        Finally
            ' Disposes the graph form after its modal display ends or after an error.
            frm.Dispose()
        End Try
    End Sub
End Class
