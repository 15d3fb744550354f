<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_LookUpAddrRoad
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

    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents txtAddrRoad As System.Windows.Forms.TextBox
    Friend WithEvents lblStreet As System.Windows.Forms.Label
    Friend WithEvents SqlConnection1 As System.Data.SqlClient.SqlConnection
    Friend WithEvents EltaDS1 As GetAddress.EltaDS
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents bt_Cancel As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Help As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_OK As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Search As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_Area As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_Nomos As System.Windows.Forms.TextBox


    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_LookUpAddrRoad))
        Me.EltaDS1 = New GetAddress.EltaDS
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.txtAddrRoad = New System.Windows.Forms.TextBox
        Me.lblStreet = New System.Windows.Forms.Label
        Me.SqlConnection1 = New System.Data.SqlClient.SqlConnection
        Me.bt_Cancel = New Janus.Windows.EditControls.UIButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.bt_Help = New Janus.Windows.EditControls.UIButton
        Me.bt_OK = New Janus.Windows.EditControls.UIButton
        Me.bt_Search = New Janus.Windows.EditControls.UIButton
        Me.txt_Area = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_Nomos = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        CType(Me.EltaDS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'EltaDS1
        '
        Me.EltaDS1.DataSetName = "EltaDS"
        Me.EltaDS1.Locale = New System.Globalization.CultureInfo("en-US")
        '
        'GridEX1
        '
        Me.GridEX1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GridEX1.DataMember = "Torlafen_eltaaddress"
        Me.GridEX1.DataSource = Me.EltaDS1
        Me.GridEX1.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.GridEX1.GroupByBoxVisible = False
        GridEXLayout1.DataMember = "Torlafen_eltaaddress"
        GridEXLayout1.DataSource = Me.EltaDS1
        GridEXLayout1.IsCurrentLayout = True
        GridEXLayout1.Key = "Address"
        GridEXLayout1.LayoutString = "<GridEXLayoutData><RootTable><Caption>Torlafen_eltaaddress</Caption><Columns Collection=""true"">" & _
            "<Column0 ID=""street""><Caption>Οδός</Caption><DataMember>street</DataMember><EditType>NoEdit</EditType>" & _
            "<Key>street</Key><Position>0</Position><Width>206</Width></Column0>" & _
            "<Column1 ID=""no""><Caption>Αριθμός</Caption><DataMember>no</DataMember><EditType>NoEdit</EditType>" & _
            "<Key>no</Key><Position>1</Position><Width>91</Width></Column1>" & _
            "<Column2 ID=""zip""><Caption>Τ.Κ.</Caption><DataMember>zip</DataMember><EditType>NoEdit</EditType>" & _
            "<Key>zip</Key><Position>2</Position><Width>68</Width></Column2>" & _
            "<Column3 ID=""area""><Caption>Πόλη</Caption><DataMember>area</DataMember><EditType>NoEdit</EditType>" & _
            "<Key>area</Key><Position>3</Position><Width>138</Width></Column3>" & _
            "<Column4 ID=""nomos""><Caption>Νομός</Caption><DataMember>nomos</DataMember><EditType>NoEdit</EditType>" & _
            "<Key>nomos</Key><Position>4</Position><Width>161</Width></Column4>" & _
            "<Column5 ID=""perif""><Caption>Περιφέρεια</Caption><DataMember>perif</DataMember><EditType>NoEdit</EditType>" & _
            "<Key>perif</Key><Position>5</Position><Visible>False</Visible></Column5></Columns>" & _
            "<GroupCondition ID="""" /><Key>Torlafen_eltaaddress</Key></RootTable>" & _
            "<RowWithErrorsFormatStyle><PredefinedStyle>RowWithErrorsFormatStyle</PredefinedStyle></RowWithErrorsFormatStyle>" & _
            "<LinkFormatStyle><PredefinedStyle>LinkFormatStyle</PredefinedStyle></LinkFormatStyle>" & _
            "<CardCaptionFormatStyle><PredefinedStyle>CardCaptionFormatStyle</PredefinedStyle></CardCaptionFormatStyle>" & _
            "<GroupByBoxFormatStyle><PredefinedStyle>GroupByBoxFormatStyle</PredefinedStyle></GroupByBoxFormatStyle>" & _
            "<GroupByBoxInfoFormatStyle><PredefinedStyle>GroupByBoxInfoFormatStyle</PredefinedStyle></GroupByBoxInfoFormatStyle>" & _
            "<GroupRowFormatStyle><PredefinedStyle>GroupRowFormatStyle</PredefinedStyle></GroupRowFormatStyle>" & _
            "<HeaderFormatStyle><PredefinedStyle>HeaderFormatStyle</PredefinedStyle></HeaderFormatStyle>" & _
            "<PreviewRowFormatStyle><PredefinedStyle>PreviewRowFormatStyle</PredefinedStyle></PreviewRowFormatStyle>" & _
            "<RowFormatStyle><PredefinedStyle>RowFormatStyle</PredefinedStyle></RowFormatStyle>" & _
            "<SelectedFormatStyle><PredefinedStyle>SelectedFormatStyle</PredefinedStyle></SelectedFormatStyle>" & _
            "<SelectedInactiveFormatStyle><PredefinedStyle>SelectedInactiveFormatStyle</PredefinedStyle></SelectedInactiveFormatStyle>" & _
            "<WatermarkImage /><Font>Microsoft Sans Serif, 8.25pt</Font><ControlStyle /><VisualStyle>Standard</VisualStyle>" & _
            "<GroupByBoxVisible>False</GroupByBoxVisible></GridEXLayoutData>"
        Me.GridEX1.Layouts.AddRange(New Janus.Windows.GridEX.GridEXLayout() {GridEXLayout1})
        Me.GridEX1.Location = New System.Drawing.Point(7, 39)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.Size = New System.Drawing.Size(669, 236)
        Me.GridEX1.TabIndex = 16
        '
        'txtAddrRoad
        '
        Me.txtAddrRoad.Location = New System.Drawing.Point(44, 12)
        Me.txtAddrRoad.Name = "txtAddrRoad"
        Me.txtAddrRoad.Size = New System.Drawing.Size(168, 20)
        Me.txtAddrRoad.TabIndex = 1
        Me.txtAddrRoad.Text = ""
        '
        'lblStreet
        '
        Me.lblStreet.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lblStreet.Location = New System.Drawing.Point(7, 16)
        Me.lblStreet.Name = "lblStreet"
        Me.lblStreet.Size = New System.Drawing.Size(33, 16)
        Me.lblStreet.TabIndex = 0
        Me.lblStreet.Text = "Οδός"
        Me.lblStreet.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'SqlConnection1
        '
        '
        'bt_Cancel
        '
        Me.bt_Cancel.ImageIndex = 2
        Me.bt_Cancel.ImageList = Me.ImageList1
        Me.bt_Cancel.Location = New System.Drawing.Point(652, 8)
        Me.bt_Cancel.Name = "bt_Cancel"
        Me.bt_Cancel.Size = New System.Drawing.Size(24, 24)
        Me.bt_Cancel.TabIndex = 14
        Me.bt_Cancel.ToolTipText = "Έξοδος"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'bt_Help
        '
        Me.bt_Help.ImageIndex = 5
        Me.bt_Help.ImageList = Me.ImageList1
        Me.bt_Help.Location = New System.Drawing.Point(620, 8)
        Me.bt_Help.Name = "bt_Help"
        Me.bt_Help.Size = New System.Drawing.Size(24, 24)
        Me.bt_Help.TabIndex = 12
        Me.bt_Help.ToolTipText = "Βοήθεια"
        '
        'bt_OK
        '
        Me.bt_OK.ImageIndex = 0
        Me.bt_OK.ImageList = Me.ImageList1
        Me.bt_OK.Location = New System.Drawing.Point(588, 8)
        Me.bt_OK.Name = "bt_OK"
        Me.bt_OK.Size = New System.Drawing.Size(24, 24)
        Me.bt_OK.TabIndex = 10
        Me.bt_OK.ToolTipText = "Επιλογή"
        '
        'bt_Search
        '
        Me.bt_Search.ImageIndex = 1
        Me.bt_Search.ImageList = Me.ImageList1
        Me.bt_Search.Location = New System.Drawing.Point(548, 8)
        Me.bt_Search.Name = "bt_Search"
        Me.bt_Search.Size = New System.Drawing.Size(24, 24)
        Me.bt_Search.TabIndex = 8
        Me.bt_Search.ToolTipText = "Αναζήτηση"
        '
        'txt_Area
        '
        Me.txt_Area.Location = New System.Drawing.Point(260, 12)
        Me.txt_Area.Name = "txt_Area"
        Me.txt_Area.Size = New System.Drawing.Size(116, 20)
        Me.txt_Area.TabIndex = 3
        Me.txt_Area.Text = ""
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label1.Location = New System.Drawing.Point(220, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Πόλη"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txt_Nomos
        '
        Me.txt_Nomos.Location = New System.Drawing.Point(424, 12)
        Me.txt_Nomos.Name = "txt_Nomos"
        Me.txt_Nomos.Size = New System.Drawing.Size(116, 20)
        Me.txt_Nomos.TabIndex = 6
        Me.txt_Nomos.Text = ""
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label2.Location = New System.Drawing.Point(384, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Νομός"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frm_LookUpAddrRoad
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(686, 284)
        Me.Controls.Add(Me.bt_Cancel)
        Me.Controls.Add(Me.bt_Help)
        Me.Controls.Add(Me.bt_OK)
        Me.Controls.Add(Me.bt_Search)
        Me.Controls.Add(Me.GridEX1)
        Me.Controls.Add(Me.txtAddrRoad)
        Me.Controls.Add(Me.lblStreet)
        Me.Controls.Add(Me.txt_Area)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_Nomos)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(588, 312)
        Me.Name = "frm_LookUpAddrRoad"
        Me.Text = "Αναζήτηση Οδών"
        CType(Me.EltaDS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
