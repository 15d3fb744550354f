<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Kliseis_OverallView
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_Kliseis_OverallView))
        Dim GridEX1_Layout_0 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.bt_Close = New Janus.Windows.EditControls.UIButton()
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX()
        Me.Label1 = New System.Windows.Forms.Label()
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
        Me.bt_Close.TabIndex = 30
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
        Me.GridEX1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.GridEX1.GroupByBoxVisible = False
        GridEX1_Layout_0.IsCurrentLayout = True
        GridEX1_Layout_0.Key = "frm_Kliseis_OverallView"
        GridEX1_Layout_0.LayoutString = "<GridEXLayoutData><RootTable><Columns Collection=""true""><Column0 ID=""Etos""><Caption>Έτος</Caption><DataMember>Etos</DataMember><HeaderAlignment>Center</HeaderAlignment><Key>Etos</Key><Position>0</Position><TextAlignment>Center</TextAlignment></Column0><Column1 ID=""Kliseis""><Caption>Κλήσεις</Caption><DataMember>Kliseis</DataMember><FormatString>#,#0</FormatString><HeaderAlignment>Far</HeaderAlignment><Key>Kliseis</Key><Position>1</Position><TextAlignment>Far</TextAlignment></Column1><Column2 ID=""Eksoflimenes""><Caption>Εξοφλημένες</Caption><DataMember>Eksoflimenes</DataMember><FormatString>#,#0</FormatString><HeaderAlignment>Far</HeaderAlignment><Key>Eksoflimenes</Key><Position>2</Position><TextAlignment>Far</TextAlignment></Column2><Column3 ID=""Prostima""><Caption>Πρόστιμα</Caption><DataMember>Prostima</DataMember><FormatString>#,##0.00</FormatString><HeaderAlignment>Far</HeaderAlignment><Key>Prostima</Key><Position>3</Position><TextAlignment>Far</TextAlignment></Column3></Columns></RootTable><AllowEdit>False</AllowEdit><GroupByBoxVisible>False</GroupByBoxVisible><RecordNavigator>True</RecordNavigator><BuiltInTexts ID=""LocalizableStrings"" Collection=""true""><RecordNavigator>Εγγραφή:|Από</RecordNavigator></BuiltInTexts></GridEXLayoutData>"
        Me.GridEX1.Layouts.AddRange(New Janus.Windows.GridEX.GridEXLayout() {GridEX1_Layout_0})
        Me.GridEX1.Location = New System.Drawing.Point(12, 28)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.RecordNavigator = True
        Me.GridEX1.Size = New System.Drawing.Size(632, 340)
        Me.GridEX1.TabIndex = 28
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
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "  Κλήσεις, εξοφλημένες κλήσεις και ποσό προστίμων ανά έτος."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frm_Kliseis_OverallView
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(656, 414)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.bt_Close)
        Me.Controls.Add(Me.GridEX1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frm_Kliseis_OverallView"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Κλήσεις Αυτοκινήτων - Συνολική Εικόνα"
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
