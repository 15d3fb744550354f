<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_TorlafenOTA_Count_Ithag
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

    Friend WithEvents bt_Close As Janus.Windows.EditControls.UIButton
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents ubt_Graph As Janus.Windows.EditControls.UIButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEX_Search_Layout_0 As Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_TorlafenOTA_Count_Ithag))
        GridEX_Search_Layout_0 = New Janus.Windows.GridEX.GridEXLayout
        Me.bt_Close = New Janus.Windows.EditControls.UIButton
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.ubt_Graph = New Janus.Windows.EditControls.UIButton
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'bt_Close
        '
        Me.bt_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Close.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Close.Icon = CType(resources.GetObject("bt_Close.Icon"), System.Drawing.Icon)
        Me.bt_Close.Location = New System.Drawing.Point(540, 376)
        Me.bt_Close.Name = "bt_Close"
        Me.bt_Close.Size = New System.Drawing.Size(104, 28)
        Me.bt_Close.TabIndex = 31
        Me.bt_Close.Text = "Κλείσιμο"
        Me.bt_Close.ToolTipText = "Κλείσιμο"
        '
        'GridEX1
        '
        Me.GridEX1.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.GridEX1.AlternatingColors = True
        Me.GridEX1.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Lavender
        Me.GridEX1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridEX1.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GridEX1.GroupByBoxVisible = False
        GridEX_Search_Layout_0.IsCurrentLayout = True
        GridEX_Search_Layout_0.Key = "Gardetro_Gen"
        GridEX_Search_Layout_0.LayoutString = "<GridEXLayoutData><RootTable><Columns Collection=""true""><Column0 ID=""IthagDescr" & _
            """><Caption>Υπηκοότητα</Caption><DataMember>IthagDescr</DataMember><Key>IthagD" & _
            "escr</Key><Position>0</Position><Width>245</Width></Column0><Column1 ID=""cnt"">" & _
            "<Caption>Πλήθος</Caption><DataMember>cnt</DataMember><FormatString>#,#</FormatSt" & _
            "ring><HeaderAlignment>Far</HeaderAlignment><Key>cnt</Key><Position>1</Position>" & _
            "<TextAlignment>Far</TextAlignment></Column1></Columns><GroupCondition ID="""" /><" & _
            "/RootTable><RowWithErrorsFormatStyle><PredefinedStyle>RowWithErrorsFormatStyle</" & _
            "PredefinedStyle></RowWithErrorsFormatStyle><LinkFormatStyle><PredefinedStyle>Lin" & _
            "kFormatStyle</PredefinedStyle></LinkFormatStyle><AlternatingRowFormatStyle><Back" & _
            "Color>Lavender</BackColor><PredefinedStyle>AlternatingRowFormatStyle</Predefined" & _
            "Style></AlternatingRowFormatStyle><CardCaptionFormatStyle><PredefinedStyle>CardC" & _
            "aptionFormatStyle</PredefinedStyle></CardCaptionFormatStyle><GroupByBoxFormatSty" & _
            "le><PredefinedStyle>GroupByBoxFormatStyle</PredefinedStyle></GroupByBoxFormatSty" & _
            "le><GroupByBoxInfoFormatStyle><PredefinedStyle>GroupByBoxInfoFormatStyle</Predef" & _
            "inedStyle></GroupByBoxInfoFormatStyle><GroupRowFormatStyle><PredefinedStyle>Grou" & _
            "pRowFormatStyle</PredefinedStyle></GroupRowFormatStyle><HeaderFormatStyle><Prede" & _
            "finedStyle>HeaderFormatStyle</PredefinedStyle></HeaderFormatStyle><PreviewRowFor" & _
            "matStyle><PredefinedStyle>PreviewRowFormatStyle</PredefinedStyle></PreviewRowFor" & _
            "matStyle><RowFormatStyle><PredefinedStyle>RowFormatStyle</PredefinedStyle></RowF" & _
            "ormatStyle><SelectedFormatStyle><PredefinedStyle>SelectedFormatStyle</Predefined" & _
            "Style></SelectedFormatStyle><SelectedInactiveFormatStyle><PredefinedStyle>Select" & _
            "edInactiveFormatStyle</PredefinedStyle></SelectedInactiveFormatStyle><WatermarkI" & _
            "mage /><AlternatingColors>True</AlternatingColors><Font>Tahoma, 9.75pt, style=Bo" & _
            "ld</Font><ControlStyle /><VisualStyle>Standard</VisualStyle><AllowEdit>False</Al" & _
            "lowEdit><GroupByBoxVisible>False</GroupByBoxVisible><RecordNavigator>True</Record" & _
            "Navigator><BuiltInTexts ID=""LocalizableStrings"" Collection=""true""><RecordNavi" & _
            "gator>Εγγραφή:|Από</RecordNavigator></BuiltInTexts></GridEXLayoutData>"
        Me.GridEX1.Layouts.AddRange(New Janus.Windows.GridEX.GridEXLayout() {GridEX_Search_Layout_0})
        Me.GridEX1.Location = New System.Drawing.Point(12, 12)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.RecordNavigator = True
        Me.GridEX1.Size = New System.Drawing.Size(632, 356)
        Me.GridEX1.TabIndex = 100
        '
        'ubt_Graph
        '
        Me.ubt_Graph.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ubt_Graph.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ubt_Graph.Icon = CType(resources.GetObject("ubt_Graph.Icon"), System.Drawing.Icon)
        Me.ubt_Graph.Location = New System.Drawing.Point(12, 376)
        Me.ubt_Graph.Name = "ubt_Graph"
        Me.ubt_Graph.Size = New System.Drawing.Size(104, 28)
        Me.ubt_Graph.TabIndex = 28
        Me.ubt_Graph.Text = "Γράφημα"
        '
        'frm_TorlafenOTA_Count_Ithag
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 414)
        Me.Controls.Add(Me.ubt_Graph)
        Me.Controls.Add(Me.GridEX1)
        Me.Controls.Add(Me.bt_Close)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frm_TorlafenOTA_Count_Ithag"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Υπηκοότητες"
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
