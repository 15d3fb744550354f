<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_TorlafenOik_CompareXrisis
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

    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents UiGroupBox3 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txt_Num_Edalmatopoii As Torlafen_NumericTextBox
    Friend WithEvents txt_Num_ParastatDapanon As Torlafen_NumericTextBox
    Friend WithEvents txt_Num_Plirotheda As Torlafen_NumericTextBox
    Friend WithEvents txt_Num_AplirotaTimolog As Torlafen_NumericTextBox
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_Num_SynVevaiotheda As Torlafen_NumericTextBox
    Friend WithEvents txt_Num_Eispraxth As Torlafen_NumericTextBox
    Friend WithEvents txt_Num_Diagraf As Torlafen_NumericTextBox
    Friend WithEvents txt_Num_EisprakYpoloipo As Torlafen_NumericTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents UiGroupBox4 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_Num_Arxikos As Torlafen_NumericTextBox
    Friend WithEvents txt_Num_Anamorf As Torlafen_NumericTextBox
    Friend WithEvents txt_Num_Telikos As Torlafen_NumericTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents UiGroupBox5 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents UiGroupBox6 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents UiGroupBox7 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents UiGroupBox8 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents UiGroupBox9 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents txt_Num_Arxikos_02 As Torlafen_NumericTextBox
    Friend WithEvents txt_Num_Anamorf_02 As Torlafen_NumericTextBox
    Friend WithEvents txt_Num_Telikos_02 As Torlafen_NumericTextBox
    Friend WithEvents txt_Num_Edalmatopoii_02 As Torlafen_NumericTextBox
    Friend WithEvents txt_Num_ParastatDapanon_02 As Torlafen_NumericTextBox
    Friend WithEvents txt_Num_Plirotheda_02 As Torlafen_NumericTextBox
    Friend WithEvents txt_Num_AplirotaTimolog_02 As Torlafen_NumericTextBox
    Friend WithEvents txt_Num_SynVevaiotheda_02 As Torlafen_NumericTextBox
    Friend WithEvents txt_Num_Eispraxth_02 As Torlafen_NumericTextBox
    Friend WithEvents txt_Num_Diagraf_02 As Torlafen_NumericTextBox
    Friend WithEvents txt_Num_EisprakYpoloipo_02 As Torlafen_NumericTextBox
    Friend WithEvents cmb_Xrisis As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents bt_Prev As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Next As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Close As Janus.Windows.EditControls.UIButton
    Friend WithEvents lbl_Arxikos As System.Windows.Forms.Label
    Friend WithEvents lbl_Anamorf As System.Windows.Forms.Label
    Friend WithEvents lbl_SynVevaiotheda As System.Windows.Forms.Label
    Friend WithEvents lbl_Telikos As System.Windows.Forms.Label
    Friend WithEvents lbl_Eispraxth As System.Windows.Forms.Label
    Friend WithEvents lbl_EisprakYpoloipo As System.Windows.Forms.Label
    Friend WithEvents lbl_Diagrafeda As System.Windows.Forms.Label
    Friend WithEvents lbl_Plirotheda As System.Windows.Forms.Label
    Friend WithEvents lbl_AplirotaTim As System.Windows.Forms.Label
    Friend WithEvents lbl_Endalmatopoii As System.Windows.Forms.Label
    Friend WithEvents lbl_ParastDap As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim sf As System.Drawing.StringFormat = New System.Drawing.StringFormat
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_TorlafenOik_CompareXrisis))
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        Me.UiGroupBox3 = New Janus.Windows.EditControls.UIGroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txt_Num_Edalmatopoii = New TalroTia.Torlafen_NumericTextBox
        Me.txt_Num_ParastatDapanon = New TalroTia.Torlafen_NumericTextBox
        Me.txt_Num_Plirotheda = New TalroTia.Torlafen_NumericTextBox
        Me.txt_Num_AplirotaTimolog = New TalroTia.Torlafen_NumericTextBox
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txt_Num_SynVevaiotheda = New TalroTia.Torlafen_NumericTextBox
        Me.txt_Num_Eispraxth = New TalroTia.Torlafen_NumericTextBox
        Me.txt_Num_Diagraf = New TalroTia.Torlafen_NumericTextBox
        Me.txt_Num_EisprakYpoloipo = New TalroTia.Torlafen_NumericTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.UiGroupBox4 = New Janus.Windows.EditControls.UIGroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_Num_Arxikos = New TalroTia.Torlafen_NumericTextBox
        Me.txt_Num_Anamorf = New TalroTia.Torlafen_NumericTextBox
        Me.txt_Num_Telikos = New TalroTia.Torlafen_NumericTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.UiGroupBox5 = New Janus.Windows.EditControls.UIGroupBox
        Me.UiGroupBox6 = New Janus.Windows.EditControls.UIGroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.txt_Num_Edalmatopoii_02 = New TalroTia.Torlafen_NumericTextBox
        Me.txt_Num_ParastatDapanon_02 = New TalroTia.Torlafen_NumericTextBox
        Me.txt_Num_Plirotheda_02 = New TalroTia.Torlafen_NumericTextBox
        Me.txt_Num_AplirotaTimolog_02 = New TalroTia.Torlafen_NumericTextBox
        Me.UiGroupBox7 = New Janus.Windows.EditControls.UIGroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.txt_Num_SynVevaiotheda_02 = New TalroTia.Torlafen_NumericTextBox
        Me.txt_Num_Eispraxth_02 = New TalroTia.Torlafen_NumericTextBox
        Me.txt_Num_Diagraf_02 = New TalroTia.Torlafen_NumericTextBox
        Me.txt_Num_EisprakYpoloipo_02 = New TalroTia.Torlafen_NumericTextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.UiGroupBox8 = New Janus.Windows.EditControls.UIGroupBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txt_Num_Arxikos_02 = New TalroTia.Torlafen_NumericTextBox
        Me.txt_Num_Anamorf_02 = New TalroTia.Torlafen_NumericTextBox
        Me.txt_Num_Telikos_02 = New TalroTia.Torlafen_NumericTextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.UiGroupBox9 = New Janus.Windows.EditControls.UIGroupBox
        Me.lbl_Arxikos = New System.Windows.Forms.Label
        Me.lbl_Anamorf = New System.Windows.Forms.Label
        Me.lbl_SynVevaiotheda = New System.Windows.Forms.Label
        Me.lbl_Telikos = New System.Windows.Forms.Label
        Me.lbl_Eispraxth = New System.Windows.Forms.Label
        Me.lbl_EisprakYpoloipo = New System.Windows.Forms.Label
        Me.lbl_Diagrafeda = New System.Windows.Forms.Label
        Me.lbl_Plirotheda = New System.Windows.Forms.Label
        Me.lbl_AplirotaTim = New System.Windows.Forms.Label
        Me.lbl_Endalmatopoii = New System.Windows.Forms.Label
        Me.lbl_ParastDap = New System.Windows.Forms.Label
        Me.cmb_Xrisis = New Janus.Windows.EditControls.UIComboBox
        Me.bt_Prev = New Janus.Windows.EditControls.UIButton
        Me.bt_Next = New Janus.Windows.EditControls.UIButton
        Me.bt_Close = New Janus.Windows.EditControls.UIButton
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox3.SuspendLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox4.SuspendLayout()
        CType(Me.UiGroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox5.SuspendLayout()
        CType(Me.UiGroupBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox6.SuspendLayout()
        CType(Me.UiGroupBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox7.SuspendLayout()
        CType(Me.UiGroupBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox8.SuspendLayout()
        CType(Me.UiGroupBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox9.SuspendLayout()
        Me.SuspendLayout()
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Controls.Add(Me.UiGroupBox3)
        Me.UiGroupBox1.Controls.Add(Me.UiGroupBox2)
        Me.UiGroupBox1.Controls.Add(Me.UiGroupBox4)
        Me.UiGroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiGroupBox1.Location = New System.Drawing.Point(8, 4)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(300, 404)
        Me.UiGroupBox1.TabIndex = 50
        '
        'UiGroupBox3
        '
        Me.UiGroupBox3.Controls.Add(Me.Label8)
        Me.UiGroupBox3.Controls.Add(Me.Label9)
        Me.UiGroupBox3.Controls.Add(Me.Label10)
        Me.UiGroupBox3.Controls.Add(Me.Label11)
        Me.UiGroupBox3.Controls.Add(Me.txt_Num_Edalmatopoii)
        Me.UiGroupBox3.Controls.Add(Me.txt_Num_ParastatDapanon)
        Me.UiGroupBox3.Controls.Add(Me.txt_Num_Plirotheda)
        Me.UiGroupBox3.Controls.Add(Me.txt_Num_AplirotaTimolog)
        Me.UiGroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiGroupBox3.Location = New System.Drawing.Point(10, 260)
        Me.UiGroupBox3.Name = "UiGroupBox3"
        Me.UiGroupBox3.Size = New System.Drawing.Size(278, 136)
        Me.UiGroupBox3.TabIndex = 73
        Me.UiGroupBox3.Text = "Έξοδα"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label8.Location = New System.Drawing.Point(4, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(132, 20)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Παραστατικά Δαπανών"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label9.Location = New System.Drawing.Point(12, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(124, 20)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Ενταλματοποιηθέντα"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label10.Location = New System.Drawing.Point(56, 76)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 20)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Πληρωθέντα"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label11.Location = New System.Drawing.Point(4, 104)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(132, 20)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Απλήρωτα Παραστατικά"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Num_Edalmatopoii
        '
        Me.txt_Num_Edalmatopoii.Location = New System.Drawing.Point(144, 48)
        Me.txt_Num_Edalmatopoii.Name = "txt_Num_Edalmatopoii"
        Me.txt_Num_Edalmatopoii.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_Edalmatopoii.Num_Decimal_Points = TalroTia.Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_Edalmatopoii.Num_Format_Thousands = False
        Me.txt_Num_Edalmatopoii.Num_Range_Max = 0
        Me.txt_Num_Edalmatopoii.Num_Range_Min = 0
        Me.txt_Num_Edalmatopoii.Num_Size = 0
        Me.txt_Num_Edalmatopoii.Num_Text = ""
        Me.txt_Num_Edalmatopoii.Num_Type = TalroTia.Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_Edalmatopoii.ReadOnly = True
        Me.txt_Num_Edalmatopoii.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_Edalmatopoii.Size = New System.Drawing.Size(120, 24)
        Me.txt_Num_Edalmatopoii.TabIndex = 2
        '
        'txt_Num_ParastatDapanon
        '
        Me.txt_Num_ParastatDapanon.Location = New System.Drawing.Point(144, 20)
        Me.txt_Num_ParastatDapanon.Name = "txt_Num_ParastatDapanon"
        Me.txt_Num_ParastatDapanon.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_ParastatDapanon.Num_Decimal_Points = TalroTia.Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_ParastatDapanon.Num_Format_Thousands = False
        Me.txt_Num_ParastatDapanon.Num_Range_Max = 0
        Me.txt_Num_ParastatDapanon.Num_Range_Min = 0
        Me.txt_Num_ParastatDapanon.Num_Size = 0
        Me.txt_Num_ParastatDapanon.Num_Text = ""
        Me.txt_Num_ParastatDapanon.Num_Type = TalroTia.Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_ParastatDapanon.ReadOnly = True
        Me.txt_Num_ParastatDapanon.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_ParastatDapanon.Size = New System.Drawing.Size(120, 24)
        Me.txt_Num_ParastatDapanon.TabIndex = 0
        '
        'txt_Num_Plirotheda
        '
        Me.txt_Num_Plirotheda.Location = New System.Drawing.Point(144, 76)
        Me.txt_Num_Plirotheda.Name = "txt_Num_Plirotheda"
        Me.txt_Num_Plirotheda.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_Plirotheda.Num_Decimal_Points = TalroTia.Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_Plirotheda.Num_Format_Thousands = False
        Me.txt_Num_Plirotheda.Num_Range_Max = 0
        Me.txt_Num_Plirotheda.Num_Range_Min = 0
        Me.txt_Num_Plirotheda.Num_Size = 0
        Me.txt_Num_Plirotheda.Num_Text = ""
        Me.txt_Num_Plirotheda.Num_Type = TalroTia.Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_Plirotheda.ReadOnly = True
        Me.txt_Num_Plirotheda.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_Plirotheda.Size = New System.Drawing.Size(120, 24)
        Me.txt_Num_Plirotheda.TabIndex = 4
        '
        'txt_Num_AplirotaTimolog
        '
        Me.txt_Num_AplirotaTimolog.Location = New System.Drawing.Point(144, 104)
        Me.txt_Num_AplirotaTimolog.Name = "txt_Num_AplirotaTimolog"
        Me.txt_Num_AplirotaTimolog.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_AplirotaTimolog.Num_Decimal_Points = TalroTia.Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_AplirotaTimolog.Num_Format_Thousands = False
        Me.txt_Num_AplirotaTimolog.Num_Range_Max = 0
        Me.txt_Num_AplirotaTimolog.Num_Range_Min = 0
        Me.txt_Num_AplirotaTimolog.Num_Size = 0
        Me.txt_Num_AplirotaTimolog.Num_Text = ""
        Me.txt_Num_AplirotaTimolog.Num_Type = TalroTia.Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_AplirotaTimolog.ReadOnly = True
        Me.txt_Num_AplirotaTimolog.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_AplirotaTimolog.Size = New System.Drawing.Size(120, 24)
        Me.txt_Num_AplirotaTimolog.TabIndex = 6
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.Controls.Add(Me.Label4)
        Me.UiGroupBox2.Controls.Add(Me.Label5)
        Me.UiGroupBox2.Controls.Add(Me.Label6)
        Me.UiGroupBox2.Controls.Add(Me.txt_Num_SynVevaiotheda)
        Me.UiGroupBox2.Controls.Add(Me.txt_Num_Eispraxth)
        Me.UiGroupBox2.Controls.Add(Me.txt_Num_Diagraf)
        Me.UiGroupBox2.Controls.Add(Me.txt_Num_EisprakYpoloipo)
        Me.UiGroupBox2.Controls.Add(Me.Label7)
        Me.UiGroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiGroupBox2.ImageAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Far
        Me.UiGroupBox2.Location = New System.Drawing.Point(10, 124)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(278, 136)
        Me.UiGroupBox2.TabIndex = 72
        Me.UiGroupBox2.Text = "Έσοδα"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label4.Location = New System.Drawing.Point(20, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(116, 20)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Συν. Βεβαιωθέντα"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label5.Location = New System.Drawing.Point(36, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Διαγραφέντα"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label6.Location = New System.Drawing.Point(56, 76)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 20)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Εισπραχθέντα"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Num_SynVevaiotheda
        '
        Me.txt_Num_SynVevaiotheda.Location = New System.Drawing.Point(144, 20)
        Me.txt_Num_SynVevaiotheda.Name = "txt_Num_SynVevaiotheda"
        Me.txt_Num_SynVevaiotheda.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_SynVevaiotheda.Num_Decimal_Points = TalroTia.Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_SynVevaiotheda.Num_Format_Thousands = False
        Me.txt_Num_SynVevaiotheda.Num_Range_Max = 0
        Me.txt_Num_SynVevaiotheda.Num_Range_Min = 0
        Me.txt_Num_SynVevaiotheda.Num_Size = 0
        Me.txt_Num_SynVevaiotheda.Num_Text = ""
        Me.txt_Num_SynVevaiotheda.Num_Type = TalroTia.Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_SynVevaiotheda.ReadOnly = True
        Me.txt_Num_SynVevaiotheda.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_SynVevaiotheda.Size = New System.Drawing.Size(120, 24)
        Me.txt_Num_SynVevaiotheda.TabIndex = 0
        '
        'txt_Num_Eispraxth
        '
        Me.txt_Num_Eispraxth.Location = New System.Drawing.Point(144, 76)
        Me.txt_Num_Eispraxth.Name = "txt_Num_Eispraxth"
        Me.txt_Num_Eispraxth.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_Eispraxth.Num_Decimal_Points = TalroTia.Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_Eispraxth.Num_Format_Thousands = False
        Me.txt_Num_Eispraxth.Num_Range_Max = 0
        Me.txt_Num_Eispraxth.Num_Range_Min = 0
        Me.txt_Num_Eispraxth.Num_Size = 0
        Me.txt_Num_Eispraxth.Num_Text = ""
        Me.txt_Num_Eispraxth.Num_Type = TalroTia.Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_Eispraxth.ReadOnly = True
        Me.txt_Num_Eispraxth.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_Eispraxth.Size = New System.Drawing.Size(120, 24)
        Me.txt_Num_Eispraxth.TabIndex = 4
        '
        'txt_Num_Diagraf
        '
        Me.txt_Num_Diagraf.Location = New System.Drawing.Point(144, 48)
        Me.txt_Num_Diagraf.Name = "txt_Num_Diagraf"
        Me.txt_Num_Diagraf.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_Diagraf.Num_Decimal_Points = TalroTia.Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_Diagraf.Num_Format_Thousands = False
        Me.txt_Num_Diagraf.Num_Range_Max = 0
        Me.txt_Num_Diagraf.Num_Range_Min = 0
        Me.txt_Num_Diagraf.Num_Size = 0
        Me.txt_Num_Diagraf.Num_Text = ""
        Me.txt_Num_Diagraf.Num_Type = TalroTia.Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_Diagraf.ReadOnly = True
        Me.txt_Num_Diagraf.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_Diagraf.Size = New System.Drawing.Size(120, 24)
        Me.txt_Num_Diagraf.TabIndex = 2
        '
        'txt_Num_EisprakYpoloipo
        '
        Me.txt_Num_EisprakYpoloipo.Location = New System.Drawing.Point(144, 104)
        Me.txt_Num_EisprakYpoloipo.Name = "txt_Num_EisprakYpoloipo"
        Me.txt_Num_EisprakYpoloipo.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_EisprakYpoloipo.Num_Decimal_Points = TalroTia.Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_EisprakYpoloipo.Num_Format_Thousands = False
        Me.txt_Num_EisprakYpoloipo.Num_Range_Max = 0
        Me.txt_Num_EisprakYpoloipo.Num_Range_Min = 0
        Me.txt_Num_EisprakYpoloipo.Num_Size = 0
        Me.txt_Num_EisprakYpoloipo.Num_Text = ""
        Me.txt_Num_EisprakYpoloipo.Num_Type = TalroTia.Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_EisprakYpoloipo.ReadOnly = True
        Me.txt_Num_EisprakYpoloipo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_EisprakYpoloipo.Size = New System.Drawing.Size(120, 24)
        Me.txt_Num_EisprakYpoloipo.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 104)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(132, 20)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Εισπρακτέο Υπόλοιπο"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UiGroupBox4
        '
        Me.UiGroupBox4.Controls.Add(Me.Label1)
        Me.UiGroupBox4.Controls.Add(Me.txt_Num_Arxikos)
        Me.UiGroupBox4.Controls.Add(Me.txt_Num_Anamorf)
        Me.UiGroupBox4.Controls.Add(Me.txt_Num_Telikos)
        Me.UiGroupBox4.Controls.Add(Me.Label2)
        Me.UiGroupBox4.Controls.Add(Me.Label3)
        Me.UiGroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiGroupBox4.Location = New System.Drawing.Point(10, 16)
        Me.UiGroupBox4.Name = "UiGroupBox4"
        Me.UiGroupBox4.Size = New System.Drawing.Size(278, 108)
        Me.UiGroupBox4.TabIndex = 71
        Me.UiGroupBox4.Text = "Προϋπολογισμός"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label1.Location = New System.Drawing.Point(52, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 20)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Αρχικός"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Num_Arxikos
        '
        Me.txt_Num_Arxikos.Location = New System.Drawing.Point(140, 20)
        Me.txt_Num_Arxikos.Name = "txt_Num_Arxikos"
        Me.txt_Num_Arxikos.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_Arxikos.Num_Decimal_Points = TalroTia.Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_Arxikos.Num_Format_Thousands = False
        Me.txt_Num_Arxikos.Num_Range_Max = 0
        Me.txt_Num_Arxikos.Num_Range_Min = 0
        Me.txt_Num_Arxikos.Num_Size = 0
        Me.txt_Num_Arxikos.Num_Text = ""
        Me.txt_Num_Arxikos.Num_Type = TalroTia.Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_Arxikos.ReadOnly = True
        Me.txt_Num_Arxikos.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_Arxikos.Size = New System.Drawing.Size(124, 24)
        Me.txt_Num_Arxikos.TabIndex = 0
        '
        'txt_Num_Anamorf
        '
        Me.txt_Num_Anamorf.Location = New System.Drawing.Point(140, 48)
        Me.txt_Num_Anamorf.Name = "txt_Num_Anamorf"
        Me.txt_Num_Anamorf.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_Anamorf.Num_Decimal_Points = TalroTia.Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_Anamorf.Num_Format_Thousands = False
        Me.txt_Num_Anamorf.Num_Range_Max = 0
        Me.txt_Num_Anamorf.Num_Range_Min = 0
        Me.txt_Num_Anamorf.Num_Size = 0
        Me.txt_Num_Anamorf.Num_Text = ""
        Me.txt_Num_Anamorf.Num_Type = TalroTia.Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_Anamorf.ReadOnly = True
        Me.txt_Num_Anamorf.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_Anamorf.Size = New System.Drawing.Size(124, 24)
        Me.txt_Num_Anamorf.TabIndex = 2
        '
        'txt_Num_Telikos
        '
        Me.txt_Num_Telikos.Location = New System.Drawing.Point(140, 76)
        Me.txt_Num_Telikos.Name = "txt_Num_Telikos"
        Me.txt_Num_Telikos.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_Telikos.Num_Decimal_Points = TalroTia.Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_Telikos.Num_Format_Thousands = False
        Me.txt_Num_Telikos.Num_Range_Max = 0
        Me.txt_Num_Telikos.Num_Range_Min = 0
        Me.txt_Num_Telikos.Num_Size = 0
        Me.txt_Num_Telikos.Num_Text = ""
        Me.txt_Num_Telikos.Num_Type = TalroTia.Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_Telikos.ReadOnly = True
        Me.txt_Num_Telikos.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_Telikos.Size = New System.Drawing.Size(124, 24)
        Me.txt_Num_Telikos.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label2.Location = New System.Drawing.Point(44, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 20)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Αναμορφώσεις"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label3.Location = New System.Drawing.Point(52, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Τελικός"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UiGroupBox5
        '
        Me.UiGroupBox5.Controls.Add(Me.UiGroupBox6)
        Me.UiGroupBox5.Controls.Add(Me.UiGroupBox7)
        Me.UiGroupBox5.Controls.Add(Me.UiGroupBox8)
        Me.UiGroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiGroupBox5.Location = New System.Drawing.Point(316, 4)
        Me.UiGroupBox5.Name = "UiGroupBox5"
        Me.UiGroupBox5.Size = New System.Drawing.Size(300, 404)
        Me.UiGroupBox5.TabIndex = 60
        '
        'UiGroupBox6
        '
        Me.UiGroupBox6.Controls.Add(Me.Label12)
        Me.UiGroupBox6.Controls.Add(Me.Label13)
        Me.UiGroupBox6.Controls.Add(Me.Label14)
        Me.UiGroupBox6.Controls.Add(Me.Label15)
        Me.UiGroupBox6.Controls.Add(Me.txt_Num_Edalmatopoii_02)
        Me.UiGroupBox6.Controls.Add(Me.txt_Num_ParastatDapanon_02)
        Me.UiGroupBox6.Controls.Add(Me.txt_Num_Plirotheda_02)
        Me.UiGroupBox6.Controls.Add(Me.txt_Num_AplirotaTimolog_02)
        Me.UiGroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiGroupBox6.Location = New System.Drawing.Point(10, 260)
        Me.UiGroupBox6.Name = "UiGroupBox6"
        Me.UiGroupBox6.Size = New System.Drawing.Size(278, 136)
        Me.UiGroupBox6.TabIndex = 73
        Me.UiGroupBox6.Text = "Έξοδα"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label12.Location = New System.Drawing.Point(4, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(132, 20)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "Παραστατικά Δαπανών"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label13.Location = New System.Drawing.Point(12, 48)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(124, 20)
        Me.Label13.TabIndex = 22
        Me.Label13.Text = "Ενταλματοποιηθέντα"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label14.Location = New System.Drawing.Point(56, 76)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 20)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "Πληρωθέντα"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label15.Location = New System.Drawing.Point(4, 104)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(132, 20)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "Απλήρωτα Παραστατικά"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Num_Edalmatopoii_02
        '
        Me.txt_Num_Edalmatopoii_02.Location = New System.Drawing.Point(144, 48)
        Me.txt_Num_Edalmatopoii_02.Name = "txt_Num_Edalmatopoii_02"
        Me.txt_Num_Edalmatopoii_02.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_Edalmatopoii_02.Num_Decimal_Points = TalroTia.Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_Edalmatopoii_02.Num_Format_Thousands = False
        Me.txt_Num_Edalmatopoii_02.Num_Range_Max = 0
        Me.txt_Num_Edalmatopoii_02.Num_Range_Min = 0
        Me.txt_Num_Edalmatopoii_02.Num_Size = 0
        Me.txt_Num_Edalmatopoii_02.Num_Text = ""
        Me.txt_Num_Edalmatopoii_02.Num_Type = TalroTia.Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_Edalmatopoii_02.ReadOnly = True
        Me.txt_Num_Edalmatopoii_02.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_Edalmatopoii_02.Size = New System.Drawing.Size(120, 24)
        Me.txt_Num_Edalmatopoii_02.TabIndex = 2
        '
        'txt_Num_ParastatDapanon_02
        '
        Me.txt_Num_ParastatDapanon_02.Location = New System.Drawing.Point(144, 20)
        Me.txt_Num_ParastatDapanon_02.Name = "txt_Num_ParastatDapanon_02"
        Me.txt_Num_ParastatDapanon_02.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_ParastatDapanon_02.Num_Decimal_Points = TalroTia.Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_ParastatDapanon_02.Num_Format_Thousands = False
        Me.txt_Num_ParastatDapanon_02.Num_Range_Max = 0
        Me.txt_Num_ParastatDapanon_02.Num_Range_Min = 0
        Me.txt_Num_ParastatDapanon_02.Num_Size = 0
        Me.txt_Num_ParastatDapanon_02.Num_Text = ""
        Me.txt_Num_ParastatDapanon_02.Num_Type = TalroTia.Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_ParastatDapanon_02.ReadOnly = True
        Me.txt_Num_ParastatDapanon_02.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_ParastatDapanon_02.Size = New System.Drawing.Size(120, 24)
        Me.txt_Num_ParastatDapanon_02.TabIndex = 0
        '
        'txt_Num_Plirotheda_02
        '
        Me.txt_Num_Plirotheda_02.Location = New System.Drawing.Point(144, 76)
        Me.txt_Num_Plirotheda_02.Name = "txt_Num_Plirotheda_02"
        Me.txt_Num_Plirotheda_02.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_Plirotheda_02.Num_Decimal_Points = TalroTia.Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_Plirotheda_02.Num_Format_Thousands = False
        Me.txt_Num_Plirotheda_02.Num_Range_Max = 0
        Me.txt_Num_Plirotheda_02.Num_Range_Min = 0
        Me.txt_Num_Plirotheda_02.Num_Size = 0
        Me.txt_Num_Plirotheda_02.Num_Text = ""
        Me.txt_Num_Plirotheda_02.Num_Type = TalroTia.Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_Plirotheda_02.ReadOnly = True
        Me.txt_Num_Plirotheda_02.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_Plirotheda_02.Size = New System.Drawing.Size(120, 24)
        Me.txt_Num_Plirotheda_02.TabIndex = 4
        '
        'txt_Num_AplirotaTimolog_02
        '
        Me.txt_Num_AplirotaTimolog_02.Location = New System.Drawing.Point(144, 104)
        Me.txt_Num_AplirotaTimolog_02.Name = "txt_Num_AplirotaTimolog_02"
        Me.txt_Num_AplirotaTimolog_02.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_AplirotaTimolog_02.Num_Decimal_Points = TalroTia.Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_AplirotaTimolog_02.Num_Format_Thousands = False
        Me.txt_Num_AplirotaTimolog_02.Num_Range_Max = 0
        Me.txt_Num_AplirotaTimolog_02.Num_Range_Min = 0
        Me.txt_Num_AplirotaTimolog_02.Num_Size = 0
        Me.txt_Num_AplirotaTimolog_02.Num_Text = ""
        Me.txt_Num_AplirotaTimolog_02.Num_Type = TalroTia.Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_AplirotaTimolog_02.ReadOnly = True
        Me.txt_Num_AplirotaTimolog_02.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_AplirotaTimolog_02.Size = New System.Drawing.Size(120, 24)
        Me.txt_Num_AplirotaTimolog_02.TabIndex = 6
        '
        'UiGroupBox7
        '
        Me.UiGroupBox7.Controls.Add(Me.Label16)
        Me.UiGroupBox7.Controls.Add(Me.Label17)
        Me.UiGroupBox7.Controls.Add(Me.Label18)
        Me.UiGroupBox7.Controls.Add(Me.txt_Num_SynVevaiotheda_02)
        Me.UiGroupBox7.Controls.Add(Me.txt_Num_Eispraxth_02)
        Me.UiGroupBox7.Controls.Add(Me.txt_Num_Diagraf_02)
        Me.UiGroupBox7.Controls.Add(Me.txt_Num_EisprakYpoloipo_02)
        Me.UiGroupBox7.Controls.Add(Me.Label19)
        Me.UiGroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiGroupBox7.ImageAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Far
        Me.UiGroupBox7.Location = New System.Drawing.Point(10, 124)
        Me.UiGroupBox7.Name = "UiGroupBox7"
        Me.UiGroupBox7.Size = New System.Drawing.Size(278, 136)
        Me.UiGroupBox7.TabIndex = 72
        Me.UiGroupBox7.Text = "Έσοδα"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label16.Location = New System.Drawing.Point(20, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(116, 20)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "Συν. Βεβαιωθέντα"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label17.Location = New System.Drawing.Point(36, 48)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 20)
        Me.Label17.TabIndex = 12
        Me.Label17.Text = "Διαγραφέντα"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label18.Location = New System.Drawing.Point(56, 76)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 20)
        Me.Label18.TabIndex = 11
        Me.Label18.Text = "Εισπραχθέντα"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Num_SynVevaiotheda_02
        '
        Me.txt_Num_SynVevaiotheda_02.Location = New System.Drawing.Point(144, 20)
        Me.txt_Num_SynVevaiotheda_02.Name = "txt_Num_SynVevaiotheda_02"
        Me.txt_Num_SynVevaiotheda_02.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_SynVevaiotheda_02.Num_Decimal_Points = TalroTia.Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_SynVevaiotheda_02.Num_Format_Thousands = False
        Me.txt_Num_SynVevaiotheda_02.Num_Range_Max = 0
        Me.txt_Num_SynVevaiotheda_02.Num_Range_Min = 0
        Me.txt_Num_SynVevaiotheda_02.Num_Size = 0
        Me.txt_Num_SynVevaiotheda_02.Num_Text = ""
        Me.txt_Num_SynVevaiotheda_02.Num_Type = TalroTia.Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_SynVevaiotheda_02.ReadOnly = True
        Me.txt_Num_SynVevaiotheda_02.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_SynVevaiotheda_02.Size = New System.Drawing.Size(120, 24)
        Me.txt_Num_SynVevaiotheda_02.TabIndex = 0
        '
        'txt_Num_Eispraxth_02
        '
        Me.txt_Num_Eispraxth_02.Location = New System.Drawing.Point(144, 76)
        Me.txt_Num_Eispraxth_02.Name = "txt_Num_Eispraxth_02"
        Me.txt_Num_Eispraxth_02.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_Eispraxth_02.Num_Decimal_Points = TalroTia.Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_Eispraxth_02.Num_Format_Thousands = False
        Me.txt_Num_Eispraxth_02.Num_Range_Max = 0
        Me.txt_Num_Eispraxth_02.Num_Range_Min = 0
        Me.txt_Num_Eispraxth_02.Num_Size = 0
        Me.txt_Num_Eispraxth_02.Num_Text = ""
        Me.txt_Num_Eispraxth_02.Num_Type = TalroTia.Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_Eispraxth_02.ReadOnly = True
        Me.txt_Num_Eispraxth_02.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_Eispraxth_02.Size = New System.Drawing.Size(120, 24)
        Me.txt_Num_Eispraxth_02.TabIndex = 4
        '
        'txt_Num_Diagraf_02
        '
        Me.txt_Num_Diagraf_02.Location = New System.Drawing.Point(144, 48)
        Me.txt_Num_Diagraf_02.Name = "txt_Num_Diagraf_02"
        Me.txt_Num_Diagraf_02.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_Diagraf_02.Num_Decimal_Points = TalroTia.Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_Diagraf_02.Num_Format_Thousands = False
        Me.txt_Num_Diagraf_02.Num_Range_Max = 0
        Me.txt_Num_Diagraf_02.Num_Range_Min = 0
        Me.txt_Num_Diagraf_02.Num_Size = 0
        Me.txt_Num_Diagraf_02.Num_Text = ""
        Me.txt_Num_Diagraf_02.Num_Type = TalroTia.Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_Diagraf_02.ReadOnly = True
        Me.txt_Num_Diagraf_02.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_Diagraf_02.Size = New System.Drawing.Size(120, 24)
        Me.txt_Num_Diagraf_02.TabIndex = 2
        '
        'txt_Num_EisprakYpoloipo_02
        '
        Me.txt_Num_EisprakYpoloipo_02.Location = New System.Drawing.Point(144, 104)
        Me.txt_Num_EisprakYpoloipo_02.Name = "txt_Num_EisprakYpoloipo_02"
        Me.txt_Num_EisprakYpoloipo_02.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_EisprakYpoloipo_02.Num_Decimal_Points = TalroTia.Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_EisprakYpoloipo_02.Num_Format_Thousands = False
        Me.txt_Num_EisprakYpoloipo_02.Num_Range_Max = 0
        Me.txt_Num_EisprakYpoloipo_02.Num_Range_Min = 0
        Me.txt_Num_EisprakYpoloipo_02.Num_Size = 0
        Me.txt_Num_EisprakYpoloipo_02.Num_Text = ""
        Me.txt_Num_EisprakYpoloipo_02.Num_Type = TalroTia.Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_EisprakYpoloipo_02.ReadOnly = True
        Me.txt_Num_EisprakYpoloipo_02.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_EisprakYpoloipo_02.Size = New System.Drawing.Size(120, 24)
        Me.txt_Num_EisprakYpoloipo_02.TabIndex = 6
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label19.Location = New System.Drawing.Point(4, 104)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(132, 20)
        Me.Label19.TabIndex = 11
        Me.Label19.Text = "Εισπρακτέο Υπόλοιπο"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UiGroupBox8
        '
        Me.UiGroupBox8.Controls.Add(Me.Label20)
        Me.UiGroupBox8.Controls.Add(Me.txt_Num_Arxikos_02)
        Me.UiGroupBox8.Controls.Add(Me.txt_Num_Anamorf_02)
        Me.UiGroupBox8.Controls.Add(Me.txt_Num_Telikos_02)
        Me.UiGroupBox8.Controls.Add(Me.Label21)
        Me.UiGroupBox8.Controls.Add(Me.Label22)
        Me.UiGroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiGroupBox8.Location = New System.Drawing.Point(10, 16)
        Me.UiGroupBox8.Name = "UiGroupBox8"
        Me.UiGroupBox8.Size = New System.Drawing.Size(278, 108)
        Me.UiGroupBox8.TabIndex = 71
        Me.UiGroupBox8.Text = "Προϋπολογισμός"
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label20.Location = New System.Drawing.Point(52, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 20)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "Αρχικός"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Num_Arxikos_02
        '
        Me.txt_Num_Arxikos_02.Location = New System.Drawing.Point(140, 20)
        Me.txt_Num_Arxikos_02.Name = "txt_Num_Arxikos_02"
        Me.txt_Num_Arxikos_02.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_Arxikos_02.Num_Decimal_Points = TalroTia.Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_Arxikos_02.Num_Format_Thousands = False
        Me.txt_Num_Arxikos_02.Num_Range_Max = 0
        Me.txt_Num_Arxikos_02.Num_Range_Min = 0
        Me.txt_Num_Arxikos_02.Num_Size = 0
        Me.txt_Num_Arxikos_02.Num_Text = ""
        Me.txt_Num_Arxikos_02.Num_Type = TalroTia.Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_Arxikos_02.ReadOnly = True
        Me.txt_Num_Arxikos_02.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_Arxikos_02.Size = New System.Drawing.Size(124, 24)
        Me.txt_Num_Arxikos_02.TabIndex = 0
        '
        'txt_Num_Anamorf_02
        '
        Me.txt_Num_Anamorf_02.Location = New System.Drawing.Point(140, 48)
        Me.txt_Num_Anamorf_02.Name = "txt_Num_Anamorf_02"
        Me.txt_Num_Anamorf_02.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_Anamorf_02.Num_Decimal_Points = TalroTia.Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_Anamorf_02.Num_Format_Thousands = False
        Me.txt_Num_Anamorf_02.Num_Range_Max = 0
        Me.txt_Num_Anamorf_02.Num_Range_Min = 0
        Me.txt_Num_Anamorf_02.Num_Size = 0
        Me.txt_Num_Anamorf_02.Num_Text = ""
        Me.txt_Num_Anamorf_02.Num_Type = TalroTia.Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_Anamorf_02.ReadOnly = True
        Me.txt_Num_Anamorf_02.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_Anamorf_02.Size = New System.Drawing.Size(124, 24)
        Me.txt_Num_Anamorf_02.TabIndex = 2
        '
        'txt_Num_Telikos_02
        '
        Me.txt_Num_Telikos_02.Location = New System.Drawing.Point(140, 76)
        Me.txt_Num_Telikos_02.Name = "txt_Num_Telikos_02"
        Me.txt_Num_Telikos_02.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_Telikos_02.Num_Decimal_Points = TalroTia.Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_Telikos_02.Num_Format_Thousands = False
        Me.txt_Num_Telikos_02.Num_Range_Max = 0
        Me.txt_Num_Telikos_02.Num_Range_Min = 0
        Me.txt_Num_Telikos_02.Num_Size = 0
        Me.txt_Num_Telikos_02.Num_Text = ""
        Me.txt_Num_Telikos_02.Num_Type = TalroTia.Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_Telikos_02.ReadOnly = True
        Me.txt_Num_Telikos_02.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_Telikos_02.Size = New System.Drawing.Size(124, 24)
        Me.txt_Num_Telikos_02.TabIndex = 4
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label21.Location = New System.Drawing.Point(44, 48)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(88, 20)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "Αναμορφώσεις"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label22.Location = New System.Drawing.Point(52, 76)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(80, 20)
        Me.Label22.TabIndex = 4
        Me.Label22.Text = "Τελικός"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UiGroupBox9
        '
        Me.UiGroupBox9.Controls.Add(Me.lbl_Arxikos)
        Me.UiGroupBox9.Controls.Add(Me.lbl_Anamorf)
        Me.UiGroupBox9.Controls.Add(Me.lbl_SynVevaiotheda)
        Me.UiGroupBox9.Controls.Add(Me.lbl_Telikos)
        Me.UiGroupBox9.Controls.Add(Me.lbl_Eispraxth)
        Me.UiGroupBox9.Controls.Add(Me.lbl_EisprakYpoloipo)
        Me.UiGroupBox9.Controls.Add(Me.lbl_Diagrafeda)
        Me.UiGroupBox9.Controls.Add(Me.lbl_Plirotheda)
        Me.UiGroupBox9.Controls.Add(Me.lbl_AplirotaTim)
        Me.UiGroupBox9.Controls.Add(Me.lbl_Endalmatopoii)
        Me.UiGroupBox9.Controls.Add(Me.lbl_ParastDap)
        Me.UiGroupBox9.Location = New System.Drawing.Point(628, 4)
        Me.UiGroupBox9.Name = "UiGroupBox9"
        Me.UiGroupBox9.Size = New System.Drawing.Size(96, 404)
        Me.UiGroupBox9.TabIndex = 70
        Me.UiGroupBox9.Text = "Μεταβολή"
        '
        'lbl_Arxikos
        '
        Me.lbl_Arxikos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Arxikos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_Arxikos.Location = New System.Drawing.Point(8, 36)
        Me.lbl_Arxikos.Name = "lbl_Arxikos"
        Me.lbl_Arxikos.Size = New System.Drawing.Size(80, 20)
        Me.lbl_Arxikos.TabIndex = 5
        Me.lbl_Arxikos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Anamorf
        '
        Me.lbl_Anamorf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Anamorf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_Anamorf.Location = New System.Drawing.Point(8, 64)
        Me.lbl_Anamorf.Name = "lbl_Anamorf"
        Me.lbl_Anamorf.Size = New System.Drawing.Size(80, 20)
        Me.lbl_Anamorf.TabIndex = 5
        Me.lbl_Anamorf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_SynVevaiotheda
        '
        Me.lbl_SynVevaiotheda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_SynVevaiotheda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_SynVevaiotheda.Location = New System.Drawing.Point(8, 144)
        Me.lbl_SynVevaiotheda.Name = "lbl_SynVevaiotheda"
        Me.lbl_SynVevaiotheda.Size = New System.Drawing.Size(80, 20)
        Me.lbl_SynVevaiotheda.TabIndex = 5
        Me.lbl_SynVevaiotheda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Telikos
        '
        Me.lbl_Telikos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Telikos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_Telikos.Location = New System.Drawing.Point(8, 92)
        Me.lbl_Telikos.Name = "lbl_Telikos"
        Me.lbl_Telikos.Size = New System.Drawing.Size(80, 20)
        Me.lbl_Telikos.TabIndex = 5
        Me.lbl_Telikos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Eispraxth
        '
        Me.lbl_Eispraxth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Eispraxth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_Eispraxth.Location = New System.Drawing.Point(8, 200)
        Me.lbl_Eispraxth.Name = "lbl_Eispraxth"
        Me.lbl_Eispraxth.Size = New System.Drawing.Size(80, 20)
        Me.lbl_Eispraxth.TabIndex = 5
        Me.lbl_Eispraxth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_EisprakYpoloipo
        '
        Me.lbl_EisprakYpoloipo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_EisprakYpoloipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_EisprakYpoloipo.Location = New System.Drawing.Point(8, 228)
        Me.lbl_EisprakYpoloipo.Name = "lbl_EisprakYpoloipo"
        Me.lbl_EisprakYpoloipo.Size = New System.Drawing.Size(80, 20)
        Me.lbl_EisprakYpoloipo.TabIndex = 5
        Me.lbl_EisprakYpoloipo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Diagrafeda
        '
        Me.lbl_Diagrafeda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Diagrafeda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_Diagrafeda.Location = New System.Drawing.Point(8, 172)
        Me.lbl_Diagrafeda.Name = "lbl_Diagrafeda"
        Me.lbl_Diagrafeda.Size = New System.Drawing.Size(80, 20)
        Me.lbl_Diagrafeda.TabIndex = 5
        Me.lbl_Diagrafeda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Plirotheda
        '
        Me.lbl_Plirotheda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Plirotheda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_Plirotheda.Location = New System.Drawing.Point(8, 336)
        Me.lbl_Plirotheda.Name = "lbl_Plirotheda"
        Me.lbl_Plirotheda.Size = New System.Drawing.Size(80, 20)
        Me.lbl_Plirotheda.TabIndex = 5
        Me.lbl_Plirotheda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_AplirotaTim
        '
        Me.lbl_AplirotaTim.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_AplirotaTim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_AplirotaTim.Location = New System.Drawing.Point(8, 364)
        Me.lbl_AplirotaTim.Name = "lbl_AplirotaTim"
        Me.lbl_AplirotaTim.Size = New System.Drawing.Size(80, 20)
        Me.lbl_AplirotaTim.TabIndex = 5
        Me.lbl_AplirotaTim.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Endalmatopoii
        '
        Me.lbl_Endalmatopoii.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Endalmatopoii.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_Endalmatopoii.Location = New System.Drawing.Point(8, 308)
        Me.lbl_Endalmatopoii.Name = "lbl_Endalmatopoii"
        Me.lbl_Endalmatopoii.Size = New System.Drawing.Size(80, 20)
        Me.lbl_Endalmatopoii.TabIndex = 5
        Me.lbl_Endalmatopoii.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_ParastDap
        '
        Me.lbl_ParastDap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ParastDap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_ParastDap.Location = New System.Drawing.Point(8, 280)
        Me.lbl_ParastDap.Name = "lbl_ParastDap"
        Me.lbl_ParastDap.Size = New System.Drawing.Size(80, 20)
        Me.lbl_ParastDap.TabIndex = 5
        Me.lbl_ParastDap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_Xrisis
        '
        Me.cmb_Xrisis.Location = New System.Drawing.Point(32, 424)
        Me.cmb_Xrisis.Name = "cmb_Xrisis"
        Me.cmb_Xrisis.Size = New System.Drawing.Size(144, 20)
        sf.Alignment = System.Drawing.StringAlignment.Near
        sf.FormatFlags = CType(((System.Drawing.StringFormatFlags.FitBlackBox Or System.Drawing.StringFormatFlags.NoWrap) Or System.Drawing.StringFormatFlags.NoClip), System.Drawing.StringFormatFlags)
        sf.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.None
        sf.LineAlignment = System.Drawing.StringAlignment.Center
        sf.Trimming = System.Drawing.StringTrimming.Character
        Me.cmb_Xrisis.StringFormat = sf
        Me.cmb_Xrisis.TabIndex = 10
        Me.cmb_Xrisis.Visible = False
        '
        'bt_Prev
        '
        Me.bt_Prev.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Prev.Icon = CType(resources.GetObject("bt_Prev.Icon"), System.Drawing.Icon)
        Me.bt_Prev.Location = New System.Drawing.Point(208, 416)
        Me.bt_Prev.Name = "bt_Prev"
        Me.bt_Prev.Size = New System.Drawing.Size(100, 32)
        Me.bt_Prev.TabIndex = 0
        Me.bt_Prev.Text = "Προηγούμενη"
        Me.bt_Prev.ToolTipText = "Προηγούμενη"
        '
        'bt_Next
        '
        Me.bt_Next.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Next.Icon = CType(resources.GetObject("bt_Next.Icon"), System.Drawing.Icon)
        Me.bt_Next.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Far
        Me.bt_Next.Location = New System.Drawing.Point(316, 416)
        Me.bt_Next.Name = "bt_Next"
        Me.bt_Next.Size = New System.Drawing.Size(104, 32)
        Me.bt_Next.TabIndex = 2
        Me.bt_Next.Text = "Επόμενη"
        Me.bt_Next.ToolTipText = "Επόμενη"
        '
        'bt_Close
        '
        Me.bt_Close.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Close.Icon = CType(resources.GetObject("bt_Close.Icon"), System.Drawing.Icon)
        Me.bt_Close.Location = New System.Drawing.Point(608, 416)
        Me.bt_Close.Name = "bt_Close"
        Me.bt_Close.Size = New System.Drawing.Size(116, 32)
        Me.bt_Close.TabIndex = 6
        Me.bt_Close.Text = "Κλείσιμο"
        Me.bt_Close.ToolTipText = "Κλείσιμο"
        '
        'frm_TorlafenOik_CompareXrisis
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(732, 458)
        Me.Controls.Add(Me.bt_Close)
        Me.Controls.Add(Me.cmb_Xrisis)
        Me.Controls.Add(Me.bt_Prev)
        Me.Controls.Add(Me.bt_Next)
        Me.Controls.Add(Me.UiGroupBox9)
        Me.Controls.Add(Me.UiGroupBox1)
        Me.Controls.Add(Me.UiGroupBox5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(740, 516)
        Me.MinimizeBox = False
        Me.Name = "frm_TorlafenOik_CompareXrisis"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Σύγκριση Χρήσεων"
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox3.ResumeLayout(False)
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox4.ResumeLayout(False)
        CType(Me.UiGroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox5.ResumeLayout(False)
        CType(Me.UiGroupBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox6.ResumeLayout(False)
        CType(Me.UiGroupBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox7.ResumeLayout(False)
        CType(Me.UiGroupBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox8.ResumeLayout(False)
        CType(Me.UiGroupBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox9.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
