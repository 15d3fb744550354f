<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_TorlafenOik_Exoda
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
    Friend WithEvents bt_Graph As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Close As Janus.Windows.EditControls.UIButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.bt_Graph = New Janus.Windows.EditControls.UIButton
        Me.bt_Close = New Janus.Windows.EditControls.UIButton
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridEX1
        '
        Me.GridEX1.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.GridEX1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        GridEXLayout1.LayoutString = "<GridEXLayoutData><RootTable><Columns Collection=""true""><Column0 ID=""Xrisi""><Caption>Χρήση</Caption><DataMember>Xrisi</DataMember><Key>Xrisi</Key><Position>0</Position></Column0><Column1 ID=""ParastatikaDapanon""><Caption>Παραστατικά Δαπανών</Caption><DataMember>ParastatikaDapanon</DataMember><FormatString>#,#0.00</FormatString><HeaderAlignment>Far</HeaderAlignment><Key>ParastatikaDapanon</Key><Position>1</Position><TextAlignment>Far</TextAlignment><Width>130</Width></Column1><Column2 ID=""Plirotheda""><Caption>Πληρωθέντα</Caption><DataMember>Plirotheda</DataMember><FormatString>#,#0.00</FormatString><HeaderAlignment>Far</HeaderAlignment><Key>Plirotheda</Key><Position>2</Position><TextAlignment>Far</TextAlignment><Width>130</Width></Column2><Column3 ID=""AplirotaTim""><Caption>Απλήρωτα</Caption><DataMember>AplirotaTim</DataMember><FormatString>#,#0.00</FormatString><HeaderAlignment>Far</HeaderAlignment><Key>AplirotaTim</Key><Position>3</Position><TextAlignment>Far</TextAlignment><Width>130</Width></Column3></Columns><GroupCondition ID="""" /></RootTable></GridEXLayoutData>"
        Me.GridEX1.DesignTimeLayout = GridEXLayout1
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.Location = New System.Drawing.Point(12, 12)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.Size = New System.Drawing.Size(496, 328)
        Me.GridEX1.TabIndex = 2
        '
        'bt_Graph
        '
        Me.bt_Graph.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bt_Graph.Location = New System.Drawing.Point(12, 352)
        Me.bt_Graph.Name = "bt_Graph"
        Me.bt_Graph.Size = New System.Drawing.Size(144, 28)
        Me.bt_Graph.TabIndex = 3
        Me.bt_Graph.Text = "Γράφημα"
        '
        'bt_Close
        '
        Me.bt_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Close.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Close.Location = New System.Drawing.Point(404, 352)
        Me.bt_Close.Name = "bt_Close"
        Me.bt_Close.Size = New System.Drawing.Size(104, 28)
        Me.bt_Close.TabIndex = 4
        Me.bt_Close.Text = "Κλείσιμο"
        '
        'frm_TorlafenOik_Exoda
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(520, 392)
        Me.Controls.Add(Me.GridEX1)
        Me.Controls.Add(Me.bt_Graph)
        Me.Controls.Add(Me.bt_Close)
        Me.KeyPreview = True
        Me.Name = "frm_TorlafenOik_Exoda"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Έξοδα"
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
