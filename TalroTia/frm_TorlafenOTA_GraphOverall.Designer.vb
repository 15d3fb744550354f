<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_TorlafenOTA_GraphOverall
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
    Friend WithEvents bt_Print As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Close As Janus.Windows.EditControls.UIButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Chart1 = New dotnetCHARTING.WinForms.Chart()
        Me.bt_Print = New Janus.Windows.EditControls.UIButton()
        Me.bt_Close = New Janus.Windows.EditControls.UIButton()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Chart1
        '
        Me.Chart1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Chart1.Background.Color = System.Drawing.Color.White
        Me.Chart1.Location = New System.Drawing.Point(12, 12)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Size = New System.Drawing.Size(656, 400)
        Me.Chart1.TabIndex = 37
        '
        'bt_Print
        '
        Me.bt_Print.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Print.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Print.Location = New System.Drawing.Point(448, 420)
        Me.bt_Print.Name = "bt_Print"
        Me.bt_Print.Size = New System.Drawing.Size(104, 28)
        Me.bt_Print.TabIndex = 39
        Me.bt_Print.Text = "Εκτύπωση"
        Me.bt_Print.ToolTipText = "Εκτύπωση"
        '
        'bt_Close
        '
        Me.bt_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Close.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Close.Location = New System.Drawing.Point(564, 420)
        Me.bt_Close.Name = "bt_Close"
        Me.bt_Close.Size = New System.Drawing.Size(104, 28)
        Me.bt_Close.TabIndex = 38
        Me.bt_Close.Text = "Κλείσιμο"
        Me.bt_Close.ToolTipText = "Κλείσιμο"
        '
        'frm_TorlafenOTA_GraphOverall
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(680, 458)
        Me.Controls.Add(Me.bt_Print)
        Me.Controls.Add(Me.bt_Close)
        Me.Controls.Add(Me.Chart1)
        Me.KeyPreview = True
        Me.Name = "frm_TorlafenOTA_GraphOverall"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Γενική Εικόνα Δημοτών"
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
