' Shows one year's protocol totals per month in a grid, along with a year total supplied by the
' caller. Init_Data must run before the form loads, because Load passes the stored year to
' Populate_Data. Populate_Data reads rows from a stored procedure and merges them into one row per
' month in table_main. It then points ds at that merged set, which both the grid and the graph
' button use.
Imports System.Data
Imports System.Data.SqlClient
Imports TalroTia.DAL.Globals

Public Class frm_Protocol_Prot_Main_PerMonth

    Private Etos As String = ""
    ''' <summary>
    ''' Holds the raw stored-procedure result until Populate_Data replaces it with ds_Main, the
    ''' merged per-month set.
    ''' </summary>
    Private ds As New DataSet()

    ''' <summary>
    ''' Total for the year as passed in by the caller; it is only displayed in Label1, never
    ''' computed here.
    ''' </summary>
    Private Synolo_Etous As String = ""

    Private ds_Main As DataSet
    Private table_main As New DataTable("Main")

    ''' <summary>
    ''' Columns g1 to g6 define table_main, and Populate_Data adds them in this order.
    ''' </summary>
    Private g1 As New DataColumn("etos", Type.GetType("System.Int32"), "")
    Private g2 As New DataColumn("M_Short_Name", Type.GetType("System.String"), "")
    Private g3 As New DataColumn("eiserx", Type.GetType("System.Int32"), "")
    Private g4 As New DataColumn("ekserx", Type.GetType("System.Int32"), "")
    Private g5 As New DataColumn("oikoth", Type.GetType("System.Int32"), "")
    Private g6 As New DataColumn("synolo", Type.GetType("System.Int32"), "")

    Sub Init_Data(ByVal pEtos As String, ByVal pSyn As String)
        Me.Etos = pEtos
        Synolo_Etous = pSyn
    End Sub
    Private Sub frm_Protocol_Prot_Main_PerMonth_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frm_Protocol_Prot_Main_PerMonth_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.Cursor = Cursors.WaitCursor
            Populate_Data(Me.Etos)
            ' Populate_Data has already swapped ds for ds_Main, so the grid binds to the merged
            ' table_main and not to the raw rows.
            Me.GridEX1.DataSource = Me.ds.Tables(0)
            Me.Text = "Πρωτόκολλο - Έτος " & Me.Etos & Me.Text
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
        Dim conn As SqlConnection = GetNewConnection("Protocol")
        Dim cmd As SqlCommand = New SqlCommand()
        Dim p As SqlParameter
        Dim i As Integer


        Dim x As Int32
        Dim row As DataRow = Nothing

        Try

            cmd = New SqlCommand("usp_MIS_Prot_Main_PerMonth", conn)
            cmd.CommandType = CommandType.StoredProcedure

            ' The year string is sent as an Int parameter, so a non-numeric value makes Fill
            ' throw.
            p = New SqlParameter("@Etos", SqlDbType.Int) : p.Value = pEtos : cmd.Parameters.Add(p)

            Dim da As New SqlDataAdapter(cmd)
            da.Fill(Me.ds)

            ds_Main = New DataSet()

            Me.ds_Main.Tables.Add(Me.table_main)

            table_main.Columns.Add(g1)
            table_main.Columns.Add(g2)
            table_main.Columns.Add(g3)
            table_main.Columns.Add(g4)
            table_main.Columns.Add(g5)
            table_main.Columns.Add(g6)

            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    ' Only consecutive rows with the same M_Short_Name are merged, so a month name
                    ' that appears again later starts a new output row.
                    For i = 0 To ds.Tables(0).Rows.Count - 1
                        ' The first source row always opens the first output row and starts the
                        ' running total x.
                        If i = 0 Then
                            row = table_main.NewRow()
                            row("M_Short_Name") = ds.Tables(0).Rows(i)("M_Short_Name")
                            row("etos") = ds.Tables(0).Rows(i)("Etos")
                            row("eiserx") = ds.Tables(0).Rows(i)("Eiserx")
                            row("ekserx") = ds.Tables(0).Rows(i)("Ekserx")
                            row("oikoth") = ds.Tables(0).Rows(i)("Oikoth")
                            x = CInt(ds.Tables(0).Rows(i)("Synolo"))
                        Else
                            ' On a change of month, the pending row gets its summed total and is
                            ' stored before a new row starts.
                            If ds.Tables(0).Rows(i)("M_Short_Name") <> ds.Tables(0).Rows(i - 1)("M_Short_Name") Then
                                row("synolo") = x
                                Me.ds_Main.Tables(0).Rows.Add(row)
                                row = table_main.NewRow()
                                row("M_Short_Name") = ds.Tables(0).Rows(i)("M_Short_Name")
                                row("etos") = ds.Tables(0).Rows(i)("Etos")
                                row("eiserx") = ds.Tables(0).Rows(i)("Eiserx")
                                row("ekserx") = ds.Tables(0).Rows(i)("Ekserx")
                                row("oikoth") = ds.Tables(0).Rows(i)("Oikoth")
                                x = CInt(ds.Tables(0).Rows(i)("Synolo"))
                            Else
                                row("etos") = ds.Tables(0).Rows(i)("Etos")
                                ' Later rows for the same month overwrite a count only when it is
                                ' above zero. For example, Jan(5,0,0,Synolo 5) followed by
                                ' Jan(0,3,0,Synolo 3) gives eiserx 5, ekserx 3, oikoth 0, synolo
                                ' 8.
                                If ds.Tables(0).Rows(i)("Eiserx") > 0 Then row("eiserx") = ds.Tables(0).Rows(i)("Eiserx")
                                If ds.Tables(0).Rows(i)("Ekserx") > 0 Then row("ekserx") = ds.Tables(0).Rows(i)("Ekserx")
                                If ds.Tables(0).Rows(i)("Oikoth") > 0 Then row("oikoth") = ds.Tables(0).Rows(i)("Oikoth")
                                x = x + ds.Tables(0).Rows(i)("Synolo")
                            End If
                        End If
                    Next
                    ' Stores the last open row, which the loop never reaches on a month change.
                    ' This step is skipped when no rows came back, leaving table_main empty.
                    row("synolo") = x
                    Me.ds_Main.Tables(0).Rows.Add(row)
                End If
            End If

            ' From here on, ds refers to the merged data that the graph form receives.
            ds = ds_Main

        Finally
            ' Runs on both success and failure, so the connection is closed even when Fill throws.
            cmd.Dispose()
            conn.Close()
            conn.Dispose()
        End Try
    End Sub

    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub

    Private Sub GridEX1_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GridEX1.FormattingRow
        ' "#,#0" shows whole numbers with thousands separators and displays zero as 0.
        e.Row.Cells("eiserx").Column.FormatString = "#,#0"
        e.Row.Cells("ekserx").Column.FormatString = "#,#0"
        e.Row.Cells("oikoth").Column.FormatString = "#,#0"
        e.Row.Cells("Synolo").Column.FormatString = "#,#0"
    End Sub

    Private Sub bt_Graph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Graph.Click

        Dim f As New frm_Protocol_Graphs_Prot_Main_PerMonth()
        ' With an empty grid there is no current row to read the year from, so the graph form is
        ' disposed unused.
        If GridEX1.RowCount < 1 Then
            f.Dispose()
            Exit Sub
        End If
        Try
            Me.Cursor = Cursors.WaitCursor

            ' The year is taken from the grid's current row, and the merged DataSet is passed
            ' along with it.
            f.Init_Data(Me.ds, Me.GridEX1.GetRow().Cells("Etos").Text)

            f.StartPosition = FormStartPosition.CenterParent
            f.ShowDialog(Me)

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & vbCrLf & "[" & ex.Message & "]")
        Finally
            ' Disposes the dialog on both the normal path and the error path.
            f.Dispose()
        End Try
    End Sub

End Class
