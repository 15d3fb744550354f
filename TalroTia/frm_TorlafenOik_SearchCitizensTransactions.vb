''' <summary>
''' Searches OikOfeil or OikProm (chosen by rdb_Ofeil) by an Eponymia prefix and/or an exact AFM,
''' and shows the hits in GridEX1. It then opens frm_TorlafenOik_ViewCitizensTransactions for the
''' selected row. Each search records in m_SearchedOfeil which table it queried. Collect_Data then
''' reads the selected row and fills ds_Ofeil through usp_MIS_ViewOfeilTransactions and ds_Prom
''' through Populate_PromData, which makes one usp_MIS_ViewPromTransactions call per MIS_Xriseis
''' row; the row's own table is looked up by ID and the other table by AFM. Both viewing handlers
''' pass these DataSets to the dialog and replace them with empty ones afterwards, because every
''' Fill appends to them.
''' </summary>
Public Class frm_TorlafenOik_SearchCitizensTransactions

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds one of eight SELECTs: the table comes from rdb_Ofeil and the WHERE clause from which
    ''' text boxes are non-empty. Every branch aliases its columns to ID, Eponymia, Eponymo, Onoma
    ''' and AFM, and Collect_Data and the view handlers read grid cells by those names.
    ''' </summary>
    Private Sub ubt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Search.Click
        Dim myConnection As SqlClient.SqlConnection = TalroTia.DAL.Globals.GetNewConnection("TorlafenOik")
        Dim myCommand As SqlClient.SqlCommand = Nothing
        Dim da As SqlClient.SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim strSQL As String = ""

        Try
            Me.Cursor = Cursors.WaitCursor

            '1η περίπτωση: Eponymia and AFM aren't empty
            '2η περίπτωση: Eponymia isn't empty and AFM is empty
            '3η περίπτωση: AFM isn't empty and Eponymia is empty
            If (txt_AFM.Text <> "" And txt_Eponymia.Text <> "") Then
                If rdb_Ofeil.Checked Then
                    strSQL = "select OikOfeilID as [ID], " & _
                                    "OikOfeilEponymia as Eponymia, " & _
                                    "OikOfeilEponymo as Eponymo, " & _
                                    "OikOfeilOnoma as Onoma, " & _
                                    "OikOfeilAFM as AFM " & _
                                    "from OikOfeil where OikOfeilEponymia like @Eponymia + '%' and OikOfeilAFM = @AFM"
                Else
                    strSQL = "select OikPromID as [ID], " & _
                                    "OikPromEponymia as Eponymia, " & _
                                    "OikPromEponymo as Eponymo, " & _
                                    "OikPromOnoma as Onoma, " & _
                                    "OikPromAFM as AFM " & _
                                    "from OikProm where OikPromEponymia like @Eponymia + '%' and OikPromAFM = @AFM"
                End If
            ElseIf (txt_AFM.Text <> "" And txt_Eponymia.Text = "") Then
                If rdb_Ofeil.Checked Then
                    strSQL = "select OikOfeilID as [ID], " & _
                                    "OikOfeilEponymia as Eponymia, " & _
                                    "OikOfeilEponymo as Eponymo, " & _
                                    "OikOfeilOnoma as Onoma, " & _
                                    "OikOfeilAFM as AFM " & _
                                    "from OikOfeil where OikOfeilAFM = @AFM"
                Else
                    strSQL = "select OikPromID as [ID], " & _
                                    "OikPromEponymia as Eponymia, " & _
                                    "OikPromEponymo as Eponymo, " & _
                                    "OikPromOnoma as Onoma, " & _
                                    "OikPromAFM as AFM " & _
                                    "from OikProm where OikPromAFM = @AFM"
                End If
            ElseIf (txt_AFM.Text = "" And txt_Eponymia.Text <> "") Then
                If rdb_Ofeil.Checked Then
                    strSQL = "select OikOfeilID as [ID], " & _
                                    "OikOfeilEponymia as Eponymia, " & _
                                    "OikOfeilEponymo as Eponymo, " & _
                                    "OikOfeilOnoma as Onoma, " & _
                                    "OikOfeilAFM as AFM " & _
                                    "from OikOfeil where OikOfeilEponymia like @Eponymia + '%'"
                Else
                    strSQL = "select OikPromID as [ID], " & _
                                    "OikPromEponymia as Eponymia, " & _
                                    "OikPromEponymo as Eponymo, " & _
                                    "OikPromOnoma as Onoma, " & _
                                    "OikPromAFM as AFM " & _
                                    "from OikProm where OikPromEponymia like @Eponymia + '%'"
                End If
            ElseIf (txt_AFM.Text = "" And txt_Eponymia.Text = "") Then
                If rdb_Ofeil.Checked Then
                    strSQL = "select OikOfeilID as [ID], " & _
                                    "OikOfeilEponymia as Eponymia, " & _
                                    "OikOfeilEponymo as Eponymo, " & _
                                    "OikOfeilOnoma as Onoma, " & _
                                    "OikOfeilAFM as AFM " & _
                                    "from OikOfeil"
                Else
                    strSQL = "select OikPromID as [ID], " & _
                                    "OikPromEponymia as Eponymia, " & _
                                    "OikPromEponymo as Eponymo, " & _
                                    "OikPromOnoma as Onoma, " & _
                                    "OikPromAFM as AFM " & _
                                    "from OikProm"
                End If
            End If

            myCommand = New SqlClient.SqlCommand(strSQL, myConnection)
            myCommand.CommandType = CommandType.Text
            ' Both parameters are added whichever branch ran; a statement that does not reference
            ' one simply leaves it unused.
            myCommand.Parameters.Add("@Eponymia", SqlDbType.VarChar).Value = txt_Eponymia.Text
            myCommand.Parameters.Add("@AFM", SqlDbType.VarChar).Value = txt_AFM.Text
            da = New SqlClient.SqlDataAdapter(myCommand)
            ds = New DataSet()
            da.Fill(ds)
            ' Recorded only after a successful Fill, so toggling the radio button after a search
            ' does not change how Collect_Data treats the rows already in the grid.
            m_SearchedOfeil = rdb_Ofeil.Checked
            ' The view button is enabled only when rows came back, which lets
            ' ubt_ViewTransactions_Click rely on GridEX1 having a current row.
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    ubt_ViewTransactions.Enabled = True
                    Me.GridEX1.DataSource = ds.Tables(0)
                Else
                    ubt_ViewTransactions.Enabled = False
                    Me.GridEX1.DataSource = Nothing
                End If
            Else
                ubt_ViewTransactions.Enabled = False
                Me.GridEX1.DataSource = Nothing
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' On failure the grid is cleared and viewing is disabled, so no rows from an earlier
            ' search stay selectable.
            Me.Cursor = Cursors.Default
            Me.GridEX1.DataSource = Nothing
            ubt_ViewTransactions.Enabled = False
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αναζήτηση." & ControlChars.CrLf & _
                                "[" & ex.Message & "]", "Αναζήτηση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            myCommand.Dispose()
            da.Dispose()
            ds.Dispose()

            myConnection.Close()
            myConnection.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Collect_Data has to run before Init_Data, because it is what fills ds_Ofeil and ds_Prom from
    ''' the selected row.
    ''' </summary>
    Private Sub ubt_ViewTransactions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_ViewTransactions.Click
        Dim frm_TorlafenOik_ViewCitizensTransactions As New frm_TorlafenOik_ViewCitizensTransactions
        Dim row As Janus.Windows.GridEX.GridEXRow = GridEX1.GetRow

        Call Collect_Data()

        frm_TorlafenOik_ViewCitizensTransactions.StartPosition = FormStartPosition.CenterParent
        ' Null Eponymia or AFM cells are passed to the dialog as empty strings.
        frm_TorlafenOik_ViewCitizensTransactions.Init_Data(ds_Ofeil, _
                                                    ds_Prom, _
                                                    IIf(row.Cells("Eponymia").Value Is DBNull.Value, "", row.Cells("Eponymia").Value), _
                                                    IIf(row.Cells("AFM").Value Is DBNull.Value, "", row.Cells("AFM").Value))
        frm_TorlafenOik_ViewCitizensTransactions.ShowDialog(Me)
        frm_TorlafenOik_ViewCitizensTransactions.Dispose()

        ' Collect_Data uses DataAdapter.Fill, which adds rows to the existing table. The sets are
        ' replaced here so that opening a second row does not also show the first row's
        ' transactions.
        ds_Ofeil = New DataSet
        ds_Prom = New DataSet
    End Sub

    Private Sub frm_TorlafenOik_SearchCitizensTransactions_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub GridEX1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        ' Unlike the button, which is disabled when a search found nothing, a double-click can
        ' happen on an empty grid, hence this guard.
        If GridEX1.RowCount < 1 Then Exit Sub

        Dim frm_TorlafenOik_ViewCitizensTransactions As New frm_TorlafenOik_ViewCitizensTransactions
        Dim row As Janus.Windows.GridEX.GridEXRow = GridEX1.GetRow
        Call Collect_Data()
        frm_TorlafenOik_ViewCitizensTransactions.StartPosition = FormStartPosition.CenterParent
        frm_TorlafenOik_ViewCitizensTransactions.Init_Data(ds_Ofeil, _
                                                    ds_Prom, _
                                                    IIf(row.Cells("Eponymia").Value Is DBNull.Value, "", row.Cells("Eponymia").Value), _
                                                    IIf(row.Cells("AFM").Value Is DBNull.Value, "", row.Cells("AFM").Value))
        frm_TorlafenOik_ViewCitizensTransactions.ShowDialog(Me)
        frm_TorlafenOik_ViewCitizensTransactions.Dispose()

        ds_Ofeil = New DataSet
        ds_Prom = New DataSet
    End Sub

    Private Sub rdb_Ofeil_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdb_Ofeil.CheckedChanged
        ' Only the title changes here; which table is queried is read from rdb_Ofeil when the
        ' search runs.
        If rdb_Ofeil.Checked = True Then
            Me.Text = "Καρτέλα Συναλλασσόμενου - Αναζήτηση σε ΟΦΕΙΛΕΤΕΣ"
        Else
            Me.Text = "Καρτέλα Συναλλασσόμενου - Αναζήτηση σε ΠΡΟΜΗΘΕΥΤΕΣ"
        End If
    End Sub

#Region " Collect_Data() "
    ''' <summary>
    ''' Filled by Collect_Data and Populate_PromData, handed to the view dialog, and replaced with
    ''' fresh empty sets after each dialog closes.
    ''' </summary>
    Private ds_Ofeil As New DataSet
    Private ds_Prom As New DataSet
    ' The kind of person the grid rows belong to, taken when the search was made.
    Private m_SearchedOfeil As Boolean = True
    ''' <summary>
    ''' Gathers the selected row's transactions from both sides. The side that was searched is
    ''' looked up by the row's ID and the other side by its AFM; the other side is skipped when AFM
    ''' is empty. ds_Prom receives one usp_MIS_ViewPromTransactions result per Xrisi, all appended
    ''' into the same table.
    ''' </summary>
    Private Sub Collect_Data()
        Dim row As Janus.Windows.GridEX.GridEXRow = GridEX1.GetRow
        Dim myConnection As SqlClient.SqlConnection = TalroTia.DAL.Globals.GetNewConnection("TorlafenOik")
        Dim myCommand As New SqlClient.SqlCommand
        Dim da As SqlClient.SqlDataAdapter = Nothing
        Dim param As SqlClient.SqlParameter = Nothing
        Dim ds As New DataSet
        Dim strSQL As String = ""
        Dim ID, AFM As String
        Dim i As Integer

        ID = "" : AFM = ""
        Me.Cursor = Cursors.WaitCursor
        ' ID is held as a String and converted with CInt when it becomes an Int parameter.
        ID = row.Cells("ID").Value
        If row.Cells("AFM").Value Is DBNull.Value Then
            AFM = ""
        Else
            AFM = CStr(row.Cells("AFM").Value)
        End If

        Try
            If m_SearchedOfeil = True Then
                myCommand = New SqlClient.SqlCommand("usp_MIS_ViewOfeilTransactions", myConnection)
                myCommand.CommandType = CommandType.StoredProcedure
                ' The Ofeil side is looked up by its own ID only; Eponymia and AFM are passed
                ' empty.
                param = New SqlClient.SqlParameter("@ID", SqlDbType.Int)                : param.Value = CInt(ID)            : myCommand.Parameters.Add(param)
                param = New SqlClient.SqlParameter("@Eponymia", SqlDbType.VarChar)      : param.Value = ""                  : myCommand.Parameters.Add(param)
                param = New SqlClient.SqlParameter("@AFM", SqlDbType.VarChar)           : param.Value = ""  : myCommand.Parameters.Add(param)

                da = New SqlClient.SqlDataAdapter(myCommand)
                da.Fill(ds_Ofeil)

                ' Without an AFM there is nothing to match on the Prom side, so ds_Prom stays
                ' empty. Exit Sub still runs the Finally block that closes the connection.
                If AFM = "" Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

                ds = TalroTia.DAL.Globals.GetDataSet("select * from MIS_Xriseis", "TorlafenOik")
                If ds.Tables.Count > 0 Then
                    If ds.Tables(0).Rows.Count > 0 Then
                        For i = 0 To ds.Tables(0).Rows.Count - 1
                            ' ID is passed as "0" and the row's AFM carries the match. For
                            ' example, three MIS_Xriseis rows give three calls, whose results pile
                            ' into ds_Prom.
                            Call Populate_PromData(CStr(ds.Tables(0).Rows(i)("Xrisi")), "0", AFM)
                        Next
                    Else
                        ' An empty MIS_Xriseis stops here with ds_Prom empty, though ds_Ofeil has
                        ' already been filled.
                        MessageBox.Show("Αδύνατη ανάκτηση δεδομένων. Δεν υπάρχει Χρήση.")
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                End If
            Else
                ' The searched side is Prom, so it is looked up by the row's ID in every Xrisi,
                ' with AFM left empty.
                ds = TalroTia.DAL.Globals.GetDataSet("select * from MIS_Xriseis", "TorlafenOik")
                If ds.Tables.Count > 0 Then
                    If ds.Tables(0).Rows.Count > 0 Then
                        For i = 0 To ds.Tables(0).Rows.Count - 1
                            Call Populate_PromData(CStr(ds.Tables(0).Rows(i)("Xrisi")), ID, "")
                        Next
                    Else
                        MessageBox.Show("Αδύνατη ανάκτηση δεδομένων. Δεν υπάρχει Χρήση.")
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                End If

                ' The Ofeil side needs an AFM to match; without one ds_Ofeil stays empty.
                If AFM = "" Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

                myCommand = New SqlClient.SqlCommand("usp_MIS_ViewOfeilTransactions", myConnection)
                myCommand.CommandType = CommandType.StoredProcedure
                ' ID 0 plus the row's AFM, mirroring the AFM-based Prom lookup in the other
                ' branch.
                param = New SqlClient.SqlParameter("@ID", SqlDbType.Int)                : param.Value = 0                   : myCommand.Parameters.Add(param)
                param = New SqlClient.SqlParameter("@Eponymia", SqlDbType.VarChar)      : param.Value = ""                  : myCommand.Parameters.Add(param)
                param = New SqlClient.SqlParameter("@AFM", SqlDbType.VarChar)           : param.Value = AFM                 : myCommand.Parameters.Add(param)

                da = New SqlClient.SqlDataAdapter(myCommand)
                da.Fill(ds_Ofeil)
            End If

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' Errors only show a message. Whatever was filled before the failure stays in ds_Ofeil
            ' and ds_Prom, and the caller still passes it to the dialog.
            Me.Cursor = Cursors.Default
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση δεδομένων." & ControlChars.CrLf & _
                                "[" & ex.Message & "]", "Ανάκτηση...", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Only the locals are disposed; ds_Ofeil and ds_Prom belong to the form and outlive
            ' this call.
            If Not ds Is Nothing Then ds.Dispose()
            If Not myCommand Is Nothing Then myCommand.Dispose()
            If Not da Is Nothing Then da.Dispose()

            myConnection.Close()
            myConnection.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs usp_MIS_ViewPromTransactions for one Xrisi and appends its rows to ds_Prom.
    ''' Collect_Data calls it once per MIS_Xriseis row, and it opens a fresh connection each time.
    ''' </summary>
    Private Sub Populate_PromData(ByVal pXrisi As String, ByVal pID As String, ByVal pAFM As String)
        Dim myConnection As SqlClient.SqlConnection = TalroTia.DAL.Globals.GetNewConnection("TorlafenOik")
        Dim myCommand As New SqlClient.SqlCommand

        Try
            myCommand = New SqlClient.SqlCommand("usp_MIS_ViewPromTransactions", myConnection)
            myCommand.CommandType = CommandType.StoredProcedure
            ' pXrisi and pID arrive as strings. pID is converted here with CInt, while pXrisi is
            ' given to an Int parameter as is and converted when the command runs.
            Dim param As New SqlClient.SqlParameter("@Xrisi", SqlDbType.Int) : param.Value = pXrisi : myCommand.Parameters.Add(param)
            param = New SqlClient.SqlParameter("@ID", SqlDbType.Int) : param.Value = CInt(pID) : myCommand.Parameters.Add(param)
            param = New SqlClient.SqlParameter("@Eponymia", SqlDbType.VarChar) : param.Value = "" : myCommand.Parameters.Add(param)
            param = New SqlClient.SqlParameter("@AFM", SqlDbType.VarChar) : param.Value = pAFM : myCommand.Parameters.Add(param)

            Dim da As New SqlClient.SqlDataAdapter(myCommand)
            da.Fill(ds_Prom)
        Catch ex As Exception
            ' A failure shows a message and returns normally, so Collect_Data's loop goes on with
            ' the next Xrisi.
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & ControlChars.CrLf & _
                                 "[" & ex.Message & "]")
        Finally
            myCommand.Dispose()

            myConnection.Close()
            myConnection.Dispose()
        End Try
    End Sub
#End Region

    Private Sub txt_Eponymia_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_Eponymia.KeyDown
        ' Enter in either box runs the same search as the button; that handler does not use sender
        ' or e, so Nothing is passed.
        If e.KeyCode = Keys.Enter Then ubt_Search_Click(Nothing, Nothing)
    End Sub

    Private Sub txt_AFM_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_AFM.KeyDown
        If e.KeyCode = Keys.Enter Then ubt_Search_Click(Nothing, Nothing)
    End Sub
End Class
