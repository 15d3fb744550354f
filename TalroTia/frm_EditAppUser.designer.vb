<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_EditAppUser
    Inherits TalroTia.frm_EditBase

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


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_UserID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_UserFullName As System.Windows.Forms.TextBox
    Friend WithEvents txt_UserName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_UserPass As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_UserNameNT As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_UserPassNT As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmb_Application As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmb_Role As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents bt_UpdateUserRole As System.Windows.Forms.Button
    Friend WithEvents bt_DeleteUserRole As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_EditAppUser))
        Dim StringFormat1 As System.Drawing.StringFormat = New System.Drawing.StringFormat
        Dim StringFormat2 As System.Drawing.StringFormat = New System.Drawing.StringFormat
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.cmb_Application = New Janus.Windows.EditControls.UIComboBox
        Me.cmb_Role = New Janus.Windows.EditControls.UIComboBox
        Me.bt_UpdateUserRole = New System.Windows.Forms.Button
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_UserID = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txt_UserFullName = New System.Windows.Forms.TextBox
        Me.txt_UserName = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txt_UserPass = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txt_UserNameNT = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txt_UserPassNT = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.bt_DeleteUserRole = New System.Windows.Forms.Button
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        Me.ImageList1.Images.SetKeyName(4, "")
        Me.ImageList1.Images.SetKeyName(5, "")
        Me.ImageList1.Images.SetKeyName(6, "")
        Me.ImageList1.Images.SetKeyName(7, "")
        Me.ImageList1.Images.SetKeyName(8, "")
        Me.ImageList1.Images.SetKeyName(9, "")
        Me.ImageList1.Images.SetKeyName(10, "")
        Me.ImageList1.Images.SetKeyName(11, "")
        Me.ImageList1.Images.SetKeyName(12, "")
        Me.ImageList1.Images.SetKeyName(13, "")
        Me.ImageList1.Images.SetKeyName(14, "")
        Me.ImageList1.Images.SetKeyName(15, "")
        Me.ImageList1.Images.SetKeyName(16, "")
        '
        'Toolbar1
        '
        Me.Toolbar1.Size = New System.Drawing.Size(620, 28)
        '
        'cmb_Application
        '
        Me.cmb_Application.Location = New System.Drawing.Point(452, 239)
        Me.cmb_Application.Name = "cmb_Application"
        Me.cmb_Application.Size = New System.Drawing.Size(160, 21)
        StringFormat1.Alignment = System.Drawing.StringAlignment.Near
        StringFormat1.FormatFlags = CType(((System.Drawing.StringFormatFlags.FitBlackBox Or System.Drawing.StringFormatFlags.NoWrap) _
                    Or System.Drawing.StringFormatFlags.NoClip), System.Drawing.StringFormatFlags)
        StringFormat1.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.None
        StringFormat1.LineAlignment = System.Drawing.StringAlignment.Center
        StringFormat1.Trimming = System.Drawing.StringTrimming.Character
        Me.cmb_Application.StringFormat = StringFormat1
        Me.cmb_Application.TabIndex = 17
        Me.cmb_Application.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'cmb_Role
        '
        Me.cmb_Role.Location = New System.Drawing.Point(452, 263)
        Me.cmb_Role.Name = "cmb_Role"
        Me.cmb_Role.Size = New System.Drawing.Size(160, 21)
        StringFormat2.Alignment = System.Drawing.StringAlignment.Near
        StringFormat2.FormatFlags = CType(((System.Drawing.StringFormatFlags.FitBlackBox Or System.Drawing.StringFormatFlags.NoWrap) _
                    Or System.Drawing.StringFormatFlags.NoClip), System.Drawing.StringFormatFlags)
        StringFormat2.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.None
        StringFormat2.LineAlignment = System.Drawing.StringAlignment.Center
        StringFormat2.Trimming = System.Drawing.StringTrimming.Character
        Me.cmb_Role.StringFormat = StringFormat2
        Me.cmb_Role.TabIndex = 19
        Me.cmb_Role.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'bt_UpdateUserRole
        '
        Me.bt_UpdateUserRole.BackColor = System.Drawing.SystemColors.Control
        Me.bt_UpdateUserRole.Location = New System.Drawing.Point(536, 288)
        Me.bt_UpdateUserRole.Name = "bt_UpdateUserRole"
        Me.bt_UpdateUserRole.Size = New System.Drawing.Size(76, 24)
        Me.bt_UpdateUserRole.TabIndex = 20
        Me.bt_UpdateUserRole.Text = "Προσθήκη"
        Me.bt_UpdateUserRole.UseVisualStyleBackColor = False
        '
        'GridEX1
        '
        Me.GridEX1.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GridEX1.AlternatingColors = True
        Me.GridEX1.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Lavender
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.GridEX1.DesignTimeLayout = GridEXLayout1
        Me.GridEX1.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.ControlEnter
        Me.GridEX1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.GridEX1.Location = New System.Drawing.Point(328, 48)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.Size = New System.Drawing.Size(284, 152)
        Me.GridEX1.TabIndex = 14
        Me.GridEX1.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.AcrossCells
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(56, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Κωδικός"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_UserID
        '
        Me.txt_UserID.Enabled = False
        Me.txt_UserID.Location = New System.Drawing.Point(108, 48)
        Me.txt_UserID.Name = "txt_UserID"
        Me.txt_UserID.ReadOnly = True
        Me.txt_UserID.Size = New System.Drawing.Size(64, 21)
        Me.txt_UserID.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Ονοματεπώνυμο"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_UserFullName
        '
        Me.txt_UserFullName.Location = New System.Drawing.Point(108, 76)
        Me.txt_UserFullName.Name = "txt_UserFullName"
        Me.txt_UserFullName.Size = New System.Drawing.Size(204, 21)
        Me.txt_UserFullName.TabIndex = 4
        '
        'txt_UserName
        '
        Me.txt_UserName.Location = New System.Drawing.Point(108, 100)
        Me.txt_UserName.Name = "txt_UserName"
        Me.txt_UserName.Size = New System.Drawing.Size(128, 21)
        Me.txt_UserName.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 102)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "UserName"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_UserPass
        '
        Me.txt_UserPass.Location = New System.Drawing.Point(108, 124)
        Me.txt_UserPass.Name = "txt_UserPass"
        Me.txt_UserPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_UserPass.Size = New System.Drawing.Size(128, 21)
        Me.txt_UserPass.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 126)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Password"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_UserNameNT
        '
        Me.txt_UserNameNT.Location = New System.Drawing.Point(108, 148)
        Me.txt_UserNameNT.Name = "txt_UserNameNT"
        Me.txt_UserNameNT.Size = New System.Drawing.Size(128, 21)
        Me.txt_UserNameNT.TabIndex = 10
        Me.txt_UserNameNT.Visible = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 151)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 16)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "UserName NT"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Visible = False
        '
        'txt_UserPassNT
        '
        Me.txt_UserPassNT.Location = New System.Drawing.Point(108, 172)
        Me.txt_UserPassNT.Name = "txt_UserPassNT"
        Me.txt_UserPassNT.Size = New System.Drawing.Size(128, 21)
        Me.txt_UserPassNT.TabIndex = 12
        Me.txt_UserPassNT.Visible = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 175)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 16)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Pasword NT"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label6.Visible = False
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(328, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 16)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Ρόλοι Χρήστη"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(352, 242)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 16)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Εφαρμογή"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(352, 265)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 16)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Ρόλος"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'bt_DeleteUserRole
        '
        Me.bt_DeleteUserRole.BackColor = System.Drawing.SystemColors.Control
        Me.bt_DeleteUserRole.Location = New System.Drawing.Point(536, 204)
        Me.bt_DeleteUserRole.Name = "bt_DeleteUserRole"
        Me.bt_DeleteUserRole.Size = New System.Drawing.Size(76, 24)
        Me.bt_DeleteUserRole.TabIndex = 15
        Me.bt_DeleteUserRole.Text = "Διαγραφή"
        Me.bt_DeleteUserRole.UseVisualStyleBackColor = False
        '
        'frm_EditAppUser
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(620, 323)
        Me.Controls.Add(Me.bt_DeleteUserRole)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txt_UserPassNT)
        Me.Controls.Add(Me.txt_UserNameNT)
        Me.Controls.Add(Me.txt_UserPass)
        Me.Controls.Add(Me.txt_UserName)
        Me.Controls.Add(Me.txt_UserFullName)
        Me.Controls.Add(Me.txt_UserID)
        Me.Controls.Add(Me.GridEX1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.bt_UpdateUserRole)
        Me.Controls.Add(Me.cmb_Role)
        Me.Controls.Add(Me.cmb_Application)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_EditAppUser"
        Me.Text = "Χρήστης"
        Me.Controls.SetChildIndex(Me.cmb_Application, 0)
        Me.Controls.SetChildIndex(Me.cmb_Role, 0)
        Me.Controls.SetChildIndex(Me.bt_UpdateUserRole, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.GridEX1, 0)
        Me.Controls.SetChildIndex(Me.txt_UserID, 0)
        Me.Controls.SetChildIndex(Me.txt_UserFullName, 0)
        Me.Controls.SetChildIndex(Me.txt_UserName, 0)
        Me.Controls.SetChildIndex(Me.txt_UserPass, 0)
        Me.Controls.SetChildIndex(Me.txt_UserNameNT, 0)
        Me.Controls.SetChildIndex(Me.txt_UserPassNT, 0)
        Me.Controls.SetChildIndex(Me.Label7, 0)
        Me.Controls.SetChildIndex(Me.Label8, 0)
        Me.Controls.SetChildIndex(Me.Label9, 0)
        Me.Controls.SetChildIndex(Me.bt_DeleteUserRole, 0)
        Me.Controls.SetChildIndex(Me.Toolbar1, 0)
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
