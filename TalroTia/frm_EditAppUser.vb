''' <summary>
''' Edits one application user at a time: the login fields, the alternate login fields and a list of
''' roles, one per application, with toolbar navigation over a caller-supplied array of user IDs.
''' InitData by ID loads the user and passes it to InitData by object, which fills the text boxes,
''' reloads the role grid and refreshes navigation; the Move methods change CurrentIndex and reload
''' through that same path. Adding or removing roles only changes the in-memory UserRoles array, and
''' SaveRecord later writes the user and then inserts every role row. Changed is raised by edits,
''' while ChangesMade records that something was saved or deleted.
''' </summary>
Public Class frm_EditAppUser
    Inherits frm_EditBase
    ''' <summary>
    ''' User IDs the toolbar steps through; it may be Nothing, in which case navigation is disabled
    ''' and the record total shows 0.
    ''' </summary>
    Public IDs() As Integer
    Public CurrentIndex As Integer
    ''' <summary>
    ''' Role rows shown in GridEX1; the grid is rebound after each change because adding or removing
    ''' a row replaces the array object.
    ''' </summary>
    Private UserRoles() As Objects.UserRole
    Public Changed As Boolean = False
    Public ChangesMade As Boolean = False

    Public Sub InitData(ByVal UserID As Integer)
        Cursor = Cursors.WaitCursor

        ' Only an exact single match fills the form read-only; any other count, such as zero rows
        ' for an unknown ID, clears the form and leaves it editable like a new user.
        Dim p() As Objects.AppUser = TalroTia.DAL.Load_Data.LoadAllAppUserFromDb(UserID, "", "", "", "", "", -1).ToArray

        If p.Length = 1 Then
            If p(0).UserID = 1 Then
                Toolbar1.bt_Delete.Enabled = False
            Else
                Toolbar1.bt_Delete.Enabled = True
            End If
            InitData(p(0))
            Changed = False
            EnableFields(False)
        Else
            Dim p1 As Objects.AppUser = Nothing
            InitData(p1)
            Changed = False
            EnableFields(True)
        End If
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Passing Nothing clears every box, and an empty txt_UserID is what LoadRoles, UpdateUserRole,
    ''' DeleteUser and SaveRecord treat as "not yet saved".
    ''' </summary>
    Public Sub InitData(ByVal o As Objects.AppUser)
        If o IsNot Nothing Then
            If o.UserID = 1 Then
                'Βασικός διαχειριστής - δεν επιτρέπεται διαγραφή
                Toolbar1.bt_Delete.Enabled = False
            Else
                Toolbar1.bt_Delete.Enabled = True
            End If
            txt_UserID.Text = o.UserID
            txt_UserName.Text = o.UserName
            txt_UserPass.Text = o.UserPass
            txt_UserFullName.Text = o.UserFullName
            txt_UserNameNT.Text = o.UserNameNT
            txt_UserPassNT.Text = o.UserPassNT

            ' Must run after txt_UserID is filled, because LoadRoles reads the user ID from that
            ' box.
            LoadRoles()
        Else
            Toolbar1.bt_Delete.Enabled = True
            txt_UserID.Text = ""
            txt_UserName.Text = ""
            txt_UserPass.Text = ""
            txt_UserFullName.Text = ""
            txt_UserNameNT.Text = ""
            txt_UserPassNT.Text = ""
            LoadRoles()
        End If
        EnableNavigation()
        ShowRec()
    End Sub
    Private Sub LoadRoles()
        ' An empty ID box sends "-1" as the user filter, so an unsaved user gets whatever the
        ' loader returns for -1.
        UserRoles = TalroTia.DAL.Load_Data.LoadAllUserRoleFromDb(IIf(txt_UserID.Text = "", "-1", txt_UserID.Text), "", -1).ToArray
        GridEX1.DataSource = UserRoles
    End Sub
    Private Sub frm_EditAppUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadApps()
    End Sub
    Private Sub LoadApps()
        ' Assigning DataSource after the member names selects an item and raises
        ' SelectedIndexChanged, which fills cmb_Role for that application.
        Dim A() As Objects.Application = TalroTia.DAL.Load_Data.LoadAllApplicationFromDb("", "TalroTia", "", "", "", "", -1).ToArray
        cmb_Application.ValueMember = "AppID"
        cmb_Application.DisplayMember = "AppText"
        cmb_Application.DataSource = A
    End Sub
    Private Sub cmb_Application_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_Application.SelectedIndexChanged
        Dim R() As Objects.Role = TalroTia.DAL.Load_Data.LoadAllRoleFromDb("", "", cmb_Application.SelectedValue, -1).ToArray
        cmb_Role.ValueMember = "RoleID"
        cmb_Role.DisplayMember = "RoleDescr"
        cmb_Role.DataSource = R
        ' Clearing the selection forces an explicit role choice; UpdateUserRole exits without a
        ' message while either combo is at -1.
        cmb_Role.SelectedIndex = -1
        cmb_Role.Text = ""
    End Sub
    Private Sub bt_UpdateRole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_UpdateUserRole.Click
        UpdateUserRole()
        ' Set even when UpdateUserRole returned early or rejected a duplicate.
        Changed = True

    End Sub
    Private Sub UpdateUserRole()
        Try
            If cmb_Application.SelectedIndex = -1 Or cmb_Role.SelectedIndex = -1 Then Exit Sub 'πρέπει να επιλεγεί κάποια τιμή

            ' One role per application: if any existing row has the selected AppID the new row is
            ' refused, e.g. a second role for application 3 shows the message and leaves the array
            ' as it was.
            For i As Integer = 0 To UserRoles.Length - 1
                If cmb_Application.SelectedValue = UserRoles(i).AppID Then
                    MessageBox.Show("Έχει ήδη δηλωθεί ρόλος για την εφαρμογή αυτή")
                    Exit Sub
                End If
            Next

            Dim R As New Objects.UserRole
            R.AppID = cmb_Application.SelectedValue
            R.AppName = cmb_Application.Text
            R.UserID = IIf(txt_UserID.Text = "", -1, txt_UserID.Text)  'αν δεν έχει αποθηκευτεί ακόμα ο χρήστης θέτει τιμή -1
            R.RoleDescr = cmb_Role.Text
            R.RoleID = cmb_Role.SelectedValue

            ' Grows the array by one slot, e.g. two rows (indices 0..1) become indices 0..2, with
            ' the new row placed at index 2.
            ReDim Preserve UserRoles(UserRoles.Length)
            UserRoles(UserRoles.Length - 1) = R
            GridEX1.DataSource = UserRoles
            GridEX1.Refresh()

        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ενημέρωση : " & vbNewLine & vbNewLine & ex.Message)
        End Try
    End Sub
    Private Sub bt_DeleteUserRole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_DeleteUserRole.Click
        DeleteUserRole()
        Changed = True

    End Sub
    Private Sub DeleteUserRole()
        Dim i, j As Integer
        Dim R As Objects.UserRole

        ' With no current row there is nothing to remove.
        Dim row As Janus.Windows.GridEX.GridEXRow = GridEX1.GetRow
        If row Is Nothing Then Exit Sub

        R = DirectCast(row.DataRow, Objects.UserRole)
        ' Sized one smaller than UserRoles, e.g. 3 rows give RR(1) with two slots, which matches
        ' the single row left out since UpdateUserRole allows one role per application.
        Dim RR(UserRoles.Length - 2) As Objects.UserRole
        j = 0
        For i = 0 To UserRoles.Length - 1
            ' A row is kept when either its AppID or its RoleID differs from the selected row.
            If UserRoles(i).AppID <> R.AppID Or UserRoles(i).RoleID <> R.RoleID Then
                RR(j) = UserRoles(i)
                j += 1
            End If
        Next
        UserRoles = RR
        GridEX1.DataSource = UserRoles
        GridEX1.Refresh()
    End Sub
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
                DeleteUser()
            Case API.ButtonTag.tagEdit
                EnableFields(True)
            Case API.ButtonTag.tagNew
                ' CheckForChanges runs before NewUser clears the boxes, while the current values
                ' are still in place.
                CheckForChanges()
                NewUser()
            Case API.ButtonTag.tagSave
                If SaveRecord() Then
                    ' Reloads by the ID now in txt_UserID, which SaveRecord filled for a new user,
                    ' so the form returns to read-only with Changed reset.
                    InitData(txt_UserID.Text)
                End If
            Case API.ButtonTag.tagExit
                Close()
            Case API.ButtonTag.tagInsertBetween
                Close()
                ' The F8 keystroke goes to whichever window has focus after this form closes.
                System.Windows.Forms.SendKeys.Send("{F8}")

            Case API.ButtonTag.tagHelp

        End Select
    End Sub
    Private Sub NewUser()
        Dim o As Objects.AppUser = Nothing
        InitData(o)
        Changed = False
        EnableFields(True)
        ' With CurrentIndex at -1, First and Previous stay disabled while Next and Last stay
        ' enabled when IDs exist, so moving loads a listed user.
        CurrentIndex = -1
        EnableNavigation()
    End Sub
    Private Sub DeleteUser()
        If txt_UserID.Text = "" Then
            MessageBox.Show("Ο χρήστης δεν έχει αποθηκευτεί")
            Exit Sub
        End If
        Dim a As DialogResult = MessageBox.Show("Είστε σίγουρος για τη διαγραφή;", "Επιβεβαίωση", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If a <> Windows.Forms.DialogResult.Yes Then Exit Sub

        Try
            TalroTia.DAL.Provide_Data.DeleteSqlAppUserTrans(txt_UserID.Text)
            ' Tells the caller that stored data changed, since the form closes straight after.
            ChangesMade = True
            Close()
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά τη διαγραφή" & vbNewLine & vbNewLine & ex.Message)
        End Try
    End Sub
    Public Sub MoveFirst()
        ' With three IDs and CurrentIndex 2, MoveFirst sets 0 and loads IDs(0); at index 0 nothing
        ' happens. The other Move methods follow the same check, CheckForChanges, step and reload
        ' order.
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
    Public Sub MoveNext()
        ' E.g. three IDs at index 1 moves to 2 and loads IDs(2); at index 2 nothing happens.
        If CurrentIndex < IDs.Length - 1 Then
            CheckForChanges()
            If CurrentIndex < IDs.Length - 1 Then CurrentIndex += 1
            InitData(IDs(CurrentIndex))
            EnableNavigation()
        End If
    End Sub
    Public Sub MovePrevious()
        ' At index 0 or at -1 for a new user nothing happens.
        If CurrentIndex > 0 Then
            CheckForChanges()
            If CurrentIndex > 0 Then CurrentIndex -= 1
            InitData(IDs(CurrentIndex))
            EnableNavigation()
        End If
    End Sub
    ''' <summary>
    ''' txt_UserID is not touched here, so the key box is only ever set from the database or by
    ''' SaveRecord.
    ''' </summary>
    Public Overrides Sub EnableFields(ByVal bEnable As Boolean)
        bt_DeleteUserRole.Enabled = bEnable
        bt_UpdateUserRole.Enabled = bEnable
        Toolbar1.SaveEnabled = bEnable

        txt_UserName.ReadOnly = Not bEnable
        txt_UserNameNT.ReadOnly = Not bEnable
        txt_UserPass.ReadOnly = Not bEnable
        txt_UserPassNT.ReadOnly = Not bEnable
        txt_UserFullName.ReadOnly = Not bEnable

        cmb_Application.Enabled = bEnable
        cmb_Role.Enabled = bEnable
        ' The grid is disabled with the other fields, so a row can be picked for removal only in
        ' edit mode.
        GridEX1.Enabled = bEnable
    End Sub
    Private Sub txt_UserFullName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_UserFullName.TextChanged
        ' These handlers also fire when InitData fills the boxes, which is why each caller sets
        ' Changed back to False after InitData.
        Changed = True
    End Sub
    Private Sub txt_UserName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_UserName.TextChanged
        Changed = True
    End Sub
    Private Sub txt_UserPass_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_UserPass.TextChanged
        Changed = True
    End Sub
    Private Sub txt_UserNameNT_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_UserNameNT.TextChanged
        Changed = True
    End Sub
    Private Sub txt_UserPassNT_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_UserPassNT.TextChanged
        Changed = True
    End Sub
    ''' <summary>
    ''' Shortcut keys pressed in the grid are routed through the toolbar handler so they behave like
    ''' the buttons; F10 and F1 are marked handled so the key goes no further.
    ''' </summary>
    Private Sub GridEX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridEX1.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F2 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagEdit)
        ElseIf e.KeyCode = Keys.F3 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagNew)
        ElseIf e.KeyCode = Keys.F10 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagSave)
            e.Handled = True
        ElseIf e.KeyCode = Keys.F1 Then
            ToolBar1_ButtonClick(API.ButtonTag.tagHelp)
            e.Handled = True
        End If
    End Sub
    Private Sub EnableNavigation()
        If IDs Is Nothing Then
            Toolbar1.FirstEnabled = False
            Toolbar1.LastEnabled = False
            Toolbar1.NextEnabled = False
            Toolbar1.PreviousEnabled = False
        Else
            ' E.g. three IDs at index 0 disables First and Previous and enables Next and Last; at
            ' index 2 the reverse.
            Toolbar1.FirstEnabled = CurrentIndex > 0
            Toolbar1.LastEnabled = CurrentIndex < IDs.Length - 1
            Toolbar1.NextEnabled = CurrentIndex < IDs.Length - 1
            Toolbar1.PreviousEnabled = CurrentIndex > 0
        End If
    End Sub
    Private Sub frm_EditAppUser_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then
            API.ShowHelp("EditAppUser")
        End If
    End Sub
    Private Sub ShowRec()
        If IDs Is Nothing Then
            Toolbar1.TotalRec = 0
        Else
            Toolbar1.TotalRec = IDs.Length
        End If
        ' The zero-based index is passed as is, including -1 for an unsaved user.
        Toolbar1.CurrentRecord = CurrentIndex
    End Sub
    Private Sub cmb_Application_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_Application.KeyPress
        ' Swallowing every keypress blocks typing, so values come only from the lists.
        e.Handled = True
    End Sub
    Private Sub cmb_Role_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_Role.KeyPress
        e.Handled = True
    End Sub
    Public Overloads Overrides Function SaveRecord() As Boolean
        Dim o As New Objects.AppUser
        Try
            ' New user: insert it, put the returned ID in the box, then insert each role row with
            ' that ID in place of -1.
            If txt_UserID.Text = "" Then
                'NEW
                o.UserName = txt_UserName.Text
                o.UserPass = txt_UserPass.Text
                o.UserNameNT = txt_UserNameNT.Text
                o.UserPassNT = txt_UserPassNT.Text
                o.UserFullName = txt_UserFullName.Text
                Dim i As Integer = TalroTia.DAL.Provide_Data.AddSqlAppUser(o)
                txt_UserID.Text = i

                Dim j As Integer
                Dim ur As Objects.UserRole
                For j = 0 To UserRoles.Length - 1
                    ur = UserRoles(j)
                    ur.UserID = txt_UserID.Text
                    TalroTia.DAL.Provide_Data.AddSqlUserRole(ur)
                Next

                ' Appends the new ID and points CurrentIndex at it, e.g. IDs {4, 7} and new ID 9
                ' become {4, 7, 9} with CurrentIndex 2.
                If IDs Is Nothing Then
                    ReDim IDs(0)
                Else
                    ReDim Preserve IDs(IDs.Length)
                End If
                IDs(IDs.Length - 1) = i
                CurrentIndex = IDs.Length - 1
            Else
                'UPDATE
                o.UserID = txt_UserID.Text
                o.UserName = txt_UserName.Text
                o.UserPass = txt_UserPass.Text
                o.UserNameNT = txt_UserNameNT.Text
                o.UserPassNT = txt_UserPassNT.Text
                o.UserFullName = txt_UserFullName.Text
                TalroTia.DAL.Provide_Data.UpdateSqlAppUser(o)
                ' All stored role rows for the user are deleted and then every row in UserRoles is
                ' inserted again, so the grid contents replace what was stored.
                TalroTia.DAL.Provide_Data.DeleteSqlUserRoleForUser(txt_UserID.Text, Nothing, Nothing)
                Dim j As Integer
                Dim ur As Objects.UserRole
                For j = 0 To UserRoles.Length - 1
                    ur = UserRoles(j)
                    ur.UserID = txt_UserID.Text
                    TalroTia.DAL.Provide_Data.AddSqlUserRole(ur)
                Next
            End If
            ChangesMade = True
            Return True
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την αποθήκευση : " & vbNewLine & vbNewLine & ex.Message)
            Return False
        End Try
    End Function

End Class
