Partial Class frm_ManageDB
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents UiButton1 As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButton2 As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButton3 As Janus.Windows.EditControls.UIButton
    Friend WithEvents ubt_Check_SQLConn As Janus.Windows.EditControls.UIButton
    Friend WithEvents ubt_SQL_Save As Janus.Windows.EditControls.UIButton
    Friend WithEvents ubt_Reconstr As Janus.Windows.EditControls.UIButton
    Friend WithEvents ubt_Update_Report As Janus.Windows.EditControls.UIButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Comp As System.Windows.Forms.Label
    Friend WithEvents lbl_Curr_Ver As System.Windows.Forms.Label
    Friend WithEvents lbl_Updates_No As System.Windows.Forms.Label
    Friend WithEvents lbl_App_Base As System.Windows.Forms.Label
    Friend WithEvents lbl_MDB_Base As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents grpbox_chk As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim UIComboBoxItem1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem3 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem4 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem5 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem6 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem7 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim StringFormat1 As System.Drawing.StringFormat = New System.Drawing.StringFormat()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_ManageDB))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.UiButton2 = New Janus.Windows.EditControls.UIButton()
        Me.lbl_Status_SQL = New System.Windows.Forms.Label()
        Me.ubt_Check_SQLConn = New Janus.Windows.EditControls.UIButton()
        Me.ubt_SQL_Save = New Janus.Windows.EditControls.UIButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.cmb_Applications = New Janus.Windows.EditControls.UIComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_Passwd = New System.Windows.Forms.TextBox()
        Me.txt_UserName = New System.Windows.Forms.TextBox()
        Me.txt_Database = New System.Windows.Forms.TextBox()
        Me.txt_SQLServer = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ubt_ActivateControl = New Janus.Windows.EditControls.UIButton()
        Me.lbl_Info_Control_Active = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.chk_BackUp_Update = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ubt_Update_Report = New Janus.Windows.EditControls.UIButton()
        Me.UiButton1 = New Janus.Windows.EditControls.UIButton()
        Me.ubt_Update = New Janus.Windows.EditControls.UIButton()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lbl_Curr_Ver = New System.Windows.Forms.Label()
        Me.lbl_Updates_No = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Lbl_Info = New System.Windows.Forms.Label()
        Me.Lbl_Comp = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txt_User_Update = New System.Windows.Forms.TextBox()
        Me.txt_Passwd_Update = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.UiButton3 = New Janus.Windows.EditControls.UIButton()
        Me.ubt_Reconstr = New Janus.Windows.EditControls.UIButton()
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox()
        Me.chk_BackUp_ReCon = New System.Windows.Forms.CheckBox()
        Me.lbl_App_Base = New System.Windows.Forms.Label()
        Me.grpbox_chk = New Janus.Windows.EditControls.UIGroupBox()
        Me.chk_FK = New System.Windows.Forms.CheckBox()
        Me.chk_Ind = New System.Windows.Forms.CheckBox()
        Me.chk_Cons = New System.Windows.Forms.CheckBox()
        Me.Chk_V = New System.Windows.Forms.CheckBox()
        Me.Chk_RV = New System.Windows.Forms.CheckBox()
        Me.Chk_Rep = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.lbl_MDB_Base = New System.Windows.Forms.Label()
        Me.lbl_Reconst_Info = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.ubt_Exec_Close = New Janus.Windows.EditControls.UIButton()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.PictureBox_Exec_Restore = New System.Windows.Forms.PictureBox()
        Me.txt_Bak_Path = New System.Windows.Forms.TextBox()
        Me.ubt_Exec_Restore = New Janus.Windows.EditControls.UIButton()
        Me.ubt_Bak_Path = New Janus.Windows.EditControls.UIButton()
        Me.lbl_Exec_Restore = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txt_SaveTo_Path = New System.Windows.Forms.TextBox()
        Me.ubt_Exec_SaveTo = New Janus.Windows.EditControls.UIButton()
        Me.PictureBox_Exec_BackUp = New System.Windows.Forms.PictureBox()
        Me.lbl_Exec_BackUp = New System.Windows.Forms.Label()
        Me.ubt_Exec_BackUp = New Janus.Windows.EditControls.UIButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.grpbox_chk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpbox_chk.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.PictureBox_Exec_Restore, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox_Exec_BackUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(4, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(488, 312)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Gainsboro
        Me.TabPage1.Controls.Add(Me.UiButton2)
        Me.TabPage1.Controls.Add(Me.lbl_Status_SQL)
        Me.TabPage1.Controls.Add(Me.ubt_Check_SQLConn)
        Me.TabPage1.Controls.Add(Me.ubt_SQL_Save)
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(480, 286)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Επανακαθορισμός"
        '
        'UiButton2
        '
        Me.UiButton2.Location = New System.Drawing.Point(392, 252)
        Me.UiButton2.Name = "UiButton2"
        Me.UiButton2.Size = New System.Drawing.Size(80, 24)
        Me.UiButton2.TabIndex = 7
        Me.UiButton2.Text = "Κλείσιμο"
        '
        'lbl_Status_SQL
        '
        Me.lbl_Status_SQL.BackColor = System.Drawing.Color.Silver
        Me.lbl_Status_SQL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Status_SQL.Location = New System.Drawing.Point(8, 224)
        Me.lbl_Status_SQL.Name = "lbl_Status_SQL"
        Me.lbl_Status_SQL.Size = New System.Drawing.Size(464, 20)
        Me.lbl_Status_SQL.TabIndex = 50
        Me.lbl_Status_SQL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ubt_Check_SQLConn
        '
        Me.ubt_Check_SQLConn.Location = New System.Drawing.Point(192, 252)
        Me.ubt_Check_SQLConn.Name = "ubt_Check_SQLConn"
        Me.ubt_Check_SQLConn.Size = New System.Drawing.Size(128, 24)
        Me.ubt_Check_SQLConn.TabIndex = 5
        Me.ubt_Check_SQLConn.Text = "Έλεγχος Σύνδεσης"
        '
        'ubt_SQL_Save
        '
        Me.ubt_SQL_Save.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ubt_SQL_Save.Location = New System.Drawing.Point(8, 252)
        Me.ubt_SQL_Save.Name = "ubt_SQL_Save"
        Me.ubt_SQL_Save.Size = New System.Drawing.Size(112, 24)
        Me.ubt_SQL_Save.TabIndex = 3
        Me.ubt_SQL_Save.Text = "Αποθήκευση"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.cmb_Applications)
        Me.GroupBox6.Controls.Add(Me.Label4)
        Me.GroupBox6.Controls.Add(Me.txt_Passwd)
        Me.GroupBox6.Controls.Add(Me.txt_UserName)
        Me.GroupBox6.Controls.Add(Me.txt_Database)
        Me.GroupBox6.Controls.Add(Me.txt_SQLServer)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Controls.Add(Me.Label1)
        Me.GroupBox6.Controls.Add(Me.Label8)
        Me.GroupBox6.Controls.Add(Me.ubt_ActivateControl)
        Me.GroupBox6.Controls.Add(Me.lbl_Info_Control_Active)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(464, 212)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        '
        'cmb_Applications
        '
        Me.cmb_Applications.DisplayMember = "FormatStyle"
        UIComboBoxItem1.FormatStyle.Alpha = 0
        UIComboBoxItem1.Text = "M.I.S. ΔΗΜΑΡΧΟΥ"
        UIComboBoxItem1.Value = "TalroTia"
        UIComboBoxItem2.FormatStyle.Alpha = 0
        UIComboBoxItem2.Text = "Ληξιαρχείο (Dot Net - SQL)"
        UIComboBoxItem2.Value = "Torlafen_Gardetro"
        UIComboBoxItem3.FormatStyle.Alpha = 0
        UIComboBoxItem3.Text = "Γραφείο Κίνησης Οχημάτων (Dot Net - SQL)"
        UIComboBoxItem3.Value = "Fleet_Manage"
        UIComboBoxItem4.FormatStyle.Alpha = 0
        UIComboBoxItem4.Text = "Πρωτόκολλο (Dot Net - SQL)"
        UIComboBoxItem4.Value = "Protocol"
        UIComboBoxItem5.FormatStyle.Alpha = 0
        UIComboBoxItem5.Text = "Οικονομική (SQL)"
        UIComboBoxItem5.Value = "TorlafenOik"
        UIComboBoxItem6.FormatStyle.Alpha = 0
        UIComboBoxItem6.Text = "Κλήσεις Αυτοκινήτων (SQL)"
        UIComboBoxItem6.Value = "Kliseis"
        UIComboBoxItem7.FormatStyle.Alpha = 0
        UIComboBoxItem7.Text = "Δημοτολόγιο (SQL)"
        UIComboBoxItem7.Value = "TorlafenOTA"
        Me.cmb_Applications.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UIComboBoxItem1, UIComboBoxItem2, UIComboBoxItem3, UIComboBoxItem4, UIComboBoxItem5, UIComboBoxItem6, UIComboBoxItem7})
        Me.cmb_Applications.Location = New System.Drawing.Point(140, 24)
        Me.cmb_Applications.Name = "cmb_Applications"
        Me.cmb_Applications.Size = New System.Drawing.Size(244, 20)
        StringFormat1.Alignment = System.Drawing.StringAlignment.Near
        StringFormat1.FormatFlags = CType(((System.Drawing.StringFormatFlags.FitBlackBox Or System.Drawing.StringFormatFlags.NoWrap) _
                    Or System.Drawing.StringFormatFlags.NoClip), System.Drawing.StringFormatFlags)
        StringFormat1.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.None
        StringFormat1.LineAlignment = System.Drawing.StringAlignment.Center
        StringFormat1.Trimming = System.Drawing.StringTrimming.Character
        Me.cmb_Applications.StringFormat = StringFormat1
        Me.cmb_Applications.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(20, 140)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 24)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Κωδικός Πρόσβασης"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Passwd
        '
        Me.txt_Passwd.Location = New System.Drawing.Point(140, 140)
        Me.txt_Passwd.Name = "txt_Passwd"
        Me.txt_Passwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_Passwd.Size = New System.Drawing.Size(156, 20)
        Me.txt_Passwd.TabIndex = 8
        '
        'txt_UserName
        '
        Me.txt_UserName.Location = New System.Drawing.Point(140, 112)
        Me.txt_UserName.Name = "txt_UserName"
        Me.txt_UserName.Size = New System.Drawing.Size(156, 20)
        Me.txt_UserName.TabIndex = 6
        '
        'txt_Database
        '
        Me.txt_Database.Location = New System.Drawing.Point(140, 84)
        Me.txt_Database.Name = "txt_Database"
        Me.txt_Database.Size = New System.Drawing.Size(156, 20)
        Me.txt_Database.TabIndex = 4
        '
        'txt_SQLServer
        '
        Me.txt_SQLServer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txt_SQLServer.Location = New System.Drawing.Point(140, 56)
        Me.txt_SQLServer.Name = "txt_SQLServer"
        Me.txt_SQLServer.Size = New System.Drawing.Size(156, 20)
        Me.txt_SQLServer.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(28, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 24)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Όνομα Χρήστη"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(28, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 24)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Όνομα Βάσης"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(28, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 24)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Όνομα SQL Server"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(28, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(104, 24)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Εφαρμογή"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ubt_ActivateControl
        '
        Me.ubt_ActivateControl.Location = New System.Drawing.Point(140, 172)
        Me.ubt_ActivateControl.Name = "ubt_ActivateControl"
        Me.ubt_ActivateControl.Size = New System.Drawing.Size(176, 24)
        Me.ubt_ActivateControl.TabIndex = 11
        Me.ubt_ActivateControl.Text = "Ενεργοποίηση Εφαρμογής"
        '
        'lbl_Info_Control_Active
        '
        Me.lbl_Info_Control_Active.Location = New System.Drawing.Point(328, 172)
        Me.lbl_Info_Control_Active.Name = "lbl_Info_Control_Active"
        Me.lbl_Info_Control_Active.Size = New System.Drawing.Size(32, 24)
        Me.lbl_Info_Control_Active.TabIndex = 17
        Me.lbl_Info_Control_Active.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Gainsboro
        Me.TabPage2.Controls.Add(Me.GroupBox8)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.ubt_Update_Report)
        Me.TabPage2.Controls.Add(Me.UiButton1)
        Me.TabPage2.Controls.Add(Me.ubt_Update)
        Me.TabPage2.Controls.Add(Me.ProgressBar1)
        Me.TabPage2.Controls.Add(Me.PictureBox1)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(480, 286)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Αναβάθμιση"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.chk_BackUp_Update)
        Me.GroupBox8.Location = New System.Drawing.Point(280, 76)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(192, 64)
        Me.GroupBox8.TabIndex = 54
        Me.GroupBox8.TabStop = False
        '
        'chk_BackUp_Update
        '
        Me.chk_BackUp_Update.Checked = True
        Me.chk_BackUp_Update.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_BackUp_Update.Location = New System.Drawing.Point(24, 24)
        Me.chk_BackUp_Update.Name = "chk_BackUp_Update"
        Me.chk_BackUp_Update.Size = New System.Drawing.Size(152, 28)
        Me.chk_BackUp_Update.TabIndex = 0
        Me.chk_BackUp_Update.Text = "Αντίγραφο  Ασφαλείας Βάσης  Δεδομένων"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(8, 192)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(464, 32)
        Me.Label7.TabIndex = 53
        Me.Label7.Text = "ΠΡΟΣΟΧΗ:   Όλοι οι χρήστες της εφαρμογής πρέπει να αποσυνδεθούν, για να είναι επιτυ" & _
            "χής η αναβάθμιση της βάσης."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ubt_Update_Report
        '
        Me.ubt_Update_Report.Location = New System.Drawing.Point(180, 252)
        Me.ubt_Update_Report.Name = "ubt_Update_Report"
        Me.ubt_Update_Report.Size = New System.Drawing.Size(160, 24)
        Me.ubt_Update_Report.TabIndex = 5
        Me.ubt_Update_Report.Text = "Αναφορά Αναβαθμίσεων"
        '
        'UiButton1
        '
        Me.UiButton1.Location = New System.Drawing.Point(392, 252)
        Me.UiButton1.Name = "UiButton1"
        Me.UiButton1.Size = New System.Drawing.Size(80, 24)
        Me.UiButton1.TabIndex = 3
        Me.UiButton1.Text = "Κλείσιμο"
        '
        'ubt_Update
        '
        Me.ubt_Update.Location = New System.Drawing.Point(8, 252)
        Me.ubt_Update.Name = "ubt_Update"
        Me.ubt_Update.Size = New System.Drawing.Size(112, 24)
        Me.ubt_Update.TabIndex = 1
        Me.ubt_Update.Text = "Εκτέλεση"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(8, 228)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(464, 20)
        Me.ProgressBar1.TabIndex = 50
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(16, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lbl_Curr_Ver)
        Me.GroupBox4.Controls.Add(Me.lbl_Updates_No)
        Me.GroupBox4.Location = New System.Drawing.Point(60, 8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(412, 64)
        Me.GroupBox4.TabIndex = 15
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Πληροφορίες"
        '
        'lbl_Curr_Ver
        '
        Me.lbl_Curr_Ver.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_Curr_Ver.Location = New System.Drawing.Point(26, 40)
        Me.lbl_Curr_Ver.Name = "lbl_Curr_Ver"
        Me.lbl_Curr_Ver.Size = New System.Drawing.Size(356, 16)
        Me.lbl_Curr_Ver.TabIndex = 11
        '
        'lbl_Updates_No
        '
        Me.lbl_Updates_No.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_Updates_No.Location = New System.Drawing.Point(26, 20)
        Me.lbl_Updates_No.Name = "lbl_Updates_No"
        Me.lbl_Updates_No.Size = New System.Drawing.Size(356, 16)
        Me.lbl_Updates_No.TabIndex = 11
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Lbl_Info)
        Me.GroupBox5.Controls.Add(Me.Lbl_Comp)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 76)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(268, 64)
        Me.GroupBox5.TabIndex = 15
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Κατάσταση"
        '
        'Lbl_Info
        '
        Me.Lbl_Info.Location = New System.Drawing.Point(20, 20)
        Me.Lbl_Info.Name = "Lbl_Info"
        Me.Lbl_Info.Size = New System.Drawing.Size(228, 16)
        Me.Lbl_Info.TabIndex = 10
        '
        'Lbl_Comp
        '
        Me.Lbl_Comp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Lbl_Comp.Location = New System.Drawing.Point(20, 40)
        Me.Lbl_Comp.Name = "Lbl_Comp"
        Me.Lbl_Comp.Size = New System.Drawing.Size(228, 16)
        Me.Lbl_Comp.TabIndex = 10
        Me.Lbl_Comp.Text = "Ολοκληρώθηκαν :"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txt_User_Update)
        Me.GroupBox2.Controls.Add(Me.txt_Passwd_Update)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 144)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(464, 44)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'txt_User_Update
        '
        Me.txt_User_Update.Location = New System.Drawing.Point(84, 16)
        Me.txt_User_Update.Name = "txt_User_Update"
        Me.txt_User_Update.Size = New System.Drawing.Size(112, 20)
        Me.txt_User_Update.TabIndex = 1
        '
        'txt_Passwd_Update
        '
        Me.txt_Passwd_Update.Location = New System.Drawing.Point(280, 16)
        Me.txt_Passwd_Update.Name = "txt_Passwd_Update"
        Me.txt_Passwd_Update.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_Passwd_Update.Size = New System.Drawing.Size(120, 20)
        Me.txt_Passwd_Update.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label5.Location = New System.Drawing.Point(28, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 16)
        Me.Label5.TabIndex = 52
        Me.Label5.Text = "Χρήστης"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label6.Location = New System.Drawing.Point(228, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 16)
        Me.Label6.TabIndex = 53
        Me.Label6.Text = "Κωδικός"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Gainsboro
        Me.TabPage3.Controls.Add(Me.UiButton3)
        Me.TabPage3.Controls.Add(Me.ubt_Reconstr)
        Me.TabPage3.Controls.Add(Me.UiGroupBox1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(480, 286)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Ανακατασκευή"
        '
        'UiButton3
        '
        Me.UiButton3.Location = New System.Drawing.Point(392, 252)
        Me.UiButton3.Name = "UiButton3"
        Me.UiButton3.Size = New System.Drawing.Size(80, 24)
        Me.UiButton3.TabIndex = 6
        Me.UiButton3.Text = "Κλείσιμο"
        '
        'ubt_Reconstr
        '
        Me.ubt_Reconstr.Location = New System.Drawing.Point(8, 252)
        Me.ubt_Reconstr.Name = "ubt_Reconstr"
        Me.ubt_Reconstr.Size = New System.Drawing.Size(112, 24)
        Me.ubt_Reconstr.TabIndex = 5
        Me.ubt_Reconstr.Text = "Εκτέλεση"
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.BackColor = System.Drawing.Color.Gainsboro
        Me.UiGroupBox1.BorderColor = System.Drawing.Color.Black
        Me.UiGroupBox1.Controls.Add(Me.UiGroupBox2)
        Me.UiGroupBox1.Controls.Add(Me.lbl_App_Base)
        Me.UiGroupBox1.Controls.Add(Me.grpbox_chk)
        Me.UiGroupBox1.Controls.Add(Me.GroupBox1)
        Me.UiGroupBox1.Controls.Add(Me.ProgressBar2)
        Me.UiGroupBox1.Controls.Add(Me.lbl_MDB_Base)
        Me.UiGroupBox1.Controls.Add(Me.lbl_Reconst_Info)
        Me.UiGroupBox1.Location = New System.Drawing.Point(8, 4)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(464, 240)
        Me.UiGroupBox1.TabIndex = 3
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.BackColor = System.Drawing.Color.Gainsboro
        Me.UiGroupBox2.BorderColor = System.Drawing.Color.Black
        Me.UiGroupBox2.Controls.Add(Me.chk_BackUp_ReCon)
        Me.UiGroupBox2.Location = New System.Drawing.Point(180, 148)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(272, 44)
        Me.UiGroupBox2.TabIndex = 102
        '
        'chk_BackUp_ReCon
        '
        Me.chk_BackUp_ReCon.Location = New System.Drawing.Point(36, 12)
        Me.chk_BackUp_ReCon.Name = "chk_BackUp_ReCon"
        Me.chk_BackUp_ReCon.Size = New System.Drawing.Size(168, 28)
        Me.chk_BackUp_ReCon.TabIndex = 0
        Me.chk_BackUp_ReCon.Text = "Αντίγραφο  Ασφαλείας Βάσης  Δεδομένων"
        '
        'lbl_App_Base
        '
        Me.lbl_App_Base.Location = New System.Drawing.Point(180, 24)
        Me.lbl_App_Base.Name = "lbl_App_Base"
        Me.lbl_App_Base.Size = New System.Drawing.Size(156, 32)
        Me.lbl_App_Base.TabIndex = 40
        '
        'grpbox_chk
        '
        Me.grpbox_chk.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.grpbox_chk.Controls.Add(Me.chk_FK)
        Me.grpbox_chk.Controls.Add(Me.chk_Ind)
        Me.grpbox_chk.Controls.Add(Me.chk_Cons)
        Me.grpbox_chk.Controls.Add(Me.Chk_V)
        Me.grpbox_chk.Controls.Add(Me.Chk_RV)
        Me.grpbox_chk.Controls.Add(Me.Chk_Rep)
        Me.grpbox_chk.Location = New System.Drawing.Point(12, 12)
        Me.grpbox_chk.Name = "grpbox_chk"
        Me.grpbox_chk.Size = New System.Drawing.Size(160, 180)
        Me.grpbox_chk.TabIndex = 3
        '
        'chk_FK
        '
        Me.chk_FK.Enabled = False
        Me.chk_FK.Location = New System.Drawing.Point(16, 16)
        Me.chk_FK.Name = "chk_FK"
        Me.chk_FK.Size = New System.Drawing.Size(140, 16)
        Me.chk_FK.TabIndex = 2
        Me.chk_FK.Text = "Foreign Keys"
        '
        'chk_Ind
        '
        Me.chk_Ind.Enabled = False
        Me.chk_Ind.Location = New System.Drawing.Point(16, 40)
        Me.chk_Ind.Name = "chk_Ind"
        Me.chk_Ind.Size = New System.Drawing.Size(140, 16)
        Me.chk_Ind.TabIndex = 4
        Me.chk_Ind.Text = "Indexes"
        '
        'chk_Cons
        '
        Me.chk_Cons.Enabled = False
        Me.chk_Cons.Location = New System.Drawing.Point(16, 72)
        Me.chk_Cons.Name = "chk_Cons"
        Me.chk_Cons.Size = New System.Drawing.Size(140, 16)
        Me.chk_Cons.TabIndex = 6
        Me.chk_Cons.Text = "Constraints"
        '
        'Chk_V
        '
        Me.Chk_V.Enabled = False
        Me.Chk_V.Location = New System.Drawing.Point(16, 100)
        Me.Chk_V.Name = "Chk_V"
        Me.Chk_V.Size = New System.Drawing.Size(140, 16)
        Me.Chk_V.TabIndex = 8
        Me.Chk_V.Text = "Views"
        '
        'Chk_RV
        '
        Me.Chk_RV.Enabled = False
        Me.Chk_RV.Location = New System.Drawing.Point(16, 124)
        Me.Chk_RV.Name = "Chk_RV"
        Me.Chk_RV.Size = New System.Drawing.Size(140, 16)
        Me.Chk_RV.TabIndex = 10
        Me.Chk_RV.Text = "Ανανέωση των Views"
        '
        'Chk_Rep
        '
        Me.Chk_Rep.Enabled = False
        Me.Chk_Rep.Location = New System.Drawing.Point(16, 156)
        Me.Chk_Rep.Name = "Chk_Rep"
        Me.Chk_Rep.Size = New System.Drawing.Size(140, 16)
        Me.Chk_Rep.TabIndex = 12
        Me.Chk_Rep.Text = "Reports"
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(4, 202)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(456, 3)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(10, 212)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(442, 20)
        Me.ProgressBar2.TabIndex = 40
        '
        'lbl_MDB_Base
        '
        Me.lbl_MDB_Base.Location = New System.Drawing.Point(180, 68)
        Me.lbl_MDB_Base.Name = "lbl_MDB_Base"
        Me.lbl_MDB_Base.Size = New System.Drawing.Size(268, 44)
        Me.lbl_MDB_Base.TabIndex = 40
        '
        'lbl_Reconst_Info
        '
        Me.lbl_Reconst_Info.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_Reconst_Info.Location = New System.Drawing.Point(180, 120)
        Me.lbl_Reconst_Info.Name = "lbl_Reconst_Info"
        Me.lbl_Reconst_Info.Size = New System.Drawing.Size(156, 28)
        Me.lbl_Reconst_Info.TabIndex = 40
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Gainsboro
        Me.TabPage4.Controls.Add(Me.ubt_Exec_Close)
        Me.TabPage4.Controls.Add(Me.GroupBox7)
        Me.TabPage4.Controls.Add(Me.GroupBox3)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(480, 286)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Αντίγραφο Ασφαλείας - Επαναφορά"
        '
        'ubt_Exec_Close
        '
        Me.ubt_Exec_Close.Location = New System.Drawing.Point(392, 252)
        Me.ubt_Exec_Close.Name = "ubt_Exec_Close"
        Me.ubt_Exec_Close.Size = New System.Drawing.Size(80, 24)
        Me.ubt_Exec_Close.TabIndex = 11
        Me.ubt_Exec_Close.Text = "Κλείσιμο"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.PictureBox_Exec_Restore)
        Me.GroupBox7.Controls.Add(Me.txt_Bak_Path)
        Me.GroupBox7.Controls.Add(Me.ubt_Exec_Restore)
        Me.GroupBox7.Controls.Add(Me.ubt_Bak_Path)
        Me.GroupBox7.Controls.Add(Me.lbl_Exec_Restore)
        Me.GroupBox7.Location = New System.Drawing.Point(12, 132)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(460, 116)
        Me.GroupBox7.TabIndex = 10
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Επαναφορά Βάσης Δεδομένων"
        '
        'PictureBox_Exec_Restore
        '
        Me.PictureBox_Exec_Restore.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox_Exec_Restore.Image = CType(resources.GetObject("PictureBox_Exec_Restore.Image"), System.Drawing.Image)
        Me.PictureBox_Exec_Restore.Location = New System.Drawing.Point(388, 24)
        Me.PictureBox_Exec_Restore.Name = "PictureBox_Exec_Restore"
        Me.PictureBox_Exec_Restore.Size = New System.Drawing.Size(52, 52)
        Me.PictureBox_Exec_Restore.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_Exec_Restore.TabIndex = 4
        Me.PictureBox_Exec_Restore.TabStop = False
        Me.PictureBox_Exec_Restore.Visible = False
        '
        'txt_Bak_Path
        '
        Me.txt_Bak_Path.Location = New System.Drawing.Point(152, 24)
        Me.txt_Bak_Path.Name = "txt_Bak_Path"
        Me.txt_Bak_Path.Size = New System.Drawing.Size(224, 20)
        Me.txt_Bak_Path.TabIndex = 4
        '
        'ubt_Exec_Restore
        '
        Me.ubt_Exec_Restore.Enabled = False
        Me.ubt_Exec_Restore.Location = New System.Drawing.Point(12, 84)
        Me.ubt_Exec_Restore.Name = "ubt_Exec_Restore"
        Me.ubt_Exec_Restore.Size = New System.Drawing.Size(104, 24)
        Me.ubt_Exec_Restore.TabIndex = 5
        Me.ubt_Exec_Restore.Text = "Επαναφορά"
        '
        'ubt_Bak_Path
        '
        Me.ubt_Bak_Path.Location = New System.Drawing.Point(12, 20)
        Me.ubt_Bak_Path.Name = "ubt_Bak_Path"
        Me.ubt_Bak_Path.Size = New System.Drawing.Size(136, 24)
        Me.ubt_Bak_Path.TabIndex = 3
        Me.ubt_Bak_Path.Text = "Αντίγραφο Ασφαλείας"
        '
        'lbl_Exec_Restore
        '
        Me.lbl_Exec_Restore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Exec_Restore.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_Exec_Restore.Location = New System.Drawing.Point(12, 52)
        Me.lbl_Exec_Restore.Name = "lbl_Exec_Restore"
        Me.lbl_Exec_Restore.Size = New System.Drawing.Size(364, 24)
        Me.lbl_Exec_Restore.TabIndex = 1
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txt_SaveTo_Path)
        Me.GroupBox3.Controls.Add(Me.ubt_Exec_SaveTo)
        Me.GroupBox3.Controls.Add(Me.PictureBox_Exec_BackUp)
        Me.GroupBox3.Controls.Add(Me.lbl_Exec_BackUp)
        Me.GroupBox3.Controls.Add(Me.ubt_Exec_BackUp)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(460, 116)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Δημιουργία Αντίγραφου Ασφαλείας Βάσης Δεδομένων"
        '
        'txt_SaveTo_Path
        '
        Me.txt_SaveTo_Path.Location = New System.Drawing.Point(152, 24)
        Me.txt_SaveTo_Path.Name = "txt_SaveTo_Path"
        Me.txt_SaveTo_Path.Size = New System.Drawing.Size(224, 20)
        Me.txt_SaveTo_Path.TabIndex = 4
        '
        'ubt_Exec_SaveTo
        '
        Me.ubt_Exec_SaveTo.Location = New System.Drawing.Point(12, 20)
        Me.ubt_Exec_SaveTo.Name = "ubt_Exec_SaveTo"
        Me.ubt_Exec_SaveTo.Size = New System.Drawing.Size(136, 24)
        Me.ubt_Exec_SaveTo.TabIndex = 3
        Me.ubt_Exec_SaveTo.Text = "Αποθήκευση σε ..."
        '
        'PictureBox_Exec_BackUp
        '
        Me.PictureBox_Exec_BackUp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox_Exec_BackUp.Image = CType(resources.GetObject("PictureBox_Exec_BackUp.Image"), System.Drawing.Image)
        Me.PictureBox_Exec_BackUp.Location = New System.Drawing.Point(388, 24)
        Me.PictureBox_Exec_BackUp.Name = "PictureBox_Exec_BackUp"
        Me.PictureBox_Exec_BackUp.Size = New System.Drawing.Size(52, 52)
        Me.PictureBox_Exec_BackUp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_Exec_BackUp.TabIndex = 2
        Me.PictureBox_Exec_BackUp.TabStop = False
        Me.PictureBox_Exec_BackUp.Visible = False
        '
        'lbl_Exec_BackUp
        '
        Me.lbl_Exec_BackUp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Exec_BackUp.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_Exec_BackUp.Location = New System.Drawing.Point(12, 52)
        Me.lbl_Exec_BackUp.Name = "lbl_Exec_BackUp"
        Me.lbl_Exec_BackUp.Size = New System.Drawing.Size(364, 24)
        Me.lbl_Exec_BackUp.TabIndex = 1
        '
        'ubt_Exec_BackUp
        '
        Me.ubt_Exec_BackUp.Location = New System.Drawing.Point(12, 84)
        Me.ubt_Exec_BackUp.Name = "ubt_Exec_BackUp"
        Me.ubt_Exec_BackUp.Size = New System.Drawing.Size(104, 24)
        Me.ubt_Exec_BackUp.TabIndex = 5
        Me.ubt_Exec_BackUp.Text = "Δημιουργία"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        '
        'frm_ManageDB
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(498, 324)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frm_ManageDB"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Διαχείριση ΒΔ"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        CType(Me.grpbox_chk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpbox_chk.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.PictureBox_Exec_Restore, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PictureBox_Exec_BackUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
