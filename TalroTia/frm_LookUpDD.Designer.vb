<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_LookUpDD
    Inherits System.Windows.Forms.Form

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

    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_DDName As System.Windows.Forms.TextBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents bt_Cancel As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Help As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_OK As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Search As Janus.Windows.EditControls.UIButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_LookUpDD))
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.txt_DDName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.bt_Cancel = New Janus.Windows.EditControls.UIButton
        Me.bt_Help = New Janus.Windows.EditControls.UIButton
        Me.bt_OK = New Janus.Windows.EditControls.UIButton
        Me.bt_Search = New Janus.Windows.EditControls.UIButton
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridEX1
        '
        Me.GridEX1.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.GridEX1.AlternatingColors = True
        Me.GridEX1.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Lavender
        GridEXLayout1.LayoutString = "<GridEXLayoutData><RootTable><Columns Collection=""true""><Column0 ID=""DDID""><Ca" & _
            "ption>Κωδικός</Caption><DataMember>DDID</DataMember><Key>DDID</Key><Position>0<" & _
            "/Position><Width>51</Width></Column0><Column1 ID=""DDDescr""><Caption>ΤΔ</Caption" & _
            "><DataMember>DDDescr</DataMember><DefaultGroupPrefix>ΤΔ:</DefaultGroupPrefix><Key" & _
            ">DDDescr</Key><Position>1</Position><Width>261</Width></Column1><Column2 ID=""Ot" & _
            "aDescr""><Caption>ΟΤΑ</Caption><CardCaption>True</CardCaption><DataMember>OtaDes" & _
            "cr</DataMember><Key>OtaDescr</Key><Position>2</Position><Width>212</Width></Colu" & _
            "mn2></Columns><GroupCondition ID="""" /></RootTable></GridEXLayoutData>"
        Me.GridEX1.DesignTimeLayout = GridEXLayout1
        Me.GridEX1.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.ControlNavigation
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.Location = New System.Drawing.Point(4, 32)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.Size = New System.Drawing.Size(528, 240)
        Me.GridEX1.TabIndex = 3
        Me.GridEX1.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.ControlNavigation
        '
        'txt_DDName
        '
        Me.txt_DDName.Location = New System.Drawing.Point(68, 4)
        Me.txt_DDName.Name = "txt_DDName"
        Me.txt_DDName.Size = New System.Drawing.Size(120, 21)
        Me.txt_DDName.TabIndex = 1
        Me.txt_DDName.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Τ.Δ."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'bt_Cancel
        '
        Me.bt_Cancel.ImageIndex = 2
        Me.bt_Cancel.ImageList = Me.ImageList1
        Me.bt_Cancel.Location = New System.Drawing.Point(508, 4)
        Me.bt_Cancel.Name = "bt_Cancel"
        Me.bt_Cancel.Size = New System.Drawing.Size(24, 22)
        Me.bt_Cancel.TabIndex = 6
        Me.bt_Cancel.ToolTipText = "Έξοδος"
        '
        'bt_Help
        '
        Me.bt_Help.ImageIndex = 5
        Me.bt_Help.ImageList = Me.ImageList1
        Me.bt_Help.Location = New System.Drawing.Point(476, 4)
        Me.bt_Help.Name = "bt_Help"
        Me.bt_Help.Size = New System.Drawing.Size(24, 22)
        Me.bt_Help.TabIndex = 5
        Me.bt_Help.ToolTipText = "Βοήθεια"
        '
        'bt_OK
        '
        Me.bt_OK.ImageIndex = 0
        Me.bt_OK.ImageList = Me.ImageList1
        Me.bt_OK.Location = New System.Drawing.Point(444, 4)
        Me.bt_OK.Name = "bt_OK"
        Me.bt_OK.Size = New System.Drawing.Size(24, 22)
        Me.bt_OK.TabIndex = 4
        Me.bt_OK.ToolTipText = "Επιλογή"
        '
        'bt_Search
        '
        Me.bt_Search.ImageIndex = 1
        Me.bt_Search.ImageList = Me.ImageList1
        Me.bt_Search.Location = New System.Drawing.Point(196, 4)
        Me.bt_Search.Name = "bt_Search"
        Me.bt_Search.Size = New System.Drawing.Size(24, 22)
        Me.bt_Search.TabIndex = 2
        Me.bt_Search.ToolTipText = "Αναζήτηση"
        '
        'frm_LookUpDD
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(536, 282)
        Me.Controls.Add(Me.bt_Cancel)
        Me.Controls.Add(Me.bt_Help)
        Me.Controls.Add(Me.bt_OK)
        Me.Controls.Add(Me.bt_Search)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_DDName)
        Me.Controls.Add(Me.GridEX1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_LookUpDD"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Αναζήτηση Τοπικού Διαμερίσματος"
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
