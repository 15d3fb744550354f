' Shows how many records fall in each age decade, plus an unknown-age bucket, with each bucket's
' share of the total, and keeps a per-user grid layout file. Load first restores any saved layout,
' then builds the table and calls Populate_Data. Populate_Data runs the same stored procedure once
' per age range and adds each count to Synolo_Dim. Compute_Pososta needs that finished total to
' fill the percentage column. On closing the layout is written back only if the grid's columns
' still match those captured at Load.
Option Explicit On

Imports System.Data
Imports System.Data.SqlClient
Imports Janus.Windows.GridEX

Public Class frm_TorlafenOTA_AgePerDecade

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by GridEX1_MouseUp to the column under the pointer; Hide_Column hides whichever column
    ''' that was.
    ''' </summary>
    Private colDropDown As GridEXColumn
    Private OLD_No_GrideExColumns As Integer
    ''' <summary>
    ''' Taken at Load before the saved layout is applied, so Save_Gridex_Layout can tell whether the
    ''' column set has changed since.
    ''' </summary>
    Private OLD_RootTable As GridEXColumnCollection

    'Περιεχει τα δεδομενα (πληροφορια) του ερωτηματολογιου
    Private ds As DataSet
    ''' <summary>
    ''' Columns are built in the constructor but added to this table only in Load; Synolo_Dim holds
    ''' the running total that the percentages divide by.
    ''' </summary>
    Private ds_table As DataTable
    Private c1, c2, c3 As DataColumn
    Private row As DataRow

    'Περιεχει το συνολικο αποτελεσμα του Ερωτηματολογιου
    Private Synolo_Dim As Integer

    Public Sub New()
        MyBase.New()

        ds = New DataSet("TorlafenOTA_PerDecade")
        ds_table = New DataTable("TorlafenOTA_PerDecade")
        ' The empty third argument is the expression, so all three are plain data columns: label,
        ' count, and percentage as text.
        c1 = New DataColumn("Years", System.Type.GetType("System.String"), "")
        c2 = New DataColumn("cnt", System.Type.GetType("System.Int32"), "")
        c3 = New DataColumn("cnt_Pososto", System.Type.GetType("System.String"), "")

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub Hide_Column(ByVal sender As Object, ByVal s As EventArgs)
        colDropDown.Visible = False
    End Sub

    Private Sub GridEX1_MouseUp(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.MouseEventArgs) Handles GridEX1.MouseUp
        colDropDown = GridEX1.ColumnFromPoint(e.X, e.Y)
    End Sub

    Private Sub frm_TorlafenOTA_AgePerDecade_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Save_Gridex_Layout()
    End Sub

    ''' <summary>
    ''' Keeps at most one layout file per user; on any error it silently does nothing, so closing
    ''' the form is never blocked.
    ''' </summary>
    Private Sub Save_Gridex_Layout()
        Dim Diafora As Boolean
        Try

            ' Example: 3 columns at Load and 3 now, but column 1 bound to a different DataMember,
            ' sets Diafora and deletes the file instead of saving it.
            If GridEX1.RootTable.Columns.Count = OLD_RootTable.Count Then
                Dim L As Integer
                For L = 0 To OLD_RootTable.Count - 1
                    If GridEX1.RootTable.Columns(L).DataMember <> OLD_RootTable(L).DataMember Then
                        Diafora = True
                    End If
                Next

                If Diafora = True Then
                    ' Deleting the file means the next Load falls back to the designer layout
                    ' rather than applying one saved for other columns.
                    System.IO.File.Delete(Application.StartupPath & "\1032\" & TalroTia.DAL.Globals.UserName & "_TorlafenOTA_AgePerDecade.gxl")
                Else
                    ' The folder beside the exe may not exist yet on a new installation.
                    Dim stream As System.IO.Stream = System.IO.File.Create(Application.StartupPath & "\1032\" & TalroTia.DAL.Globals.UserName & "_TorlafenOTA_AgePerDecade.gxl")
                    Try
                        GridEX1.SaveLayoutFile(stream)
                        stream.Flush()
                    Finally
                        stream.Close()
                    End Try
                End If
            Else
                System.IO.File.Delete(Application.StartupPath & "\1032\" & TalroTia.DAL.Globals.UserName & "_TorlafenOTA_AgePerDecade.gxl")
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frm_TorlafenOTA_AgePerDecade_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim L As Integer
        Try
            OLD_No_GrideExColumns = GridEX1.Tables(0).Columns.Count
            OLD_RootTable = GridEX1.RootTable.Columns
            ' Dir returns an empty string when the file is absent, so a first run skips restoring.
            If Dir(Application.StartupPath & "\1032\" & TalroTia.DAL.Globals.UserName & "_TorlafenOTA_AgePerDecade.gxl") <> "" Then
                Dim StrmGr1 As System.IO.Stream
                StrmGr1 = System.IO.File.OpenRead(Application.StartupPath & "\1032\" & TalroTia.DAL.Globals.UserName & "_TorlafenOTA_AgePerDecade.gxl")
                Try
                    GridEX1.LoadLayoutFile(StrmGr1)
                Finally
                    StrmGr1.Close()
                End Try
                ' Hidden columns are taken out of the field chooser, but only when the first
                ' column is itself hidden and listed there.
                If GridEX1.RootTable.Columns(0).Visible = False AndAlso GridEX1.RootTable.Columns(0).ShowInFieldChooser = True Then
                    For L = 0 To GridEX1.RootTable.Columns.Count - 1
                        If GridEX1.RootTable.Columns(L).Visible = False AndAlso GridEX1.RootTable.Columns(L).ShowInFieldChooser = True Then
                            GridEX1.RootTable.Columns(L).ShowInFieldChooser = False
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα ανάκτησης ρυθμίσεων Λίστας." & ControlChars.NewLine & "[" & ex.Message & "]")
        End Try

        Try
            ' Load runs once per form instance, so the table and columns are attached once;
            ' calling this again would add them twice.
            ds.Tables.Add(ds_table)
            ds_table.Columns.Add(c1)
            ds_table.Columns.Add(c2)
            ds_table.Columns.Add(c3)

            Populate_Data()
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & ControlChars.NewLine & "[" & ex.Message & "]")
            ' Close is deferred with BeginInvoke so it runs after the Load handler returns.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End Try
    End Sub

    Private Sub Populate_Data()
        Dim fDbConTalroTia As SqlConnection

        fDbConTalroTia = TalroTia.DAL.Globals.GetNewConnection("TorlafenOTA")
        Dim sqlCom As SqlCommand = New SqlCommand()

        Dim sqlRdr1 As SqlDataReader
        sqlRdr1 = Nothing

        Dim param As New SqlParameter
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Clearing rows and resetting the total lets the method start from an empty table each
            ' time.
            ds.Tables(0).Clear()
            Synolo_Dim = 0

            'Αρχικα υπολογίζει όσους έχουν άγνωστη ηλικία
            sqlCom = New SqlCommand("usp_MIS_TorlafenOTA_AgePerDecade", fDbConTalroTia)
            sqlCom.CommandType = CommandType.StoredProcedure

            ' With -1 for both bounds the call fetches the unknown-age count, whose row is added
            ' before the decade rows and so appears first.
            param = New SqlParameter("@AgeFrom", SqlDbType.Int)
            param.Value = -1
            sqlCom.Parameters.Add(param)

            param = New SqlParameter("@AgeTo", SqlDbType.Int)
            param.Value = -1
            sqlCom.Parameters.Add(param)

            sqlRdr1 = sqlCom.ExecuteReader()
            If sqlRdr1.HasRows Then
                'While there is a record in SELECT statement
                row = ds_table.NewRow()

                ' One table row per call: every record read adds its cnt to the total, but the row
                ' keeps the cnt of the last record.
                While sqlRdr1.Read
                    row("Years") = "Άγνωστη Ηλικία"
                    row("cnt") = sqlRdr1.Item("cnt")
                    Synolo_Dim = Synolo_Dim + sqlRdr1.Item("cnt")
                End While
                ds_table.Rows.Add(row)
            End If

            sqlRdr1.Close()

            Dim ix As Integer
            ' ix takes 1, 11, 21 … 81, nine calls: 0–10, 11–20 … 71–80, and 81–200 shown as "81 -
            ' ...".
            For ix = 1 To 90 Step 10
                sqlCom = New SqlCommand("usp_MIS_TorlafenOTA_AgePerDecade", fDbConTalroTia)
                sqlCom.CommandType = CommandType.StoredProcedure

                If ix = 1 Then
                    param = New SqlParameter("@AgeFrom", SqlDbType.Int)
                    param.Value = 0
                    sqlCom.Parameters.Add(param)
                Else
                    param = New SqlParameter("@AgeFrom", SqlDbType.Int)
                    param.Value = ix
                    sqlCom.Parameters.Add(param)
                End If

                If ix = 81 Then
                    param = New SqlParameter("@AgeTo", SqlDbType.Int)
                    param.Value = 200
                    sqlCom.Parameters.Add(param)
                Else
                    param = New SqlParameter("@AgeTo", SqlDbType.Int)
                    param.Value = ix + 9
                    sqlCom.Parameters.Add(param)
                End If

                sqlRdr1 = sqlCom.ExecuteReader()
                If sqlRdr1.HasRows Then
                    'While there is a record in SELECT statement
                    row = ds_table.NewRow()

                    While sqlRdr1.Read
                        If ix = 1 Then
                            row("Years") = "0 - " & CStr(ix + 9)
                        ElseIf ix = 81 Then
                            row("Years") = CStr(ix) & " - " & "..."
                        Else
                            row("Years") = CStr(ix) & " - " & CStr(ix + 9)
                        End If
                        row("cnt") = sqlRdr1.Item("cnt")
                        Synolo_Dim = Synolo_Dim + sqlRdr1.Item("cnt")
                    End While
                    ds_table.Rows.Add(row)
                End If

                sqlRdr1.Close()
            Next

            ' Percentages are computed only now, because each needs the total of all buckets.
            ds = Compute_Pososta(ds)

            GridEX1.DataSource = ds.Tables(0)
            ' "#,#" groups thousands with the culture's separator, e.g. 12345 gives "12,345"; a
            ' total of 0 gives an empty string.
            Label1.Text = "Σύνολο :      " & Synolo_Dim.ToString("#,#")

        Catch ex As Exception
            ' On failure, rows already added stay in the table, but the grid is not bound and no
            ' total is shown.
            Me.Cursor = Cursors.Default

            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & ControlChars.NewLine & "[" & ex.Message & "]")

        Finally
            Me.Cursor = Cursors.Default
            sqlCom.Dispose()
            If Not sqlRdr1 Is Nothing Then sqlRdr1.Close()

            ' The connection is closed and disposed here whether or not the queries succeeded.
            fDbConTalroTia.Close()
            fDbConTalroTia.Dispose()
        End Try
    End Sub

    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Works on the DataSet it is given and returns that same object. Rows whose cnt is 0 keep an
    ''' empty percentage, so when every cnt is 0 no division by Synolo_Dim happens. Example: cnt 37
    ''' of total 250 gives 14.8, stored as "15%". Math.Round rounds halves to even, so 1 of 40 (2.5)
    ''' gives "2%".
    ''' </summary>
    Private Function Compute_Pososta(ByVal ds As DataSet) As DataSet
        Dim ds_temp As DataSet

        ds_temp = ds
        If ds_temp.Tables(0).Rows.Count > 0 Then
            Dim j As Integer
            For j = 0 To ds_temp.Tables(0).Rows.Count - 1
                If ds_temp.Tables(0).Rows(j).Item("cnt") <> 0 Then
                    ds_temp.Tables(0).Rows(j).Item("cnt_Pososto") = Math.Round(ds_temp.Tables(0).Rows(j).Item("cnt") / Synolo_Dim * 100, 0) & "%"
                End If
            Next
        End If

        Return ds_temp
    End Function

    ''' <summary>
    ''' Escape is handled here and again for the grid, so the form closes from either control that
    ''' raises the key event.
    ''' </summary>
    Private Sub frm_TorlafenOTA_AgePerDecade_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub bt_Graph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Graph.Click
        Dim newfrm As frm_TorlafenOTA_GraphAgePerDecade = New frm_TorlafenOTA_GraphAgePerDecade
        ' The graph form gets the same DataSet, percentage column included.
        newfrm.Init_Data(ds)

        newfrm.ShowDialog(Me)
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        newfrm.Dispose()
    End Sub

    Private Sub ubt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Search.Click
        ' Opens a separate modal form; no data from this form is passed to it.
        Dim newfrm As frm_TorlafenOTA_ShowCountM_F = New frm_TorlafenOTA_ShowCountM_F

        newfrm.ShowDialog(Me)
        newfrm.Dispose()
    End Sub

End Class
