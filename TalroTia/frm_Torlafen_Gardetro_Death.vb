' Shows counts grouped by etos in a Janus GridEX grid, with male, female and Synolo totals per
' group and a percentage change between neighbouring rows. On load, the form first restores a
' per-user grid layout file. Populate_Data then builds ds_Main from a stored procedure, a string
' percentage column is added, and Compute_Pososta fills it before the table is bound to the grid.
' On closing, Save_Gridex_Layout writes the layout back, or deletes the file when the grid's
' columns no longer match those captured at load. Buttons and a double-click open a per-month
' detail dialog for the current row, or a graphs dialog that receives all of ds_Main.
Option Strict Off
Option Explicit On

Imports Janus.Windows.GridEX.EditControls
Imports System.IO
Imports gl = TalroTia.DAL.Globals

Public Class frm_Torlafen_Gardetro_Death
    ''' <summary>
    ''' Holds the grid column under the last mouse-up point; set by GridEX1_MouseUp and hidden by
    ''' Hide_Column.
    ''' </summary>
    Private colDropDown As Janus.Windows.GridEX.GridEXColumn
    Dim OLD_No_GrideExColumns As Integer
    ''' <summary>
    ''' Taken in Load before the saved layout is applied; Save_Gridex_Layout compares against it
    ''' position by position to decide whether the layout file is kept.
    ''' </summary>
    Dim OLD_RootTable As Janus.Windows.GridEX.GridEXColumnCollection

    ''' <summary>
    ''' Holds the single Main table built by Populate_Data, and is passed whole to the graphs
    ''' dialog.
    ''' </summary>
    Dim ds_Main As DataSet
    Dim table_main As DataTable = New DataTable("Main")
    ''' <summary>
    ''' An empty expression makes these plain Int32 data columns; Populate_Data adds them to
    ''' table_main once, when the form loads.
    ''' </summary>
    Dim g1 As DataColumn = New DataColumn("etos", System.Type.GetType("System.Int32"), "")
    Dim g2 As DataColumn = New DataColumn("male", System.Type.GetType("System.Int32"), "")
    Dim g3 As DataColumn = New DataColumn("female", System.Type.GetType("System.Int32"), "")
    Dim g4 As DataColumn = New DataColumn("Synolo", System.Type.GetType("System.Int32"), "")

    Private Sub frm_Torlafen_Gardetro_Death_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Retrieve As New DataSet
        Dim File_Stream As IO.Stream = Nothing
        Dim i As Integer

        Try
            OLD_No_GrideExColumns = GridEX1.Tables(0).Columns.Count
            OLD_RootTable = GridEX1.RootTable.Columns

            ' The layout is loaded only when this user's file exists in the 1032 folder under the
            ' startup path.
            If Dir(Application.StartupPath & "\1032\" & gl.UserName & "_Torlafen_Gardetro_Death.gxl", FileAttribute.Normal) <> "" Then
                File_Stream = File.OpenRead(Application.StartupPath & "\1032\" & gl.UserName & "_Torlafen_Gardetro_Death.gxl")
                GridEX1.LoadLayoutFile(File_Stream)
                File_Stream.Close()
                ' Runs only when column 0 is hidden yet still offered in the field chooser; then
                ' every hidden column is removed from the chooser.
                If GridEX1.RootTable.Columns(0).Visible = False And GridEX1.RootTable.Columns(0).ShowInFieldChooser = True Then
                    For i = 0 To GridEX1.RootTable.Columns.Count - 1
                        If GridEX1.RootTable.Columns(i).Visible = False And GridEX1.RootTable.Columns(i).ShowInFieldChooser = True Then
                            GridEX1.RootTable.Columns(i).ShowInFieldChooser = False
                        End If
                    Next i
                End If
            End If

        Catch Err As Exception
            ' After a layout failure the form keeps its current layout and still goes on to load
            ' data.
            If File_Stream IsNot Nothing Then File_Stream.Close()
            MessageBox.Show("Παρουσιάστηκε πρόβλημα ανάκτησης ρυθμίσεων Λίστας." & vbNewLine & "[" & Err.Message & "]")
        End Try

        Try
            Populate_Data()
            ' The percentage column is added after loading. An error in Populate_Data reaches the
            ' Catch below, and the form closes.
            Dim g5 As DataColumn = New DataColumn("Synolo_Pososta", System.Type.GetType("System.String"), "")
            ' The column is a String so it can hold text such as "20%".
            ds_Main.Tables(0).Columns.Add(g5)
            ' Compute_Pososta writes into ds_Main itself and returns that same object.
            ds_Main = Compute_Pososta(ds_Main)
            GridEX1.DataSource = ds_Main.Tables(0)

        Catch Err As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & vbNewLine & "[" & Err.Message & "]")
            ' BeginInvoke posts Close to the message queue, so the form closes after this Load
            ' handler has returned, not inside it.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Exit Sub
        End Try

    End Sub
    Private Sub Populate_Data()
        Dim cmd As New SqlClient.SqlCommand
        Dim cn As SqlClient.SqlConnection = gl.GetNewConnection("Torlafen_Gardetro")
        Dim da As SqlClient.SqlDataAdapter
        Dim ds_Local As New DataSet
        Dim i As Integer
        Dim newrow As DataRow = Nothing
        Dim s As Integer

        Try
            ' Grouping below compares each row only with the one before it, so rows with the same
            ' etos merge only when they are adjacent in the result.
            cmd = New SqlClient.SqlCommand("usp_MIS_Death_Synola", cn)
            cmd.CommandType = CommandType.StoredProcedure

            da = New SqlClient.SqlDataAdapter(cmd)
            ' Fill opens the connection when it is closed and closes it again afterwards.
            da.Fill(ds_Local)

            ds_Main = New DataSet
            ds_Main.Tables.Add(table_main)

            table_main.Columns.Add(g1)
            table_main.Columns.Add(g2)
            table_main.Columns.Add(g3)
            table_main.Columns.Add(g4)
            If ds_Local.Tables.Count > 0 Then
                If ds_Local.Tables(0).Rows.Count > 0 Then
                    ' Example: rows (etos 2020, male 5, female 0, Synolo 5) and (2020, 0, 7, 7)
                    ' become one row with male 5, female 7 and Synolo 12.
                    For i = 0 To ds_Local.Tables(0).Rows.Count - 1
                        If i = 0 Then
                            newrow = table_main.NewRow()
                            newrow("etos") = ds_Local.Tables(0).Rows(i)("Etos")
                            newrow("male") = ds_Local.Tables(0).Rows(i)("male")
                            newrow("female") = ds_Local.Tables(0).Rows(i)("female")
                            s = ds_Local.Tables(0).Rows(i)("Synolo")
                        Else
                            ' Option Strict Off lets these Object cells be compared and summed
                            ' directly through late binding.
                            If ds_Local.Tables(0).Rows(i)("etos") <> ds_Local.Tables(0).Rows(i - 1)("etos") Then
                                newrow("Synolo") = s
                                ds_Main.Tables(0).Rows.Add(newrow)
                                newrow = table_main.NewRow()
                                newrow("etos") = ds_Local.Tables(0).Rows(i)("Etos")
                                newrow("male") = ds_Local.Tables(0).Rows(i)("male")
                                newrow("female") = ds_Local.Tables(0).Rows(i)("female")
                                s = ds_Local.Tables(0).Rows(i)("Synolo")
                            Else
                                ' Within a group, a later nonzero male or female value overwrites
                                ' the earlier one, while Synolo is always summed.
                                If ds_Local.Tables(0).Rows(i)("male") > 0 Then
                                    newrow("male") = ds_Local.Tables(0).Rows(i)("male")
                                End If
                                If ds_Local.Tables(0).Rows(i)("female") > 0 Then
                                    newrow("female") = ds_Local.Tables(0).Rows(i)("female")
                                End If
                                s = s + ds_Local.Tables(0).Rows(i)("Synolo")
                            End If
                        End If
                    Next

                    ' The last group is never stored inside the loop, so it is added here; the
                    ' row-count check above ensures newrow is not Nothing.
                    newrow("Synolo") = s
                    ds_Main.Tables(0).Rows.Add(newrow)

                End If
            End If


        Finally
            ' Command and connection are released even when the procedure or the grouping throws,
            ' and the exception still reaches the Catch in Load.
            cmd.Dispose()
            cn.Close()
            cn.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Each row i-1 gets Round((S[i-1] - S[i]) / S[i] * 100) followed by "%", so it is compared
    ''' with the next row. For example, 120 against 100 gives "20%". The last row, and any row whose
    ''' next Synolo is 0, keeps an empty value. Math.Round on a Double rounds halves to even, so 2.5
    ''' becomes 2.
    ''' </summary>
    Private Function Compute_Pososta(ByVal ds As DataSet) As DataSet
        Dim i As Integer

        Dim ds_Loc As New DataSet
        ds_Loc = ds

        If ds_Loc.Tables(0).Rows.Count > 0 Then
            For i = 1 To ds_Loc.Tables(0).Rows.Count - 1
                If ds_Loc.Tables(0).Rows(i)("Synolo") <> 0 Then
                    ds.Tables(0).Rows(i - 1)("Synolo_Pososta") = System.Math.Round(((ds_Loc.Tables(0).Rows(i - 1)("Synolo") - ds_Loc.Tables(0).Rows(i)("Synolo")) / ds_Loc.Tables(0).Rows(i)("Synolo")) * 100, 0) & "%"
                End If

            Next i
        End If
        Return ds_Loc
    End Function

    Private Sub GridEX1_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GridEX1.FormattingRow
        ' "#,#0" adds group separators and still prints 0 for zero, so 12345 shows as 12,345 under
        ' an English culture. The format is set on the whole column and is set again for every row
        ' that is formatted.
        e.Row.Cells("Male").Column.FormatString = "#,#0"
        e.Row.Cells("Female").Column.FormatString = "#,#0"
        e.Row.Cells("Synolo").Column.FormatString = "#,#0"
    End Sub

    Private Sub frm_Torlafen_Gardetro_Death_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form both here and in GridEX1_KeyDown, so the key works whether it
        ' reaches the form or the grid.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    Private Sub bt_Show_Columns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GridEX1.ShowFieldChooser(Me)
    End Sub
    Private Sub Hide_Column(ByVal sender As System.Object, ByVal s As System.EventArgs)
        colDropDown.Visible = False
    End Sub
    Private Sub GridEX1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GridEX1.MouseUp
        ' Remembers the clicked column so that Hide_Column can hide it later.
        colDropDown = GridEX1.ColumnFromPoint(e.X, e.Y)
    End Sub
    Private Sub Save_Gridex_Layout()
        Dim datamember_changed As Boolean
        Dim i As Integer
        Dim File_Stream As IO.Stream = Nothing

        Try
            ' The layout is saved only when the column count and each column's DataMember match
            ' the columns captured at load; otherwise the file is deleted, and the next load uses
            ' the grid's own layout.
            If GridEX1.RootTable.Columns.Count = OLD_RootTable.Count Then
                For i = 0 To OLD_RootTable.Count - 1
                    If GridEX1.RootTable.Columns(i).DataMember <> OLD_RootTable(i).DataMember Then
                        datamember_changed = True
                    End If
                Next i
                If datamember_changed = True Then
                    File.Delete(Application.StartupPath & "\1032\" & gl.UserName & "_Torlafen_Gardetro_Death.gxl")
                Else
                    'An uparxei idi, ananewnw
                    File_Stream = File.Create(Application.StartupPath & "\1032\" & gl.UserName & "_Torlafen_Gardetro_Death.gxl")
                    GridEX1.SaveLayoutFile(File_Stream)
                    File_Stream.Flush()
                    File_Stream.Close()
                End If
            Else
                File.Delete(Application.StartupPath & "\1032\" & gl.UserName & "_Torlafen_Gardetro_Death.gxl")
            End If

        Catch Err As Exception
            ' Any error is dropped so that closing the form is never blocked.
            If File_Stream IsNot Nothing Then File_Stream.Close()
            Exit Sub

        End Try


    End Sub

    Private Sub frm_Torlafen_Gardetro_Death_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Save_Gridex_Layout()
    End Sub

    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub

    Private Sub bt_Etos_Detailed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Etos_Detailed.Click
        Dim frm As New frm_Torlafen_Gardetro_Death_PerMonth

        ' Needs at least one row; the current row's displayed etos and Synolo text go to the
        ' detail form.
        If GridEX1.RowCount < 1 Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            frm.Init_Data(GridEX1.GetRow.Cells("etos").Text, GridEX1.GetRow.Cells("Synolo").Text)

            frm.StartPosition = FormStartPosition.CenterParent
            ' The dialog is modal, and the Finally disposes it whether it succeeds or fails, after
            ' the cursor has been reset on both paths.
            frm.ShowDialog(Me)
            Me.Cursor = Cursors.Default

        Catch exc As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & vbCrLf & "[" & exc.Message & "]")
        Finally
            frm.Dispose()
        End Try

    End Sub

    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        ' The click handler ignores its arguments, so passing Nothing is enough.
        bt_Etos_Detailed_Click(Nothing, Nothing)
    End Sub

    Private Sub bt_Stacked_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Stacked.Click
        Dim frm As New frm_Torlafen_Gardetro_Graphs_Death

        ' Passes all of ds_Main, including the Synolo_Pososta column.
        frm.Init_Data(ds_Main)
        frm.StartPosition = FormStartPosition.CenterParent
        frm.ShowDialog(Me)
        frm.Dispose()

    End Sub
End Class
