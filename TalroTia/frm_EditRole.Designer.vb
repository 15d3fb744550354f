<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_EditRole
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmb_Application As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents txt_RoleID As System.Windows.Forms.TextBox
    Friend WithEvents txt_RoleDescr As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents cmb_Actions As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents bt_DeleteAction As System.Windows.Forms.Button
    Friend WithEvents bt_UpdateAction As System.Windows.Forms.Button
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents bt_Copy As Janus.Windows.EditControls.UIButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_EditRole))
        Dim GridEXLayout4 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim StringFormat2 As System.Drawing.StringFormat = New System.Drawing.StringFormat
        Dim StringFormat4 As System.Drawing.StringFormat = New System.Drawing.StringFormat
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_RoleID = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txt_RoleDescr = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmb_Application = New Janus.Windows.EditControls.UIComboBox
        Me.bt_DeleteAction = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.bt_UpdateAction = New System.Windows.Forms.Button
        Me.cmb_Actions = New Janus.Windows.EditControls.UIComboBox
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.bt_Copy = New Janus.Windows.EditControls.UIButton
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
        Me.Toolbar1.Size = New System.Drawing.Size(626, 28)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(56, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Κωδικός"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_RoleID
        '
        Me.txt_RoleID.Location = New System.Drawing.Point(108, 52)
        Me.txt_RoleID.Name = "txt_RoleID"
        Me.txt_RoleID.Size = New System.Drawing.Size(64, 21)
        Me.txt_RoleID.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Ονομασία"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_RoleDescr
        '
        Me.txt_RoleDescr.Location = New System.Drawing.Point(108, 80)
        Me.txt_RoleDescr.Name = "txt_RoleDescr"
        Me.txt_RoleDescr.Size = New System.Drawing.Size(204, 21)
        Me.txt_RoleDescr.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 110)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Εφαρμογή"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_Application
        '
        Me.cmb_Application.Location = New System.Drawing.Point(108, 108)
        Me.cmb_Application.Name = "cmb_Application"
        Me.cmb_Application.Size = New System.Drawing.Size(204, 21)
        StringFormat2.Alignment = System.Drawing.StringAlignment.Near
        StringFormat2.FormatFlags = CType((System.Drawing.StringFormatFlags.FitBlackBox Or (System.Drawing.StringFormatFlags.NoWrap Or System.Drawing.StringFormatFlags.NoClip)), System.Drawing.StringFormatFlags)
        StringFormat2.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.None
        StringFormat2.LineAlignment = System.Drawing.StringAlignment.Center
        StringFormat2.Trimming = System.Drawing.StringTrimming.Character
        Me.cmb_Application.StringFormat = StringFormat2
        Me.cmb_Application.TabIndex = 6
        Me.cmb_Application.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'bt_DeleteAction
        '
        Me.bt_DeleteAction.BackColor = System.Drawing.SystemColors.Control
        Me.bt_DeleteAction.Location = New System.Drawing.Point(544, 208)
        Me.bt_DeleteAction.Name = "bt_DeleteAction"
        Me.bt_DeleteAction.Size = New System.Drawing.Size(76, 24)
        Me.bt_DeleteAction.TabIndex = 9
        Me.bt_DeleteAction.Text = "Διαγραφή"
        Me.bt_DeleteAction.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(360, 245)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 16)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Ενέργειες"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(334, 35)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 16)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Ενέργειες Ρόλου"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GridEX1
        '
        Me.GridEX1.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.True
        Me.GridEX1.AlternatingColors = True
        Me.GridEX1.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Lavender
        GridEXLayout4.LayoutString = resources.GetString("GridEXLayout4.LayoutString")
        Me.GridEX1.DesignTimeLayout = GridEXLayout4
        Me.GridEX1.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX1.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.TabToNextColumn
        Me.GridEX1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
        Me.GridEX1.Location = New System.Drawing.Point(336, 52)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.Size = New System.Drawing.Size(284, 152)
        Me.GridEX1.TabIndex = 8
        Me.GridEX1.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.WillNotTabOutAtLastCell
        '
        'bt_UpdateAction
        '
        Me.bt_UpdateAction.BackColor = System.Drawing.SystemColors.Control
        Me.bt_UpdateAction.Location = New System.Drawing.Point(544, 268)
        Me.bt_UpdateAction.Name = "bt_UpdateAction"
        Me.bt_UpdateAction.Size = New System.Drawing.Size(76, 24)
        Me.bt_UpdateAction.TabIndex = 12
        Me.bt_UpdateAction.Text = "Προσθήκη"
        Me.bt_UpdateAction.UseVisualStyleBackColor = False
        '
        'cmb_Actions
        '
        Me.cmb_Actions.Location = New System.Drawing.Point(460, 244)
        Me.cmb_Actions.Name = "cmb_Actions"
        Me.cmb_Actions.Size = New System.Drawing.Size(160, 21)
        StringFormat4.Alignment = System.Drawing.StringAlignment.Near
        StringFormat4.FormatFlags = CType((System.Drawing.StringFormatFlags.FitBlackBox Or (System.Drawing.StringFormatFlags.NoWrap Or System.Drawing.StringFormatFlags.NoClip)), System.Drawing.StringFormatFlags)
        StringFormat4.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.None
        StringFormat4.LineAlignment = System.Drawing.StringAlignment.Center
        StringFormat4.Trimming = System.Drawing.StringTrimming.Character
        Me.cmb_Actions.StringFormat = StringFormat4
        Me.cmb_Actions.TabIndex = 11
        Me.cmb_Actions.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'bt_Copy
        '
        Me.bt_Copy.ImageIndex = 16
        Me.bt_Copy.ImageList = Me.ImageList1
        Me.bt_Copy.Location = New System.Drawing.Point(316, 2)
        Me.bt_Copy.Name = "bt_Copy"
        Me.bt_Copy.Size = New System.Drawing.Size(24, 24)
        Me.bt_Copy.TabIndex = 84
        Me.bt_Copy.ToolTipText = "Αντιγραφή Ρόλου"
        '
        'frm_EditRole
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(626, 299)
        Me.Controls.Add(Me.bt_Copy)
        Me.Controls.Add(Me.bt_DeleteAction)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.GridEX1)
        Me.Controls.Add(Me.bt_UpdateAction)
        Me.Controls.Add(Me.cmb_Actions)
        Me.Controls.Add(Me.cmb_Application)
        Me.Controls.Add(Me.txt_RoleDescr)
        Me.Controls.Add(Me.txt_RoleID)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_EditRole"
        Me.Text = "Ρόλος"
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.txt_RoleID, 0)
        Me.Controls.SetChildIndex(Me.txt_RoleDescr, 0)
        Me.Controls.SetChildIndex(Me.cmb_Application, 0)
        Me.Controls.SetChildIndex(Me.cmb_Actions, 0)
        Me.Controls.SetChildIndex(Me.bt_UpdateAction, 0)
        Me.Controls.SetChildIndex(Me.GridEX1, 0)
        Me.Controls.SetChildIndex(Me.Label7, 0)
        Me.Controls.SetChildIndex(Me.Label8, 0)
        Me.Controls.SetChildIndex(Me.bt_DeleteAction, 0)
        Me.Controls.SetChildIndex(Me.Toolbar1, 0)
        Me.Controls.SetChildIndex(Me.bt_Copy, 0)
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
