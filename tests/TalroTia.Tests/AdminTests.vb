Imports System.Reflection
Imports System.Windows.Forms
Imports TalroTia

''' <summary>
''' The administration windows (users, roles, actions, signatures) and the look-up pickers, driven
''' through their own buttons under Xvfb. Dialogs the windows open with ShowDialog, and their
''' MessageBox questions, are answered through TestUi.OnModal.
''' </summary>
Public Class AdminTests

    ''' <summary>Presses the search window's toolbar button with that Tag.</summary>
    Private Shared Sub Press(ByVal tb As ToolBar, ByVal tag As String)
        ' First throws when no button carries that Tag, so a renamed tag fails the test at once
        ' instead of pressing nothing; an empty Tag becomes Nothing through CStr and never equals
        ' a non-empty tag.
        Dim b As ToolBarButton = tb.Buttons.Cast(Of ToolBarButton)().First(Function(x) CStr(x.Tag) = tag)
        ' ToolBar raises ButtonClick from its protected OnButtonClick, so reflection calls it with
        ' the button in the event args, and the window's ButtonClick handler runs as it would for
        ' a mouse click.
        Guarded(Sub() GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tb, New Object() {New ToolBarButtonClickEventArgs(b)}))
    End Sub

    ''' <summary>Presses the "..." button of a look-up box.</summary>
    Private Shared Sub PressLookUp(ByVal box As Control)
        ' Takes the first Button among the box's direct child controls; First throws if the box
        ' has none.
        Click(box.Controls.OfType(Of Button)().First())
    End Sub

    Private Shared Sub Click(ByVal b As Button)
        ' PerformClick runs the Click handlers synchronously, so a dialog they open with
        ' ShowDialog is still open inside this call, where the guard's timer can reach it.
        Guarded(AddressOf b.PerformClick)
    End Sub

    ''' <summary>Runs act; a message box nobody answers is closed after two seconds, so a failing
    ''' window fails its test instead of blocking the run.</summary>
    Private Shared Sub Guarded(ByVal act As Action)
        ' A Windows Forms timer ticks on this thread and only while a message loop pumps, which
        ' here means while a modal dialog opened by act runs its own loop.
        Dim t As New Timer With {.Interval = 2000}
        ' Every two seconds, each open form whose runtime type is named MessageBoxForm is given a
        ' Cancel result, which ends its ShowDialog; other dialogs are left for the test's own
        ' handler.
        AddHandler t.Tick, Sub()
                               ' ToList copies the open forms first, so forms closing during the
                               ' loop do not change the collection being walked.
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.GetType().Name = "MessageBoxForm" Then f.DialogResult = DialogResult.Cancel
                               Next
                           End Sub
        t.Start()
        act()
        ' Disposing stops the timer, so no message box shown after act is cancelled by it.
        t.Dispose()
        ' Lets messages queued by act, such as closes and repaints, run before the caller asserts.
        Application.DoEvents()
    End Sub

    Private Shared Function Count(ByVal sql As String, ByVal ParamArray args() As Object) As Integer
        ' Returns the query's single scalar as an Integer; besides counts, it also reads back one
        ' ID found by its description.
        Return CInt(TestDb.Scalar("TalroTia", sql, args))
    End Function

    Private Shared Function Host(ByVal c As Control) As Form
        ' Placing the control on a shown form creates its handles and runs its load-time code
        ' before the test uses it; the caller closes the returned form.
        Dim f As New Form
        f.Controls.Add(c)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    <Fact>
    Public Sub User_Created_With_Two_Roles_Found_Changed_And_Deleted()
        TestDb.Ready()
        ' Application 9101 and its role give the user a second application to hold a role in,
        ' beside the application already present after TestDb.Ready.
        TestDb.Exec("TalroTia", "INSERT INTO Torlafen_App (AppID, AppName, AppText, IsActive) VALUES (9101, 'TalroTia Δοκιμή', 'Δοκιμή', 1)")
        TestDb.Exec("TalroTia", "INSERT INTO Torlafen_Role (RoleDescr, AppID) VALUES ('Χρήστες δοκιμής', 9101)")

        Dim ed As New frm_EditAppUser
        ' The test passes -1 and reads txt_UserID only after the save, relying on the save to fill
        ' it.
        ed.InitData(-1)
        ed.Show()
        Application.DoEvents()
        ed.txt_UserName.Text = "maria"
        ed.txt_UserPass.Text = "m1"
        ed.txt_UserFullName.Text = "Μαρία Δοκιμή"
        ed.cmb_Application.Text = "M.I.S. ΔΗΜΑΡΧΟΥ"
        ed.cmb_Role.Text = "Διαχειριστές"
        ' Each press adds the application and role now shown in the combos as one row of the
        ' user's role grid; two presses give the two rows asserted after the save.
        Click(ed.bt_UpdateUserRole)
        ed.cmb_Application.Text = "Δοκιμή"
        ed.cmb_Role.Text = "Χρήστες δοκιμής"
        Click(ed.bt_UpdateUserRole)
        Click(ed.Toolbar1.bt_Save)
        ' The save writes the user and both role rows, and the new ID in txt_UserID is what the
        ' role rows are counted by.
        Dim id As Integer = CInt(ed.txt_UserID.Text)
        Assert.Equal(2, ed.GridEX1.RowCount)
        Assert.Equal(2, Count("SELECT COUNT(*) FROM Torlafen_UserRole WHERE UserID = @p0", id))
        ed.Close()

        Dim s As New frm_SearchUsers
        s.Show()
        Application.DoEvents()
        s.TabControl1.SelectedIndex = 0
        s.txt_Name.Text = "Μαρία"
        Click(s.bt_Search)
        Assert.Equal(1, s.GridEX1.RowCount)
        ' Pressing EDIT opens frm_EditAppUser modally; the second lambda runs on that dialog,
        ' presses Edit, changes the full name, saves and closes it, so that Press can return.
        TestUi.OnModal(Of frm_EditAppUser)(Sub() Press(s.ToolBar1, "EDIT"),
            Sub(d)
                Click(d.Toolbar1.bt_Edit)
                d.txt_UserFullName.Text = "Μαρία Αλλαγή"
                Click(d.Toolbar1.bt_Save)
                Click(d.Toolbar1.bt_Close)
            End Sub)
        ' The full name typed in the editor is expected in the search grid's UserLastName column
        ' once the dialog has closed.
        Assert.Equal("Μαρία Αλλαγή", s.GridEX1.GetRow(0).Cells("UserLastName").Value)
        ' Saving a changed name leaves the two role rows as they were, neither doubled nor
        ' dropped.
        Assert.Equal(2, Count("SELECT COUNT(*) FROM Torlafen_UserRole WHERE UserID = @p0", id))
        ' The call takes the password first and the user name second.
        Assert.NotNull(Load_Data.LoadAppUserFromDbWithUserName("m1", "maria"))
        s.Close()

        ed = New frm_EditAppUser
        ed.InitData(id)
        ed.Show()
        Application.DoEvents()
        ' Delete asks a question first; answering Yes must remove both the user row and its role
        ' rows.
        TestUi.OnModal(Of Form)(AddressOf ed.Toolbar1.bt_Delete.PerformClick, Sub(m) m.DialogResult = DialogResult.Yes)
        Assert.Equal(0, Count("SELECT COUNT(*) FROM Torlafen_User WHERE UserID = @p0", id))
        Assert.Equal(0, Count("SELECT COUNT(*) FROM Torlafen_UserRole WHERE UserID = @p0", id))
    End Sub

    <Fact>
    Public Sub The_Administrator_Cannot_Be_Deleted()
        TestDb.Ready()
        Dim ed As New frm_EditAppUser
        ed.InitData(1)
        ed.Show()
        Application.DoEvents()
        ' User 1 is the administrator, and its editor opens with Delete disabled.
        Assert.False(ed.Toolbar1.bt_Delete.Enabled)
        ed.Close()
    End Sub

    <Fact>
    Public Sub Role_Created_With_Rights_Copied_And_Deleted()
        TestDb.Ready()
        Dim ed As New frm_EditRole
        ed.PreloadData()
        ed.InitData(-1)
        ed.Show()
        Application.DoEvents()
        ed.txt_RoleDescr.Text = "Γραμματεία"
        ed.cmb_Application.Text = "M.I.S. ΔΗΜΑΡΧΟΥ"
        ed.cmb_Actions.Text = "Νέα εγγραφή"
        ' Each press adds the action now in cmb_Actions as a right of the role; two presses give
        ' two Torlafen_UserRight rows after the save.
        Click(ed.bt_UpdateAction)
        ed.cmb_Actions.Text = "Διόρθωση εγγραφής"
        Click(ed.bt_UpdateAction)
        Click(ed.Toolbar1.bt_Save)
        Dim id As Integer = CInt(ed.txt_RoleID.Text)
        Assert.Equal(2, ed.GridEX1.RowCount)
        Assert.Equal(2, Count("SELECT COUNT(*) FROM Torlafen_UserRight WHERE RoleID = @p0", id))

        ' Copy clears the role ID and puts "Αντίγραφο : " before the description while keeping the
        ' rights, so the next save inserts a second role with two rights of its own.
        Click(ed.bt_Copy)
        Assert.Equal("", ed.txt_RoleID.Text)
        Assert.Equal("Αντίγραφο : Γραμματεία", ed.txt_RoleDescr.Text)
        Click(ed.Toolbar1.bt_Save)
        Dim copyID As Integer = CInt(ed.txt_RoleID.Text)
        Assert.NotEqual(id, copyID)
        Assert.Equal(2, Count("SELECT COUNT(*) FROM Torlafen_UserRight WHERE RoleID = @p0", copyID))
        Dim s As New frm_SearchRoles
        s.Show()
        Application.DoEvents()
        s.TabControl1.SelectedIndex = 0
        ' A partial description is enough for the search to find the copy alone.
        s.txt_Name.Text = "Αντίγραφο : Γραμ"
        Click(s.bt_Search)
        Assert.Equal(1, s.GridEX1.RowCount)
        s.Close()

        ' The editor now holds the copy, so Delete removes the copy and its rights, while the
        ' original role keeps its two rights.
        TestUi.OnModal(Of Form)(AddressOf ed.Toolbar1.bt_Delete.PerformClick, Sub(m) m.DialogResult = DialogResult.Yes)
        Assert.Equal(0, Count("SELECT COUNT(*) FROM Torlafen_Role WHERE RoleID = @p0", copyID))
        Assert.Equal(0, Count("SELECT COUNT(*) FROM Torlafen_UserRight WHERE RoleID = @p0", copyID))
        Assert.Equal(2, Count("SELECT COUNT(*) FROM Torlafen_UserRight WHERE RoleID = @p0", id))
    End Sub

    <Fact>
    Public Sub Action_Edited_From_The_Search_Window()
        TestDb.Ready()
        ' Action IDs are given explicitly, here and for the new action below; 9001 belongs to
        ' application 101.
        TestDb.Exec("TalroTia", "INSERT INTO Torlafen_Action (ActionID, ActionDescr, AppID) VALUES (9001, 'Εκτύπωση δοκιμής', 101)")
        Dim s As New frm_SearchActions
        s.Show()
        Application.DoEvents()
        s.TabControl1.SelectedIndex = 0
        s.txt_Name.Text = "Εκτύπωση"
        Click(s.bt_Search)
        Assert.Equal(1, s.GridEX1.RowCount)
        ' The first toolbar button of the action search window is expected disabled.
        Assert.False(s.ToolBar1.Buttons(0).Enabled)

        ' Inside the dialog, the first Edit and Save change action 9001; then a new action 9002 is
        ' entered and saved before the dialog closes.
        TestUi.OnModal(Of frm_EditAction)(Sub() Press(s.ToolBar1, "EDIT"),
            Sub(d)
                Click(d.Toolbar1.bt_Edit)
                d.txt_ActionDescr.Text = "Εκτύπωση καρτέλας"
                Click(d.Toolbar1.bt_Save)
                ' A new action (F3) with Edit pressed, by button and by F2, before its first save
                ' is still inserted.
                Dim key As Action(Of Keys) = Sub(k) GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(d, New Object() {New KeyEventArgs(k)})
                key(Keys.F3)
                d.txt_ActionID.Text = "9002"
                d.txt_ActionDescr.Text = "Εκτύπωση λίστας"
                ' The application is chosen by its value 101, not by its text.
                d.cmb_Application.SelectedValue = 101
                Click(d.Toolbar1.bt_Edit)
                key(Keys.F2)
                Click(d.Toolbar1.bt_Save)
                Click(d.Toolbar1.bt_Close)
            End Sub)
        Assert.Equal("Εκτύπωση καρτέλας", s.GridEX1.GetRow(0).Cells("ActionDescr").Value)
        ' Both the new action and the changed one are read straight from the table.
        Assert.Equal("Εκτύπωση λίστας", TestDb.Scalar("TalroTia", "SELECT ActionDescr FROM Torlafen_Action WHERE ActionID = 9002"))
        Assert.Equal("Εκτύπωση καρτέλας", TestDb.Scalar("TalroTia", "SELECT ActionDescr FROM Torlafen_Action WHERE ActionID = 9001"))
        s.Close()
    End Sub

    <Fact>
    Public Sub Signature_Created_Edited_Found_And_Deleted_With_Trace()
        TestDb.Ready()
        ' UserActions holds the rights the windows check, here those of user 1; it and Do_Trace
        ' are shared state, so Finally puts both back for later tests.
        API.UserActions = Load_Data.LoadActionsForUser(1)
        Globals.Do_Trace = True
        Try
            Dim ed As New frm_EditTorlafen_Signatures
            ed.InitData(-1)
            ed.Show()
            Application.DoEvents()
            ed.txt_Title.Text = "Δήμαρχος υπογραφή"
            ed.txt_S_Text.Text = "Ο Δήμαρχος"
            Click(ed.Toolbar1.bt_Save)
            Dim id As Integer = CInt(ed.txt_ID.Text)
            ' With tracing on, the first save of a new signature writes three Trace_Activity rows
            ' for its ID.
            Assert.Equal(3, Count("SELECT COUNT(*) FROM Trace_Activity WHERE Trace_RecID = @p0", id))

            Assert.True(ed.Toolbar1.bt_Edit.Enabled)
            Click(ed.Toolbar1.bt_Edit)
            ed.txt_S_Text.Text = "Ο Αντιδήμαρχος"
            ' Changed is expected True once a box has been edited after Edit.
            Assert.True(ed.Changed)
            Click(ed.Toolbar1.bt_Save)
            Assert.Equal("Ο Αντιδήμαρχος", TestDb.Scalar("TalroTia", "SELECT S_Text FROM Torlafen_Signatures WHERE S_ID = @p0", id))
            ' The edit adds one trace row carrying the new text as its new value.
            Assert.Equal(1, Count("SELECT COUNT(*) FROM Trace_Activity WHERE Trace_RecID = @p0 AND Trace_New_Value = 'Ο Αντιδήμαρχος'", id))

            Dim s As New frm_SearchTorlafen_Signatures
            s.Show()
            Application.DoEvents()
            s.TabControl1.SelectedIndex = 0
            s.txt_Title.Text = "Δήμαρχος υπ"
            Click(s.bt_Search)
            Assert.Equal(1, s.GridEX1.RowCount)
            s.Close()

            TestUi.OnModal(Of Form)(AddressOf ed.Toolbar1.bt_Delete.PerformClick, Sub(m) m.DialogResult = DialogResult.Yes)
            Assert.Equal(0, Count("SELECT COUNT(*) FROM Torlafen_Signatures WHERE S_ID = @p0", id))
        Finally
            API.UserActions = Nothing
            Globals.Do_Trace = False
        End Try
    End Sub

    <Fact>
    Public Sub Signature_Without_Title_Or_Text_Is_Refused()
        TestDb.Ready()
        Dim ed As New frm_EditTorlafen_Signatures
        ed.InitData(-1)
        ed.Show()
        Application.DoEvents()
        ed.txt_S_Text.Text = "Χωρίς τίτλο"
        ' Saving without a title opens a message captioned "Σφάλμα Αποθήκευσης..."; the handler
        ' checks that caption, and the same is checked below for a title without text.
        TestUi.OnModal(Of Form)(AddressOf ed.Toolbar1.bt_Save.PerformClick, Sub(m) Assert.Equal("Σφάλμα Αποθήκευσης...", m.Text))
        ed.txt_Title.Text = "Χωρίς κείμενο"
        ed.txt_S_Text.Text = ""
        TestUi.OnModal(Of Form)(AddressOf ed.Toolbar1.bt_Save.PerformClick, Sub(m) Assert.Equal("Σφάλμα Αποθήκευσης...", m.Text))
        ' Neither refused save filled the ID or inserted a row.
        Assert.Equal("", ed.txt_ID.Text)
        Assert.Equal(0, Count("SELECT COUNT(*) FROM Torlafen_Signatures WHERE S_Title = 'Χωρίς κείμενο'"))
        ed.Close()
    End Sub

    <Fact>
    Public Sub Signatures_Mass_Deleted_From_The_Search_Grid()
        TestDb.Ready()
        TestDb.Exec("TalroTia", "INSERT INTO Torlafen_Signatures (S_Title, S_Text, S_Def) VALUES ('Μαζική 1', 'α', 0)")
        TestDb.Exec("TalroTia", "INSERT INTO Torlafen_Signatures (S_Title, S_Text, S_Def) VALUES ('Μαζική 2', 'β', 0)")
        API.UserActions = Load_Data.LoadActionsForUser(1)
        Try
            Dim s As New frm_SearchTorlafen_Signatures
            s.Show()
            Application.DoEvents()
            s.TabControl1.SelectedIndex = 0
            s.txt_Title.Text = "Μαζική"
            Click(s.bt_Search)
            Assert.Equal(2, s.GridEX1.RowCount)
            ' Both rows are selected so that one menu command deletes them together after a single
            ' Yes.
            s.GridEX1.Rows(0).Selected = True
            s.GridEX1.Rows(1).Selected = True
            ' The delete menu's first item does the deletion; with no rights the menu has no
            ' items, as the next test shows.
            TestUi.OnModal(Of Form)(AddressOf s.mnu_Delete.MenuItems(0).PerformClick, Sub(m) m.DialogResult = DialogResult.Yes)
            Assert.Equal(0, s.GridEX1.RowCount)
            Assert.Equal(0, Count("SELECT COUNT(*) FROM Torlafen_Signatures WHERE S_Title LIKE 'Μαζική%'"))
            s.Close()
        Finally
            API.UserActions = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub Signatures_Without_Rights_Offer_No_New_Edit_Or_Delete()
        TestDb.Ready()
        ' Nothing here means no rights at all: the delete menu is then empty and the New, Edit and
        ' Delete buttons are disabled.
        API.UserActions = Nothing
        Dim s As New frm_SearchTorlafen_Signatures
        s.Show()
        Application.DoEvents()
        Assert.Equal(0, s.mnu_Delete.MenuItems.Count)
        Assert.False(s.ToolBarButton1.Enabled)
        s.Close()
        Dim ed As New frm_EditTorlafen_Signatures
        ed.InitData(-1)
        ed.Show()
        Application.DoEvents()
        Assert.False(ed.Toolbar1.bt_New.Enabled)
        Assert.False(ed.Toolbar1.bt_Edit.Enabled)
        Assert.False(ed.Toolbar1.bt_Delete.Enabled)
        ed.Close()
    End Sub

    <Fact>
    Public Sub Signature_Picked_Through_The_Param_Text_Box()
        TestDb.Ready()
        TestDb.Exec("TalroTia", "INSERT INTO Torlafen_Signatures (S_Title, S_Text, S_Def) VALUES ('Επιλογή υπογραφής', 'Ο Γραμματέας', 0)")
        Dim p As New TorlafenParamTextBox
        Dim f As Form = Host(p)
        ' Init chooses the signatures look-up; the partial BoundText set next is what the look-up
        ' starts from.
        p.Init("Signatures")
        p.BoundText = "Επιλογή"
        TestUi.OnModal(Of frm_LookUp)(Sub() PressLookUp(p.EditBox1),
            Sub(d)
                ' Picking row 0 and pressing OK fills the box with the full title and ObjectInfo
                ' with the chosen signature.
                d.GridEX1.Row = 0
                Click(d.bt_OK)
            End Sub)
        Assert.Equal("Επιλογή υπογραφής", p.BoundText)
        Assert.Equal("Ο Γραμματέας", p.ObjectInfo.S_Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub Ota_And_DD_Picked_Through_The_Select_Control()
        TestDb.Ready()
        TestDb.Exec("TalroTia", "INSERT INTO Torlafen_Nomos (NomosDescr) VALUES ('Νομός Επιλογής')")
        ' Count returns the scalar, here the new row's NomosID, which the Ota row below refers to.
        Dim nomosID As Integer = Count("SELECT NomosID FROM Torlafen_Nomos WHERE NomosDescr = 'Νομός Επιλογής'")
        TestDb.Exec("TalroTia", "INSERT INTO Torlafen_Ota (IsDimos, OtaDescr, NomosID) VALUES (1, 'Δήμος Επιλογής', @p0)", nomosID)
        Dim otaID As Integer = Count("SELECT OtaID FROM Torlafen_Ota WHERE OtaDescr = 'Δήμος Επιλογής'")
        TestDb.Exec("TalroTia", "INSERT INTO Torlafen_DD (OtaID, DDDescr) VALUES (@p0, 'Κοινότητα Επιλογής')", otaID)

        Dim c As New TorlafenSelectOtaDD
        Dim f As Form = Host(c)
        c.OtaName = "Δήμος Επιλ"
        ' The partial name in OtaName goes to the Ota look-up; choosing its first row fills OtaID,
        ' OtaName and NomosDescr.
        TestUi.OnModal(Of frm_LookUpOta)(Sub() PressLookUp(c.cmb_Ota),
            Sub(d)
                d.GridEX1.Row = 0
                Click(d.bt_OK)
            End Sub)
        Assert.Equal(otaID, CInt(c.OtaID))
        Assert.Equal("Δήμος Επιλογής", c.OtaName)
        Assert.Equal("Νομός Επιλογής", c.NomosDescr)

        ' The DD look-up then supplies DDName and DDID.
        TestUi.OnModal(Of frm_LookUpDD)(Sub() PressLookUp(c.cmb_DD),
            Sub(d)
                d.GridEX1.Row = 0
                Click(d.bt_OK)
            End Sub)
        Assert.Equal("Κοινότητα Επιλογής", c.DDName)
        Assert.NotNull(c.DDID)
        f.Close()
    End Sub

    <Fact>
    Public Sub Address_Picked_Through_The_Select_Control()
        TestDb.Ready()
        ' Both addresses are on ΕΡΜΟΥ; the expected zip 54623 belongs to the ΘΕΣΣΑΛΟΝΙΚΗ row,
        ' which the city typed below is meant to reach.
        TestDb.Exec("TalroTia", "INSERT INTO Torlafen_eltaaddress (street, no, zip, area, nomos, perif) VALUES ('ΕΡΜΟΥ', '10', '10563', 'ΑΘΗΝΑ', 'ΑΤΤΙΚΗΣ', 'ΑΤΤΙΚΗ')")
        TestDb.Exec("TalroTia", "INSERT INTO Torlafen_eltaaddress (street, no, zip, area, nomos, perif) VALUES ('ΕΡΜΟΥ', '5', '54623', 'ΘΕΣΣΑΛΟΝΙΚΗ', 'ΘΕΣΣΑΛΟΝΙΚΗΣ', 'ΚΕΝΤΡΙΚΗ ΜΑΚΕΔΟΝΙΑ')")

        Dim a As New TorlafenSelectAddress_Zip
        Dim f As Form = Host(a)
        a.AddrRoad = "ΕΡΜ"
        ' Road and city are both set before the look-up opens.
        a.AddrCity = "ΘΕΣΣ"
        TestUi.OnModal(Of frm_LookUpAddrRoad)(Sub() PressLookUp(a.cmb_AddrRoad),
            Sub(d)
                d.GridEX1.Row = 0
                Click(d.bt_OK)
            End Sub)
        Assert.Equal("ΕΡΜΟΥ", a.AddrRoad)
        Assert.Equal("54623", a.AddrZip)
        Assert.Equal("ΘΕΣΣΑΛΟΝΙΚΗ", a.AddrCity)
        Assert.Equal("ΘΕΣΣΑΛΟΝΙΚΗΣ", a.AddrNomos)
        ' ΕΛΛΑΔΑ is in neither inserted row, so the control sets the country itself.
        Assert.Equal("ΕΛΛΑΔΑ", a.AddrCountry)
        f.Close()
    End Sub

End Class
