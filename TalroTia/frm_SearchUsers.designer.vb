<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_SearchUsers
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_SearchUsers))
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX()
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.tbt_New = New System.Windows.Forms.ToolBarButton()
        Me.tbt_Edit = New System.Windows.Forms.ToolBarButton()
        Me.tbt_Card = New System.Windows.Forms.ToolBarButton()
        Me.tbt_Sep1 = New System.Windows.Forms.ToolBarButton()
        Me.tbt_Refresh = New System.Windows.Forms.ToolBarButton()
        Me.tbt_Help = New System.Windows.Forms.ToolBarButton()
        Me.tbt_Sep2 = New System.Windows.Forms.ToolBarButton()
        Me.tbt_Close = New System.Windows.Forms.ToolBarButton()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_Name = New System.Windows.Forms.TextBox()
        Me.bt_Search = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.cmb_Count = New Janus.Windows.EditControls.UIComboBox()
        Me.bt_Clear = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GridEX1
        '
        Me.GridEX1.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.GridEX1.AlternatingColors = True
        Me.GridEX1.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Lavender
        GridEXLayout1.LayoutString = "<GridEXLayoutData><RootTable><Columns Collection=""true""><Column0 ID=""UserID""><" & _
            "Caption>Κωδικός</Caption><DataMember>UserID</DataMember><Key>UserID</Key><Positi" & _
            "on>0</Position><Width>96</Width></Column0><Column1 ID=""UserName""><Caption>User" & _
            "Name</Caption><DataMember>UserName</DataMember><Key>UserName</Key><Position>1</P" & _
            "osition><Width>140</Width></Column1><Column2 ID=""UserLastName""><Caption>Ονοματεπ" & _
            "ώνυμο</Caption><CardCaption>True</CardCaption><DataMember>UserFullName</DataMembe" & _
            "r><Key>UserLastName</Key><Position>2</Position><Width>368</Width></Column2></Col" & _
            "umns><GroupCondition ID="""" /></RootTable></GridEXLayoutData>"
        Me.GridEX1.DesignTimeLayout = GridEXLayout1
        Me.GridEX1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
        Me.GridEX1.Location = New System.Drawing.Point(0, 0)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.Size = New System.Drawing.Size(643, 298)
        Me.GridEX1.TabIndex = 0
        '
        'ToolBar1
        '
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbt_New, Me.tbt_Edit, Me.tbt_Card, Me.tbt_Sep1, Me.tbt_Refresh, Me.tbt_Help, Me.tbt_Sep2, Me.tbt_Close})
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(651, 28)
        Me.ToolBar1.TabIndex = 0
        '
        'tbt_New
        '
        Me.tbt_New.ImageIndex = 7
        Me.tbt_New.Tag = "NEW"
        Me.tbt_New.ToolTipText = "Νέο"
        '
        'tbt_Edit
        '
        Me.tbt_Edit.ImageIndex = 1
        Me.tbt_Edit.Tag = "EDIT"
        Me.tbt_Edit.ToolTipText = "Διόρθωση"
        '
        'tbt_Card
        '
        Me.tbt_Card.ImageIndex = 3
        Me.tbt_Card.Tag = "CARD"
        Me.tbt_Card.ToolTipText = "Εναλλαγή Καρτέλα-Λίστα"
        '
        'tbt_Sep1
        '
        Me.tbt_Sep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbt_Refresh
        '
        Me.tbt_Refresh.ImageIndex = 4
        Me.tbt_Refresh.Tag = "REFRESH"
        Me.tbt_Refresh.ToolTipText = "Ανανέωση"
        '
        'tbt_Help
        '
        Me.tbt_Help.ImageIndex = 6
        Me.tbt_Help.Tag = "HELP"
        Me.tbt_Help.ToolTipText = "Βοήθεια"
        '
        'tbt_Sep2
        '
        Me.tbt_Sep2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbt_Close
        '
        Me.tbt_Close.ImageIndex = 5
        Me.tbt_Close.Tag = "CLOSE"
        Me.tbt_Close.ToolTipText = "Κλείσιμο"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(100, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 23)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Όνομα"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Name
        '
        Me.txt_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_Name.Location = New System.Drawing.Point(164, 48)
        Me.txt_Name.Name = "txt_Name"
        Me.txt_Name.Size = New System.Drawing.Size(156, 21)
        Me.txt_Name.TabIndex = 3
        Me.txt_Name.Text = ""
        '
        'bt_Search
        '
        Me.bt_Search.Location = New System.Drawing.Point(548, 256)
        Me.bt_Search.Name = "bt_Search"
        Me.bt_Search.TabIndex = 7
        Me.bt_Search.Text = "Αναζήτηση"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 28)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(651, 324)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.cmb_Count)
        Me.TabPage1.Controls.Add(Me.bt_Clear)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txt_Name)
        Me.TabPage1.Controls.Add(Me.bt_Search)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(643, 298)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Αναζήτηση (F8)"
        '
        'cmb_Count
        '
        Me.cmb_Count.Location = New System.Drawing.Point(164, 76)
        Me.cmb_Count.Name = "cmb_Count"
        Me.cmb_Count.Size = New System.Drawing.Size(88, 21)
        Me.cmb_Count.TabIndex = 5
        Me.cmb_Count.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'bt_Clear
        '
        Me.bt_Clear.Location = New System.Drawing.Point(548, 224)
        Me.bt_Clear.Name = "bt_Clear"
        Me.bt_Clear.TabIndex = 6
        Me.bt_Clear.Text = "Καθαρισμός"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(28, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(132, 23)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Πλήθος Αποτελεσμάτων"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GridEX1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(643, 298)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Αποτελέσματα"
        '
        'frm_SearchUsers
        '
        Me.AcceptButton = Me.bt_Search
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(651, 352)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolBar1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frm_SearchUsers"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Χρήστες"
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_Name As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents bt_Search As System.Windows.Forms.Button
    Friend WithEvents bt_Clear As System.Windows.Forms.Button
    Friend WithEvents cmb_Count As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents tbt_New As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbt_Edit As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbt_Card As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbt_Sep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbt_Refresh As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbt_Sep2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbt_Close As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbt_Help As System.Windows.Forms.ToolBarButton
End Class
