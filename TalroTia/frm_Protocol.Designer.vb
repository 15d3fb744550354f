<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frm_Protocol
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents bt_Prot_Main As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Frequently As Janus.Windows.EditControls.UIButton
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_Protocol))
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        Me.bt_Prot_Main = New Janus.Windows.EditControls.UIButton
        Me.bt_Frequently = New Janus.Windows.EditControls.UIButton
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox1.Controls.Add(Me.bt_Prot_Main)
        Me.UiGroupBox1.Controls.Add(Me.bt_Frequently)
        Me.UiGroupBox1.Location = New System.Drawing.Point(8, 4)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(448, 148)
        Me.UiGroupBox1.TabIndex = 3
        '
        'bt_Prot_Main
        '
        Me.bt_Prot_Main.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Prot_Main.Location = New System.Drawing.Point(20, 40)
        Me.bt_Prot_Main.Name = "bt_Prot_Main"
        Me.bt_Prot_Main.Size = New System.Drawing.Size(120, 36)
        Me.bt_Prot_Main.TabIndex = 0
        Me.bt_Prot_Main.Text = "ΓΕΝΙΚΗ ΕΙΚΟΝΑ"
        '
        'bt_Frequently
        '
        Me.bt_Frequently.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Frequently.Location = New System.Drawing.Point(164, 40)
        Me.bt_Frequently.Name = "bt_Frequently"
        Me.bt_Frequently.Size = New System.Drawing.Size(248, 36)
        Me.bt_Frequently.TabIndex = 0
        Me.bt_Frequently.Text = "ΣΥΧΝΟΤΕΡΟΙ ΑΠΟΣΤΟΛΕΙΣ / ΑΠΟΔΕΚΤΕΣ"
        '
        'frm_Protocol
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(464, 158)
        Me.Controls.Add(Me.UiGroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(470, 190)
        Me.MinimumSize = New System.Drawing.Size(470, 190)
        Me.Name = "frm_Protocol"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Διοικητικά - [ Πρωτόκολλο ]"
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
