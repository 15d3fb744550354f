<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_TorlafenOik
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
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents mnu_Delete As System.Windows.Forms.ContextMenu

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents bt_OverallView As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButton4 As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Esoda As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Exoda As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Vevaioseis As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Eispraxeis As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Plirotheda As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Endalmatopii As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ubt_CitizensTransactions As Janus.Windows.EditControls.UIButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_TorlafenOik))
        Me.bt_Esoda = New Janus.Windows.EditControls.UIButton()
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.ubt_CitizensTransactions = New Janus.Windows.EditControls.UIButton()
        Me.bt_OverallView = New Janus.Windows.EditControls.UIButton()
        Me.bt_Exoda = New Janus.Windows.EditControls.UIButton()
        Me.bt_Vevaioseis = New Janus.Windows.EditControls.UIButton()
        Me.bt_Eispraxeis = New Janus.Windows.EditControls.UIButton()
        Me.UiButton4 = New Janus.Windows.EditControls.UIButton()
        Me.bt_Plirotheda = New Janus.Windows.EditControls.UIButton()
        Me.bt_Endalmatopii = New Janus.Windows.EditControls.UIButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.mnu_Delete = New System.Windows.Forms.ContextMenu()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bt_Esoda
        '
        Me.bt_Esoda.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Esoda.Location = New System.Drawing.Point(20, 84)
        Me.bt_Esoda.Name = "bt_Esoda"
        Me.bt_Esoda.Size = New System.Drawing.Size(120, 36)
        Me.bt_Esoda.TabIndex = 2
        Me.bt_Esoda.Text = "ΕΣΟΔΑ"
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox1.Controls.Add(Me.ubt_CitizensTransactions)
        Me.UiGroupBox1.Controls.Add(Me.bt_Esoda)
        Me.UiGroupBox1.Controls.Add(Me.bt_OverallView)
        Me.UiGroupBox1.Controls.Add(Me.bt_Exoda)
        Me.UiGroupBox1.Controls.Add(Me.bt_Vevaioseis)
        Me.UiGroupBox1.Controls.Add(Me.bt_Eispraxeis)
        Me.UiGroupBox1.Controls.Add(Me.UiButton4)
        Me.UiGroupBox1.Controls.Add(Me.bt_Plirotheda)
        Me.UiGroupBox1.Controls.Add(Me.bt_Endalmatopii)
        Me.UiGroupBox1.Controls.Add(Me.Label1)
        Me.UiGroupBox1.Controls.Add(Me.Label2)
        Me.UiGroupBox1.Controls.Add(Me.Label3)
        Me.UiGroupBox1.Location = New System.Drawing.Point(8, 4)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(516, 244)
        Me.UiGroupBox1.TabIndex = 1
        '
        'ubt_CitizensTransactions
        '
        Me.ubt_CitizensTransactions.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ubt_CitizensTransactions.Location = New System.Drawing.Point(168, 24)
        Me.ubt_CitizensTransactions.Name = "ubt_CitizensTransactions"
        Me.ubt_CitizensTransactions.Size = New System.Drawing.Size(152, 36)
        Me.ubt_CitizensTransactions.TabIndex = 1
        Me.ubt_CitizensTransactions.Text = "ΚΑΡΤΕΛΑ ΣΥΝΑΛΛΑΣΣΟΜΕΝΟΥ"
        '
        'bt_OverallView
        '
        Me.bt_OverallView.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_OverallView.Location = New System.Drawing.Point(20, 24)
        Me.bt_OverallView.Name = "bt_OverallView"
        Me.bt_OverallView.Size = New System.Drawing.Size(120, 36)
        Me.bt_OverallView.TabIndex = 0
        Me.bt_OverallView.Text = "ΣΥΝΟΛΙΚΗ ΕΙΚΟΝΑ"
        '
        'bt_Exoda
        '
        Me.bt_Exoda.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Exoda.Location = New System.Drawing.Point(20, 132)
        Me.bt_Exoda.Name = "bt_Exoda"
        Me.bt_Exoda.Size = New System.Drawing.Size(120, 36)
        Me.bt_Exoda.TabIndex = 4
        Me.bt_Exoda.Text = "ΕΞΟΔΑ"
        '
        'bt_Vevaioseis
        '
        Me.bt_Vevaioseis.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Vevaioseis.Location = New System.Drawing.Point(168, 84)
        Me.bt_Vevaioseis.Name = "bt_Vevaioseis"
        Me.bt_Vevaioseis.Size = New System.Drawing.Size(152, 36)
        Me.bt_Vevaioseis.TabIndex = 6
        Me.bt_Vevaioseis.Text = "ΒΕΒΑΙΩΣΕΙΣ"
        '
        'bt_Eispraxeis
        '
        Me.bt_Eispraxeis.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Eispraxeis.Location = New System.Drawing.Point(344, 84)
        Me.bt_Eispraxeis.Name = "bt_Eispraxeis"
        Me.bt_Eispraxeis.Size = New System.Drawing.Size(152, 36)
        Me.bt_Eispraxeis.TabIndex = 8
        Me.bt_Eispraxeis.Text = "ΕΙΣΠΡΑΞΕΙΣ"
        '
        'UiButton4
        '
        Me.UiButton4.Enabled = False
        Me.UiButton4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiButton4.Location = New System.Drawing.Point(20, 192)
        Me.UiButton4.Name = "UiButton4"
        Me.UiButton4.Size = New System.Drawing.Size(120, 36)
        Me.UiButton4.TabIndex = 10
        Me.UiButton4.Text = "ΤΑΜΕΙΟ"
        '
        'bt_Plirotheda
        '
        Me.bt_Plirotheda.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Plirotheda.Location = New System.Drawing.Point(344, 132)
        Me.bt_Plirotheda.Name = "bt_Plirotheda"
        Me.bt_Plirotheda.Size = New System.Drawing.Size(152, 36)
        Me.bt_Plirotheda.TabIndex = 8
        Me.bt_Plirotheda.Text = "ΠΛΗΡΩΘΕΝΤΑ"
        '
        'bt_Endalmatopii
        '
        Me.bt_Endalmatopii.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Endalmatopii.Location = New System.Drawing.Point(168, 132)
        Me.bt_Endalmatopii.Name = "bt_Endalmatopii"
        Me.bt_Endalmatopii.Size = New System.Drawing.Size(152, 36)
        Me.bt_Endalmatopii.TabIndex = 6
        Me.bt_Endalmatopii.Text = "ΕΝΤΑΛΜΑΤΟΠΟΙΗΘΕΝΤΑ"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(500, 108)
        Me.Label1.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(500, 52)
        Me.Label2.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 184)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(500, 52)
        Me.Label3.TabIndex = 13
        '
        'frm_TorlafenOik
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(534, 256)
        Me.Controls.Add(Me.UiGroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(1, 1)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(540, 288)
        Me.MinimumSize = New System.Drawing.Size(540, 288)
        Me.Name = "frm_TorlafenOik"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Οικονομική Υπηρεσία - [ Οικονομική ]"
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
