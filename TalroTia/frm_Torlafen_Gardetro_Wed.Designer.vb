<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Torlafen_Gardetro_Wed
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents bt_Close As Janus.Windows.EditControls.UIButton
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents bt_Etos_Detailed As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_GraphWed As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_Torlafen_Gardetro_Wed))
        Dim GridEX1_Layout_0 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.bt_Close = New Janus.Windows.EditControls.UIButton
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.bt_Etos_Detailed = New Janus.Windows.EditControls.UIButton
        Me.bt_GraphWed = New Janus.Windows.EditControls.UIButton
        Me.Label1 = New System.Windows.Forms.Label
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
        Me.bt_Close.TabIndex = 28
        Me.bt_Close.Text = "Κλείσιμο"
        Me.bt_Close.ToolTipText = "Κλείσιμο"
        '
        'GridEX1
        '
        Me.GridEX1.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.GridEX1.AlternatingColors = True
        Me.GridEX1.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Lavender
        Me.GridEX1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GridEX1.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GridEX1.GroupByBoxVisible = False
        GridEX1_Layout_0.IsCurrentLayout = True
        GridEX1_Layout_0.Key = "Gardetro_Gen"
        GridEX1_Layout_0.LayoutString = "<GridEXLayoutData><RootTable><Columns Collection=""true""><Column0 ID=""Etos""><Ca" & _
            "ption>Έτος</Caption><DataMember>Etos</DataMember><HeaderAlignment>Center</HeaderA" & _
            "lignment><Key>Etos</Key><Position>0</Position><TextAlignment>Center</TextAlignme" & _
            "nt></Column0><Column1 ID=""Others""><Caption>Άλλου Τύπου</Caption><DataMember>Oth" & _
            "ers</DataMember><HeaderAlignment>Far</HeaderAlignment><Key>Others</Key><Position>" & _
            "1</Position><TextAlignment>Far</TextAlignment><Visible>False</Visible></Column1>" & _
            "<Column2 ID=""Thr""><Caption>Θρησκευτικός</Caption><DataMember>Thr</DataMember><H" & _
            "eaderAlignment>Far</HeaderAlignment><Key>Thr</Key><Position>2</Position><TextAli" & _
            "gnment>Far</TextAlignment><Visible>False</Visible></Column2><Column3 ID=""Synolo""" & _
            "><Caption>Σύνολο</Caption><DataMember>Synolo</DataMember><HeaderAlignment>Far</He" & _
            "aderAlignment><Key>Synolo</Key><Position>3</Position><TextAlignment>Far</TextAlig" & _
            "nment></Column3><Column4 ID=""Synolo_Pososta""><Caption>%</Caption><DataMember>Sy" & _
            "nolo_Pososta</DataMember><HeaderAlignment>Center</HeaderAlignment><Key>Synolo_Pos" & _
            "osta</Key><Position>4</Position><TextAlignment>Center</TextAlignment></Column4></" & _
            "Columns><FormatConditions Collection=""true""><Condition0 ID=""FormatCondition1""><" & _
            "ColIndex>4</ColIndex><ConditionOperator>Contains</ConditionOperator><FormatStyle" & _
            "><ForeColor>Red</ForeColor></FormatStyle><TargetColIndex>4</TargetColIndex><Value" & _
            "1>-</Value1><Key>FormatCondition1</Key><FilterCondition><ColumnIndex>4</ColumnInd" & _
            "ex><ConditionOperator>Contains</ConditionOperator><Value1>-</Value1></FilterCondi" & _
            "tion></Condition0></FormatConditions><GroupCondition ID="""" /></RootTable><RowWi" & _
            "thErrorsFormatStyle><PredefinedStyle>RowWithErrorsFormatStyle</PredefinedStyle></" & _
            "RowWithErrorsFormatStyle><LinkFormatStyle><PredefinedStyle>LinkFormatStyle</Prede" & _
            "finedStyle></LinkFormatStyle><AlternatingRowFormatStyle><BackColor>Lavender</Back" & _
            "Color><PredefinedStyle>AlternatingRowFormatStyle</PredefinedStyle></AlternatingRo" & _
            "wFormatStyle><CardCaptionFormatStyle><PredefinedStyle>CardCaptionFormatStyle</Pre" & _
            "definedStyle></CardCaptionFormatStyle><GroupByBoxFormatStyle><PredefinedStyle>Gro" & _
            "upByBoxFormatStyle</PredefinedStyle></GroupByBoxFormatStyle><GroupByBoxInfoFormat" & _
            "Style><PredefinedStyle>GroupByBoxInfoFormatStyle</PredefinedStyle></GroupByBoxInf" & _
            "oFormatStyle><GroupRowFormatStyle><PredefinedStyle>GroupRowFormatStyle</Predefine" & _
            "dStyle></GroupRowFormatStyle><HeaderFormatStyle><PredefinedStyle>HeaderFormatStyl" & _
            "e</PredefinedStyle></HeaderFormatStyle><PreviewRowFormatStyle><PredefinedStyle>Pr" & _
            "eviewRowFormatStyle</PredefinedStyle></PreviewRowFormatStyle><RowFormatStyle><Pre" & _
            "definedStyle>RowFormatStyle</PredefinedStyle></RowFormatStyle><SelectedFormatStyl" & _
            "e><PredefinedStyle>SelectedFormatStyle</PredefinedStyle></SelectedFormatStyle><Sel" & _
            "ectedInactiveFormatStyle><PredefinedStyle>SelectedInactiveFormatStyle</Predefined" & _
            "Style></SelectedInactiveFormatStyle><WatermarkImage /><AlternatingColors>True</Al" & _
            "ternatingColors><Font>Tahoma, 9.75pt, style=Bold</Font><ControlStyle /><VisualSty" & _
            "le>Standard</VisualStyle><AllowEdit>False</AllowEdit><GroupByBoxVisible>False</Gr" & _
            "oupByBoxVisible><RecordNavigator>True</RecordNavigator><BuiltInTexts ID=""Localiza" & _
            "bleStrings"" Collection=""true""><RecordNavigator>Εγγραφή:|Από</RecordNavigator></Buil" & _
            "tInTexts></GridEXLayoutData>"
        Me.GridEX1.Layouts.AddRange(New Janus.Windows.GridEX.GridEXLayout() {GridEX1_Layout_0})
        Me.GridEX1.Location = New System.Drawing.Point(12, 28)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.RecordNavigator = True
        Me.GridEX1.Size = New System.Drawing.Size(632, 340)
        Me.GridEX1.TabIndex = 26
        '
        'bt_Etos_Detailed
        '
        Me.bt_Etos_Detailed.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bt_Etos_Detailed.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Etos_Detailed.Icon = CType(resources.GetObject("bt_Etos_Detailed.Icon"), System.Drawing.Icon)
        Me.bt_Etos_Detailed.Location = New System.Drawing.Point(12, 376)
        Me.bt_Etos_Detailed.Name = "bt_Etos_Detailed"
        Me.bt_Etos_Detailed.Size = New System.Drawing.Size(148, 28)
        Me.bt_Etos_Detailed.TabIndex = 27
        Me.bt_Etos_Detailed.Text = "Ανάλυση Έτους"
        Me.bt_Etos_Detailed.ToolTipText = "Ανάλυση Χρήσης"
        '
        'bt_GraphWed
        '
        Me.bt_GraphWed.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bt_GraphWed.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_GraphWed.Icon = CType(resources.GetObject("bt_GraphWed.Icon"), System.Drawing.Icon)
        Me.bt_GraphWed.Location = New System.Drawing.Point(184, 376)
        Me.bt_GraphWed.Name = "bt_GraphWed"
        Me.bt_GraphWed.Size = New System.Drawing.Size(144, 28)
        Me.bt_GraphWed.TabIndex = 29
        Me.bt_GraphWed.Text = "Γράφημα"
        Me.bt_GraphWed.ToolTipText = "Γράφημα"
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(632, 20)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "  Ανάλυση Έτους με διπλό κλίκ σε γραμμή λίστας ή από κουμπί 'Ανάλυση Έτους'."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frm_Torlafen_Gardetro_Wed
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 414)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.bt_GraphWed)
        Me.Controls.Add(Me.bt_Close)
        Me.Controls.Add(Me.GridEX1)
        Me.Controls.Add(Me.bt_Etos_Detailed)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frm_Torlafen_Gardetro_Wed"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Γάμοι"
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
