' A form that lists the results of a stored procedure in a grid and remembers each user's grid
' layout. On load it reads the user's saved layout file from the 1032 folder beside the
' executable, then fills the shared DataSet and binds its first table to the grid. On closing it
' writes the layout back only if the grid's columns still match those captured at load, and
' otherwise deletes the file. The same DataSet is handed to the graph form.
Imports System.Data.SqlClient
Imports System.IO
Imports TalroTia.DAL

Public Class frm_TorlafenOTA_Count_Ithag
    ''' <summary>
    ''' Set on every MouseUp over the grid to the column at the pointer; Hide_Column hides whichever
    ''' column was stored last.
    ''' </summary>
    Dim colDropDown As Janus.Windows.GridEX.GridEXColumn
    Dim OLD_No_GrideExColumns As Integer
    ''' <summary>
    ''' Captured in Load before any saved layout is applied. Save_Gridex_Layout compares the grid's
    ''' current column count and DataMember order against it.
    ''' </summary>
    Dim OLD_RootTable As Janus.Windows.GridEX.GridEXColumnCollection
    ''' <summary>
    ''' Filled by Populate_Data; only Tables(0) is bound to the grid, while the whole set goes to
    ''' the graph form.
    ''' </summary>
    Dim ds As New DataSet

    Private Sub frm_TorlafenOTA_Count_Ithag_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim ds_Layout As New DataSet

        'Count No of Default GridEX Columns 
        Try
            ' Read before LoadLayoutFile so the designer's columns serve as the baseline.
            OLD_No_GrideExColumns = GridEX1.Tables(0).Columns.Count
            OLD_RootTable = GridEX1.RootTable.Columns
            Dim reader As FileStream
            ' Dir returns a file name only when the file exists, so a layout is loaded only for
            ' users who have saved one.
            If Dir(Application.StartupPath & "\1032\" & Globals.UserName & "_TorlafenOTA_Count_Ithag.gxl") <> "" Then
                reader = File.OpenRead(Application.StartupPath & "\1032\" & Globals.UserName & "_TorlafenOTA_Count_Ithag.gxl")
                Try
                    GridEX1.LoadLayoutFile(reader)
                Finally
                    ' Closing in Finally releases the file even when loading fails; that error
                    ' reaches the Catch below, and the data is still loaded.
                    reader.Close()
                End Try
                ' Checks only the first column. If it is hidden but still listed in the field
                ' chooser, every column in that state is removed from the chooser.
                If GridEX1.RootTable.Columns(0).Visible = False AndAlso GridEX1.RootTable.Columns(0).ShowInFieldChooser = True Then
                    For i As Integer = 0 To GridEX1.RootTable.Columns.Count - 1
                        If GridEX1.RootTable.Columns(i).Visible = False AndAlso GridEX1.RootTable.Columns(i).ShowInFieldChooser = True Then
                            GridEX1.RootTable.Columns(i).ShowInFieldChooser = False
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα ανάκτησης ρυθμίσεων Λίστας." & ControlChars.CrLf & "[" & ex.Message & "]")
        End Try


        ' An error in Populate_Data reaches this handler, which shows it and closes the form.
        Try
            Populate_Data()

            ' If the procedure returns no result set, Tables(0) throws and the Catch closes the
            ' form.
            GridEX1.DataSource = ds.Tables(0)
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & ControlChars.CrLf & "[" & ex.Message & "]")
            ' BeginInvoke defers the close until the Load handler has returned.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End Try


    End Sub


    Private Sub Populate_Data()

        Dim sqlConn As SqlClient.SqlConnection
        Dim sqlComm As New SqlClient.SqlCommand
        Dim da As SqlClient.SqlDataAdapter
        ' A new connection is made on each call and released in the Finally below.
        sqlConn = Globals.GetNewConnection("TorlafenOTA")


        Try
            Me.Cursor = Cursors.WaitCursor
            sqlComm = New SqlCommand("usp_MIS_TorlafenOTA_Count_Ithag", sqlConn)
            sqlComm.CommandType = CommandType.StoredProcedure
            da = New SqlClient.SqlDataAdapter(sqlComm)
            ' Fill adds the procedure's result tables to the form-level ds.
            da.Fill(ds)

        Finally
            ' Runs whether or not Fill throws, so the cursor is restored; the exception still
            ' reaches Load.
            Me.Cursor = Cursors.Default
            sqlComm.Dispose()
            sqlConn.Close()
            sqlConn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' For each row i from 1, writes into row i-1 the change of its Synolo relative to row i as a
    ''' whole-number percent string. For example, 120 over 100 gives "20%". Rows whose next row has
    ''' Synolo 0 are skipped, and the last row gets no value. ds_new refers to the same DataSet
    ''' passed in, so the input is changed in place. Math.Round with 0 digits rounds halves to even,
    ''' so 2.5 becomes 2.
    ''' </summary>
    Private Function Compute_Pososta(ByVal ds As DataSet) As DataSet
        Dim ds_new As New DataSet

        ds_new = ds

        If ds_new.Tables(0).Rows.Count > 0 Then
            For i As Integer = 1 To ds_new.Tables(0).Rows.Count - 1
                If ds_new.Tables(0).Rows(i).Item("Synolo") <> 0 Then
                    ds.Tables(0).Rows(i - 1).Item("Synolo_Pososta") = _
                       Math.Round((((ds_new.Tables(0).Rows(i - 1).Item("Synolo") - ds_new.Tables(0).Rows(i).Item("Synolo")) / ds_new.Tables(0).Rows(i).Item("Synolo")) * 100), 0) & "%"
                End If
            Next i
        End If

        Return ds_new
    End Function

    Private Sub GridEX1_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GridEX1.FormattingRow
        ' "#,#" adds group separators; in .NET, a zero formatted this way shows as an empty cell.
        e.Row.Cells("cnt").Column.FormatString = "#,#"
    End Sub

    Private Sub frm_TorlafenOTA_Count_Ithag_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub


    Private Sub bt_Show_Columns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GridEX1.ShowFieldChooser(Me)
    End Sub


    Private Sub Hide_Column(ByVal sender As System.Object, ByVal s As System.EventArgs)
        colDropDown.Visible = False
    End Sub

    Private Sub GridEX1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GridEX1.MouseUp
        colDropDown = GridEX1.ColumnFromPoint(e.X, e.Y)
    End Sub

    ''' <summary>
    ''' Any exception is swallowed so that closing is never blocked.
    ''' </summary>
    Private Sub Save_Gridex_Layout()
        Dim FromSaveAs As Boolean
        Dim writer As FileStream
        Dim i As Integer

        'Save Gridex Layouts 
        Try
            ' The layout is saved only if the column count and each column's DataMember still
            ' match the load-time snapshot. For example, 5 columns at load and 6 now leads to
            ' deletion, so the next load uses the designer defaults.
            If GridEX1.RootTable.Columns.Count = OLD_RootTable.Count Then
                For i = 0 To OLD_RootTable.Count - 1
                    If GridEX1.RootTable.Columns(i).DataMember <> OLD_RootTable(i).DataMember Then FromSaveAs = True
                Next
                If FromSaveAs = True Then
                    File.Delete(Application.StartupPath & "\1032\" & Globals.UserName & "_TorlafenOTA_Count_Ithag.gxl")
                    Exit Sub
                End If
                ' The folder beside the exe may not exist yet on a new installation.
                writer = File.Create(Application.StartupPath & "\1032\" & Globals.UserName & "_TorlafenOTA_Count_Ithag.gxl")
                Try
                    GridEX1.SaveLayoutFile(writer)
                    writer.Flush()
                Finally
                    writer.Close()
                End Try
            Else
                File.Delete(Application.StartupPath & "\1032\" & Globals.UserName & "_TorlafenOTA_Count_Ithag.gxl")

            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frm_TorlafenOTA_Count_Ithag_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Runs on every close, including Escape, the close button and the BeginInvoke close after
        ' a load failure.
        Save_Gridex_Layout()
    End Sub


    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub

    Private Sub GridEX1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick

    End Sub

    Private Sub ubt_Graph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Graph.Click
        Dim frm As New frm_TorlafenOTA_GraphIthag

        ' With no rows there is nothing to graph, so the graph form is never created.
        If GridEX1.RowCount < 1 Then
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            ' The graph form gets the same DataSet the grid shows; the cursor is reset on both the
            ' success and failure paths.
            frm.Init_Data(ds)

            frm.Owner = Me
            frm.Show()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & vbCrLf & "[" & ex.Message & "]")
        End Try
    End Sub


End Class
