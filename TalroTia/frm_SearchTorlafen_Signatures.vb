''' <summary>
''' Lists signature records in a Janus GridEX, filtered by title and capped by a row limit, and
''' opens frm_EditTorlafen_Signatures to add or edit a record. ShowData is the single reload path.
''' It runs on load, search, refresh and after a mass delete. It also runs when the edit form
''' reports ChangesMade, and it reselects the previously current S_ID after each reload.
''' Read_Actions uses API.HasAction with SELECTED_APPLICATION values to decide whether the delete
''' menu entry is added and whether the new and edit buttons are enabled. Toolbar clicks are routed
''' by each button's Tag string.
''' </summary>
Public Class frm_SearchTorlafen_Signatures

#Region "Events"
    Private Sub frm_SearchTorlafen_Signatures_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.cmb_Count.Items.Add("50")
        Me.cmb_Count.Items.Add("100")
        Me.cmb_Count.Items.Add("500")
        Me.cmb_Count.Items.Add("1000")
        Me.cmb_Count.Items.Add("50000")
        ' With nothing selected, cmb_Count.Text is empty, so the first ShowData takes the
        ' non-numeric row limit of 1000000.
        Me.cmb_Count.SelectedIndex = -1

        ShowData()

        ' Selecting tab 1 fires TabControl1_SelectedIndexChanged, which enables ToolBarButton2.
        ' Read_Actions runs afterwards, so the EDIT_ROW permission decides that button's final
        ' state on load.
        Me.TabControl1.SelectedIndex = 1

        Read_Actions()
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause and is attached only by Read_Actions. It deletes each
    ''' selected record by S_ID, one data-layer call per row, and reloads the grid once at the end.
    ''' An exception stops the remaining deletions and shows its message.
    ''' </summary>
    Private Sub Mass_Del(ByVal sender As Object, ByVal s As System.EventArgs)
        If MessageBox.Show("Να διαγραφούν οι επιλεγμένες εγγραφές;", "Διαγραφή...", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Try
                Dim i As Integer
                For i = 0 To Me.GridEX1.SelectedItems.Count - 1
                    Dim o_gridExRow As Janus.Windows.GridEX.GridEXRow = Me.GridEX1.SelectedItems(i).GetRow
                    ' Selected items that yield no row are skipped.
                    If Not o_gridExRow Is Nothing Then
                        Dim o_Torlafen_Signatures As TalroTia.Objects.Torlafen_Signatures = o_gridExRow.DataRow

                        TalroTia.DAL.Provide_Data.DeleteSqlTorlafen_Signatures(CStr(o_Torlafen_Signatures.S_ID))
                    End If
                Next

                ShowData()

            Catch oex As Exception
                MessageBox.Show(oex.Message)
            End Try
        End If
    End Sub

#End Region

#Region "Functions"

    Private Sub Read_Actions()
        If API.HasAction(SELECTED_APPLICATION.DELETE) Then
            ' The menu entry is added only with the DELETE action, so without it Mass_Del cannot
            ' be reached.
            Me.mnu_Delete.MenuItems.Add("Διαγραφή εγγραφών", AddressOf Mass_Del)
        End If

        '------NEW_ROW---------------------
        If API.HasAction(SELECTED_APPLICATION.NEW_ROW) Then
            ToolBarButton1.Enabled = True
        Else
            ToolBarButton1.Enabled = False
        End If
        '------EDIT_ROW--------------------
        If API.HasAction(SELECTED_APPLICATION.EDIT_ROW) Then
            ToolBarButton2.Enabled = True
        Else
            ToolBarButton2.Enabled = False
        End If
    End Sub

    Private Sub ShowData()
        ' -1 means no row was current, so no reselection is tried after the reload.
        Dim lSel_Id As Long
        lSel_Id = -1

        Dim curExRow As Janus.Windows.GridEX.GridEXRow = Me.GridEX1.GetRow

        If Not curExRow Is Nothing Then
            lSel_Id = CLng(curExRow.Cells("S_ID").Value)
        End If

        Dim count As Integer

        Try
            ' For example, "500" gives 500, while empty text or "abc" gives 1000000. "9999999999"
            ' passes IsNumeric, but Convert.ToInt32 overflows and the catch sets 50.
            If IsNumeric(Me.cmb_Count.Text) Then
                count = Convert.ToInt32(Me.cmb_Count.Text)
            Else
                count = 1000000
            End If
        Catch exc As Exception
            count = 50
        End Try

        ' The first argument is passed empty, and the title text box is the only filter.
        Dim aTorlafen_Signatures() As Objects.Torlafen_Signatures = DAL.Load_Data.LoadAllTorlafen_SignaturesFromDb("", txt_Title.Text, count).ToArray

        Me.GridEX1.DataSource = aTorlafen_Signatures

        If Not (lSel_Id = -1) Then
            ' This reselects the remembered record if it is still among the reloaded rows.
            Me.GridEX1.Find(Me.GridEX1.RootTable.Columns("S_ID"), Janus.Windows.GridEX.ConditionOperator.Equal, lSel_Id, -1, 1)
        End If
    End Sub

#End Region

#Region "Events"

    Private Sub bt_Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Search.Click
        ShowData()
        Me.TabControl1.SelectedIndex = 1
    End Sub
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Me.ToolBarButton3.Enabled = (TabControl1.SelectedIndex = 1)
        ' Both buttons are usable only while tab 1 is shown.
        Me.ToolBarButton2.Enabled = (TabControl1.SelectedIndex = 1)
    End Sub

    Private Sub bt_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Clear.Click
        txt_Title.Text = ""
        Me.cmb_Count.SelectedIndex = -1
        ' Clearing the text as well as the index makes the next search use the 1000000 limit.
        Me.cmb_Count.Text = ""
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        If e.Button.Tag = "CARD" Then
            If GridEX1.View = Janus.Windows.GridEX.View.Table Then
                GridEX1.View = Janus.Windows.GridEX.View.CardView
            Else
                GridEX1.View = Janus.Windows.GridEX.View.Table
            End If
        ElseIf e.Button.Tag = "EDIT" Then
            EditTorlafen_Signatures()
        ElseIf e.Button.Tag = "NEW" Then
            NewTorlafen_Signatures()
        ElseIf e.Button.Tag = "REFRESH" Then
            ShowData()
        ElseIf e.Button.Tag = "HELP" Then
        ElseIf e.Button.Tag = "CLOSE" Then
            Me.Close()
        End If
    End Sub

    Private Sub EditTorlafen_Signatures()
        Dim o_gridExRow As Janus.Windows.GridEX.GridEXRow = Me.GridEX1.GetRow

        If o_gridExRow Is Nothing Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' Gathers the S_ID of every grid row in grid order. These IDs go to the edit form together
        ' with the current row position.
        Dim myIDs(Me.GridEX1.RowCount - 1) As Integer

        Dim i As Integer

        For i = 0 To Me.GridEX1.RowCount - 1
            myIDs(i) = CInt(Me.GridEX1.GetRow(i).Cells("S_ID").Value)
        Next

        ' The record is read from the current row, which was checked for Nothing above.
        Dim o_Torlafen_Signatures As TalroTia.Objects.Torlafen_Signatures = o_gridExRow.DataRow

        Dim o_AddForm As frm_EditTorlafen_Signatures

        o_AddForm = New frm_EditTorlafen_Signatures

        o_AddForm.CurrentIndex = Me.GridEX1.Row
        o_AddForm.IDs = myIDs

        o_AddForm.InitData(o_Torlafen_Signatures.S_ID)

        Me.Cursor = Cursors.Default

        ' The dialog result is ignored. Whether the grid reloads depends only on ChangesMade.
        Dim dlgR As DialogResult = o_AddForm.ShowDialog(Me)


        If o_AddForm.ChangesMade Then
            ShowData()
        End If
        o_AddForm.Dispose()
    End Sub

    Private Sub NewTorlafen_Signatures()
        Dim o_AddForm As frm_EditTorlafen_Signatures

        o_AddForm = New frm_EditTorlafen_Signatures

        ' Passes -1 instead of an existing S_ID.
        o_AddForm.InitData(-1)

        Dim dlgR As DialogResult = o_AddForm.ShowDialog(Me)

        If o_AddForm.ChangesMade Then
            ShowData()
        End If
        o_AddForm.Dispose()
    End Sub

    Private Sub frm_SearchTorlafen_Signatures_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F8 Then
            ' F8 returns to tab 0.
            Me.TabControl1.SelectedIndex = 0
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then
        End If
    End Sub

    Private Sub GridEX1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEX1.DoubleClick
        EditTorlafen_Signatures()
    End Sub
    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        ' Escape in the grid closes the form, the same as the form-level handler.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then
        End If
    End Sub
#End Region

End Class

''' <summary>
''' The Torlafen_Action IDs the signature windows check with API.HasAction.
''' </summary>
Public Enum SELECTED_APPLICATION
    NEW_ROW = 1
    EDIT_ROW = 2
    DELETE = 3
End Enum
