Imports System.Threading

Public Class StartTests

    <Fact>
    Public Sub Login_Accepts_The_Administrator_And_Refuses_A_Wrong_Password()
        TestDb.Ready()
        Dim f As New frm_Login
        f.Show()
        f.txt_UserName.Text = "admin"
        f.txt_UserPass.Text = "wrong"
        f.bt_OK.PerformClick()
        Assert.NotEqual(DialogResult.OK, f.DialogResult)
        Assert.NotEqual("", f.lbl_Message.Text)
        f.txt_UserPass.Text = "admin"
        f.bt_OK.PerformClick()
        Assert.Equal(DialogResult.OK, f.DialogResult)
        Assert.Equal("admin", Globals.UserName)
        Assert.Equal(Globals.User_ID, API.UserID)
        Assert.True(API.UserActions.Count > 0)
        f.Close()
    End Sub

    <Fact>
    Public Sub ShowHelp_Opens_The_Page_Beside_The_Exe()
        TestDb.Ready()
        Dim log As String = IO.Path.GetTempFileName()
        Dim bin As String = IO.Path.Combine(IO.Path.GetTempPath(), "talrotia-open")
        IO.Directory.CreateDirectory(bin)
        IO.File.WriteAllText(IO.Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > " & log & vbLf)
        Diagnostics.Process.Start("chmod", "+x " & IO.Path.Combine(bin, "xdg-open")).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", bin & ":" & Environment.GetEnvironmentVariable("PATH"))
        API.ShowHelp("SearchUsers")
        Dim t As DateTime = Now.AddSeconds(5)
        Do Until IO.File.ReadAllText(log) <> "" OrElse Now > t
            Thread.Sleep(50)
        Loop
        Assert.EndsWith("SearchUsers.htm", IO.File.ReadAllText(log).Trim())
    End Sub

    <Fact>
    Public Sub Update_History_Lists_The_Update_Files_Newest_First()
        Dim culture As Globalization.CultureInfo = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("el-GR")
        Dim dir As String = IO.Path.Combine(Application.StartupPath, "1032")
        IO.Directory.CreateDirectory(dir)
        Dim files() As String = {IO.Path.Combine(dir, "01_03_2025__10@00.xml"), IO.Path.Combine(dir, "25_11_2025__09@30.xml")}
        IO.File.WriteAllText(files(0), "<update><infos name=""UPDATE INFORMATION""><info>Πρώτη</info></infos></update>")
        IO.File.WriteAllText(files(1), "<update><infos name=""UPDATE INFORMATION""><info>Δεύτερη</info></infos></update>")
        Dim f As New frm_View_App_Updates
        Try
            f.Show()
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
