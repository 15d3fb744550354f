<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_TorlafenOTA_ShowCountM_F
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
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents bt_Close As Janus.Windows.EditControls.UIButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEX1_Layout_0 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.bt_Close = New Janus.Windows.EditControls.UIButton
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridEX1
        '
        Me.GridEX1.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.GridEX1.AlternatingColors = True
        Me.GridEX1.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Lavender
        Me.GridEX1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridEX1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GridEX1.GroupByBoxVisible = False
        GridEX1_Layout_0.IsCurrentLayout = True
        GridEX1_Layout_0.Key = "TorlafenOTA_CountM_F"
        GridEX1_Layout_0.LayoutString = "<GridEXLayoutData><RootTable><Columns Collection=""true"">" & _
            "<Column0 ID=""Years""><Caption>Ηλικία</Caption><DataMember>Years</DataMember><Key>Years</Key><Position>0</Position></Column0>" & _
            "<Column1 ID=""Male""><Caption>Άνδρες</Caption><DataMember>Male</DataMember><HeaderAlignment>Far</HeaderAlignment><Key>Male</Key><Position>1</Position><TextAlignment>Far</TextAlignment></Column1>" & _
            "<Column2 ID=""Female""><Caption>Γυναίκες</Caption><DataMember>Female</DataMember><HeaderAlignment>Far</HeaderAlignment><Key>Female</Key><Position>2</Position><TextAlignment>Far</TextAlignment></Column2>" & _
            "<Column3 ID=""Synolo""><Caption>Σύνολο</Caption><DataMember>Synolo</DataMember><HeaderAlignment>Far</HeaderAlignment><Key>Synolo</Key><Position>3</Position><TextAlignment>Far</TextAlignment></Column3>" & _
            "</Columns><GroupCondition ID="""" /></RootTable><AllowEdit>False</AllowEdit><GroupByBoxVisible>False</GroupByBoxVisible></GridEXLayoutData>"
        Me.GridEX1.Layouts.AddRange(New Janus.Windows.GridEX.GridEXLayout() {GridEX1_Layout_0})
        Me.GridEX1.Location = New System.Drawing.Point(12, 12)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.Size = New System.Drawing.Size(500, 300)
        Me.GridEX1.TabIndex = 0
        '
        'bt_Close
        '
        Me.bt_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Close.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Close.Location = New System.Drawing.Point(408, 320)
        Me.bt_Close.Name = "bt_Close"
        Me.bt_Close.Size = New System.Drawing.Size(104, 28)
        Me.bt_Close.TabIndex = 1
        Me.bt_Close.Text = "Κλείσιμο"
        Me.bt_Close.ToolTipText = "Κλείσιμο"
        '
        'frm_TorlafenOTA_ShowCountM_F
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(524, 358)
        Me.Controls.Add(Me.GridEX1)
        Me.Controls.Add(Me.bt_Close)
        Me.KeyPreview = True
        Me.Name = "frm_TorlafenOTA_ShowCountM_F"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Άνδρες - Γυναίκες ανά Ηλικία"
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
