<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Torlafen_Gardetro_Gen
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
    Friend WithEvents bt_Close As Janus.Windows.EditControls.UIButton
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents bt_Etos_Detailed As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Stacked As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_Torlafen_Gardetro_Gen))
        Dim Gardetro_Gen As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.bt_Close = New Janus.Windows.EditControls.UIButton
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.bt_Etos_Detailed = New Janus.Windows.EditControls.UIButton
        Me.bt_Stacked = New Janus.Windows.EditControls.UIButton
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
        Me.bt_Close.TabIndex = 22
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
        Gardetro_Gen.IsCurrentLayout = True
        Gardetro_Gen.Key = "Gardetro_Gen"
        Gardetro_Gen.LayoutString = "<GridEXLayoutData><RootTable><Columns Collection=""true""><Column0 ID=""Etos""><Caption>Έτος</Caption><DataMember>Etos</DataMember><HeaderAlignment>Center</HeaderAlignment><Key>Etos</Key><Position>0</Position><TextAlignment>Center</TextAlignment></Column0><Column1 ID=""Male""><Caption>Αγόρια</Caption><DataMember>Male</DataMember><HeaderAlignment>Far</HeaderAlignment><Key>Male</Key><Position>1</Position><TextAlignment>Far</TextAlignment></Column1><Column2 ID=""Female""><Caption>Κορίτσια</Caption><DataMember>Female</DataMember><HeaderAlignment>Far</HeaderAlignment><Key>Female</Key><Position>2</Position><TextAlignment>Far</TextAlignment></Column2><Column3 ID=""Synolo""><Caption>Σύνολο</Caption><DataMember>Synolo</DataMember><HeaderAlignment>Far</HeaderAlignment><Key>Synolo</Key><Position>3</Position><TextAlignment>Far</TextAlignment></Column3><Column4 ID=""Synolo_Pososta""><Caption>%</Caption><DataMember>Synolo_Pososta</DataMember><HeaderAlignment>Center</HeaderAlignment><Key>Synolo_Pososta</Key><Position>4</Position><TextAlignment>Center</TextAlignment></Column4></Columns><FormatConditions Collection=""true""><Condition0 ID=""FormatCondition1""><ColIndex>4</ColIndex><ConditionOperator>Contains</ConditionOperator><FormatStyle><ForeColor>Red</ForeColor></FormatStyle><TargetColIndex>4</TargetColIndex><Value1>-</Value1><Key>FormatCondition1</Key><FilterCondition><ColumnIndex>4</ColumnIndex><ConditionOperator>Contains</ConditionOperator><Value1>-</Value1></FilterCondition></Condition0></FormatConditions><GroupCondition ID="""" /></RootTable><RowWithErrorsFormatStyle><PredefinedStyle>RowWithErrorsFormatStyle</PredefinedStyle></RowWithErrorsFormatStyle><LinkFormatStyle><PredefinedStyle>LinkFormatStyle</PredefinedStyle></LinkFormatStyle><AlternatingRowFormatStyle><BackColor>Lavender</BackColor><PredefinedStyle>AlternatingRowFormatStyle</PredefinedStyle></AlternatingRowFormatStyle><CardCaptionFormatStyle><PredefinedStyle>CardCaptionFormatStyle</PredefinedStyle></CardCaptionFormatStyle><GroupByBoxFormatStyle><PredefinedStyle>GroupByBoxFormatStyle</PredefinedStyle></GroupByBoxFormatStyle><GroupByBoxInfoFormatStyle><PredefinedStyle>GroupByBoxInfoFormatStyle</PredefinedStyle></GroupByBoxInfoFormatStyle><GroupRowFormatStyle><PredefinedStyle>GroupRowFormatStyle</PredefinedStyle></GroupRowFormatStyle><HeaderFormatStyle><PredefinedStyle>HeaderFormatStyle</PredefinedStyle></HeaderFormatStyle><PreviewRowFormatStyle><PredefinedStyle>PreviewRowFormatStyle</PredefinedStyle></PreviewRowFormatStyle><RowFormatStyle><PredefinedStyle>RowFormatStyle</PredefinedStyle></RowFormatStyle><SelectedFormatStyle><PredefinedStyle>SelectedFormatStyle</PredefinedStyle></SelectedFormatStyle><SelectedInactiveFormatStyle><PredefinedStyle>SelectedInactiveFormatStyle</PredefinedStyle></SelectedInactiveFormatStyle><WatermarkImage /><AlternatingColors>True</AlternatingColors><Font>Tahoma, 9.75pt, style=Bold</Font><ControlStyle /><VisualStyle>Standard</VisualStyle><AllowEdit>False</AllowEdit><GroupByBoxVisible>False</GroupByBoxVisible><RecordNavigator>True</RecordNavigator><BuiltInTexts ID=""LocalizableStrings"" Collection=""true""><RecordNavigator>Εγγραφή:|Από</RecordNavigator></BuiltInTexts></GridEXLayoutData>"
        Me.GridEX1.Layouts.AddRange(New Janus.Windows.GridEX.GridEXLayout() {Gardetro_Gen})
        Me.GridEX1.Location = New System.Drawing.Point(12, 28)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.RecordNavigator = True
        Me.GridEX1.Size = New System.Drawing.Size(632, 340)
        Me.GridEX1.TabIndex = 20
        '
        'bt_Etos_Detailed
        '
        Me.bt_Etos_Detailed.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bt_Etos_Detailed.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Etos_Detailed.Icon = CType(resources.GetObject("bt_Etos_Detailed.Icon"), System.Drawing.Icon)
        Me.bt_Etos_Detailed.Location = New System.Drawing.Point(12, 376)
        Me.bt_Etos_Detailed.Name = "bt_Etos_Detailed"
        Me.bt_Etos_Detailed.Size = New System.Drawing.Size(148, 28)
        Me.bt_Etos_Detailed.TabIndex = 21
        Me.bt_Etos_Detailed.Text = "Ανάλυση Έτους"
        Me.bt_Etos_Detailed.ToolTipText = "Ανάλυση Χρήσης"
        '
        'bt_Stacked
        '
        Me.bt_Stacked.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bt_Stacked.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Stacked.Icon = CType(resources.GetObject("bt_Stacked.Icon"), System.Drawing.Icon)
        Me.bt_Stacked.Location = New System.Drawing.Point(184, 376)
        Me.bt_Stacked.Name = "bt_Stacked"
        Me.bt_Stacked.Size = New System.Drawing.Size(144, 28)
        Me.bt_Stacked.TabIndex = 27
        Me.bt_Stacked.Text = "Γράφημα"
        Me.bt_Stacked.ToolTipText = "Γράφημα"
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
        'frm_Torlafen_Gardetro_Gen
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 414)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.bt_Stacked)
        Me.Controls.Add(Me.bt_Close)
        Me.Controls.Add(Me.GridEX1)
        Me.Controls.Add(Me.bt_Etos_Detailed)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frm_Torlafen_Gardetro_Gen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Γεννήσεις"
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
