<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_TorlafenOik_Plirotheda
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmb_Xrisis As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents bt_Close As Janus.Windows.EditControls.UIButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmb_Xrisis = New Janus.Windows.EditControls.UIComboBox
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.bt_Close = New Janus.Windows.EditControls.UIButton
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Χρήση"
        '
        'cmb_Xrisis
        '
        Me.cmb_Xrisis.Location = New System.Drawing.Point(68, 12)
        Me.cmb_Xrisis.Name = "cmb_Xrisis"
        Me.cmb_Xrisis.Size = New System.Drawing.Size(100, 20)
        Me.cmb_Xrisis.TabIndex = 1
        '
        'GridEX1
        '
        Me.GridEX1.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.GridEX1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GridEXLayout1.LayoutString = "<GridEXLayoutData><RootTable><Columns Collection=""true""><Column0 ID=""Minas""><Caption>Μήνας</Caption><DataMember>Minas</DataMember><Key>Minas</Key><Position>0</Position><Visible>False</Visible></Column0><Column1 ID=""M_Short_Name""><Caption>Μήνας</Caption><DataMember>M_Short_Name</DataMember><Key>M_Short_Name</Key><Position>1</Position></Column1><Column2 ID=""M_Full_Name""><Caption>Μήνας</Caption><DataMember>M_Full_Name</DataMember><Key>M_Full_Name</Key><Position>2</Position><Visible>False</Visible></Column2><Column3 ID=""Poso""><Caption>Ποσό</Caption><DataMember>Poso</DataMember><FormatString>#,#0.00</FormatString><HeaderAlignment>Far</HeaderAlignment><Key>Poso</Key><Position>3</Position><TextAlignment>Far</TextAlignment><Width>130</Width></Column3></Columns><GroupCondition ID="""" /></RootTable></GridEXLayoutData>"
        Me.GridEX1.DesignTimeLayout = GridEXLayout1
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.Location = New System.Drawing.Point(12, 44)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.Size = New System.Drawing.Size(396, 296)
        Me.GridEX1.TabIndex = 2
        '
        'bt_Close
        '
        Me.bt_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Close.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Close.Location = New System.Drawing.Point(304, 352)
        Me.bt_Close.Name = "bt_Close"
        Me.bt_Close.Size = New System.Drawing.Size(104, 28)
        Me.bt_Close.TabIndex = 3
        Me.bt_Close.Text = "Κλείσιμο"
        '
        'frm_TorlafenOik_Plirotheda
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(420, 392)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmb_Xrisis)
        Me.Controls.Add(Me.GridEX1)
        Me.Controls.Add(Me.bt_Close)
        Me.KeyPreview = True
        Me.Name = "frm_TorlafenOik_Plirotheda"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Πληρωθέντα ανά Μήνα"
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
