''' <summary>
''' Lets the user set a day, month and year filter, loads query results for the chosen year into
''' GridEX1, and opens related forms inside the same MDI container. On load, the filter is set to
''' today's date. bt_Gen fetches the data, and GridEX1_FormattingRow then labels the grid's columns.
''' </summary>
Public Class frm_Torlafen_Gardetro

    Private Sub bt_CleanFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_CleanFilter.Click
        ' CStr(Nothing) gives an empty string, so all three filter inputs end up blank.
        Me.Day_C.Text = CStr(Nothing)
        Me.Month_dt.BindableValue = Nothing
        Me.Year_C.Text = CStr(Nothing)
    End Sub


    Private Sub bt_Gen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Gen.Click
        Dim ds As New DataSet
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Only the year text reaches the query; the other two arguments are empty, so the day
            ' and month inputs do not affect the result.
            ds = DAL.Load_Data.LoadFromTorlafen_Gardetro_Gen(Me.Year_C.Text, "", "")

            ' RetrieveStructure rebuilds the columns from the returned table only when rows exist;
            ' an empty result clears the grid.
            If ds.Tables(0).Rows.Count <> 0 Then
                Me.GridEX1.DataSource = ds.Tables(0)
                Me.GridEX1.RetrieveStructure()
            Else
                Me.GridEX1.DataSource = Nothing
            End If

        Catch myEX As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Πρόβλημα ανάκτησης δεδομένων" & vbCrLf & "[" & myEX.Message & "]", "Γεννήσεις...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' The sender decides which form opens; UiButton1 and any other sender open the Gen form.
    ''' </summary>
    Private Sub bt_Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UiButton1.Click, bt_Death.Click, bt_Wed.Click
        Dim frm As Form
        If sender Is bt_Death Then
            frm = New frm_Torlafen_Gardetro_Death
        ElseIf sender Is bt_Wed Then
            frm = New frm_Torlafen_Gardetro_Wed
        Else
            frm = New frm_Torlafen_Gardetro_Gen
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            ' The new form shares this form's MDI parent and so opens beside it.
            frm.MdiParent = Me.MdiParent
            frm.Show()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub bt_Today_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Today.Click
        Me.Day_C.Text = CStr(Today.Day)
        Me.Month_dt.BindableValue = Date.Today
        Me.Year_C.Text = CStr(Today.Year)
    End Sub

    Private Sub frm_Torlafen_Gardetro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The Today handler ignores its arguments, so passing Nothing is enough to set the
        ' defaults.
        bt_Today_Click(Nothing, Nothing)
    End Sub


    Private Sub GridEX1_FormattingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GridEX1.FormattingRow
        ' Runs for every row and relies on the result having columns named cnt and Child_Sex.
        e.Row.Cells("cnt").Column.Caption = "Πλήθος"
        ' "#,#" adds group separators, and a zero count shows as blank.
        e.Row.Cells("cnt").Column.FormatString = "#,#"

        e.Row.Cells("Child_Sex").Column.Caption = "Φύλο"

    End Sub
End Class
