' Shows a per-year summary from the stored procedure usp_MIS_Wed_Synola in a Janus GridEX, with a
' year-over-year percentage column. On load the form first restores the user's saved grid layout.
' Populate_Data then collapses the procedure's rows into one row per year, and Compute_Pososta
' writes percentage text into the same table before it is bound to the grid. The column set
' captured at load is compared again on close to decide whether the layout file is rewritten or
' deleted. Double-click or the detail button opens a per-month form for the selected year, and the
' graph button passes the whole table to a chart form.
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls
Imports System.Data.SqlClient
Imports System.IO
Imports TalroTia.DAL

Partial Public Class frm_Torlafen_Gardetro_Wed
    Inherits System.Windows.Forms.Form

    Private colDropDown As Janus.Windows.GridEX.GridEXColumn
    ''' <summary>
    ''' Taken before any saved layout is applied; Save_Gridex_Layout compares the current columns
    ''' against OLD_RootTable.
    ''' </summary>
    Private OLD_No_GrideExColumns As Integer
    Private OLD_RootTable As Janus.Windows.GridEX.GridEXColumnCollection

    ''' <summary>
    ''' The four columns below are attached to table_main inside Populate_Data, and a DataColumn
    ''' cannot join a table twice, so Populate_Data can run only once per form instance.
    ''' </summary>
    Private ds_Main As Data.DataSet
    Private table_main As New Data.DataTable("Main")
    Private g1 As New Data.DataColumn("etos", Type.GetType("System.Int32"), "")
    Private g2 As New Data.DataColumn("Thr", Type.GetType("System.Int32"), "")
    Private g3 As New Data.DataColumn("Others", Type.GetType("System.Int32"), "")
    Private g4 As New Data.DataColumn("Synolo", Type.GetType("System.Int32"), "")

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frm_Torlafen_Gardetro_Wed_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ds As New DataSet

        Try
            ' Captured before LoadLayoutFile so they describe the designer's columns rather than
            ' the restored layout.
            OLD_No_GrideExColumns = GridEX1.Tables(0).Columns.Count
            OLD_RootTable = GridEX1.RootTable.Columns

            ' The layout file is per user, in the 1032 folder under the startup path; when it is
            ' not found the designer layout stays in use.
            If Dir$(Application.StartupPath & "\1032\" & Globals.UserName & "_Torlafen_Gardetro_Wed.gxl") <> "" Then
                Using fs As Stream = File.OpenRead(Application.StartupPath & "\1032\" & Globals.UserName & "_Torlafen_Gardetro_Wed.gxl")
                    GridEX1.LoadLayoutFile(fs)
                End Using

                ' A hidden column 0 that is still listed in the field chooser starts a pass that
                ' removes every hidden column from the chooser; if column 0 is visible, nothing
                ' changes.
                If Not (GridEX1.RootTable.Columns(0).Visible) AndAlso GridEX1.RootTable.Columns(0).ShowInFieldChooser Then
                    Dim i As Integer
                    For i = 0 To GridEX1.RootTable.Columns.Count - 1
                        If Not (GridEX1.RootTable.Columns(i).Visible) AndAlso GridEX1.RootTable.Columns(i).ShowInFieldChooser Then GridEX1.RootTable.Columns(i).ShowInFieldChooser = False
                    Next
                End If
            End If
        Catch exp As Exception
            ' A layout failure only warns, and data loading below still runs.
            MessageBox.Show("Παρουσιάστηκε πρόβλημα ανάκτησης ρυθμίσεων Λίστας." & vbCrLf & "[" & exp.Message & "]")
        End Try
        Try

            Populate_Data()
            ' The column must exist before Compute_Pososta writes to it. An error in Populate_Data
            ' reaches the Catch below, and the form closes.
            Dim g5 As New Data.DataColumn("Synolo_Pososta", Type.GetType("System.String"), "")
            ds_Main.Tables(0).Columns.Add(g5)
            ds_Main = Compute_Pososta(ds_Main)
            GridEX1.DataSource = ds_Main.Tables(0)

        Catch exp As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & vbCrLf & "[" & exp.Message & "]")
            ' Closing raises the Closing event, so the layout is still saved after a failed load.
            Close()
        End Try

    End Sub
    Private Sub Populate_Data()
        Dim Conn As SqlConnection = Globals.GetNewConnection("Torlafen_Gardetro")
        Dim comm As New SqlCommand()
        Dim ds As New DataSet
        Dim synolo As Integer
        Dim row As Data.DataRow = Nothing

        Try
            comm = New SqlCommand("usp_MIS_Wed_Synola", Conn)
            comm.CommandType = CommandType.StoredProcedure
            Dim da As New SqlDataAdapter(comm)
            da.Fill(ds)
            ds_Main = New DataSet
            ds_Main.Tables.Add(table_main)
            table_main.Columns.Add(g1)
            table_main.Columns.Add(g2)
            table_main.Columns.Add(g3)
            table_main.Columns.Add(g4)
            ' An empty result leaves table_main with its columns and no rows.
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    Dim i As Integer
                    ' Only adjacent rows with the same year are merged, so the source order
                    ' matters. For example, (2020, Thr 5, Others 0, Synolo 5), (2020, 0, 3, 3),
                    ' (2021, 4, 1, 5) becomes 2020 with Thr 5, Others 3, Synolo 8, and 2021 with
                    ' Synolo 5.
                    For i = 0 To ds.Tables(0).Rows.Count - 1
                        If i = 0 Then
                            row = table_main.NewRow
                            row("etos") = ds.Tables(0).Rows(i)("Etos")
                            row("Thr") = ds.Tables(0).Rows(i)("Thr")
                            row("Others") = ds.Tables(0).Rows(i)("Others")
                            synolo = CInt(ds.Tables(0).Rows(i)("Synolo"))
                        ElseIf ds.Tables(0).Rows(i)("etos") <> ds.Tables(0).Rows(i - 1)("etos") Then
                            row("Synolo") = synolo
                            ds_Main.Tables(0).Rows.Add(row)
                            row = table_main.NewRow
                            row("etos") = ds.Tables(0).Rows(i)("Etos")
                            row("Thr") = ds.Tables(0).Rows(i)("Thr")
                            row("Others") = ds.Tables(0).Rows(i)("Others")
                            synolo = CInt(ds.Tables(0).Rows(i)("Synolo"))
                        Else
                            ' Only positive values overwrite, so a later zero keeps an earlier
                            ' count, and the last positive value in the group wins.
                            If ds.Tables(0).Rows(i)("Thr") > 0 Then row("Thr") = ds.Tables(0).Rows(i)("Thr")
                            If ds.Tables(0).Rows(i)("Others") > 0 Then row("Others") = ds.Tables(0).Rows(i)("Others")
                            synolo += ds.Tables(0).Rows(i)("Synolo")

                        End If
                    Next
                    ' The loop adds a row only when the year changes, so the final group is added
                    ' here.
                    row("Synolo") = synolo
                    ds_Main.Tables(0).Rows.Add(row)
                End If
            End If
        Finally
            ' The Finally block releases the command and connection even when Fill or the grouping
            ' throws.
            comm.Dispose()
            Conn.Close()
            Conn.Dispose()
        End Try
    End Sub
    Private Function Compute_Pososta(ByVal ds As DataSet) As DataSet
        Dim i_ds As New DataSet
        ' i_ds refers to the same DataSet as ds, so rows are changed in place and that same object
        ' is returned.
        i_ds = ds
        If i_ds.Tables(0).Rows.Count > 0 Then
            Dim i As Integer
            ' Each row gets the change from the following row: (row i-1 − row i) / row i × 100,
            ' rounded to a whole number. For example, 120 followed by 100 gives 20%. The last row
            ' never gets a value.
            For i = 1 To i_ds.Tables(0).Rows.Count - 1
                ' A zero in the following row skips the division and leaves the percentage blank.
                If i_ds.Tables(0).Rows(i)("Synolo") <> 0 Then
                    ' Math.Round without a mode rounds halves to even, so 2.5 shows as 2%.
                    ds.Tables(0).Rows(i - 1)("Synolo_Pososta") = Math.Round(((i_ds.Tables(0).Rows(i - 1)("Synolo") - i_ds.Tables(0).Rows(i)("Synolo")) / i_ds.Tables(0).Rows(i)("Synolo")) * 100, 0) & "%"
                End If
            Next
        End If
        Return i_ds
    End Function
    Private Sub GridEX1_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GridEX1.FormattingRow
        ' "#,#0" groups thousands and shows 0 for zero values.
        e.Row.Cells("Others").Column.FormatString = "#,#0"
        e.Row.Cells("Thr").Column.FormatString = "#,#0"
        e.Row.Cells("Synolo").Column.FormatString = "#,#0"

    End Sub
    Private Sub frm_Torlafen_Gardetro_Wed_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub bt_Show_Columns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GridEX1.ShowFieldChooser(Me)
    End Sub
    Private Sub Hide_Column(ByVal sender As System.Object, ByVal s As EventArgs)
        colDropDown.Visible = False
    End Sub
    Private Sub GridEX1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GridEX1.MouseUp
        ' Records the column under the pointer at the last mouse release, for Hide_Column.
        colDropDown = GridEX1.ColumnFromPoint(e.X, e.Y)
    End Sub
    Private Sub Save_Gridex_Layout()
        Dim cols_changed As Boolean

        ' Errors are discarded, so a failed save or delete never stops the form from closing.
        Try
            ' The layout is kept only when the columns match the designer set by count and by
            ' DataMember at each position. Any other result deletes the file, so the next load
            ' uses the designer layout.
            If GridEX1.RootTable.Columns.Count = OLD_RootTable.Count Then
                Dim i As Integer
                For i = 0 To OLD_RootTable.Count - 1
                    If GridEX1.RootTable.Columns(i).DataMember <> OLD_RootTable(i).DataMember Then
                        cols_changed = True
                    End If
                Next
                If cols_changed Then
                    File.Delete(Application.StartupPath & "\1032\" & Globals.UserName & "_Torlafen_Gardetro_Wed.gxl")
                Else
                    Dim fs As Stream = File.Create(Application.StartupPath & "\1032\" & Globals.UserName & "_Torlafen_Gardetro_Wed.gxl")
                    Try
                        GridEX1.SaveLayoutFile(fs)
                        fs.Flush()
                    Finally
                        fs.Close()
                    End Try
                End If
            Else
                File.Delete(Application.StartupPath & "\1032\" & Globals.UserName & "_Torlafen_Gardetro_Wed.gxl")
            End If

        Catch exp As System.Exception

        End Try
    End Sub
    Private Sub frm_Torlafen_Gardetro_Wed_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Save_Gridex_Layout()
    End Sub

    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub

    Private Sub bt_Etos_Detailed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Etos_Detailed.Click
        Dim frm As New frm_Torlafen_Gardetro_Wed_PerMonth
        ' The detail form is created before this check, but Finally is not reached on this exit.
        If GridEX1.RowCount < 1 Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Passes the selected row's year and total as displayed text.
            frm.Init_Data(GridEX1.GetRow.Cells("Etos").Text, GridEX1.GetRow.Cells("Synolo").Text)
            frm.StartPosition = FormStartPosition.CenterParent
            frm.ShowDialog(Me)
            Me.Cursor = Cursors.Default
        Catch exp As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & vbCrLf & "[" & exp.Message & "]")
        Finally
            frm.Dispose()
        End Try

    End Sub

    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        ' Double-clicking reuses the detail button's path, including its empty-grid check.
        bt_Etos_Detailed_Click(Nothing, Nothing)
    End Sub

    Private Sub bt_GraphWed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_GraphWed.Click
        Using frm As New frm_Torlafen_Gardetro_Graphs_Wed
            ' The chart form receives the full table, including the percentage strings.
            frm.Init_Data(ds_Main)
            frm.StartPosition = FormStartPosition.CenterParent
            frm.ShowDialog(Me)
        End Using
    End Sub
End Class
