Imports System.Threading

''' <summary>
''' Tests of login, licence, main window, help and update history, working through the shared
''' Globals.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub Login_Accepts_The_Administrator_And_Refuses_A_Wrong_Password()
        TestDb.Ready()
        Dim f As New frm_Login
        f.Show()
        f.txt_UserName.Text = "admin"
        f.txt_UserPass.Text = "wrong"
        f.bt_OK.PerformClick()
        ' A wrong password leaves the dialog open and writes a message.
        Assert.NotEqual(DialogResult.OK, f.DialogResult)
        Assert.NotEqual("", f.lbl_Message.Text)
        f.txt_UserPass.Text = "admin"
        f.bt_OK.PerformClick()
        Assert.Equal(DialogResult.OK, f.DialogResult)
        Assert.Equal("admin", Globals.UserName)
        Assert.Equal(Globals.User_ID, API.UserID)
        ' A successful login fills the globals and API.UserID from the same user and loads at
        ' least one permitted action.
        Assert.True(API.UserActions.Count > 0)
        f.Close()
    End Sub

    <Fact>
    Public Sub Without_A_Licence_File_The_Program_Runs_In_Demo_Mode()
        TestDb.Ready()
        Globals.Mode_Demo = False
        ' With no licence file present, the check falls back to demo mode. The flag is then reset
        ' so that other tests run normally.
        Start.Check_Licence()
        Assert.True(Globals.Mode_Demo)
        Globals.Mode_Demo = False
    End Sub

    <Fact>
    Public Sub Main_Window_Shows_The_Launcher_With_The_Configured_Modules_Enabled_And_The_News()
        TestDb.Ready()
        ' Without a connection string for a module, its button is disabled. No key for Misth is
        ' set by Ready at all, so that button stays off as well.
        Globals.App_ConStrings.Remove("Kliseis")
        Dim f As New frm_Main
        Try
            f.Show()
            Application.DoEvents()
            Dim groups As frm_App_Groups = f.MdiChildren.OfType(Of frm_App_Groups)().Single()
            Assert.True(groups.bt_Protocol.Enabled)
            Assert.True(groups.bt_TorlafenOik.Enabled)
            Assert.False(groups.ubt_Kliseis.Enabled)
            Assert.False(groups.bt_Misth.Enabled)
            ' The news text arrives after the window shows, so the test polls for it rather than
            ' reading it at once.
            TestUi.WaitFor(Function() f.Banner.lbl_News_Str.Text.Contains("Καλώς"))
            Assert.Contains("Καλώς", f.Banner.lbl_News_Str.Text)
        Finally
            f.Close()
            ' Ready sets every connection string again, which puts back the Kliseis key removed
            ' above.
            TestDb.Ready()
        End Try
    End Sub

    <Fact>
    Public Sub ShowHelp_Launches_Only_A_Page_That_Exists_Beside_The_Exe()
        TestDb.Ready()
        ' A missing page opens nothing. Mono has no program to open .htm files with here, so a
        ' launch ends in the code's message box.
        API.ShowHelp("NoSuchPage")
        TestUi.OnModal(Of Form)(Sub() API.ShowHelp("SearchUsers"), Sub(m) Assert.NotEqual("", TestUi.MessageText(m)))
    End Sub

    <Fact>
    Public Sub Update_History_Lists_The_Update_Files_Newest_First()
        Dim culture As Globalization.CultureInfo = Thread.CurrentThread.CurrentCulture
        ' Under el-GR, dates in the history header are written day/month/year.
        Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("el-GR")
        Dim dir As String = IO.Path.Combine(Application.StartupPath, "1032")
        IO.Directory.CreateDirectory(dir)
        ' The file names encode day_month_year__hour@minute, which the window turns into the
        ' header line of each update.
        Dim files() As String = {IO.Path.Combine(dir, "01_03_2025__10@00.xml"), IO.Path.Combine(dir, "25_11_2025__09@30.xml")}
        IO.File.WriteAllText(files(0), "<update><infos name=""UPDATE INFORMATION""><info>Πρώτη</info></infos></update>")
        IO.File.WriteAllText(files(1), "<update><infos name=""UPDATE INFORMATION""><info>Δεύτερη</info></infos></update>")
        Dim f As New frm_View_App_Updates
        Try
            f.Show()
            ' The later file comes first, followed by its info text. Index 3 is the header of the
            ' earlier file.
            Assert.Equal("------ Αναβάθμιση στις : 25/11/2025  09:30 ------", f.ListBox1.Items(0))
            Assert.Equal("Δεύτερη", f.ListBox1.Items(1))
            Assert.Equal("------ Αναβάθμιση στις : 01/03/2025  10:00 ------", f.ListBox1.Items(3))
        Finally
            f.Close()
            For Each p As String In files
                IO.File.Delete(p)
            Next
            Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

End Class
