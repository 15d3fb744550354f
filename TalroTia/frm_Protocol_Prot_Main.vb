' Shows yearly protocol totals in a Janus GridEX grid. Load restores a per-user saved grid layout,
' Populate_Data runs a stored procedure and folds its rows into one row per year, and
' Compute_Pososta adds a percentage column that compares each row's total with the next row's. The
' resulting table in the shared field ds is the grid's data source and is also handed to the graph
' form by bt_Stacked. Closing the form writes the layout back, or deletes it if the grid's columns
' no longer match those captured at load. Double-click and the detail button open a per-month view
' for the selected year.
Imports System.Windows.Forms
Imports TalroTia.DAL
Imports Janus.Windows.GridEX
Imports System.Data.SqlClient
Imports System.Management

Public Class frm_Protocol_Prot_Main
    ''' <summary>
    ''' Column that was under the mouse at the last MouseUp; Hide_Column hides this column.
    ''' </summary>
    Dim colDropDown As Janus.Windows.GridEX.GridEXColumn
    Dim OLD_No_GrideExColumns As Integer
    ''' <summary>
    ''' Column collection captured at load, before any layout file is applied; Save_Gridex_Layout
    ''' compares the grid's columns with it by count and DataMember to decide whether the saved
    ''' layout still fits.
    ''' </summary>
    Dim OLD_RootTable As Janus.Windows.GridEX.GridEXColumnCollection
    ''' <summary>
    ''' Holds the stored procedure's raw result until Populate_Data replaces it with ds_Main; after
    ''' that it is the yearly table that the grid and the graph form use.
    ''' </summary>
    Dim ds As New DataSet
    Dim ds_Main As DataSet
    Dim table_main As New DataTable("Main")
    ''' <summary>
    ''' g1 to g5 are form-level, so they can be added to table_main only once. A DataColumn that
    ''' already belongs to a table throws when it is added again, so Populate_Data can run only once
    ''' per form instance.
    ''' </summary>
    Dim g1 As DataColumn = New DataColumn("etos", Type.GetType("System.Int32"), "")
    Dim g2 As DataColumn = New DataColumn("eiserx", Type.GetType("System.Int32"), "")
    Dim g3 As DataColumn = New DataColumn("ekserx", Type.GetType("System.Int32"), "")
    Dim g4 As DataColumn = New DataColumn("oikoth", Type.GetType("System.Int32"), "")
    Dim g5 As DataColumn = New DataColumn("synolo", Type.GetType("System.Int32"), "")

    Private Sub frm_Protocol_Prot_Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ds_Temp As New DataSet
        Dim i As Integer
        ' ![ Read GridEX Layout ]!
        Try
            OLD_No_GrideExColumns = GridEX1.Tables(0).Columns.Count
            OLD_RootTable = GridEX1.RootTable.Columns
            ' Dir returns an empty string when the file is missing, so a user without a saved
            ' layout keeps the designer layout.
            If Not Dir(Application.StartupPath & "\1032\" & Globals.UserName & "_Protocol_Prot_Main.gxl") = "" Then
                Dim myStream As System.IO.Stream
                myStream = System.IO.File.OpenRead(Application.StartupPath & "\1032\" & Globals.UserName & "_Protocol_Prot_Main.gxl")
                Try
                    GridEX1.LoadLayoutFile(myStream)
                Finally
                    myStream.Close()
                End Try
                ' When the saved layout has the first column hidden yet still offered in the field
                ' chooser, every hidden column is also removed from the field chooser.
                If GridEX1.RootTable.Columns(0).Visible = False AndAlso GridEX1.RootTable.Columns(0).ShowInFieldChooser = True Then
                    For i = 0 To GridEX1.RootTable.Columns.Count - 1
                        If GridEX1.RootTable.Columns(i).Visible = False AndAlso GridEX1.RootTable.Columns(i).ShowInFieldChooser = True Then
                            GridEX1.RootTable.Columns(i).ShowInFieldChooser = False
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα ανάκτησης ρυθμίσεων Λίστας." & Chr(13) & Chr(10) & "[" & ex.Message & "]")
        End Try
        Try
            Populate_Data()
            ' The percentage column is added after Populate_Data because that method replaces ds
            ' with a new data set. It holds text such as "20%" rather than a number.
            Dim ColPososta As New DataColumn("Synolo_Pososta", Type.GetType("System.String"), "")
            ds.Tables(0).Columns.Add(ColPososta)
            ds = Compute_Pososta(ds)
            GridEX1.DataSource = ds.Tables(0)
        Catch Ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & Chr(13) & Chr(10) & "[" & Ex.Message & "]")
            ' The close is queued with BeginInvoke so that it runs after the Load handler has
            ' returned.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End Try
    End Sub
    ''' <summary>
    ''' Folds consecutive rows that share Etos into one row per year. The first row of a year sets
    ''' all counts. Later rows of the same year overwrite eiserx, ekserx or oikoth only with
    ''' positive values, while Synolo is summed across all of them. Example: (2020, 5, 0, 0, 5)
    ''' followed by (2020, 0, 7, 0, 7) gives eiserx 5, ekserx 7, oikoth 0, synolo 12. The rows of a
    ''' year must be adjacent in the procedure's output, otherwise that year appears more than once.
    ''' </summary>
    Private Sub Populate_Data()
        Dim iConn As SqlConnection
        Dim myCommand As New SqlCommand
        Dim myAdapt As SqlDataAdapter
        Dim i As Integer
        iConn = DAL.Globals.GetNewConnection("Protocol")
        Dim row As DataRow = Nothing
        Dim SynGenikoEtous As Integer
        Try
            myCommand = New SqlCommand("usp_MIS_Prot_Main_Synola", iConn)
            myCommand.CommandType = CommandType.StoredProcedure
            myAdapt = New SqlDataAdapter(myCommand)
            myAdapt.Fill(ds)

            ds_Main = New DataSet
            ds_Main.Tables.Add(table_main)
            table_main.Columns.Add(g1)
            table_main.Columns.Add(g2)
            table_main.Columns.Add(g3)
            table_main.Columns.Add(g4)
            table_main.Columns.Add(g5)
            '-------------------------------------------------------------------
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    For i = 0 To ds.Tables(0).Rows.Count - 1
                        If i = 0 Then
                            row = table_main.NewRow
                            row("etos") = ds.Tables(0).Rows(i).Item("Etos")
                            row("eiserx") = ds.Tables(0).Rows(i).Item("Eiserx")
                            row("ekserx") = ds.Tables(0).Rows(i).Item("Ekserx")
                            row("oikoth") = ds.Tables(0).Rows(i).Item("Oikoth")
                            SynGenikoEtous = ds.Tables(0).Rows(i).Item("Synolo")
                        Else
                            ' A change of year closes the row being built: it receives the
                            ' accumulated total and is added before a new row starts.
                            If ds.Tables(0).Rows(i).Item("Etos") <> ds.Tables(0).Rows(i - 1).Item("Etos") Then
                                row.Item("synolo") = SynGenikoEtous
                                ds_Main.Tables(0).Rows.Add(row)
                                row = table_main.NewRow
                                row("etos") = ds.Tables(0).Rows(i).Item("Etos")
                                row("eiserx") = ds.Tables(0).Rows(i).Item("Eiserx")
                                row("ekserx") = ds.Tables(0).Rows(i).Item("Ekserx")
                                row("oikoth") = ds.Tables(0).Rows(i).Item("Oikoth")
                                SynGenikoEtous = ds.Tables(0).Rows(i).Item("Synolo")
                            Else
                                If ds.Tables(0).Rows(i).Item("Eiserx") > 0 Then row("eiserx") = ds.Tables(0).Rows(i).Item("Eiserx")
                                If ds.Tables(0).Rows(i).Item("Ekserx") > 0 Then row("ekserx") = ds.Tables(0).Rows(i).Item("Ekserx")
                                If ds.Tables(0).Rows(i).Item("Oikoth") > 0 Then row("oikoth") = ds.Tables(0).Rows(i).Item("Oikoth")
                                SynGenikoEtous = SynGenikoEtous + ds.Tables(0).Rows(i).Item("Synolo")
                            End If
                        End If
                    Next
                    ' The last year is never closed inside the loop, so it is added here.
                    row.Item("synolo") = SynGenikoEtous
                    ds_Main.Tables(0).Rows.Add(row)
                End If
            End If
            ' When the procedure returns no table or no rows, ds becomes ds_Main with an empty
            ' Main table.
            ds = ds_Main
        Catch ex As Exception
            ds.Clear()
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & Chr(13) & Chr(10) & "[" & ex.Message & "]")
        Finally
            myCommand.Dispose()
            iConn.Close()
            iConn.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Works on the same DataSet it receives, because ds_temp is only assigned the reference, and
    ''' returns it. Starting from the second row, each row gives the previous row (previous Synolo −
    ''' this Synolo) / this Synolo × 100, rounded to a whole number; for example, 120 above 100
    ''' gives "20%". The last row never gets a value, and a row followed by a zero total stays
    ''' empty. Math.Round rounds halves to even here, so 2.5 becomes 2.
    ''' </summary>
    Private Function Compute_Pososta(ByVal ds As DataSet) As DataSet
        Dim ds_temp As New DataSet
        Dim i As Integer

        ds_temp = ds

        If ds_temp.Tables(0).Rows.Count > 0 Then
            For i = 1 To ds_temp.Tables(0).Rows.Count - 1
                ' DataRow lookups fall back to a case-insensitive match, so "Synolo" finds the
                ' synolo column created in Populate_Data.
                If ds_temp.Tables(0).Rows(i)("Synolo") <> 0 Then
                    ds.Tables(0).Rows(i - 1)("Synolo_Pososta") = Format(Math.Round((((ds_temp.Tables(0).Rows(i - 1)("Synolo") - ds_temp.Tables(0).Rows(i)("Synolo")) / ds_temp.Tables(0).Rows(i)("Synolo")) * 100), 0), "#,#0") & "%"
                End If
            Next
        End If
        Compute_Pososta = ds_temp

    End Function
    Private Sub GridEX1_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GridEX1.FormattingRow
        ' FormatString is a column property, so setting it from any row formats the whole column
        ' with thousands separators and no decimals.
        e.Row.Cells("eiserx").Column.FormatString = "#,#0"
        e.Row.Cells("ekserx").Column.FormatString = "#,#0"
        e.Row.Cells("oikoth").Column.FormatString = "#,#0"
        e.Row.Cells("Synolo").Column.FormatString = "#,#0"
    End Sub

    Private Sub frm_Protocol_Prot_Main_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub bt_Show_Columns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GridEX1.ShowFieldChooser(Me)
    End Sub
    ''' <summary>
    ''' Hides the column recorded by GridEX1_MouseUp.
    ''' </summary>
    Private Sub Hide_Column(ByVal sender As Object, ByVal s As System.EventArgs)
        colDropDown.Visible = False
    End Sub
    Private Sub GridEX1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GridEX1.MouseUp
        colDropDown = GridEX1.ColumnFromPoint(e.X, e.Y)
    End Sub
    ''' <summary>
    ''' The layout is saved only when the grid has the same number of columns as captured at load
    ''' and each position has the same DataMember. Otherwise the file is deleted, so the next load
    ''' falls back to the designer layout. Errors are swallowed, so closing the form never fails
    ''' here.
    ''' </summary>
    Private Sub Save_Gridex_Layout()
        Dim myStream As System.IO.Stream
        Dim i As Integer
        Dim b_changed As Boolean
        Try
            ' ![ Save GridEX Layout ]!
            If GridEX1.RootTable.Columns.Count = OLD_RootTable.Count Then
                For i = 0 To OLD_RootTable.Count - 1
                    If GridEX1.RootTable.Columns(i).DataMember <> OLD_RootTable(i).DataMember Then b_changed = True
                Next
                If b_changed = True Then
                    System.IO.File.Delete(Application.StartupPath & "\1032\" & Globals.UserName & "_Protocol_Prot_Main.gxl")
                Else
                    myStream = System.IO.File.Create(Application.StartupPath & "\1032\" & Globals.UserName & "_Protocol_Prot_Main.gxl")
                    Try
                        GridEX1.SaveLayoutFile(myStream)
                        myStream.Flush()
                    Finally
                        myStream.Close()
                    End Try
                End If
            Else
                System.IO.File.Delete(Application.StartupPath & "\1032\" & Globals.UserName & "_Protocol_Prot_Main.gxl")
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The layout is saved on every close, including the close queued after a data load failure.
    ''' </summary>
    Private Sub frm_Protocol_Prot_Main_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Save_Gridex_Layout()
    End Sub

    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' In demo mode only a notice is shown. Otherwise the selected row's Etos and Synolo cell text
    ''' are passed to the per-month form, and with no rows nothing opens. The cursor is reset on
    ''' both the success and the error path, and the form is disposed in Finally.
    ''' </summary>
    Private Sub bt_Etos_Detailed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Etos_Detailed.Click
        If Not Globals.Mode_Demo Then
            Dim sc As New frm_Protocol_Prot_Main_PerMonth
            If GridEX1.RowCount < 1 Then
                Exit Sub
            End If
            Try
                Me.Cursor = Cursors.WaitCursor
                sc.Init_Data(GridEX1.GetRow.Cells("Etos").Text, GridEX1.GetRow.Cells("Synolo").Text)
                sc.StartPosition = FormStartPosition.CenterParent
                sc.ShowDialog(Me)
                Me.Cursor = Cursors.Default
            Catch ex As Exception
                Me.Cursor = Cursors.Default
                MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & Chr(13) & Chr(10) & "[" & ex.Message & "]")
            Finally
                sc.Dispose()
            End Try
        Else
            MessageBox.Show("Demo Version", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Escape is handled on the grid as well, so it also closes the form while the grid has focus.
    ''' </summary>
    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Reuses the detail button handler, which ignores its arguments, so Nothing is passed.
    ''' </summary>
    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        bt_Etos_Detailed_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Passes the yearly table, including its percentage column, to the graph form.
    ''' </summary>
    Private Sub bt_Stacked_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Stacked.Click
        Dim sc As New frm_Protocol_Graphs_Prot_Main
        sc.Init_Data(ds)
        sc.StartPosition = FormStartPosition.CenterParent
        sc.ShowDialog(Me)
        sc.Dispose()
    End Sub
End Class
