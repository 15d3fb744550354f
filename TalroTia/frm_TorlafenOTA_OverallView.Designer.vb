Option Strict Off
Option Explicit On 

Partial Class frm_TorlafenOTA_OverallView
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

    Friend WithEvents bt_Close As Janus.Windows.EditControls.UIButton
    Friend WithEvents ubt_Search As Janus.Windows.EditControls.UIButton
    Friend WithEvents ubt_Graph As Janus.Windows.EditControls.UIButton
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents grp_01 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dt_Date As TalroTia.Torlafen_SelectDate
    Friend WithEvents txt_Num_Etos As TalroTia.Torlafen_NumericTextBox
    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim Gardetro_Gen As Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_TorlafenOTA_OverallView))
        Gardetro_Gen = New Janus.Windows.GridEX.GridEXLayout
        Me.bt_Close = New Janus.Windows.EditControls.UIButton
        Me.ubt_Search = New Janus.Windows.EditControls.UIButton
        Me.ubt_Graph = New Janus.Windows.EditControls.UIButton
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.Label6 = New System.Windows.Forms.Label
        Me.grp_01 = New Janus.Windows.EditControls.UIGroupBox
        Me.txt_Num_Etos = New TalroTia.Torlafen_NumericTextBox
        Me.dt_Date = New TalroTia.Torlafen_SelectDate
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grp_01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_01.SuspendLayout()
        Me.SuspendLayout()
        '
        'bt_Close
        '
        Me.bt_Close.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.bt_Close.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Close.Icon = CType(resources.GetObject("bt_Close.Icon"), System.Drawing.Icon)
        Me.bt_Close.Location = New System.Drawing.Point(588, 444)
        Me.bt_Close.Name = "bt_Close"
        Me.bt_Close.Size = New System.Drawing.Size(104, 28)
        Me.bt_Close.TabIndex = 8
        Me.bt_Close.Text = "Κλείσιμο"
        Me.bt_Close.ToolTipText = "Κλείσιμο"
        '
        'ubt_Search
        '
        Me.ubt_Search.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ubt_Search.Icon = CType(resources.GetObject("ubt_Search.Icon"), System.Drawing.Icon)
        Me.ubt_Search.Location = New System.Drawing.Point(560, 16)
        Me.ubt_Search.Name = "ubt_Search"
        Me.ubt_Search.Size = New System.Drawing.Size(132, 28)
        Me.ubt_Search.TabIndex = 2
        Me.ubt_Search.Text = "Αναζήτηση"
        '
        'ubt_Graph
        '
        Me.ubt_Graph.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.ubt_Graph.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ubt_Graph.Icon = CType(resources.GetObject("ubt_Graph.Icon"), System.Drawing.Icon)
        Me.ubt_Graph.Location = New System.Drawing.Point(8, 444)
        Me.ubt_Graph.Name = "ubt_Graph"
        Me.ubt_Graph.Size = New System.Drawing.Size(104, 28)
        Me.ubt_Graph.TabIndex = 6
        Me.ubt_Graph.Text = "Γράφημα"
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
        Gardetro_Gen.LayoutString = "<GridEXLayoutData><RootTable><Columns Collection=""true""><Column0 ID=""Etos""><Caption>Έτος</Caption><DataMember>Etos</DataMember><Key>Etos</Key><Position>0</Position><Width>75</Width></Column0>" & _
            "<Column1 ID=""Male""><Caption>Άνδρες</Caption><DataMember>Male</DataMember><FormatString>#,#</FormatString><HeaderAlignment>Far</HeaderAlignment><Key>Male</Key><Position>1</Position><TextAlignment>Far</TextAlignment></Column1>" & _
            "<Column2 ID=""Male_Pososto""><Caption>%</Caption><DataMember>Male_Pososto</DataMember><FormatString>#,#0.00</FormatString><HeaderAlignment>Center</HeaderAlignment><Key>Male_Pososto</Key><Position>2</Position><TextAlignment>Center</TextAlignment></Column2>" & _
            "<Column3 ID=""Female""><Caption>Γυναίκες</Caption><DataMember>Female</DataMember><FormatString>#,#</FormatString><HeaderAlignment>Far</HeaderAlignment><Key>Female</Key><Position>3</Position><TextAlignment>Far</TextAlignment></Column3>" & _
            "<Column4 ID=""Female_Pososto""><Caption>%</Caption><DataMember>Female_Pososto</DataMember><FormatString>#,#0.00</FormatString><HeaderAlignment>Center</HeaderAlignment><Key>Female_Pososto</Key><Position>4</Position><TextAlignment>Center</TextAlignment></Column4>" & _
            "<Column5 ID=""Synolo""><Caption>Σύνολο</Caption><DataMember>Synolo</DataMember><FormatString>#,#</FormatString><HeaderAlignment>Far</HeaderAlignment><Key>Synolo</Key><Position>5</Position><TextAlignment>Far</TextAlignment></Column5>" & _
            "<Column6 ID=""Synolo_Pososto""><Caption>%</Caption><DataMember>Synolo_Pososto</DataMember><FormatString>#,#0.00</FormatString><HeaderAlignment>Center</HeaderAlignment><Key>Synolo_Pososto</Key><Position>6</Position><TextAlignment>Center</TextAlignment></Column6></Columns>" & _
            "<FormatConditions Collection=""true""><Condition0 ID=""FormatCondition1""><ColIndex>2</ColIndex><ConditionOperator>Contains</ConditionOperator><FormatStyle><ForeColor>Red</ForeColor></FormatStyle><TargetColIndex>2</TargetColIndex><Value1>-</Value1><Key>FormatCondition1</Key><FilterCondition><ColumnIndex>2</ColumnIndex><ConditionOperator>Contains</ConditionOperator><Value1>-</Value1></FilterCondition></Condition0>" & _
            "<Condition1 ID=""FormatCondition2""><ColIndex>4</ColIndex><ConditionOperator>Contains</ConditionOperator><FormatStyle><ForeColor>Red</ForeColor></FormatStyle><TargetColIndex>4</TargetColIndex><Value1>-</Value1><Key>FormatCondition2</Key></Condition1>" & _
            "<Condition2 ID=""FormatCondition3""><ColIndex>6</ColIndex><ConditionOperator>Contains</ConditionOperator><FormatStyle><ForeColor>Red</ForeColor></FormatStyle><TargetColIndex>6</TargetColIndex><Value1>-</Value1><Key>FormatCondition3</Key></Condition2></FormatConditions><GroupCondition ID="""" /></RootTable>" & _
            "<RowWithErrorsFormatStyle><PredefinedStyle>RowWithErrorsFormatStyle</PredefinedStyle></RowWithErrorsFormatStyle><LinkFormatStyle><PredefinedStyle>LinkFormatStyle</PredefinedStyle></LinkFormatStyle><AlternatingRowFormatStyle><BackColor>Lavender</BackColor><PredefinedStyle>AlternatingRowFormatStyle</PredefinedStyle></AlternatingRowFormatStyle>" & _
            "<CardCaptionFormatStyle><PredefinedStyle>CardCaptionFormatStyle</PredefinedStyle></CardCaptionFormatStyle><GroupByBoxFormatStyle><PredefinedStyle>GroupByBoxFormatStyle</PredefinedStyle></GroupByBoxFormatStyle><GroupByBoxInfoFormatStyle><PredefinedStyle>GroupByBoxInfoFormatStyle</PredefinedStyle></GroupByBoxInfoFormatStyle>" & _
            "<GroupRowFormatStyle><PredefinedStyle>GroupRowFormatStyle</PredefinedStyle></GroupRowFormatStyle><HeaderFormatStyle><PredefinedStyle>HeaderFormatStyle</PredefinedStyle></HeaderFormatStyle><PreviewRowFormatStyle><PredefinedStyle>PreviewRowFormatStyle</PredefinedStyle></PreviewRowFormatStyle>" & _
            "<RowFormatStyle><PredefinedStyle>RowFormatStyle</PredefinedStyle></RowFormatStyle><SelectedFormatStyle><PredefinedStyle>SelectedFormatStyle</PredefinedStyle></SelectedFormatStyle><SelectedInactiveFormatStyle><PredefinedStyle>SelectedInactiveFormatStyle</PredefinedStyle></SelectedInactiveFormatStyle>" & _
            "<WatermarkImage /><AlternatingColors>True</AlternatingColors><Font>Tahoma, 9.75pt, style=Bold</Font><ControlStyle /><VisualStyle>Standard</VisualStyle><AllowEdit>False</AllowEdit><GroupByBoxVisible>False</GroupByBoxVisible><RecordNavigator>True</RecordNavigator>" & _
            "<BuiltInTexts ID=""LocalizableStrings"" Collection=""true""><RecordNavigator>Εγγραφή:|Από</RecordNavigator></BuiltInTexts></GridEXLayoutData>"
        Me.GridEX1.Layouts.AddRange(New Janus.Windows.GridEX.GridEXLayout() {Gardetro_Gen})
        Me.GridEX1.Location = New System.Drawing.Point(8, 56)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.RecordNavigator = True
        Me.GridEX1.Size = New System.Drawing.Size(684, 380)
        Me.GridEX1.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(160, 24)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Πλήθος Δημοτών μέχρι την "
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grp_01
        '
        Me.grp_01.Controls.Add(Me.txt_Num_Etos)
        Me.grp_01.Controls.Add(Me.dt_Date)
        Me.grp_01.Controls.Add(Me.Label6)
        Me.grp_01.Controls.Add(Me.Label1)
        Me.grp_01.Controls.Add(Me.Label2)
        Me.grp_01.Location = New System.Drawing.Point(8, 8)
        Me.grp_01.Name = "grp_01"
        Me.grp_01.Size = New System.Drawing.Size(528, 40)
        Me.grp_01.TabIndex = 0
        '
        'txt_Num_Etos
        '
        Me.txt_Num_Etos.Location = New System.Drawing.Point(324, 14)
        Me.txt_Num_Etos.Name = "txt_Num_Etos"
        Me.txt_Num_Etos.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_Etos.Num_Decimal_Points = TalroTia.Torlafen_NumericTextBox.Decimal_Digits.Zero
        Me.txt_Num_Etos.Num_Format_Thousands = False
        Me.txt_Num_Etos.Num_Range_Max = 0
        Me.txt_Num_Etos.Num_Range_Min = 0
        Me.txt_Num_Etos.Num_Size = 0
        Me.txt_Num_Etos.Num_Text = "5"
        Me.txt_Num_Etos.Num_Type = TalroTia.Torlafen_NumericTextBox.NType.Num_Integer
        Me.txt_Num_Etos.ReadOnly = False
        Me.txt_Num_Etos.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_Etos.Size = New System.Drawing.Size(44, 24)
        Me.txt_Num_Etos.TabIndex = 2
        '
        'dt_Date
        '
        Me.dt_Date.BindableValue = New Date(2008, 9, 18, 0, 0, 0, 0)
        Me.dt_Date.BorderStyle = CType(4, Janus.Windows.CalendarCombo.BorderStyle)
        Me.dt_Date.CustomFormat = "dd/MM/yyyy"
        Me.dt_Date.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Custom
        Me.dt_Date.EditStyle = Janus.Windows.CalendarCombo.EditStyle.DropDown
        Me.dt_Date.Location = New System.Drawing.Point(172, 12)
        Me.dt_Date.Name = "dt_Date"
        Me.dt_Date.Nullable = True
        Me.dt_Date.NullButtonText = "Κενή"
        Me.dt_Date.ReadOnly = False
        Me.dt_Date.ShowNullButton = True
        Me.dt_Date.ShowTodayButton = True
        Me.dt_Date.Size = New System.Drawing.Size(100, 24)
        Me.dt_Date.TabIndex = 1
        Me.dt_Date.TodayButtonText = "Σήμερα"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label1.Location = New System.Drawing.Point(272, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "και για"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label2.Location = New System.Drawing.Point(372, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 24)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "περασμένα έτη."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frm_TorlafenOTA_OverallView
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(700, 482)
        Me.Controls.Add(Me.ubt_Graph)
        Me.Controls.Add(Me.GridEX1)
        Me.Controls.Add(Me.ubt_Search)
        Me.Controls.Add(Me.grp_01)
        Me.Controls.Add(Me.bt_Close)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frm_TorlafenOTA_OverallView"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Γενική Εικόνα Δημοτών"
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grp_01, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_01.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
