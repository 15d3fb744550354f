<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_TorlafenOik_ViewCitizensTransactions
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
    Friend WithEvents bt_Close As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GridEX_Ofeil As Janus.Windows.GridEX.GridEX
    Friend WithEvents GridEX_Prom As Janus.Windows.GridEX.GridEX
    Friend WithEvents lbl_Esoda As System.Windows.Forms.Label
    Friend WithEvents lbl_Exoda As System.Windows.Forms.Label
    Friend WithEvents txt_Eponymia As System.Windows.Forms.Label
    Friend WithEvents txt_AFM As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_TorlafenOik_ViewCitizensTransactions))
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout2 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.bt_Close = New Janus.Windows.EditControls.UIButton
        Me.GridEX_Ofeil = New Janus.Windows.GridEX.GridEX
        Me.Label1 = New System.Windows.Forms.Label
        Me.GridEX_Prom = New Janus.Windows.GridEX.GridEX
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txt_AFM = New System.Windows.Forms.Label
        Me.txt_Eponymia = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lbl_Esoda = New System.Windows.Forms.Label
        Me.lbl_Exoda = New System.Windows.Forms.Label
        CType(Me.GridEX_Ofeil, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridEX_Prom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'bt_Close
        '
        Me.bt_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Close.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Close.Icon = CType(resources.GetObject("bt_Close.Icon"), System.Drawing.Icon)
        Me.bt_Close.Location = New System.Drawing.Point(480, 432)
        Me.bt_Close.Name = "bt_Close"
        Me.bt_Close.Size = New System.Drawing.Size(108, 28)
        Me.bt_Close.TabIndex = 9
        Me.bt_Close.Text = "Κλείσιμο"
        Me.bt_Close.ToolTipText = "Κλείσιμο"
        '
        'GridEX_Ofeil
        '
        Me.GridEX_Ofeil.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GridEX_Ofeil.AlternatingColors = True
        Me.GridEX_Ofeil.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Lavender
        Me.GridEX_Ofeil.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridEX_Ofeil.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX_Ofeil.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GridEX_Ofeil.GroupByBoxVisible = False
        GridEXLayout1.IsCurrentLayout = True
        GridEXLayout1.Key = "Gardetro_Gen"
        GridEXLayout1.LayoutString = resources.GetString("GridEXLayout1.LayoutString")
        Me.GridEX_Ofeil.Layouts.AddRange(New Janus.Windows.GridEX.GridEXLayout() {GridEXLayout1})
        Me.GridEX_Ofeil.Location = New System.Drawing.Point(8, 120)
        Me.GridEX_Ofeil.Name = "GridEX_Ofeil"
        Me.GridEX_Ofeil.RecordNavigator = True
        Me.GridEX_Ofeil.Size = New System.Drawing.Size(580, 140)
        Me.GridEX_Ofeil.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("MS Reference Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 100)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(580, 20)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "ΕΣΟΔΑ"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GridEX_Prom
        '
        Me.GridEX_Prom.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GridEX_Prom.AlternatingColors = True
        Me.GridEX_Prom.AlternatingRowFormatStyle.BackColor = System.Drawing.Color.Lavender
        Me.GridEX_Prom.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridEX_Prom.EditorsControlStyle.ButtonAppearance = Janus.Windows.GridEX.ButtonAppearance.Regular
        Me.GridEX_Prom.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GridEX_Prom.GroupByBoxVisible = False
        GridEXLayout2.IsCurrentLayout = True
        GridEXLayout2.Key = "Gardetro_Gen"
        GridEXLayout2.LayoutString = resources.GetString("GridEXLayout2.LayoutString")
        Me.GridEX_Prom.Layouts.AddRange(New Janus.Windows.GridEX.GridEXLayout() {GridEXLayout2})
        Me.GridEX_Prom.Location = New System.Drawing.Point(8, 284)
        Me.GridEX_Prom.Name = "GridEX_Prom"
        Me.GridEX_Prom.RecordNavigator = True
        Me.GridEX_Prom.Size = New System.Drawing.Size(580, 140)
        Me.GridEX_Prom.TabIndex = 17
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("MS Reference Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 264)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(580, 20)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "ΕΞΟΔΑ"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txt_AFM)
        Me.GroupBox1.Controls.Add(Me.txt_Eponymia)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(580, 88)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        '
        'txt_AFM
        '
        Me.txt_AFM.BackColor = System.Drawing.SystemColors.Window
        Me.txt_AFM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_AFM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_AFM.Location = New System.Drawing.Point(420, 36)
        Me.txt_AFM.Name = "txt_AFM"
        Me.txt_AFM.Size = New System.Drawing.Size(100, 20)
        Me.txt_AFM.TabIndex = 16
        Me.txt_AFM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_Eponymia
        '
        Me.txt_Eponymia.BackColor = System.Drawing.SystemColors.Window
        Me.txt_Eponymia.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_Eponymia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txt_Eponymia.Location = New System.Drawing.Point(48, 36)
        Me.txt_Eponymia.Name = "txt_Eponymia"
        Me.txt_Eponymia.Size = New System.Drawing.Size(316, 40)
        Me.txt_Eponymia.TabIndex = 16
        Me.txt_Eponymia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label4.Location = New System.Drawing.Point(420, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 24)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Α.Φ.Μ."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label3.Location = New System.Drawing.Point(48, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(316, 24)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Επωνυμία"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Esoda
        '
        Me.lbl_Esoda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Esoda.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_Esoda.Location = New System.Drawing.Point(8, 120)
        Me.lbl_Esoda.Name = "lbl_Esoda"
        Me.lbl_Esoda.Size = New System.Drawing.Size(580, 140)
        Me.lbl_Esoda.TabIndex = 15
        Me.lbl_Esoda.Text = "Δεν υπάρχουν στοιχεία Οφειλέτη"
        Me.lbl_Esoda.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Exoda
        '
        Me.lbl_Exoda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Exoda.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_Exoda.Location = New System.Drawing.Point(8, 284)
        Me.lbl_Exoda.Name = "lbl_Exoda"
        Me.lbl_Exoda.Size = New System.Drawing.Size(580, 140)
        Me.lbl_Exoda.TabIndex = 15
        Me.lbl_Exoda.Text = "Δεν υπάρχουν στοιχεία Προμηθευτή"
        Me.lbl_Exoda.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frm_TorlafenOik_ViewCitizensTransactions
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(596, 466)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.bt_Close)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbl_Esoda)
        Me.Controls.Add(Me.GridEX_Ofeil)
        Me.Controls.Add(Me.lbl_Exoda)
        Me.Controls.Add(Me.GridEX_Prom)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(604, 500)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(604, 500)
        Me.Name = "frm_TorlafenOik_ViewCitizensTransactions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Στοιχεία Συναλλασσόμενου"
        CType(Me.GridEX_Ofeil, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridEX_Prom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
