' Shows yearly male, female and total counts from the stored procedure
' usp_MIS_TorlafenOTA_GeneralView in a Janus GridEX grid, with each year's percentage change
' against the row after it. On load the form restores a per-user grid layout file, builds the
' seven-column table in ds_OTA and calls Populate_Data for today's date. The search button, or
' Enter in either input, calls Populate_Data again. Populate_Data adds one row for the chosen date
' and one for 31 December of each requested previous year, then Compute_Pososta fills the
' percentages and the table is bound to the grid. On closing, the layout is saved back, or the
' file is deleted when the grid's columns no longer match those captured at load.
Option Strict Off
Option Explicit On 
Imports TalroTia.DAL
Imports System.IO
Imports System.Data.SqlClient
Imports System.ComponentModel

Public Class frm_TorlafenOTA_OverallView

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' The grid column under the pointer at the last mouse-up, set by GridEX1_MouseUp and hidden by
    ''' Hide_Column.
    ''' </summary>
    Dim colDropDown As Janus.Windows.GridEX.GridEXColumn
    ''' <summary>
    ''' Captured at Load before any saved layout is applied. Save_Gridex_Layout compares the grid
    ''' against OLD_RootTable to decide whether the layout file is kept.
    ''' </summary>
    Dim OLD_No_GrideExColumns As Integer
    Dim OLD_RootTable As Janus.Windows.GridEX.GridEXColumnCollection
    ''' <summary>
    ''' Holds the single result table that is bound to the grid and passed to the graph form. The
    ''' table and its columns are attached in Load, so Populate_Data must not run before that.
    ''' </summary>
    Dim ds_OTA As New DataSet("TorlafenOTA")
    Dim ds_table As New DataTable("TorlafenOTA")
    ''' <summary>
    ''' Column definitions for ds_table. The *_Pososto columns are strings because Compute_Pososta
    ''' stores formatted text such as "10%"; an empty one means no percentage could be computed.
    ''' </summary>
    Dim c1 As New DataColumn("Etos", System.Type.GetType("System.Int32"), "")             ' Έτος Αναφοράς 
    Dim c2 As New DataColumn("Male", System.Type.GetType("System.Int32"), "")             ' Σύνολο Ανδρών 
    Dim c3 As New DataColumn("Male_Pososto", System.Type.GetType("System.String"), "")          ' Ποσοστό Ανδρών
    Dim c4 As New DataColumn("Female", System.Type.GetType("System.Decimal"), "")            ' Σύνολο Γυναικών 
    Dim c5 As New DataColumn("Female_Pososto", System.Type.GetType("System.String"), "")          ' Ποσοστό Γυναικών
    Dim c6 As New DataColumn("Synolo", System.Type.GetType("System.Decimal"), "")              ' Σύνολο Δημοτών
    Dim c7 As New DataColumn("Synolo_Pososto", System.Type.GetType("System.String"), "")          ' Ποσοστό Δημοτών
    ''' <summary>
    ''' Row being built by Populate_Data. A new row is taken for each date queried and added to
    ''' ds_table once all its result rows are summed.
    ''' </summary>
    Dim row As DataRow

    ''' <summary>
    ''' Hides whichever column GridEX1_MouseUp last recorded under the pointer.
    ''' </summary>
    Private Sub Hide_Column(ByVal sender As Object, ByVal s As EventArgs)
        colDropDown.Visible = False
    End Sub

    Private Sub GridEX1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GridEX1.MouseUp
        colDropDown = GridEX1.ColumnFromPoint(e.X, e.Y)
    End Sub

    ''' <summary>
    ''' Saving here means the layout is written however the form closes, including by Escape or the
    ''' close button.
    ''' </summary>
    Private Sub frm_TorlafenOTA_OverallView_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Save_Gridex_Layout()
    End Sub

    ''' <summary>
    ''' Keeps the layout file only while the grid's columns match the collection captured at Load,
    ''' by count and by DataMember in order. Any mismatch deletes the file, so the next open starts
    ''' from the designer layout. Errors are swallowed so a failed save or delete never blocks
    ''' closing.
    ''' </summary>
    Private Sub Save_Gridex_Layout()
        Try
            Dim xx As Integer
            Dim s3 As IO.Stream
            Dim flag As Boolean

            If GridEX1.RootTable.Columns.Count = OLD_RootTable.Count Then
                For xx = 0 To OLD_RootTable.Count - 1
                    If GridEX1.RootTable.Columns(xx).DataMember <> OLD_RootTable(xx).DataMember Then
                        flag = True
                    End If
                Next


                If flag = True Then
                    ' A reordered or renamed column makes the stored layout stale, so it is
                    ' removed rather than rewritten.
                    File.Delete(Application.StartupPath & "\1032\" & Globals.UserName & "_TorlafenOTA_OverallView.gxl")
                Else
                    ' The folder beside the exe may not exist yet on a new installation.
                    s3 = File.Create(Application.StartupPath & "\1032\" & Globals.UserName & "_TorlafenOTA_OverallView.gxl")
                    ' The stream is closed even when SaveLayoutFile throws; the outer Catch then
                    ' discards the error.
                    Try
                        GridEX1.SaveLayoutFile(s3)
                        s3.Flush()
                    Finally
                        s3.Close()
                    End Try
                End If
            Else
                ' A different column count also invalidates the stored layout.
                File.Delete(Application.StartupPath & "\1032\" & Globals.UserName & "_TorlafenOTA_OverallView.gxl")
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub frm_TorlafenOTA_OverallView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Taken before LoadLayoutFile, so these reflect the designer columns, not those from
            ' the saved file.
            OLD_No_GrideExColumns = GridEX1.Tables(0).Columns.Count
            OLD_RootTable = GridEX1.RootTable.Columns

            Dim LoadS4 As IO.Stream

            ' Dir returns an empty string when no file matches, so a user with no saved layout
            ' keeps the designer layout.
            If Dir(Application.StartupPath & "\1032\" & Globals.UserName & "_TorlafenOTA_OverallView.gxl") <> "" Then
                LoadS4 = IO.File.OpenRead(Application.StartupPath & "\1032\" & Globals.UserName & "_TorlafenOTA_OverallView.gxl")
                Try
                    Me.GridEX1.LoadLayoutFile(LoadS4)
                Finally
                    LoadS4.Close()
                End Try

                Dim i As Integer
                ' i becomes 1 only when the first column is hidden yet still offered in the field
                ' chooser; only then are all columns scanned.
                If GridEX1.RootTable.Columns(0).Visible = True OrElse GridEX1.RootTable.Columns(0).ShowInFieldChooser = False Then
                    i = 0
                Else
                    i = 1
                End If

                If i Then
                    For i = 0 To GridEX1.RootTable.Columns.Count - 1
                        Dim j As Integer
                        ' Each column that is hidden but still listed in the field chooser is
                        ' taken out of the chooser, so it cannot be brought back from there.
                        If GridEX1.RootTable.Columns(i).Visible = True OrElse GridEX1.RootTable.Columns(i).ShowInFieldChooser = False Then
                            j = 0
                        Else
                            j = 1
                        End If

                        If j Then
                            GridEX1.RootTable.Columns(i).ShowInFieldChooser = False
                        End If
                    Next
                End If

            End If

        Catch ex As Exception
            ' A failed restore shows the message, but loading goes on with the current layout.
            MessageBox.Show("Παρουσιάστηκε πρόβλημα ανάκτησης ρυθμίσεων Λίστας." & Chr(13) & Chr(10) & "[" & ex.Message & "]")
        End Try

        Try
            ' Populate_Data clears and refills this table's rows but never creates the table, so
            ' this setup must come first.
            ds_OTA.Tables.Add(ds_table)
            ds_table.Columns.Add(c1)
            ds_table.Columns.Add(c2)
            ds_table.Columns.Add(c3)
            ds_table.Columns.Add(c4)
            ds_table.Columns.Add(c5)
            ds_table.Columns.Add(c6)
            ds_table.Columns.Add(c7)

            ' Gives the first Populate_Data call a date to query.
            dt_Date.BindableValue = Now.Date
            Populate_Data()

        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & Chr(13) & Chr(10) & "[" & ex.Message & "]")
            ' Close is queued with BeginInvoke so it runs after the Load handler returns, not
            ' during it.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End Try
    End Sub


    ''' <summary>
    ''' Runs the stored procedure for the date in dt_Date and then for 31 December of each of the
    ''' previous years counted in txt_Num_Etos. Each call that returns data adds one summed row.
    ''' Rows therefore come in query order, chosen date first and then years going backwards, which
    ''' Compute_Pososta relies on.
    ''' </summary>
    Private Sub Populate_Data()
        ' One connection is shared by every command below and closed in Finally.
        ' SqlDataAdapter.Fill opens a closed connection itself and closes it again.
        Dim cnTorlafenOTA As SqlConnection = Globals.GetNewConnection("TorlafenOTA")
        Dim cmdTorlafenOTA As New SqlCommand
        Dim sqlParam As New SqlParameter
        Dim dsTorlafenOTA As New DataSet
        Dim dtDate_By_Etos As Date
        Dim dates As Integer
        Dim i As Integer, j As Integer
        Dim dtEtos As Integer

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Clearing first makes each search replace the previous results rather than append to
            ' them.
            ds_OTA.Tables(0).Clear()

            ' An empty date skips only this query; the previous-years loop below can still run,
            ' counting from the current year.
            If dt_Date.BindableValue IsNot DBNull.Value Then
                If dt_Date.BindableValue IsNot Nothing Then
                    cmdTorlafenOTA = New SqlCommand("usp_MIS_TorlafenOTA_GeneralView", cnTorlafenOTA)
                    cmdTorlafenOTA.CommandType = CommandType.StoredProcedure
                    sqlParam = New SqlParameter("@Dt", SqlDbType.DateTime)
                    sqlParam.Value = dt_Date.BindableValue
                    cmdTorlafenOTA.Parameters.Add(sqlParam)
                    Dim daTorlafenOTA As New SqlDataAdapter(cmdTorlafenOTA)
                    daTorlafenOTA.Fill(dsTorlafenOTA)

                    If dsTorlafenOTA.Tables.Count > 0 Then
                        If dsTorlafenOTA.Tables(0).Rows.Count > 0 Then
                            ' One output row per query: every result row adds to it, and Etos is
                            ' overwritten by each result row, so the last one read sets it.
                            row = ds_table.NewRow

                            For i = 0 To dsTorlafenOTA.Tables(0).Rows.Count - 1
                                row("Etos") = dsTorlafenOTA.Tables(0).Rows(i).Item("Etos")

                                ' Rows whose Fylo is DBNull or neither "Male" nor "Female" add
                                ' nothing. Male and Female start as DBNull in a new row, so the
                                ' first amount is assigned and later ones are added; results of
                                ' Male 40 and Male 60 give Male 100.
                                If dsTorlafenOTA.Tables(0).Rows(i).Item("Fylo") IsNot DBNull.Value Then
                                    If dsTorlafenOTA.Tables(0).Rows(i).Item("Fylo") = "Male" Then
                                        If dsTorlafenOTA.Tables(0).Rows(i).Item("Synolo") IsNot Nothing Then
                                            If row("Male") Is DBNull.Value Then
                                                row("Male") = dsTorlafenOTA.Tables(0).Rows(i).Item("Synolo")
                                            Else
                                                row("Male") = row("Male") + dsTorlafenOTA.Tables(0).Rows(i).Item("Synolo")
                                            End If
                                        End If
                                    ElseIf dsTorlafenOTA.Tables(0).Rows(i).Item("Fylo") = "Female" Then
                                        If dsTorlafenOTA.Tables(0).Rows(i).Item("Synolo") IsNot Nothing Then
                                            If row("Female") Is DBNull.Value Then
                                                row("Female") = dsTorlafenOTA.Tables(0).Rows(i).Item("Synolo")
                                            Else
                                                row("Female") = row("Female") + dsTorlafenOTA.Tables(0).Rows(i).Item("Synolo")
                                            End If
                                        End If
                                    End If
                                End If
                            Next

                            ' Synolo takes the other sex's value when one is DBNull or zero,
                            ' otherwise the sum. Male DBNull with Female 50 gives 50; Male 100
                            ' with Female 50 gives 150. If both are DBNull, or Male is 0 and
                            ' Female DBNull, Synolo stays DBNull.
                            If row("Male") Is DBNull.Value Then
                                row("Synolo") = row("Female")
                            ElseIf row("Male") = 0 Then
                                row("Synolo") = row("Female")
                            ElseIf row("Female") Is DBNull.Value Then
                                row("Synolo") = row("Male")
                            ElseIf row("Female") = 0 Then
                                row("Synolo") = row("Male")
                            Else
                                row("Synolo") = row("Male") + row("Female")
                            End If

                            ds_table.Rows.Add(row)
                        End If
                    End If
                End If
            End If

            ' An empty year count skips the previous-years loop entirely.
            If txt_Num_Etos.Num_Text <> "" Then
                dates = CInt(txt_Num_Etos.Num_Text)

                If dt_Date.BindableValue IsNot DBNull.Value Then
                    If dt_Date.BindableValue IsNot Nothing Then
                        ' Previous years are counted back from the year of the chosen date, or
                        ' from the current year when no date is chosen.
                        dtDate_By_Etos = CDate(dt_Date.BindableValue)
                    Else
                        dtDate_By_Etos = Now.Date
                    End If
                Else
                    dtDate_By_Etos = Now.Date
                End If

                dtEtos = dtDate_By_Etos.Year

                For i = 1 To dates
                    cmdTorlafenOTA = New SqlCommand("usp_MIS_TorlafenOTA_GeneralView", cnTorlafenOTA)
                    cmdTorlafenOTA.CommandType = CommandType.StoredProcedure
                    ' With year Y and 2 in the box, the loop queries 31 December of Y-1 and then
                    ' of Y-2. The year number is joined to "-12-31" and converted with CDate. A
                    ' count of zero or less runs no passes.
                    dtDate_By_Etos = CDate(dtEtos - i & "-12-31")
                    sqlParam = New SqlParameter("@Dt", SqlDbType.DateTime)
                    sqlParam.Value = dtDate_By_Etos
                    cmdTorlafenOTA.Parameters.Add(sqlParam)
                    Dim daTorlafenOTA As New SqlDataAdapter(cmdTorlafenOTA)
                    ' A new DataSet on each pass keeps the previous year's result tables out of
                    ' this one.
                    dsTorlafenOTA = New DataSet
                    daTorlafenOTA.Fill(dsTorlafenOTA)

                    If dsTorlafenOTA.Tables.Count > 0 Then
                        If dsTorlafenOTA.Tables(0).Rows.Count > 0 Then
                            ' Summed the same way as the row for the chosen date.
                            row = ds_table.NewRow

                            For j = 0 To dsTorlafenOTA.Tables(0).Rows.Count - 1
                                row("Etos") = dsTorlafenOTA.Tables(0).Rows(j).Item("Etos")

                                If dsTorlafenOTA.Tables(0).Rows(j).Item("Fylo") IsNot DBNull.Value Then
                                    If dsTorlafenOTA.Tables(0).Rows(j).Item("Fylo") = "Male" Then
                                        If dsTorlafenOTA.Tables(0).Rows(j).Item("Synolo") IsNot Nothing Then
                                            If row("Male") Is DBNull.Value Then
                                                row("Male") = dsTorlafenOTA.Tables(0).Rows(j).Item("Synolo")
                                            Else
                                                row("Male") = row("Male") + dsTorlafenOTA.Tables(0).Rows(j).Item("Synolo")
                                            End If
                                        End If
                                    ElseIf dsTorlafenOTA.Tables(0).Rows(j).Item("Fylo") = "Female" Then
                                        If dsTorlafenOTA.Tables(0).Rows(j).Item("Synolo") IsNot Nothing Then
                                            If row("Female") Is DBNull.Value Then
                                                row("Female") = dsTorlafenOTA.Tables(0).Rows(j).Item("Synolo")
                                            Else
                                                row("Female") = row("Female") + dsTorlafenOTA.Tables(0).Rows(j).Item("Synolo")
                                            End If
                                        End If
                                    End If
                                End If
                            Next

                            If row("Male") Is DBNull.Value Then
                                row("Synolo") = row("Female")
                            ElseIf row("Male") = 0 Then
                                row("Synolo") = row("Female")
                            ElseIf row("Female") Is DBNull.Value Then
                                row("Synolo") = row("Male")
                            ElseIf row("Female") = 0 Then
                                row("Synolo") = row("Male")
                            Else
                                row("Synolo") = row("Male") + row("Female")
                            End If

                            ds_table.Rows.Add(row)
                        End If
                    End If
                Next
            End If

            ' Compute_Pososta writes into the DataSet it is given and returns that same object, so
            ' ds_OTA still refers to the same data.
            ds_OTA = Compute_Pososta(ds_OTA)
            ' Rebinding after the percentages are filled shows the new rows together with their
            ' percentages.
            Me.GridEX1.DataSource = ds_OTA.Tables(0)

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & Chr(13) & Chr(10) & _
                            "[" & ex.Message & "]")
        Finally
            ' Runs whether or not the queries succeeded, restoring the cursor and closing the
            ' shared connection.
            Me.Cursor = Cursors.Default
            cmdTorlafenOTA.Dispose()
            cnTorlafenOTA.Close()
            cnTorlafenOTA.Dispose()
        End Try
    End Sub

    Private Sub bt_Close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets each row's three percentage columns to its change against the next row, which holds the
    ''' earlier year: (this − next) / next × 100, rounded with Math.Round and followed by "%". For
    ''' example, Male 110 over 100 gives "10%" and 90 over 100 gives "-10%". Math.Round rounds
    ''' halves to even, so 12.5 becomes 12. The last row has no following row, so its percentages
    ''' stay empty. ds_Calc is the passed DataSet, so its rows are changed in place.
    ''' </summary>
    Private Function Compute_Pososta(ByVal ds As DataSet) As DataSet
        Dim ds_Calc As New DataSet
        Dim i As Integer

        ds_Calc = ds
        If ds_Calc.Tables(0).Rows.Count > 0 Then
            ' Starts at 1 because each pass compares row i-1 with row i; with only one row the
            ' loop does not run.
            For i = 1 To ds_Calc.Tables(0).Rows.Count - 1
                ' Only divides when both years have a value (a sex with no row at a date stays
                ' empty) and the older year's value is nonzero. Otherwise the percentage is left
                ' empty.
                If Not IsDBNull(ds_Calc.Tables(0).Rows(i - 1).Item("Male")) AndAlso Not IsDBNull(ds_Calc.Tables(0).Rows(i).Item("Male")) AndAlso ds_Calc.Tables(0).Rows(i).Item("Male") <> 0 Then
                    ds_Calc.Tables(0).Rows(i - 1).Item("Male_Pososto") = Math.Round((((ds_Calc.Tables(0).Rows(i - 1).Item("Male") - ds_Calc.Tables(0).Rows(i).Item("Male")) / ds_Calc.Tables(0).Rows(i).Item("Male")) * 100), 0) & "%"
                End If
                If Not IsDBNull(ds_Calc.Tables(0).Rows(i - 1).Item("Female")) AndAlso Not IsDBNull(ds_Calc.Tables(0).Rows(i).Item("Female")) AndAlso ds_Calc.Tables(0).Rows(i).Item("Female") <> 0 Then
                    ds_Calc.Tables(0).Rows(i - 1).Item("Female_Pososto") = Math.Round((((ds_Calc.Tables(0).Rows(i - 1).Item("Female") - ds_Calc.Tables(0).Rows(i).Item("Female")) / ds_Calc.Tables(0).Rows(i).Item("Female")) * 100), 0) & "%"
                End If
                If Not IsDBNull(ds_Calc.Tables(0).Rows(i - 1).Item("Synolo")) AndAlso Not IsDBNull(ds_Calc.Tables(0).Rows(i).Item("Synolo")) AndAlso ds_Calc.Tables(0).Rows(i).Item("Synolo") <> 0 Then
                    ds_Calc.Tables(0).Rows(i - 1).Item("Synolo_Pososto") = Math.Round((((ds_Calc.Tables(0).Rows(i - 1).Item("Synolo") - ds_Calc.Tables(0).Rows(i).Item("Synolo")) / ds_Calc.Tables(0).Rows(i).Item("Synolo")) * 100), 0) & "%"
                End If
            Next
        End If

        Return ds_Calc
    End Function

    ''' <summary>
    ''' GridEX1_KeyDown does the same when the grid has focus.
    ''' </summary>
    Private Sub frm_TorlafenOTA_OverallView_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub bt_Graph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Graph.Click
        ' Shows the graph modally over this form for ds_OTA's current rows and disposes it once it
        ' is closed.
        Dim fm As New frm_TorlafenOTA_GraphOverall
        fm.Init_Data(ds_OTA)
        fm.StartPosition = FormStartPosition.CenterParent
        fm.ShowDialog(Me)
        fm.Dispose()
    End Sub

    Private Sub GridEX1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub ubt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Search.Click
        ' In demo mode no query is made. When both the year count and the date are empty, the
        ' button is disabled instead of searching.
        If Globals.Mode_Demo = False Then
            If txt_Num_Etos.Num_Text = "" AndAlso dt_Date.BindableValue Is DBNull.Value Then
                ubt_Search.Enabled = False
            Else
                Populate_Data()
            End If
        Else
            MessageBox.Show("Demo Version", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub dt_Date_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dt_Date.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Passes Nothing because ubt_Search_Click does not use its arguments.
            ubt_Search_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub txt_Num_Etos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_Num_Etos.KeyDown
        If e.KeyCode = Keys.Enter Then
            ubt_Search_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub dt_Date_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dt_Date.ValueChanged
        ' The search button stays enabled while the date or the year count has a value;
        ' txt_Num_Etos_Num_TextChanged applies the same rule.
        If dt_Date.BindableValue Is DBNull.Value AndAlso txt_Num_Etos.Num_Text = "" Then
            ubt_Search.Enabled = False
        Else
            ubt_Search.Enabled = True
        End If
    End Sub

    Private Sub txt_Num_Etos_Num_TextChanged() Handles txt_Num_Etos.Num_TextChanged
        ' Label2 gets singular wording for a count of exactly 1 and plural wording above 1, and is
        ' cleared for values below 1 or an empty box.
        If txt_Num_Etos.Num_Text <> "" Then
            If CType(txt_Num_Etos.Num_Text, Double) = 1 Then
                Label2.Text = "περασμένο έτος."
            ElseIf CType(txt_Num_Etos.Num_Text, Double) > 1 Then
                Label2.Text = "περασμένα έτη."
            ElseIf CType(txt_Num_Etos.Num_Text, Double) < 1 Then
                Label2.Text = ""
            End If
        Else
            Label2.Text = ""
        End If

        If dt_Date.BindableValue Is DBNull.Value AndAlso txt_Num_Etos.Num_Text = "" Then
            ubt_Search.Enabled = False
        Else
            ubt_Search.Enabled = True
        End If
    End Sub

End Class
