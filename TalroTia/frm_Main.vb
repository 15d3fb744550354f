''' <summary>
''' The main window: an MDI container showing the launcher frm_App_Groups, the news banner, and a
''' menu for the windows that nothing else opens.
''' </summary>
Public Class frm_Main

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Me.Text = DAL.Globals.Application_Name
    End Sub

    Private Sub frm_Main_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Open_Child(New frm_App_Groups)
        ' The news file's folder is a setting, relative to the exe unless it is a full address.
        Dim News_Path As String = System.Configuration.ConfigurationManager.AppSettings("Banner_Remote_Path")
        If News_Path <> "" Then
            Banner.Banner_Remote_Path = New Uri(New Uri(Application.StartupPath & "/"), News_Path).AbsoluteUri
            Banner.Download_News_PerHour()
        End If
    End Sub

    Private Sub Open_Child(ByVal child As Form)
        child.MdiParent = Me
        child.Show()
    End Sub

    Private Sub mnu_Users_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Users.Click
        Open_Child(New frm_SearchUsers)
    End Sub

    Private Sub mnu_Roles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Roles.Click
        Open_Child(New frm_SearchRoles)
    End Sub

    Private Sub mnu_Actions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Actions.Click
        Open_Child(New frm_SearchActions)
    End Sub

    Private Sub mnu_Signatures_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Signatures.Click
        Open_Child(New frm_SearchTorlafen_Signatures)
    End Sub

    Private Sub mnu_ManageDB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ManageDB.Click
        Open_Child(New frm_ManageDB)
    End Sub

    Private Sub mnu_Updates_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Updates.Click
        Open_Child(New frm_View_App_Updates)
    End Sub

    Private Sub mnu_Exit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Exit.Click
        Me.Close()
    End Sub

End Class
