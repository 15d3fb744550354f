' Loads totals from the usp_MIS_Gen_Synola stored procedure and merges consecutive result rows
' that share an etos value into one grid row with male, female and summed Synolo. It then adds a
' Synolo_Pososta text column that compares each row's Synolo with the next row's. Load first
' restores a per-user GridEX layout file, then runs Populate_Data, adds the percentage column,
' runs Compute_Pososta and binds the grid. Closing saves that layout again, or deletes the file
' when the grid's columns no longer match the snapshot taken at load. The detail button or a
' double-click opens a per-month form for the current row, and bt_Stacked passes the whole dataset
' to a graphs form.
Imports System.Data.SqlClient
Imports TalroTia.DAL
Imports TalroTia.DAL.Globals
Imports System.ComponentModel
Public Class frm_Torlafen_Gardetro_Gen

#Region "Variables"

    ''' <summary>
    ''' Current Column Count
    ''' </summary>
    ''' <remarks></remarks>
    Dim OLD_No_GrideExColumns As Integer

    ''' <summary>
    ''' Current Column Structure
    ''' </summary>
    ''' <remarks></remarks>
    Dim OLD_RootTable As Janus.Windows.GridEX.GridEXColumnCollection

    '''<summary>
    ''' DropDown Column
    '''</summary>
    '''<remarks></remarks>
    Dim colDropDown As Janus.Windows.GridEX.GridEXColumn

    ''' <summary>
    ''' Created in Populate_Data; Load and bt_Stacked_Click both depend on it afterwards.
    ''' </summary>
    Dim ds_Main As DataSet
    ''' <summary>
    ''' table_main and g1 to g4 are fields that Populate_Data adds to a new DataSet and table, so it
    ''' can run only once per form instance: a second call would throw because the table and columns
    ''' are already attached.
    ''' </summary>
    Dim table_main As New DataTable("Main")
    Dim g1 As New DataColumn("etos", Type.GetType("System.Int32"), "")
    Dim g2 As New DataColumn("male", Type.GetType("System.Int32"), "")
    Dim g3 As New DataColumn("female", Type.GetType("System.Int32"), "")
    Dim g4 As New DataColumn("Synolo", Type.GetType("System.Int32"), "")
#End Region

#Region "Form Events"

    Private Sub frm_Torlafen_Gardetro_Gen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim ds As New DataSet
        Try
            ' Snapshot of the column count and column collection before any saved layout is
            ' applied; Save_Gridex_Layout compares against OLD_RootTable.
            OLD_No_GrideExColumns = GridEX1.Tables(0).Columns.Count
            OLD_RootTable = GridEX1.RootTable.Columns

            ' Dir returns an empty string when the file is absent, so a saved layout is loaded
            ' only if this user already has one in the 1032 folder.
            If Dir(Application.StartupPath & "\1032\" & TalroTia.DAL.Globals.UserName & "_Torlafen_Gardetro_Gen.gxl") <> "" Then
                Using MyStream As System.IO.Stream = System.IO.File.OpenRead(Application.StartupPath & "\1032\" & TalroTia.DAL.Globals.UserName & "_Torlafen_Gardetro_Gen.gxl")
                    GridEX1.LoadLayoutFile(MyStream)
                End Using
                ' When the first column was left hidden but still offered in the field chooser,
                ' every other hidden column is also removed from the field chooser.
                If Not GridEX1.RootTable.Columns(0).Visible AndAlso GridEX1.RootTable.Columns(0).ShowInFieldChooser Then
                    Dim i As Integer
                    For i = 0 To GridEX1.RootTable.Columns.Count - 1
                        If Not GridEX1.RootTable.Columns(i).Visible AndAlso GridEX1.RootTable.Columns(i).ShowInFieldChooser Then
                            GridEX1.RootTable.Columns(i).ShowInFieldChooser = False
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            ' A failed layout restore only shows a message, and data loading below still runs.
            MessageBox.Show("Παρουσιάστηκε πρόβλημα ανάκτησης ρυθμίσεων Λίστας." & vbNewLine & "[" & ex.Message & "]")
        End Try

        Try

            Call Populate_Data()

            ' Added after Populate_Data because ds_Main only exists once that call has built it.
            ' It is a string column so it can hold values such as "20%".
            Dim g5 As New DataColumn("Synolo_Pososta", Type.GetType("System.String"), "")
            ds_Main.Tables(0).Columns.Add(g5)

            ds_Main = Compute_Pososta(ds_Main)

            GridEX1.DataSource = ds_Main.Tables(0)
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & vbNewLine & "[" & ex.Message & "]")
            ' Close is queued with BeginInvoke rather than called directly inside the Load
            ' handler.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End Try

    End Sub

    Private Sub Populate_Data()

        Dim cn As SqlConnection = GetNewConnection("Torlafen_Gardetro")
        Dim sqlInsCmd As New SqlCommand

        Dim mainDs As New DataSet
        Dim i As Integer
        Dim del As DataRow = Nothing
        Dim sum As Integer
        Try
            sqlInsCmd = New SqlCommand("usp_MIS_Gen_Synola", cn)
            sqlInsCmd.CommandType = CommandType.StoredProcedure

            Dim dataAdapter As New SqlDataAdapter(sqlInsCmd)
            ' Fill opens and closes the connection itself when it is not already open.
            dataAdapter.Fill(mainDs)

            ds_Main = New DataSet
            ds_Main.Tables.Add(table_main)

            table_main.Columns.Add(g1)
            table_main.Columns.Add(g2)
            table_main.Columns.Add(g3)
            table_main.Columns.Add(g4)

            ' An empty result leaves table_main with its four columns and no rows. Grouping
            ' assumes rows with the same etos arrive next to each other.
            If mainDs.Tables.Count > 0 Then
                If mainDs.Tables(0).Rows.Count > 0 Then

                    For i = 0 To mainDs.Tables(0).Rows.Count - 1

                        ' The first source row starts the pending row del and the running sum.
                        If i = 0 Then
                            del = table_main.NewRow
                            del("etos") = mainDs.Tables(0).Rows(i).Item("Etos")
                            del("male") = mainDs.Tables(0).Rows(i).Item("male")
                            del("female") = mainDs.Tables(0).Rows(i).Item("female")
                            sum = CInt(mainDs.Tables(0).Rows(i).Item("Synolo"))
                        Else
                            ' On a change of etos, the pending row is finished with its summed
                            ' Synolo and added, and a new pending row starts from the current
                            ' source row.
                            If mainDs.Tables(0).Rows(i).Item("etos") <> mainDs.Tables(0).Rows(i - 1).Item("etos") Then
                                del.Item("Synolo") = sum
                                ds_Main.Tables(0).Rows.Add(del)
                                del = table_main.NewRow
                                del("etos") = mainDs.Tables(0).Rows(i).Item("Etos")
                                del("male") = mainDs.Tables(0).Rows(i).Item("male")
                                del("female") = mainDs.Tables(0).Rows(i).Item("female")
                                sum = CInt(mainDs.Tables(0).Rows(i).Item("Synolo"))
                            Else
                                ' Within one etos, a positive male or female replaces the stored
                                ' value rather than adding to it, while Synolo is summed. For
                                ' example, (male 10, female 0, Synolo 10) then (male 0, female 8,
                                ' Synolo 8) give male 10, female 8, Synolo 18.
                                If mainDs.Tables(0).Rows(i).Item("male") > 0 Then
                                    del.Item("male") = mainDs.Tables(0).Rows(i).Item("male")
                                End If
                                If mainDs.Tables(0).Rows(i).Item("female") > 0 Then
                                    del.Item("female") = mainDs.Tables(0).Rows(i).Item("female")
                                End If
                                sum = sum + mainDs.Tables(0).Rows(i).Item("Synolo")
                            End If
                        End If
                    Next
                    ' The last group is never closed inside the loop, so it is added here.
                    del.Item("Synolo") = sum
                    ds_Main.Tables(0).Rows.Add(del)
                End If

            End If

        Finally
            sqlInsCmd.Dispose()
            cn.Close()
            cn.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' ds_Temp refers to the same DataSet as ds, so the rows are changed in place and the same
    ''' object is returned.
    ''' </summary>
    Private Function Compute_Pososta(ByVal ds As DataSet) As DataSet

        Dim ds_Temp As New DataSet

        ds_Temp = ds

        If ds_Temp.Tables(0).Rows.Count > 0 Then

            Dim i As Integer
            ' Row i-1 gets (its Synolo minus row i's Synolo) / row i's Synolo * 100, rounded to 0
            ' decimals. For example, 120 followed by 100 gives "20%". The last row never receives
            ' a value, and a row is left empty when the next row's Synolo is 0.
            For i = 1 To ds_Temp.Tables(0).Rows.Count - 1

                If ds_Temp.Tables(0).Rows(i).Item("Synolo") <> 0 Then
                    ds.Tables(0).Rows(i - 1).Item("Synolo_Pososta") = Math.Round(((ds_Temp.Tables(0).Rows(i - 1).Item("Synolo") - ds_Temp.Tables(0).Rows(i).Item("Synolo")) / ds_Temp.Tables(0).Rows(i).Item("Synolo") * 100), 0) & "%"

                End If

            Next

        End If

        Return ds_Temp

    End Function

    Private Sub GridEX1_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GridEX1.FormattingRow

        ' The #,#0 format shows whole numbers with group separators; it is set on the column each
        ' time a row is formatted.
        e.Row.Cells("Male").Column.FormatString = "#,#0"
        e.Row.Cells("Female").Column.FormatString = "#,#0"
        e.Row.Cells("Synolo").Column.FormatString = "#,#0"

    End Sub

    Private Sub frm_Torlafen_Gardetro_Gen_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
#End Region

#Region "Columns Selection"

    Private Sub bt_Show_Columns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GridEX1.ShowFieldChooser(Me)
    End Sub

    Private Sub Hide_Column(ByVal sender As Object, ByVal s As System.EventArgs)
        colDropDown.Visible = False
    End Sub

    Private Sub GridEX1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GridEX1.MouseUp
        ' Remembers the column under the pointer on mouse release; Hide_Column hides that column.
        colDropDown = GridEX1.ColumnFromPoint(e.X, e.Y)
    End Sub

    Private Sub Save_Gridex_Layout()

        Dim col_Same As Boolean
        Dim col_ind As Integer

        Try

            ' If the column count or any column's DataMember differs from the load snapshot, the
            ' saved layout file is deleted so a mismatched layout is not restored next time.
            ' Otherwise the current layout is written over it.
            If GridEX1.RootTable.Columns.Count = OLD_RootTable.Count Then

                For col_ind = 0 To OLD_RootTable.Count - 1
                    If GridEX1.RootTable.Columns(col_ind).DataMember <> OLD_RootTable(col_ind).DataMember Then
                        ' Set True as soon as one position has a different DataMember.
                        col_Same = True
                    End If
                Next

                If col_Same Then
                    System.IO.File.Delete(Application.StartupPath & "\1032\" & TalroTia.DAL.Globals.UserName & "_Torlafen_Gardetro_Gen.gxl")
                Else
                    Dim MyStream As System.IO.Stream = System.IO.File.Create(Application.StartupPath & "\1032\" & TalroTia.DAL.Globals.UserName & "_Torlafen_Gardetro_Gen.gxl")
                    Try
                        GridEX1.SaveLayoutFile(MyStream)
                        MyStream.Flush()
                    Finally
                        MyStream.Close()
                    End Try

                End If
            Else
                System.IO.File.Delete(Application.StartupPath & "\1032\" & TalroTia.DAL.Globals.UserName & "_Torlafen_Gardetro_Gen.gxl")
            End If


        Catch ex As Exception
        End Try

    End Sub

    Private Sub frm_Torlafen_Gardetro_Gen_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' Runs on every close, whether it comes from Escape, bt_Close or the window itself.
        Save_Gridex_Layout()
    End Sub

    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click

        Me.Close()

    End Sub

#End Region

#Region "Performance"

    Private Sub bt_Etos_Detailed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Etos_Detailed.Click

        Dim frm As New frm_Torlafen_Gardetro_Gen_PerMonth

        ' With no rows there is nothing to pass on, so the unused form is disposed at once.
        If GridEX1.RowCount < 1 Then
            frm.Dispose()
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor

            ' Passes the displayed text of the current row's Etos and Synolo cells, not the typed
            ' values.
            frm.Init_Data(GridEX1.GetRow.Cells("Etos").Text, GridEX1.GetRow.Cells("Synolo").Text)
            frm.StartPosition = FormStartPosition.CenterParent
            frm.ShowDialog(Me)
            Me.Cursor = Cursors.Default

        Catch ex As Exception

            Me.Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & vbNewLine & "[" & ex.Message & "]")

        Finally
            ' The dialog form is disposed on both the success and the error path.
            frm.Dispose()
        End Try

    End Sub

    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick

        ' Double-click reuses the detail button logic, which ignores its arguments.
        bt_Etos_Detailed_Click(Nothing, Nothing)

    End Sub

    Private Sub bt_Stacked_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Stacked.Click

        Dim frm As New frm_Torlafen_Gardetro_Graphs_Gen

        ' Receives ds_Main after Compute_Pososta, so the Synolo_Pososta column is included.
        frm.Init_Data(ds_Main)

        frm.StartPosition = FormStartPosition.CenterParent
        frm.ShowDialog(Me)
        frm.Dispose()

    End Sub

#End Region

End Class
