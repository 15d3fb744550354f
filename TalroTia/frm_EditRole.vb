' Edits one role at a time: its description, its application and the list of actions granted to
' it, shown in a grid. A caller fills IDs and CurrentIndex, calls PreloadData to fill the two
' combo boxes, then calls InitData with a role ID. From there the toolbar and function keys drive
' navigation through IDs, and new, copy, edit, save and delete. Rights added or removed in the
' grid only change the in-memory RoleActions array until SaveRecord writes the role and then
' rewrites all of its rights. Changed marks unsaved edits on screen, while ChangesMade tells the
' caller that the database was written.
Imports TalroTia.Objects
Imports TalroTia.DAL
Imports System.Data.SqlClient

Public Class frm_EditRole
    Inherits frm_EditBase

    ''' <summary>
    ''' Role IDs the toolbar navigates through, in order. It may be Nothing, in which case
    ''' navigation is disabled and a newly saved role starts the array.
    ''' </summary>
    Public IDs() As Integer
    ''' <summary>
    ''' Position in IDs of the role on screen, or -1 while a new or copied role has not been saved.
    ''' </summary>
    Public CurrentIndex As Integer
    ''' <summary>
    ''' Rights shown in GridEX1 for the current role; they are edited in memory and written to the
    ''' database only by SaveRecord.
    ''' </summary>
    Private RoleActions() As Objects.UserRight

    ''' <summary>
    ''' Set by every text or application change, including those made while loading, so loaders
    ''' reset it to False afterwards.
    ''' </summary>
    Public Changed As Boolean = False
    ''' <summary>
    ''' Set once a save or delete reached the database, for the caller to check after the form
    ''' closes.
    ''' </summary>
    Public ChangesMade As Boolean = False


    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Exactly one match shows that role read-only, while any other count, such as an ID not found,
    ''' falls back to a blank, editable new record. LoadGrid runs after InitData because changing
    ''' the application empties RoleActions, and Changed is reset last because filling the fields
    ''' raises the change handlers.
    ''' </summary>
    Public Sub InitData(ByVal RoleID As Integer)
        Me.Cursor = Cursors.WaitCursor
        Dim objs As Objects.Role() = Load_Data.LoadAllRoleFromDb(CStr(RoleID), "", "", -1).ToArray()
        If objs.Length = 1 Then
            InitData(objs(0))
            LoadGrid()
            Changed = False
            EnableFields(False)
        Else
            Dim o As Objects.Role = Nothing
            InitData(o)
            LoadGrid()
            Changed = False
            EnableFields(True)
            txt_RoleID.ReadOnly = True '//Locked for auto-increment fields
        End If
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Passing Nothing clears every field instead of showing a role.
    ''' </summary>
    Public Sub InitData(ByVal o As Objects.Role)
        If Not o Is Nothing Then
            txt_RoleID.Text = CStr(o.RoleID)
            txt_RoleDescr.Text = CStr(o.RoleDescr)
            cmb_Application.SelectedValue = o.AppID
        Else
            txt_RoleID.Text = ""
            txt_RoleDescr.Text = ""
            cmb_Application.SelectedValue = Nothing
            cmb_Application.Text = ""
        End If
        EnableNavigation()
        ShowRec()
    End Sub

    ''' <summary>
    ''' Lists the actions of the selected application in cmb_Actions with none selected, so the user
    ''' must pick one before UpdateAction can add it; "-1" is passed when no application is chosen.
    ''' </summary>
    Private Sub LoadActions()
        Dim AppID As String = "-1"
        If cmb_Application.SelectedValue <> -1 Then
            AppID = cmb_Application.SelectedValue
        End If
        Dim appl As Objects.Action() = Load_Data.LoadAllActionFromDb("", "", AppID, "", -1).ToArray()
        cmb_Actions.DisplayMember = "ActionDescr"
        cmb_Actions.ValueMember = "ActionID"
        cmb_Actions.DataSource = appl
        cmb_Actions.SelectedIndex = -1
        cmb_Actions.Text = ""
    End Sub

    ''' <summary>
    ''' Reads the role's rights for the selected application from the database, using "-1" for a
    ''' role with no ID or no application, and replaces the in-memory list shown in the grid.
    ''' </summary>
    Private Sub LoadGrid()
        Dim _RoleID As String = "-1"
        If txt_RoleID.Text <> "" Then
            _RoleID = txt_RoleID.Text
        End If
        Dim AppID As String = "-1"
        If cmb_Application.SelectedValue <> -1 Then
            AppID = cmb_Application.SelectedValue
        End If

        RoleActions = Load_Data.LoadAllUserRightFromDb(_RoleID, "", AppID, -1).ToArray()
        GridEX1.DataSource = RoleActions
    End Sub

    Public Sub LoadApps()
        ' Binds the application list with AppID as the value member so that SelectedValue can be
        ' set and read as an application ID.
        Dim appl As Objects.Application() = Load_Data.LoadAllApplicationFromDb("", "TalroTia", "", "", "", "", -1).ToArray()
        cmb_Application.ValueMember = "AppID"
        cmb_Application.DisplayMember = "AppText"
        cmb_Application.DataSource = appl
    End Sub

    ''' <summary>
    ''' Moves reload the target role from the database and then refresh the record counter. A
    ''' successful save reloads the role by its ID, which also returns the form to read-only
    ''' viewing.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sTag As API.ButtonTag) Handles Toolbar1.ButtonClick
        Select Case sTag
            Case API.ButtonTag.tagNext
                MoveNext()
                ShowRec()
            Case API.ButtonTag.tagPrevious
                MovePrevious()
                ShowRec()
            Case API.ButtonTag.tagFirst
                MoveFirst()
                ShowRec()
            Case API.ButtonTag.tagLast
                MoveLast()
                ShowRec()
            Case API.ButtonTag.tagDelete
                DeleteRecord()
            Case API.ButtonTag.tagEdit
                EnableFields(True)
                txt_RoleID.ReadOnly = True '//Locked for auto-increment fields
            Case API.ButtonTag.tagNew
                CheckForChanges()
                NewRecord()
            Case API.ButtonTag.tagSave
                If SaveRecord() Then InitData(CInt(txt_RoleID.Text))
            Case API.ButtonTag.tagCancel
                Me.Close()
            Case API.ButtonTag.tagCopy
                Me.Close()
                SendKeys.Send("{F8}")
            Case API.ButtonTag.tagHelp
        End Select
    End Sub


    ''' <summary>
    ''' Index -1 keeps First and Previous disabled, while Next and Last stay enabled whenever IDs
    ''' holds at least one role, so MoveNext from a new record goes to index 0.
    ''' </summary>
    Private Sub NewRecord()
        Dim o As Objects.Role = Nothing
        InitData(o)
        Changed = False
        EnableFields(True)
        txt_RoleID.ReadOnly = True '//Locked for auto-increment fields
        CurrentIndex = -1
        EnableNavigation()
    End Sub

    ''' <summary>
    ''' Unsaved records cannot be deleted. After a confirmed delete the form closes; on failure it
    ''' stays open with the error shown.
    ''' </summary>
    Private Sub DeleteRecord()
        If txt_RoleID.Text = "" Then
            MessageBox.Show("Η εγγραφή δεν έχει αποθηκευτεί")
            Exit Sub
        End If
        Dim result As DialogResult = MessageBox.Show("Είστε σίγουρος για τη διαγραφή;", "Επιβεβαίωση", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If Not (result = DialogResult.Yes) Then
            Exit Sub
        End If
        Try
            Provide_Data.DeleteSqlRole(txt_RoleID.Text, Nothing, Nothing)
            ChangesMade = True
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή" & vbCrLf & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the description and application but clears the ID, so SaveRecord inserts a new role;
    ''' the rights in the grid are kept and saved under the new ID.
    ''' </summary>
    Private Sub CopyRecord()
        If txt_RoleID.Text = "" Then Exit Sub
        Dim o As New Role()
        o.RoleDescr = txt_RoleDescr.Text
        o.AppID = cmb_Application.SelectedValue

        txt_RoleID.Text = ""
        txt_RoleDescr.Text = "Αντίγραφο : " & o.RoleDescr
        cmb_Application.SelectedValue = o.AppID

        Changed = False
        EnableFields(True)
        txt_RoleID.ReadOnly = True '//Locked for auto-increment fields
        CurrentIndex = -1
        EnableNavigation()
    End Sub

    ''' <summary>
    ''' CheckForChanges runs before leaving the current role, and the index is tested again after it
    ''' before moving. InitData then reloads the role from the database.
    ''' </summary>
    Public Sub MoveFirst()
        If CurrentIndex <> 0 Then
            CheckForChanges()
            If CurrentIndex <> 0 Then CurrentIndex = 0
            InitData(IDs(CurrentIndex))
            EnableNavigation()
        End If
    End Sub
    Public Sub MoveLast()
        If CurrentIndex <> IDs.Length - 1 Then
            CheckForChanges()
            If CurrentIndex <> IDs.Length - 1 Then CurrentIndex = IDs.Length - 1
            InitData(IDs(CurrentIndex))
            EnableNavigation()
        End If
    End Sub
    ''' <summary>
    ''' Example: with 3 IDs and CurrentIndex 1, the index becomes 2 and that role is loaded; at
    ''' index 2 nothing happens.
    ''' </summary>
    Public Sub MoveNext()
        If CurrentIndex < IDs.Length - 1 Then
            CheckForChanges()
            If CurrentIndex < IDs.Length - 1 Then CurrentIndex = CurrentIndex + 1
            InitData(IDs(CurrentIndex))
            EnableNavigation()
        End If
    End Sub
    Public Sub MovePrevious()
        If CurrentIndex > 0 Then
            CheckForChanges()
            If CurrentIndex > 0 Then CurrentIndex = CurrentIndex - 1
            InitData(IDs(CurrentIndex))
            EnableNavigation()
        End If
    End Sub

    ''' <summary>
    ''' txt_RoleID follows bEnable here, so callers that enable editing lock it again right
    ''' afterwards.
    ''' </summary>
    Public Overrides Sub EnableFields(ByVal bEnable As Boolean)
        Toolbar1.SaveEnabled = bEnable
        txt_RoleID.ReadOnly = Not (bEnable)
        txt_RoleDescr.ReadOnly = Not (bEnable)
        cmb_Application.Enabled = bEnable
        bt_DeleteAction.Enabled = bEnable
        bt_UpdateAction.Enabled = bEnable
        cmb_Actions.Enabled = bEnable
        GridEX1.Enabled = bEnable
    End Sub

    ''' <summary>
    ''' Example: with 3 IDs, index 0 enables only Next and Last, and index 2 enables only First and
    ''' Previous.
    ''' </summary>
    Private Sub EnableNavigation()
        If IDs Is Nothing Then
            Toolbar1.FirstEnabled = False
            Toolbar1.LastEnabled = False
            Toolbar1.NextEnabled = False
            Toolbar1.PreviousEnabled = False
        Else
            Toolbar1.FirstEnabled = CurrentIndex > 0
            Toolbar1.LastEnabled = CurrentIndex < IDs.Length - 1
            Toolbar1.NextEnabled = CurrentIndex < IDs.Length - 1
            Toolbar1.PreviousEnabled = CurrentIndex > 0
        End If
    End Sub

    Private Sub txt_RoleID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_RoleID.TextChanged
        Changed = True
    End Sub
    Private Sub txt_RoleDescr_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_RoleDescr.TextChanged
        Changed = True
    End Sub


    ''' <summary>
    ''' Rights are read per application, so switching empties RoleActions (ReDim to -1 gives a
    ''' zero-length array) and reloads the action choices.
    ''' </summary>
    Private Sub cmb_Application_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_Application.SelectedIndexChanged
        'Reload list of actions
        ReDim RoleActions(-1)
        GridEX1.DataSource = RoleActions
        LoadActions()
        Changed = True
    End Sub

    ''' <summary>
    ''' Gives both combo boxes their data sources so that InitData can select an application by its
    ''' value.
    ''' </summary>
    Public Sub PreloadData()
        LoadActions()
        LoadApps()
    End Sub

    Private Sub bt_DeleteAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_DeleteAction.Click
        DeleteAction()
        Changed = True
    End Sub
    ''' <summary>
    ''' Removes the selected grid row from RoleActions by copying every entry whose RoleID or
    ''' ActionID differs into an array one shorter. For example, removing the second of 3 rights
    ''' leaves the first and third. The database is untouched until SaveRecord.
    ''' </summary>
    Private Sub DeleteAction()
        Dim row As Janus.Windows.GridEX.GridEXRow = GridEX1.GetRow()
        If row Is Nothing Then Exit Sub
        Dim action As Objects.UserRight = row.DataRow

        Dim NewAppsActions(RoleActions.Length - 2) As Objects.UserRight
        Dim j As Integer = 0
        For i As Integer = 0 To RoleActions.Length - 1
            If RoleActions(i).RoleID <> action.RoleID Or RoleActions(i).ActionID <> action.ActionID Then
                NewAppsActions(j) = RoleActions(i)
                j = j + 1
            End If
        Next
        RoleActions = NewAppsActions
        GridEX1.DataSource = RoleActions
        GridEX1.Refresh()
    End Sub
    Private Sub bt_UpdateAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_UpdateAction.Click
        UpdateAction()
        Changed = True
    End Sub
    ''' <summary>
    ''' Adds the selected action unless an entry already has the same ActionID. An unsaved role gets
    ''' RoleID -1 here, which SaveRecord replaces.
    ''' </summary>
    Private Sub UpdateAction()
        Dim i As Integer
        Try
            If cmb_Actions.SelectedIndex = -1 Then Exit Sub
            For i = 0 To RoleActions.Length - 1
                If cmb_Actions.SelectedValue = RoleActions(i).ActionID Then
                    MessageBox.Show("Έχει ήδη δηλωθεί η ενέργεια αυτή")
                    Exit Sub
                End If
            Next
            Dim pr As New Objects.UserRight
            pr.ActionID = cmb_Actions.SelectedValue
            pr.ActionDescr = cmb_Actions.Text
            pr.RoleID = IIf(txt_RoleID.Text = "", -1, txt_RoleID.Text)
            pr.RoleDescr = txt_RoleDescr.Text


            ' Grows the array by one; for example, length 2 becomes 3 and the new right goes to
            ' index 2.
            ReDim Preserve RoleActions(RoleActions.Length)
            RoleActions(RoleActions.Length - 1) = pr

            GridEX1.DataSource = RoleActions
            GridEX1.Refresh()

        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ενημέρωση : " & vbCrLf & vbCrLf & ex.Message)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Function keys reuse the toolbar handler so the keyboard and the buttons act the same.
    ''' </summary>
    Private Sub frm_EditRole_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = 27 Then Me.Close() 'Esc key
        If e.KeyCode = Keys.F2 Then ToolBar1_ButtonClick(API.ButtonTag.tagEdit)
        If e.KeyCode = Keys.F3 Then ToolBar1_ButtonClick(API.ButtonTag.tagNew)
        If e.KeyCode = Keys.F10 Then ToolBar1_ButtonClick(API.ButtonTag.tagSave) : e.Handled = True
        If e.KeyCode = Keys.F1 Then ToolBar1_ButtonClick(API.ButtonTag.tagHelp) : e.Handled = True
    End Sub


    Private Sub bt_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Copy.Click
        CopyRecord()
    End Sub
    ''' <summary>
    ''' Pushes the count of IDs and the current index to the toolbar; a new record shows index -1.
    ''' </summary>
    Private Sub ShowRec()
        If IDs Is Nothing Then
            Toolbar1.TotalRec = 0
        Else
            Toolbar1.TotalRec = IDs.Length()
        End If
        Toolbar1.CurrentRecord = CurrentIndex
    End Sub

    ''' <summary>
    ''' Typing is suppressed in both combo boxes so values can only be chosen from their lists.
    ''' </summary>
    Private Sub cmb_Actions_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_Actions.KeyPress
        e.Handled = True
    End Sub

    Private Sub cmb_Application_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_Application.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' An empty ID inserts the role, then inserts each right with the new ID, and appends that ID
    ''' to IDs as the current record. Otherwise the role is updated, and all its stored rights are
    ''' deleted and re-inserted from RoleActions, so the grid replaces them entirely. On failure it
    ''' shows the error and returns False, so the toolbar skips reloading.
    ''' </summary>
    Public Overrides Function SaveRecord() As Boolean
        Dim o As New Objects.Role()
        Try
            If txt_RoleID.Text = "" Then
                o.RoleDescr = txt_RoleDescr.Text
                o.AppID = cmb_Application.SelectedValue

                Dim iNewID As Integer = CInt(Provide_Data.AddSqlRole(o))
                txt_RoleID.Text = CStr(iNewID)

                Dim i As Integer
                For i = 0 To RoleActions.Length - 1
                    Dim a As Objects.UserRight = RoleActions(i)
                    a.RoleID = txt_RoleID.Text
                    Provide_Data.AddSqlUserRight(a)
                Next

                'Update also current dataset
                If IDs Is Nothing Then
                    ReDim IDs(0)
                Else
                    ' Example: 4 IDs become 5, the new ID is stored at index 4 and CurrentIndex
                    ' becomes 4.
                    ReDim Preserve IDs(IDs.Length())
                End If
                IDs(IDs.Length() - 1) = iNewID
                CurrentIndex = IDs.Length() - 1
            Else
                o.RoleID = txt_RoleID.Text
                o.RoleDescr = txt_RoleDescr.Text
                o.AppID = cmb_Application.SelectedValue
                Provide_Data.UpdateSqlRole(o)

                Provide_Data.DeleteSqlUserRightForRole(txt_RoleID.Text, Nothing, Nothing)

                Dim i As Integer
                For i = 0 To RoleActions.Length - 1
                    Dim a As Objects.UserRight = RoleActions(i)
                    a.RoleID = txt_RoleID.Text
                    Provide_Data.AddSqlUserRight(a)
                Next

            End If
            ChangesMade = True
            Return True
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αποθήκευση : " & vbCrLf & vbCrLf & ex.Message)
            Return False
        End Try
    End Function
End Class
