Partial Class frm_TorlafenOik_Graphs_OV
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
    Friend WithEvents Chart1 As dotnetCHARTING.WinForms.Chart
    Friend WithEvents cmb_Xrisis As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents bt_Print As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Close As Janus.Windows.EditControls.UIButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ChartArea1 As dotnetCHARTING.WinForms.ChartArea = New dotnetCHARTING.WinForms.ChartArea
        Dim Element1 As dotnetCHARTING.WinForms.Element = New dotnetCHARTING.WinForms.Element
        Dim LegendEntry1 As dotnetCHARTING.WinForms.LegendEntry = New dotnetCHARTING.WinForms.LegendEntry
        Dim LegendBox1 As dotnetCHARTING.WinForms.LegendBox = New dotnetCHARTING.WinForms.LegendBox
        Dim LegendEntry2 As dotnetCHARTING.WinForms.LegendEntry = New dotnetCHARTING.WinForms.LegendEntry
        Dim LegendEntry3 As dotnetCHARTING.WinForms.LegendEntry = New dotnetCHARTING.WinForms.LegendEntry
        Dim Element2 As dotnetCHARTING.WinForms.Element = New dotnetCHARTING.WinForms.Element
        Dim LegendEntry4 As dotnetCHARTING.WinForms.LegendEntry = New dotnetCHARTING.WinForms.LegendEntry
        Dim ChartArea2 As dotnetCHARTING.WinForms.ChartArea = New dotnetCHARTING.WinForms.ChartArea
        Dim Element3 As dotnetCHARTING.WinForms.Element = New dotnetCHARTING.WinForms.Element
        Dim LegendEntry5 As dotnetCHARTING.WinForms.LegendEntry = New dotnetCHARTING.WinForms.LegendEntry
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_TorlafenOik_Graphs_OV))
        Me.Chart1 = New dotnetCHARTING.WinForms.Chart
        Me.cmb_Xrisis = New Janus.Windows.EditControls.UIComboBox
        Me.bt_Print = New Janus.Windows.EditControls.UIButton
        Me.bt_Close = New Janus.Windows.EditControls.UIButton
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Chart1
        '
        Me.Chart1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart1.Application = ""
        Me.Chart1.ApplicationDNC = ""
        Me.Chart1.Background.Color = System.Drawing.Color.White
        Me.Chart1.Background.ShadingEffectMode = dotnetCHARTING.WinForms.ShadingEffectMode.Effect1
        ChartArea1.CornerTopLeft = dotnetCHARTING.WinForms.BoxCorner.Round
        LegendEntry1.ShapeType = dotnetCHARTING.WinForms.ShapeType.Rectangle
        Element1.LegendEntry = LegendEntry1
        Element1.ShapeType = dotnetCHARTING.WinForms.ShapeType.Rectangle
        Element1.XAxisTick = Nothing
        Element1.YAxisTick = Nothing
        ChartArea1.DefaultElement = Element1
        LegendBox1.CornerBottomRight = dotnetCHARTING.WinForms.BoxCorner.Square
        LegendEntry2.ShapeType = dotnetCHARTING.WinForms.ShapeType.Rectangle
        LegendBox1.DefaultEntry = LegendEntry2
        LegendEntry3.Name = "Name"
        LegendEntry3.ShapeType = dotnetCHARTING.WinForms.ShapeType.Rectangle
        LegendEntry3.SortOrder = -1
        LegendEntry3.Value = "Value"
        LegendEntry3.Visible = False
        LegendBox1.HeaderEntry = LegendEntry3
        LegendBox1.Padding = 4
        LegendBox1.Position = dotnetCHARTING.WinForms.LegendBoxPosition.LeftMiddle
        LegendBox1.Visible = True
        ChartArea1.LegendBox = LegendBox1
        ChartArea1.StartDateOfYear = New Date(CType(0, Long))
        Me.Chart1.DataGrid = Nothing
        Me.Chart1.DefaultCultureName = ""
        LegendEntry4.ShapeType = dotnetCHARTING.WinForms.ShapeType.Rectangle
        Element2.LegendEntry = LegendEntry4
        Element2.ShapeType = dotnetCHARTING.WinForms.ShapeType.Rectangle
        Element2.XAxisTick = Nothing
        Element2.YAxisTick = Nothing
        Me.Chart1.DefaultElement = Element2
        Me.Chart1.FunnelNozzleWidthPercentage = 35
        Me.Chart1.Location = New System.Drawing.Point(12, 12)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.NoDataLabel.GlowColor = System.Drawing.Color.Empty
        Me.Chart1.NoDataLabel.Text = "No Data"
        Me.Chart1.NoDataLabel.Type = dotnetCHARTING.WinForms.LabelType.Default
        Me.Chart1.Palette = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(154, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(99, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(206, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(99, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(132, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(101, Byte), Integer), CType(CType(206, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(132, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(132, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(132, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(206, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(156, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(154, Byte), Integer), CType(CType(206, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(154, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(156, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(101, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(206, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(154, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(101, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(101, Byte), Integer), CType(CType(156, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(148, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(99, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(154, Byte), Integer), CType(CType(99, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(99, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(156, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(49, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(132, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(132, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(132, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(198, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(132, Byte), Integer))}
        Me.Chart1.Size = New System.Drawing.Size(656, 400)
        Me.Chart1.SpacingPercentageNested = 4
        Me.Chart1.StartDateOfYear = New Date(CType(0, Long))
        Me.Chart1.TabIndex = 0
        Me.Chart1.TempDirectory = "C:\DOCUME~1\appuser\LOCALS~1\Temp\"
        Me.Chart1.TitleBox.Visible = True
        Me.Chart1.ToolTipTemplate = ""
        ChartArea2.CornerTopLeft = dotnetCHARTING.WinForms.BoxCorner.Round
        LegendEntry5.ShapeType = dotnetCHARTING.WinForms.ShapeType.Rectangle
        Element3.LegendEntry = LegendEntry5
        Element3.ShapeType = dotnetCHARTING.WinForms.ShapeType.Rectangle
        Element3.XAxisTick = Nothing
        Element3.YAxisTick = Nothing
        ChartArea2.DefaultElement = Element3
        ChartArea2.LegendBox = Nothing
        ChartArea2.StartDateOfYear = New Date(CType(0, Long))
        Me.Chart1.VolumeArea = ChartArea2
        '
        'cmb_Xrisis
        '
        Me.cmb_Xrisis.Location = New System.Drawing.Point(84, 448)
        Me.cmb_Xrisis.Name = "cmb_Xrisis"
        Me.cmb_Xrisis.Size = New System.Drawing.Size(144, 20)
        Me.cmb_Xrisis.TabIndex = 12
        Me.cmb_Xrisis.Visible = False
        '
        'bt_Print
        '
        Me.bt_Print.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Print.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Print.Icon = CType(resources.GetObject("bt_Print.Icon"), System.Drawing.Icon)
        Me.bt_Print.Location = New System.Drawing.Point(448, 420)
        Me.bt_Print.Name = "bt_Print"
        Me.bt_Print.Size = New System.Drawing.Size(104, 28)
        Me.bt_Print.TabIndex = 13
        Me.bt_Print.Text = "Εκτύπωση"
        Me.bt_Print.ToolTipText = "Εκτύπωση"
        '
        'bt_Close
        '
        Me.bt_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Close.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Close.Icon = CType(resources.GetObject("bt_Close.Icon"), System.Drawing.Icon)
        Me.bt_Close.Location = New System.Drawing.Point(564, 420)
        Me.bt_Close.Name = "bt_Close"
        Me.bt_Close.Size = New System.Drawing.Size(104, 28)
        Me.bt_Close.TabIndex = 14
        Me.bt_Close.Text = "Κλείσιμο"
        Me.bt_Close.ToolTipText = "Κλείσιμο"
        '
        'frm_TorlafenOik_Graphs_OV
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(680, 458)
        Me.Controls.Add(Me.bt_Close)
        Me.Controls.Add(Me.bt_Print)
        Me.Controls.Add(Me.cmb_Xrisis)
        Me.Controls.Add(Me.Chart1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frm_TorlafenOik_Graphs_OV"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Προϋπολογισμός"
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
