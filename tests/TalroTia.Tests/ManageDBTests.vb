Imports System.IO
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports TalroTia

''' <summary>
''' The database management window (frm_ManageDB) through its own buttons: checking and saving a
''' connection, activating a module, backing up and restoring the TalroTia database.
''' </summary>
Public Class ManageDBTests

    Private Shared ReadOnly ConfigFile As String = Path.Combine(Application.StartupPath, "TalroTia_config.xml")

    ''' <summary>
    ''' Runs a test with what the program keeps beside the exe (StartupPath; under the test host, the
    ''' host's folder): a config file holding the stand-in's connections and the repository's Scripts.
    ''' Then puts things back.
    ''' </summary>
    Private Shared Sub BesideExe(ByVal test As Action)
        TestDb.Ready()
        Dim saved As String = If(File.Exists(ConfigFile), File.ReadAllText(ConfigFile), Nothing)
        Dim xml As String = "<configuration>"
        For Each key As String In Globals.App_ConStrings.Keys
            xml &= "<" & key & ">" & Globals.App_ConStrings(key) & "</" & key & ">"
        Next
        File.WriteAllText(ConfigFile, xml & "</configuration>")
        Dim scripts As String = Path.Combine(Application.StartupPath, "Scripts")
        Dim made As Boolean = Not Directory.Exists(scripts)
        Directory.CreateDirectory(scripts)
        Dim copied As New List(Of String)
        For Each f As String In Directory.GetFiles(Path.Combine(TestDb.Root, "Scripts"), "*.sql")
            copied.Add(Path.Combine(scripts, Path.GetFileName(f)))
            File.Copy(f, copied.Last(), True)
        Next
        Try
            test()
        Finally
            If saved Is Nothing Then File.Delete(ConfigFile) Else File.WriteAllText(ConfigFile, saved)
            If made Then Directory.Delete(scripts, True) Else copied.ForEach(AddressOf File.Delete)
            TestDb.Ready()
        End Try
    End Sub

    <Fact>
    Public Sub Check_Connection_Good_And_Bad()
        TestDb.Ready()
        Using f As New frm_ManageDB
            f.Show()
            f.cmb_Applications.SelectedValue = "TalroTia"
            Application.DoEvents()
            Assert.Equal("TalroTia", f.txt_Database.Text)
            Assert.Equal("sa", f.txt_UserName.Text)
            Assert.Equal("", f.txt_Passwd.Text)

            f.txt_Passwd.Text = "sa"
            f.ubt_Check_SQLConn.PerformClick()
            Application.DoEvents()
            Assert.Equal("Επιτυχής σύνδεση.", f.lbl_Status_SQL.Text)

            ' A database that does not exist, then a wrong password: the login fails and no database appears.
            f.txt_Database.Text = "NoSuchDb"
            f.ubt_Check_SQLConn.PerformClick()
            Application.DoEvents()
            Assert.Equal("Αδύνατη δημιουργία σύνδεσης.", f.lbl_Status_SQL.Text)
            Assert.Equal(Drawing.Color.Red, f.lbl_Status_SQL.ForeColor)
            Assert.False(File.Exists(Path.Combine(TestDb.DataFolder, "NoSuchDb.db")))
            f.txt_Database.Text = "TalroTia"
            f.txt_Passwd.Text = "wrong"
            f.ubt_Check_SQLConn.PerformClick()
            Application.DoEvents()
            Assert.Equal("Αδύνατη δημιουργία σύνδεσης.", f.lbl_Status_SQL.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Save_Rewrites_Config_And_Reloads_Connections()
        BesideExe(Sub()
                      TestDb.Exec("master", "CREATE DATABASE Kliseis_Saved")
                      Using f As New frm_ManageDB
                          f.Show()
                          f.cmb_Applications.SelectedValue = "Kliseis"
                          f.txt_Database.Text = "Kliseis_Saved"
                          f.txt_Passwd.Text = "sa"
                          f.ubt_SQL_Save.PerformClick()
                          Application.DoEvents()
                      End Using
                      ' Stored encrypted, read back plain; the other connections are still there.
                      Dim text As String = File.ReadAllText(ConfigFile)
                      Assert.Contains("<Kliseis>", text)
                      Assert.Contains(Globals.EncryptText("Kliseis_Saved"), text)
                      Assert.Contains("Database=Kliseis_Saved;User ID=sa;Password=sa", CStr(Globals.App_ConStrings("Kliseis")))
                      Assert.Equal(TestDb.ConString("TalroTia"), Globals.App_ConStrings("TalroTia"))
                  End Sub)
    End Sub

    <Fact>
    Public Sub Activation_Installs_The_Module_Procedures()
        BesideExe(Sub()
                      ' A new, empty database for the module; activation runs Scripts\Kliseis.sql on it.
                      TestDb.Exec("master", "CREATE DATABASE Kliseis_Act")
                      Globals.App_ConStrings("Kliseis") = TestDb.ConString("Kliseis").Replace("Database=Kliseis", "Database=Kliseis_Act")
                      Using f As New frm_ManageDB
                          f.Show()
                          f.cmb_Applications.SelectedValue = "Kliseis"
                          Application.DoEvents()
                          Assert.Equal("Επιτυχής σύνδεση.", f.lbl_Status_SQL.Text)
                          Assert.False(f.lbl_Info_Control_Active.Visible)

                          f.txt_Passwd.Text = "sa"
                          TestUi.OnModal(Of Form)(AddressOf f.ubt_ActivateControl.PerformClick, Sub(m) Assert.Equal("Εκτέλεση αρχείου Scripts...", m.Text))

                          ' Check_Control_Activated now finds the usp_MIS procedures.
                          f.ubt_Check_SQLConn.PerformClick()
                          Application.DoEvents()
                          Assert.True(f.lbl_Info_Control_Active.Visible)
                      End Using
                  End Sub)
    End Sub

    <Fact>
    Public Sub Backup_Then_Restore_Brings_The_Row_Back()
        TestDb.Ready()
        TestDb.Exec("TalroTia", "INSERT INTO Torlafen_Signatures (S_Title, S_Text, S_Def) VALUES ('Επαναφορά', @p0, 0)", "before")
        Dim id As String = CStr(TestDb.Scalar("TalroTia", "SELECT S_ID FROM Torlafen_Signatures WHERE S_Title = 'Επαναφορά'"))
        Dim folder As String = Path.Combine(Path.GetTempPath(), "managedb-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim f As New frm_ManageDB
        f.Show()
        f.TabControl1.SelectedTab = f.TabPage4
        f.txt_SaveTo_Path.Text = folder
        f.ubt_Exec_BackUp.PerformClick()
        TestUi.WaitFor(Function() f.lbl_Exec_BackUp.Text.StartsWith("Η δημιουργία") OrElse f.ubt_Exec_Restore.Enabled)
        Assert.Equal("Το αντίγραφο δημιουργήθηκε επιτυχώς.", f.lbl_Exec_BackUp.Text)
        Dim bak As String = Directory.GetFiles(folder, "TalroTia_BackUp_*.bak").Single()

        TestDb.Exec("TalroTia", "UPDATE Torlafen_Signatures SET S_Text = @p0 WHERE S_ID = @p1", "after", id)
        ' The safety backup the restore makes first must not take the same (per-second) file name.
        Threading.Thread.Sleep(1100)
        f.txt_Bak_Path.Text = bak
        ' The restore asks before it starts; the answer is Yes.
        TestUi.OnModal(Of Form)(AddressOf f.ubt_Exec_Restore.PerformClick, Sub(m) m.DialogResult = DialogResult.Yes)
        TestUi.WaitFor(Function() f.lbl_Exec_Restore.Text.StartsWith("Η Επαναφορά"))
        Assert.Equal("Η Επαναφορά ολοκληρώθηκε επιτυχώς.", f.lbl_Exec_Restore.Text)
        Assert.Equal(2, Directory.GetFiles(folder, "*.bak").Length)
        Dim safety As String = Directory.GetFiles(folder, "*.bak").Single(Function(x) x <> bak)
        ' The program reads the restored database again through its pooled connections.
        Assert.Equal("before", Load_Data.LoadAllTorlafen_SignaturesFromDb(id, "", -1)(0).S_Text)

        ' A restore from a missing file, or from a file that is no backup, fails. The database
        ' stays as it was and the program's next read still works.
        Dim notBackup As String = Path.Combine(folder, "notes.txt")
        File.WriteAllText(notBackup, "not a backup")
        For Each wrong As String() In {New String() {Path.Combine(folder, "missing.bak"), "Cannot open backup device"}, New String() {notBackup, "is incorrectly formed"}}
            TestUi.WaitFor(Function() f.ubt_Exec_Restore.Enabled)
            Threading.Thread.Sleep(1100)
            f.txt_Bak_Path.Text = wrong(0)
            TestUi.OnModal(Of Form)(AddressOf f.ubt_Exec_Restore.PerformClick, Sub(m) m.DialogResult = DialogResult.Yes)
            ' The restore thread shows its error in a message box of its own thread.
            Dim box As Form = Nothing
            TestUi.WaitFor(Function()
                               box = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) TestUi.MessageText(x).Contains(wrong(1)))
                               Return box IsNot Nothing
                           End Function)
            Assert.NotNull(box)
            box.Invoke(New MethodInvoker(AddressOf box.Close))
            TestUi.WaitFor(Function() f.ubt_Exec_Restore.Enabled)
            Assert.Equal("Η Επαναφορά απέτυχε.", f.lbl_Exec_Restore.Text)
            Assert.Equal("before", Load_Data.LoadAllTorlafen_SignaturesFromDb(id, "", -1)(0).S_Text)
        Next

        ' A file on another computer is copied to this one first. A file of the same name left
        ' there by an earlier restore gives way to the chosen one: the step 1 backup ("after").
        Dim leftover As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\" & Path.GetFileName(safety)
        File.Copy(bak, leftover, True)
        Threading.Thread.Sleep(1100)
        f.txt_Bak_Path.Text = "\\" & safety.TrimStart("/"c).Replace("/", "\")
        TestUi.OnModal(Of Form)(AddressOf f.ubt_Exec_Restore.PerformClick, Sub(m) m.DialogResult = DialogResult.Yes)
        TestUi.WaitFor(Function() f.ubt_Exec_Restore.Enabled)
        Assert.Equal("Η Επαναφορά ολοκληρώθηκε επιτυχώς.", f.lbl_Exec_Restore.Text)
        Assert.Equal("after", Load_Data.LoadAllTorlafen_SignaturesFromDb(id, "", -1)(0).S_Text)
        Assert.False(File.Exists(leftover))

        ' A connection string that names the database as "Initial Catalog" gives no name: the
        ' backup and the restore each fail with a message, and the buttons come back.
        Globals.App_ConStrings("TalroTia") = TestDb.ConString("TalroTia").Replace("Database=", "Initial Catalog=")
        Try
            Threading.Thread.Sleep(1100)
            f.txt_Bak_Path.Text = bak
            ' The question is answered Yes; the two error boxes, each of its own thread, are closed.
            Using tm As New Timer With {.Interval = 100}
                AddHandler tm.Tick, Sub()
                                        For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) TestUi.MessageText(x) <> "").ToList()
                                            If box.Text = "Επαναφορά Βάσης..." Then box.DialogResult = DialogResult.Yes Else box.Invoke(New MethodInvoker(AddressOf box.Close))
                                        Next
                                    End Sub
                tm.Start()
                f.ubt_Exec_Restore.PerformClick()
                TestUi.WaitFor(Function() f.ubt_Exec_Restore.Enabled)
            End Using
            Assert.Equal("Η Επαναφορά απέτυχε.", f.lbl_Exec_Restore.Text)
        Finally
            TestDb.Ready()
        End Try
        Assert.Equal("after", Load_Data.LoadAllTorlafen_SignaturesFromDb(id, "", -1)(0).S_Text)

        ' Closing keeps the folder as the default for next time.
        f.Close()
        Assert.Equal(folder, TestDb.Scalar("TalroTia", "SELECT DefValue FROM Torlafen_DefaultValues WHERE DefValueName = 'Def_BackRestore_Folder'"))
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub Reconstruction_Without_Update_Database_Marks_The_Step_Failed()
        ' The scripts come from the update database (OleDb); without one nothing runs.
        TestDb.Ready()
        Globals.Update_ConString = Nothing
        Using f As New frm_ManageDB
            f.Show()
            Assert.False(f.chk_FK.Enabled)
            f.chk_FK.Enabled = True
            f.chk_FK.Checked = True
            f.TabControl1.SelectedTab = f.TabPage3
            f.ubt_Reconstr.PerformClick()
            Assert.Equal(Drawing.Color.Red, f.chk_FK.ForeColor)
        End Using
    End Sub

End Class
