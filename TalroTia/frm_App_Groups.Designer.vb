<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_App_Groups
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents grp_01 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents bt_Fleet_Manage As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Protocol As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Torlafen_Gardetro As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButton3 As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButton5 As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButton6 As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButton7 As Janus.Windows.EditControls.UIButton
    Friend WithEvents grp_02 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents UiButton1 As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Misth As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButton4 As Janus.Windows.EditControls.UIButton
    Friend WithEvents grp_03 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents UiButton9 As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButton10 As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButton11 As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButton13 As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButton14 As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButton15 As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButton16 As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButton17 As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButton18 As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButton19 As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButton20 As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiButton21 As Janus.Windows.EditControls.UIButton
    Friend WithEvents C_M As System.Windows.Forms.ContextMenu
    Friend WithEvents bt_TorlafenOik As Janus.Windows.EditControls.UIButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ubt_Kliseis As Janus.Windows.EditControls.UIButton
    Friend WithEvents ubt_TorlafenOTA As Janus.Windows.EditControls.UIButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_App_Groups))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.grp_01 = New Janus.Windows.EditControls.UIGroupBox
        Me.bt_Fleet_Manage = New Janus.Windows.EditControls.UIButton
        Me.bt_Protocol = New Janus.Windows.EditControls.UIButton
        Me.bt_Torlafen_Gardetro = New Janus.Windows.EditControls.UIButton
        Me.ubt_TorlafenOTA = New Janus.Windows.EditControls.UIButton
        Me.UiButton3 = New Janus.Windows.EditControls.UIButton
        Me.UiButton5 = New Janus.Windows.EditControls.UIButton
        Me.UiButton6 = New Janus.Windows.EditControls.UIButton
        Me.UiButton7 = New Janus.Windows.EditControls.UIButton
        Me.grp_02 = New Janus.Windows.EditControls.UIGroupBox
        Me.UiButton1 = New Janus.Windows.EditControls.UIButton
        Me.bt_Misth = New Janus.Windows.EditControls.UIButton
        Me.UiButton4 = New Janus.Windows.EditControls.UIButton
        Me.grp_03 = New Janus.Windows.EditControls.UIGroupBox
        Me.bt_TorlafenOik = New Janus.Windows.EditControls.UIButton
        Me.UiButton9 = New Janus.Windows.EditControls.UIButton
        Me.UiButton10 = New Janus.Windows.EditControls.UIButton
        Me.UiButton11 = New Janus.Windows.EditControls.UIButton
        Me.ubt_Kliseis = New Janus.Windows.EditControls.UIButton
        Me.UiButton13 = New Janus.Windows.EditControls.UIButton
        Me.UiButton14 = New Janus.Windows.EditControls.UIButton
        Me.UiButton15 = New Janus.Windows.EditControls.UIButton
        Me.UiButton16 = New Janus.Windows.EditControls.UIButton
        Me.UiButton17 = New Janus.Windows.EditControls.UIButton
        Me.UiButton18 = New Janus.Windows.EditControls.UIButton
        Me.UiButton19 = New Janus.Windows.EditControls.UIButton
        Me.UiButton20 = New Janus.Windows.EditControls.UIButton
        Me.UiButton21 = New Janus.Windows.EditControls.UIButton
        Me.C_M = New System.Windows.Forms.ContextMenu
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        CType(Me.grp_01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_01.SuspendLayout()
        CType(Me.grp_02, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_02.SuspendLayout()
        CType(Me.grp_03, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_03.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        '
        'grp_01
        '
        Me.grp_01.BackColor = System.Drawing.Color.CadetBlue
        Me.grp_01.Controls.Add(Me.bt_Fleet_Manage)
        Me.grp_01.Controls.Add(Me.bt_Protocol)
        Me.grp_01.Controls.Add(Me.bt_Torlafen_Gardetro)
        Me.grp_01.Controls.Add(Me.ubt_TorlafenOTA)
        Me.grp_01.Controls.Add(Me.UiButton3)
        Me.grp_01.Controls.Add(Me.UiButton5)
        Me.grp_01.Controls.Add(Me.UiButton6)
        Me.grp_01.Controls.Add(Me.UiButton7)
        Me.grp_01.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.grp_01.FormatStyle.BackColor = System.Drawing.Color.White
        Me.grp_01.FormatStyle.BackColorGradient = System.Drawing.Color.CadetBlue
        Me.grp_01.FormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.ForwardDiagonal
        Me.grp_01.FormatStyle.BlendGradient = 0.0!
        Me.grp_01.FormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.grp_01.FormatStyle.FontName = "Tahoma"
        Me.grp_01.FormatStyle.FontSize = 10.0!
        Me.grp_01.FormatStyle.ForeColor = System.Drawing.Color.Black
        Me.grp_01.FrameStyle = Janus.Windows.EditControls.FrameStyle.Flat
        Me.grp_01.Location = New System.Drawing.Point(16, 8)
        Me.grp_01.Name = "grp_01"
        Me.grp_01.Size = New System.Drawing.Size(680, 104)
        Me.grp_01.TabIndex = 3
        Me.grp_01.Text = "Διοικητικά"
        Me.grp_01.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'bt_Fleet_Manage
        '
        Me.bt_Fleet_Manage.Enabled = False
        Me.bt_Fleet_Manage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Fleet_Manage.Image = CType(resources.GetObject("bt_Fleet_Manage.Image"), System.Drawing.Image)
        Me.bt_Fleet_Manage.ImageList = Me.ImageList1
        Me.bt_Fleet_Manage.ImageSize = New System.Drawing.Size(27, 27)
        Me.bt_Fleet_Manage.Location = New System.Drawing.Point(184, 20)
        Me.bt_Fleet_Manage.Name = "bt_Fleet_Manage"
        Me.bt_Fleet_Manage.Size = New System.Drawing.Size(144, 32)
        Me.bt_Fleet_Manage.TabIndex = 2
        Me.bt_Fleet_Manage.Text = "Γραφείο Κίνησης Οχημάτων"
        '
        'bt_Protocol
        '
        Me.bt_Protocol.Enabled = False
        Me.bt_Protocol.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Protocol.ImageIndex = 2
        Me.bt_Protocol.ImageList = Me.ImageList1
        Me.bt_Protocol.ImageSize = New System.Drawing.Size(27, 27)
        Me.bt_Protocol.Location = New System.Drawing.Point(352, 20)
        Me.bt_Protocol.Name = "bt_Protocol"
        Me.bt_Protocol.Size = New System.Drawing.Size(144, 32)
        Me.bt_Protocol.TabIndex = 5
        Me.bt_Protocol.Text = "Πρωτόκολλο"
        '
        'bt_Torlafen_Gardetro
        '
        Me.bt_Torlafen_Gardetro.Enabled = False
        Me.bt_Torlafen_Gardetro.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Torlafen_Gardetro.ImageIndex = 0
        Me.bt_Torlafen_Gardetro.ImageList = Me.ImageList1
        Me.bt_Torlafen_Gardetro.ImageSize = New System.Drawing.Size(27, 27)
        Me.bt_Torlafen_Gardetro.Location = New System.Drawing.Point(16, 20)
        Me.bt_Torlafen_Gardetro.Name = "bt_Torlafen_Gardetro"
        Me.bt_Torlafen_Gardetro.Size = New System.Drawing.Size(144, 32)
        Me.bt_Torlafen_Gardetro.TabIndex = 0
        Me.bt_Torlafen_Gardetro.Text = "Ληξιαρχείο"
        '
        'ubt_TorlafenOTA
        '
        Me.ubt_TorlafenOTA.Enabled = False
        Me.ubt_TorlafenOTA.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ubt_TorlafenOTA.ImageList = Me.ImageList1
        Me.ubt_TorlafenOTA.ImageSize = New System.Drawing.Size(27, 27)
        Me.ubt_TorlafenOTA.Location = New System.Drawing.Point(520, 20)
        Me.ubt_TorlafenOTA.Name = "ubt_TorlafenOTA"
        Me.ubt_TorlafenOTA.Size = New System.Drawing.Size(144, 32)
        Me.ubt_TorlafenOTA.TabIndex = 8
        Me.ubt_TorlafenOTA.Text = "Δημοτολόγιο"
        '
        'UiButton3
        '
        Me.UiButton3.Enabled = False
        Me.UiButton3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiButton3.ImageList = Me.ImageList1
        Me.UiButton3.ImageSize = New System.Drawing.Size(27, 27)
        Me.UiButton3.Location = New System.Drawing.Point(520, 60)
        Me.UiButton3.Name = "UiButton3"
        Me.UiButton3.Size = New System.Drawing.Size(144, 32)
        Me.UiButton3.TabIndex = 20
        Me.UiButton3.Text = "Εξυπηρέτηση Πολίτη"
        '
        'UiButton5
        '
        Me.UiButton5.Enabled = False
        Me.UiButton5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiButton5.ImageList = Me.ImageList1
        Me.UiButton5.ImageSize = New System.Drawing.Size(27, 27)
        Me.UiButton5.Location = New System.Drawing.Point(16, 60)
        Me.UiButton5.Name = "UiButton5"
        Me.UiButton5.Size = New System.Drawing.Size(144, 32)
        Me.UiButton5.TabIndex = 11
        Me.UiButton5.Text = "Αποφάσεις"
        '
        'UiButton6
        '
        Me.UiButton6.Enabled = False
        Me.UiButton6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiButton6.ImageList = Me.ImageList1
        Me.UiButton6.ImageSize = New System.Drawing.Size(27, 27)
        Me.UiButton6.Location = New System.Drawing.Point(184, 60)
        Me.UiButton6.Name = "UiButton6"
        Me.UiButton6.Size = New System.Drawing.Size(144, 32)
        Me.UiButton6.TabIndex = 14
        Me.UiButton6.Text = "Αποφάσεις ΔΕ"
        '
        'UiButton7
        '
        Me.UiButton7.Enabled = False
        Me.UiButton7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiButton7.ImageList = Me.ImageList1
        Me.UiButton7.ImageSize = New System.Drawing.Size(27, 27)
        Me.UiButton7.Location = New System.Drawing.Point(352, 60)
        Me.UiButton7.Name = "UiButton7"
        Me.UiButton7.Size = New System.Drawing.Size(144, 32)
        Me.UiButton7.TabIndex = 17
        Me.UiButton7.Text = "Αποφάσεις Δημάρχου"
        '
        'grp_02
        '
        Me.grp_02.BackColor = System.Drawing.Color.DarkSalmon
        Me.grp_02.Controls.Add(Me.UiButton1)
        Me.grp_02.Controls.Add(Me.bt_Misth)
        Me.grp_02.Controls.Add(Me.UiButton4)
        Me.grp_02.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.grp_02.FormatStyle.BackColor = System.Drawing.Color.White
        Me.grp_02.FormatStyle.BackColorGradient = System.Drawing.Color.DarkSalmon
        Me.grp_02.FormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.ForwardDiagonal
        Me.grp_02.FormatStyle.BlendGradient = 0.0!
        Me.grp_02.FormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.grp_02.FormatStyle.FontName = "Tahoma"
        Me.grp_02.FormatStyle.FontSize = 10.0!
        Me.grp_02.FrameStyle = Janus.Windows.EditControls.FrameStyle.Flat
        Me.grp_02.Location = New System.Drawing.Point(16, 120)
        Me.grp_02.Name = "grp_02"
        Me.grp_02.Size = New System.Drawing.Size(680, 64)
        Me.grp_02.TabIndex = 5
        Me.grp_02.Text = "Προσωπικό"
        Me.grp_02.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'UiButton1
        '
        Me.UiButton1.Enabled = False
        Me.UiButton1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiButton1.ImageList = Me.ImageList1
        Me.UiButton1.ImageSize = New System.Drawing.Size(27, 27)
        Me.UiButton1.Location = New System.Drawing.Point(184, 20)
        Me.UiButton1.Name = "UiButton1"
        Me.UiButton1.Size = New System.Drawing.Size(144, 32)
        Me.UiButton1.TabIndex = 2
        Me.UiButton1.Text = "Γραφείο Προσωπικού"
        '
        'bt_Misth
        '
        Me.bt_Misth.Enabled = False
        Me.bt_Misth.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Misth.ImageList = Me.ImageList1
        Me.bt_Misth.ImageSize = New System.Drawing.Size(27, 27)
        Me.bt_Misth.Location = New System.Drawing.Point(16, 20)
        Me.bt_Misth.Name = "bt_Misth"
        Me.bt_Misth.Size = New System.Drawing.Size(144, 32)
        Me.bt_Misth.TabIndex = 0
        Me.bt_Misth.Text = "Μισθοδοσία"
        '
        'UiButton4
        '
        Me.UiButton4.Enabled = False
        Me.UiButton4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiButton4.ImageList = Me.ImageList1
        Me.UiButton4.ImageSize = New System.Drawing.Size(27, 27)
        Me.UiButton4.Location = New System.Drawing.Point(352, 20)
        Me.UiButton4.Name = "UiButton4"
        Me.UiButton4.Size = New System.Drawing.Size(144, 32)
        Me.UiButton4.TabIndex = 5
        Me.UiButton4.Text = "Προσλήψεις ΑΣΕΠ"
        '
        'grp_03
        '
        Me.grp_03.BackColor = System.Drawing.Color.DarkKhaki
        Me.grp_03.Controls.Add(Me.bt_TorlafenOik)
        Me.grp_03.Controls.Add(Me.UiButton9)
        Me.grp_03.Controls.Add(Me.UiButton10)
        Me.grp_03.Controls.Add(Me.UiButton11)
        Me.grp_03.Controls.Add(Me.ubt_Kliseis)
        Me.grp_03.Controls.Add(Me.UiButton13)
        Me.grp_03.Controls.Add(Me.UiButton14)
        Me.grp_03.Controls.Add(Me.UiButton15)
        Me.grp_03.Controls.Add(Me.UiButton16)
        Me.grp_03.Controls.Add(Me.UiButton17)
        Me.grp_03.Controls.Add(Me.UiButton18)
        Me.grp_03.Controls.Add(Me.UiButton19)
        Me.grp_03.Controls.Add(Me.UiButton20)
        Me.grp_03.Controls.Add(Me.UiButton21)
        Me.grp_03.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.grp_03.FormatStyle.BackColor = System.Drawing.SystemColors.Window
        Me.grp_03.FormatStyle.BackColorGradient = System.Drawing.Color.DarkKhaki
        Me.grp_03.FormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.ForwardDiagonal
        Me.grp_03.FormatStyle.BlendGradient = 0.0!
        Me.grp_03.FormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.grp_03.FormatStyle.FontName = "Tahoma"
        Me.grp_03.FormatStyle.FontSize = 10.0!
        Me.grp_03.FrameStyle = Janus.Windows.EditControls.FrameStyle.Flat
        Me.grp_03.Location = New System.Drawing.Point(16, 192)
        Me.grp_03.Name = "grp_03"
        Me.grp_03.Size = New System.Drawing.Size(680, 184)
        Me.grp_03.TabIndex = 7
        Me.grp_03.Text = "Οικονομική Υπηρεσία"
        Me.grp_03.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'bt_TorlafenOik
        '
        Me.bt_TorlafenOik.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_TorlafenOik.ImageList = Me.ImageList1
        Me.bt_TorlafenOik.ImageSize = New System.Drawing.Size(27, 27)
        Me.bt_TorlafenOik.Location = New System.Drawing.Point(16, 20)
        Me.bt_TorlafenOik.Name = "bt_TorlafenOik"
        Me.bt_TorlafenOik.Size = New System.Drawing.Size(144, 32)
        Me.bt_TorlafenOik.TabIndex = 0
        Me.bt_TorlafenOik.Text = "Οικονομική"
        '
        'UiButton9
        '
        Me.UiButton9.Enabled = False
        Me.UiButton9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiButton9.ImageList = Me.ImageList1
        Me.UiButton9.ImageSize = New System.Drawing.Size(27, 27)
        Me.UiButton9.Location = New System.Drawing.Point(16, 60)
        Me.UiButton9.Name = "UiButton9"
        Me.UiButton9.Size = New System.Drawing.Size(144, 32)
        Me.UiButton9.TabIndex = 11
        Me.UiButton9.Text = "Τέλος Παρεπιδημόντων"
        '
        'UiButton10
        '
        Me.UiButton10.Enabled = False
        Me.UiButton10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiButton10.ImageList = Me.ImageList1
        Me.UiButton10.ImageSize = New System.Drawing.Size(27, 27)
        Me.UiButton10.Location = New System.Drawing.Point(184, 60)
        Me.UiButton10.Name = "UiButton10"
        Me.UiButton10.Size = New System.Drawing.Size(144, 32)
        Me.UiButton10.TabIndex = 14
        Me.UiButton10.Text = "Τέλος Κοινοχρήστων Χώρων"
        '
        'UiButton11
        '
        Me.UiButton11.Enabled = False
        Me.UiButton11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiButton11.ImageList = Me.ImageList1
        Me.UiButton11.ImageSize = New System.Drawing.Size(27, 27)
        Me.UiButton11.Location = New System.Drawing.Point(184, 20)
        Me.UiButton11.Name = "UiButton11"
        Me.UiButton11.Size = New System.Drawing.Size(144, 32)
        Me.UiButton11.TabIndex = 2
        Me.UiButton11.Text = "Ύδρευση"
        '
        'ubt_Kliseis
        '
        Me.ubt_Kliseis.Enabled = False
        Me.ubt_Kliseis.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.ubt_Kliseis.ImageList = Me.ImageList1
        Me.ubt_Kliseis.ImageSize = New System.Drawing.Size(27, 27)
        Me.ubt_Kliseis.Location = New System.Drawing.Point(352, 60)
        Me.ubt_Kliseis.Name = "ubt_Kliseis"
        Me.ubt_Kliseis.Size = New System.Drawing.Size(144, 32)
        Me.ubt_Kliseis.TabIndex = 17
        Me.ubt_Kliseis.Text = "Κλήσεις Αυτοκινήτων"
        '
        'UiButton13
        '
        Me.UiButton13.Enabled = False
        Me.UiButton13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiButton13.ImageList = Me.ImageList1
        Me.UiButton13.ImageSize = New System.Drawing.Size(27, 27)
        Me.UiButton13.Location = New System.Drawing.Point(520, 20)
        Me.UiButton13.Name = "UiButton13"
        Me.UiButton13.Size = New System.Drawing.Size(144, 32)
        Me.UiButton13.TabIndex = 8
        Me.UiButton13.Text = "ΤΑΠ"
        '
        'UiButton14
        '
        Me.UiButton14.Enabled = False
        Me.UiButton14.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiButton14.ImageList = Me.ImageList1
        Me.UiButton14.ImageSize = New System.Drawing.Size(27, 27)
        Me.UiButton14.Location = New System.Drawing.Point(520, 60)
        Me.UiButton14.Name = "UiButton14"
        Me.UiButton14.Size = New System.Drawing.Size(144, 32)
        Me.UiButton14.TabIndex = 20
        Me.UiButton14.Text = "Εισφορά σε Χρήμα"
        '
        'UiButton15
        '
        Me.UiButton15.Enabled = False
        Me.UiButton15.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiButton15.ImageList = Me.ImageList1
        Me.UiButton15.ImageSize = New System.Drawing.Size(27, 27)
        Me.UiButton15.Location = New System.Drawing.Point(352, 20)
        Me.UiButton15.Name = "UiButton15"
        Me.UiButton15.Size = New System.Drawing.Size(144, 32)
        Me.UiButton15.TabIndex = 5
        Me.UiButton15.Text = "Τέλος Αποχέτευσης"
        '
        'UiButton16
        '
        Me.UiButton16.Enabled = False
        Me.UiButton16.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiButton16.ImageList = Me.ImageList1
        Me.UiButton16.ImageSize = New System.Drawing.Size(27, 27)
        Me.UiButton16.Location = New System.Drawing.Point(352, 100)
        Me.UiButton16.Name = "UiButton16"
        Me.UiButton16.Size = New System.Drawing.Size(144, 32)
        Me.UiButton16.TabIndex = 28
        Me.UiButton16.Text = "Άδειες Καταστημάτων"
        '
        'UiButton17
        '
        Me.UiButton17.Enabled = False
        Me.UiButton17.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiButton17.ImageList = Me.ImageList1
        Me.UiButton17.ImageSize = New System.Drawing.Size(27, 27)
        Me.UiButton17.Location = New System.Drawing.Point(520, 100)
        Me.UiButton17.Name = "UiButton17"
        Me.UiButton17.Size = New System.Drawing.Size(144, 32)
        Me.UiButton17.TabIndex = 31
        Me.UiButton17.Text = "Τέλος Διαφήμισης"
        '
        'UiButton18
        '
        Me.UiButton18.Enabled = False
        Me.UiButton18.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiButton18.ImageList = Me.ImageList1
        Me.UiButton18.ImageSize = New System.Drawing.Size(27, 27)
        Me.UiButton18.Location = New System.Drawing.Point(16, 100)
        Me.UiButton18.Name = "UiButton18"
        Me.UiButton18.Size = New System.Drawing.Size(144, 32)
        Me.UiButton18.TabIndex = 22
        Me.UiButton18.Text = "Έσοδα από Ενοίκια Ακινήτων"
        '
        'UiButton19
        '
        Me.UiButton19.Enabled = False
        Me.UiButton19.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiButton19.ImageList = Me.ImageList1
        Me.UiButton19.ImageSize = New System.Drawing.Size(27, 27)
        Me.UiButton19.Location = New System.Drawing.Point(184, 100)
        Me.UiButton19.Name = "UiButton19"
        Me.UiButton19.Size = New System.Drawing.Size(144, 32)
        Me.UiButton19.TabIndex = 25
        Me.UiButton19.Text = "Αυθαίρετα Κτίσματα"
        '
        'UiButton20
        '
        Me.UiButton20.Enabled = False
        Me.UiButton20.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiButton20.ImageList = Me.ImageList1
        Me.UiButton20.ImageSize = New System.Drawing.Size(27, 27)
        Me.UiButton20.Location = New System.Drawing.Point(16, 140)
        Me.UiButton20.Name = "UiButton20"
        Me.UiButton20.Size = New System.Drawing.Size(144, 32)
        Me.UiButton20.TabIndex = 34
        Me.UiButton20.Text = "Τέλος Νεκροταφείου"
        '
        'UiButton21
        '
        Me.UiButton21.Enabled = False
        Me.UiButton21.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiButton21.ImageList = Me.ImageList1
        Me.UiButton21.ImageSize = New System.Drawing.Size(27, 27)
        Me.UiButton21.Location = New System.Drawing.Point(184, 140)
        Me.UiButton21.Name = "UiButton21"
        Me.UiButton21.Size = New System.Drawing.Size(144, 32)
        Me.UiButton21.TabIndex = 37
        Me.UiButton21.Text = "Τέλος Βοσκής"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(424, 324)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(300, 76)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        '
        'frm_App_Groups
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(760, 448)
        Me.ControlBox = False
        Me.Controls.Add(Me.grp_03)
        Me.Controls.Add(Me.grp_02)
        Me.Controls.Add(Me.grp_01)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(760, 448)
        Me.Name = "frm_App_Groups"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frm_App_Groups"
        CType(Me.grp_01, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_01.ResumeLayout(False)
        CType(Me.grp_02, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_02.ResumeLayout(False)
        CType(Me.grp_03, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_03.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
