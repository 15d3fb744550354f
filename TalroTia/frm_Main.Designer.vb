<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnu_File As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_Admin As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_Users As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_Roles As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_Actions As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_Signatures As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_ManageDB As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_Updates As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_Exit As System.Windows.Forms.MenuItem
    Friend WithEvents Banner As Alfaware_Banner

    Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnu_File = New System.Windows.Forms.MenuItem("Αρχείο")
        Me.mnu_Admin = New System.Windows.Forms.MenuItem("Διαχείριση")
        Me.mnu_Users = New System.Windows.Forms.MenuItem("Χρήστες")
        Me.mnu_Roles = New System.Windows.Forms.MenuItem("Ρόλοι")
        Me.mnu_Actions = New System.Windows.Forms.MenuItem("Ενέργειες")
        Me.mnu_Signatures = New System.Windows.Forms.MenuItem("Υπογραφές")
        Me.mnu_ManageDB = New System.Windows.Forms.MenuItem("Διαχείριση Βάσεων Δεδομένων")
        Me.mnu_Updates = New System.Windows.Forms.MenuItem("Ιστορικό Αναβαθμίσεων")
        Me.mnu_Exit = New System.Windows.Forms.MenuItem("Έξοδος")
        Me.Banner = New Alfaware_Banner
        Me.SuspendLayout()
        Me.mnu_File.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_Updates, Me.mnu_Exit})
        Me.mnu_Admin.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_Users, Me.mnu_Roles, Me.mnu_Actions, Me.mnu_Signatures, Me.mnu_ManageDB})
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnu_File, Me.mnu_Admin})
        Me.Banner.Banner_Application_Folder = "TalroTia"
        Me.Banner.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ClientSize = New System.Drawing.Size(1024, 740)
        Me.Controls.Add(Me.Banner)
        Me.IsMdiContainer = True
        Me.Menu = Me.MainMenu1
        Me.Name = "frm_Main"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
    End Sub

End Class
