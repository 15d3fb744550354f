<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_TorlafenOik_Graphs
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

    Friend WithEvents Chart1 As dotnetCHARTING.WinForms.Chart

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ChartArea1 As dotnetCHARTING.WinForms.ChartArea = New dotnetCHARTING.WinForms.ChartArea
        Dim ChartArea2 As dotnetCHARTING.WinForms.ChartArea = New dotnetCHARTING.WinForms.ChartArea
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_TorlafenOik_Graphs))
        Me.Chart1 = New dotnetCHARTING.WinForms.Chart
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Chart1
        '
        Me.Chart1.Application = ""
        Me.Chart1.ApplicationDNC = ""
        Me.Chart1.Background.Color = System.Drawing.Color.White
        Me.Chart1.Background.ShadingEffectMode = dotnetCHARTING.WinForms.ShadingEffectMode.None
        ChartArea1.CornerTopLeft = dotnetCHARTING.WinForms.BoxCorner.Square
        ChartArea1.StartDateOfYear = New Date(CType(0, Long))
        Me.Chart1.DataGrid = Nothing
        Me.Chart1.DefaultCultureName = ""
        Me.Chart1.FunnelNozzleWidthPercentage = 35
        Me.Chart1.Location = New System.Drawing.Point(76, 37)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.NoDataLabel.GlowColor = System.Drawing.Color.Empty
        Me.Chart1.NoDataLabel.Text = "No Data"
        Me.Chart1.NoDataLabel.Type = dotnetCHARTING.WinForms.LabelType.Text
        Me.Chart1.Palette = New System.Drawing.Color(55) {CType(System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(154, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(99, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(206, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(99, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(132, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(101, Byte), Integer), CType(CType(206, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(132, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(132, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(132, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(206, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(156, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(154, Byte), Integer), CType(CType(206, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(154, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(156, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(101, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(206, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(154, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(101, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(101, Byte), Integer), CType(CType(156, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(148, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(99, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(154, Byte), Integer), CType(CType(99, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(99, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(156, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(49, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(132, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(132, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(132, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(198, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(198, Byte), Integer)), System.Drawing.Color), CType(System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(132, Byte), Integer)), System.Drawing.Color)}
        Me.Chart1.Size = New System.Drawing.Size(524, 428)
        Me.Chart1.SpacingPercentageNested = 4
        Me.Chart1.StartDateOfYear = New Date(CType(0, Long))
        Me.Chart1.TabIndex = 3
        Me.Chart1.TempDirectory = "C:\DOCUME~1\jdoe\LOCALS~1\Temp\"
        Me.Chart1.TitleBox.Visible = True
        Me.Chart1.ToolTipTemplate = ""
        ChartArea2.CornerTopLeft = dotnetCHARTING.WinForms.BoxCorner.Square
        ChartArea2.LegendBox = Nothing
        ChartArea2.StartDateOfYear = New Date(CType(0, Long))
        Me.Chart1.VolumeArea = ChartArea2
        '
        'frm_TorlafenOik_Graphs
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(760, 538)
        Me.Controls.Add(Me.Chart1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frm_TorlafenOik_Graphs"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Γραφήματα"
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
