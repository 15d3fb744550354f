<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_TorlafenOik_OverallView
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim StringFormat1 As System.Drawing.StringFormat = New System.Drawing.StringFormat
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_TorlafenOik_OverallView))
        Me.txt_Num_Diagraf = New Torlafen_NumericTextBox
        Me.txt_Num_SynVevaiotheda = New Torlafen_NumericTextBox
        Me.txt_Num_Eispraxth = New Torlafen_NumericTextBox
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_Num_Arxikos = New Torlafen_NumericTextBox
        Me.txt_Num_Anamorf = New Torlafen_NumericTextBox
        Me.txt_Num_Telikos = New Torlafen_NumericTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lbl_Pososto_Anamorf = New System.Windows.Forms.Label
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txt_Num_EisprakYpoloipo = New Torlafen_NumericTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.lbl_Pososto_EisprakteoYpol = New System.Windows.Forms.Label
        Me.lbl_Pososto_Diagrafeda = New System.Windows.Forms.Label
        Me.UiGroupBox3 = New Janus.Windows.EditControls.UIGroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txt_Num_Edalmatopoii = New Torlafen_NumericTextBox
        Me.txt_Num_ParastatDapanon = New Torlafen_NumericTextBox
        Me.txt_Num_Plirotheda = New Torlafen_NumericTextBox
        Me.txt_Num_AplirotaTimolog = New Torlafen_NumericTextBox
        Me.lbl_Pososto_Endalmatopii = New System.Windows.Forms.Label
        Me.lbl_Pososto_Plirotheda = New System.Windows.Forms.Label
        Me.lbl_Pososto_AplirotaTim = New System.Windows.Forms.Label
        Me.cmb_Xrisis = New Janus.Windows.EditControls.UIComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.bt_Prev = New Janus.Windows.EditControls.UIButton
        Me.bt_Next = New Janus.Windows.EditControls.UIButton
        Me.bt_Compare = New Janus.Windows.EditControls.UIButton
        Me.bt_Graphs = New Janus.Windows.EditControls.UIButton
        Me.bt_Close = New Janus.Windows.EditControls.UIButton
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'txt_Num_Diagraf
        '
        Me.txt_Num_Diagraf.Location = New System.Drawing.Point(144, 52)
        Me.txt_Num_Diagraf.Name = "txt_Num_Diagraf"
        Me.txt_Num_Diagraf.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_Diagraf.Num_Decimal_Points = Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_Diagraf.Num_Format_Thousands = False
        Me.txt_Num_Diagraf.Num_Range_Max = 0
        Me.txt_Num_Diagraf.Num_Range_Min = 0
        Me.txt_Num_Diagraf.Num_Size = 0
        Me.txt_Num_Diagraf.Num_Text = ""
        Me.txt_Num_Diagraf.Num_Type = Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_Diagraf.ReadOnly = True
        Me.txt_Num_Diagraf.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_Diagraf.Size = New System.Drawing.Size(120, 24)
        Me.txt_Num_Diagraf.TabIndex = 2
        '
        'txt_Num_SynVevaiotheda
        '
        Me.txt_Num_SynVevaiotheda.Location = New System.Drawing.Point(144, 24)
        Me.txt_Num_SynVevaiotheda.Name = "txt_Num_SynVevaiotheda"
        Me.txt_Num_SynVevaiotheda.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_SynVevaiotheda.Num_Decimal_Points = Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_SynVevaiotheda.Num_Format_Thousands = False
        Me.txt_Num_SynVevaiotheda.Num_Range_Max = 0
        Me.txt_Num_SynVevaiotheda.Num_Range_Min = 0
        Me.txt_Num_SynVevaiotheda.Num_Size = 0
        Me.txt_Num_SynVevaiotheda.Num_Text = ""
        Me.txt_Num_SynVevaiotheda.Num_Type = Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_SynVevaiotheda.ReadOnly = True
        Me.txt_Num_SynVevaiotheda.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_SynVevaiotheda.Size = New System.Drawing.Size(120, 24)
        Me.txt_Num_SynVevaiotheda.TabIndex = 0
        '
        'txt_Num_Eispraxth
        '
        Me.txt_Num_Eispraxth.Location = New System.Drawing.Point(144, 80)
        Me.txt_Num_Eispraxth.Name = "txt_Num_Eispraxth"
        Me.txt_Num_Eispraxth.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_Eispraxth.Num_Decimal_Points = Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_Eispraxth.Num_Format_Thousands = False
        Me.txt_Num_Eispraxth.Num_Range_Max = 0
        Me.txt_Num_Eispraxth.Num_Range_Min = 0
        Me.txt_Num_Eispraxth.Num_Size = 0
        Me.txt_Num_Eispraxth.Num_Text = ""
        Me.txt_Num_Eispraxth.Num_Type = Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_Eispraxth.ReadOnly = True
        Me.txt_Num_Eispraxth.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_Eispraxth.Size = New System.Drawing.Size(120, 24)
        Me.txt_Num_Eispraxth.TabIndex = 4
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Controls.Add(Me.Label1)
        Me.UiGroupBox1.Controls.Add(Me.txt_Num_Arxikos)
        Me.UiGroupBox1.Controls.Add(Me.txt_Num_Anamorf)
        Me.UiGroupBox1.Controls.Add(Me.txt_Num_Telikos)
        Me.UiGroupBox1.Controls.Add(Me.Label2)
        Me.UiGroupBox1.Controls.Add(Me.Label3)
        Me.UiGroupBox1.Controls.Add(Me.lbl_Pososto_Anamorf)
        Me.UiGroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiGroupBox1.Location = New System.Drawing.Point(260, 4)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(316, 112)
        Me.UiGroupBox1.TabIndex = 50
        Me.UiGroupBox1.Text = "Προϋπολογισμός"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label1.Location = New System.Drawing.Point(52, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 20)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Αρχικός"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Num_Arxikos
        '
        Me.txt_Num_Arxikos.Location = New System.Drawing.Point(140, 24)
        Me.txt_Num_Arxikos.Name = "txt_Num_Arxikos"
        Me.txt_Num_Arxikos.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_Arxikos.Num_Decimal_Points = Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_Arxikos.Num_Format_Thousands = False
        Me.txt_Num_Arxikos.Num_Range_Max = 0
        Me.txt_Num_Arxikos.Num_Range_Min = 0
        Me.txt_Num_Arxikos.Num_Size = 0
        Me.txt_Num_Arxikos.Num_Text = ""
        Me.txt_Num_Arxikos.Num_Type = Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_Arxikos.ReadOnly = True
        Me.txt_Num_Arxikos.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_Arxikos.Size = New System.Drawing.Size(124, 24)
        Me.txt_Num_Arxikos.TabIndex = 0
        '
        'txt_Num_Anamorf
        '
        Me.txt_Num_Anamorf.Location = New System.Drawing.Point(140, 52)
        Me.txt_Num_Anamorf.Name = "txt_Num_Anamorf"
        Me.txt_Num_Anamorf.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_Anamorf.Num_Decimal_Points = Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_Anamorf.Num_Format_Thousands = False
        Me.txt_Num_Anamorf.Num_Range_Max = 0
        Me.txt_Num_Anamorf.Num_Range_Min = 0
        Me.txt_Num_Anamorf.Num_Size = 0
        Me.txt_Num_Anamorf.Num_Text = ""
        Me.txt_Num_Anamorf.Num_Type = Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_Anamorf.ReadOnly = True
        Me.txt_Num_Anamorf.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_Anamorf.Size = New System.Drawing.Size(124, 24)
        Me.txt_Num_Anamorf.TabIndex = 2
        '
        'txt_Num_Telikos
        '
        Me.txt_Num_Telikos.Location = New System.Drawing.Point(140, 80)
        Me.txt_Num_Telikos.Name = "txt_Num_Telikos"
        Me.txt_Num_Telikos.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_Telikos.Num_Decimal_Points = Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_Telikos.Num_Format_Thousands = False
        Me.txt_Num_Telikos.Num_Range_Max = 0
        Me.txt_Num_Telikos.Num_Range_Min = 0
        Me.txt_Num_Telikos.Num_Size = 0
        Me.txt_Num_Telikos.Num_Text = ""
        Me.txt_Num_Telikos.Num_Type = Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_Telikos.ReadOnly = True
        Me.txt_Num_Telikos.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_Telikos.Size = New System.Drawing.Size(124, 24)
        Me.txt_Num_Telikos.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label2.Location = New System.Drawing.Point(44, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 20)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Αναμορφώσεις"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label3.Location = New System.Drawing.Point(52, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Τελικός"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Pososto_Anamorf
        '
        Me.lbl_Pososto_Anamorf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Pososto_Anamorf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_Pososto_Anamorf.Location = New System.Drawing.Point(268, 52)
        Me.lbl_Pososto_Anamorf.Name = "lbl_Pososto_Anamorf"
        Me.lbl_Pososto_Anamorf.Size = New System.Drawing.Size(40, 20)
        Me.lbl_Pososto_Anamorf.TabIndex = 4
        Me.lbl_Pososto_Anamorf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.UiGroupBox2.Controls.Add(Me.lbl_Pososto_EisprakteoYpol)
        Me.UiGroupBox2.Controls.Add(Me.lbl_Pososto_Diagrafeda)
        Me.UiGroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiGroupBox2.ImageAlignment = CType(5, Janus.Windows.EditControls.ImageHorizontalAlignment)
        Me.UiGroupBox2.Location = New System.Drawing.Point(260, 120)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(316, 140)
        Me.UiGroupBox2.TabIndex = 60
        Me.UiGroupBox2.Text = "Έσοδα"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label4.Location = New System.Drawing.Point(20, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(116, 20)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Συν. Βεβαιωθέντα"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label5.Location = New System.Drawing.Point(36, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Διαγραφέντα"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label6.Location = New System.Drawing.Point(56, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 20)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Εισπραχθέντα"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Num_EisprakYpoloipo
        '
        Me.txt_Num_EisprakYpoloipo.Location = New System.Drawing.Point(144, 108)
        Me.txt_Num_EisprakYpoloipo.Name = "txt_Num_EisprakYpoloipo"
        Me.txt_Num_EisprakYpoloipo.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_EisprakYpoloipo.Num_Decimal_Points = Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_EisprakYpoloipo.Num_Format_Thousands = False
        Me.txt_Num_EisprakYpoloipo.Num_Range_Max = 0
        Me.txt_Num_EisprakYpoloipo.Num_Range_Min = 0
        Me.txt_Num_EisprakYpoloipo.Num_Size = 0
        Me.txt_Num_EisprakYpoloipo.Num_Text = ""
        Me.txt_Num_EisprakYpoloipo.Num_Type = Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_EisprakYpoloipo.ReadOnly = True
        Me.txt_Num_EisprakYpoloipo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_EisprakYpoloipo.Size = New System.Drawing.Size(120, 24)
        Me.txt_Num_EisprakYpoloipo.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 108)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(132, 20)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Εισπρακτέο Υπόλοιπο"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Pososto_EisprakteoYpol
        '
        Me.lbl_Pososto_EisprakteoYpol.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Pososto_EisprakteoYpol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_Pososto_EisprakteoYpol.Location = New System.Drawing.Point(268, 108)
        Me.lbl_Pososto_EisprakteoYpol.Name = "lbl_Pososto_EisprakteoYpol"
        Me.lbl_Pososto_EisprakteoYpol.Size = New System.Drawing.Size(40, 20)
        Me.lbl_Pososto_EisprakteoYpol.TabIndex = 4
        Me.lbl_Pososto_EisprakteoYpol.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Pososto_Diagrafeda
        '
        Me.lbl_Pososto_Diagrafeda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Pososto_Diagrafeda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_Pososto_Diagrafeda.Location = New System.Drawing.Point(268, 52)
        Me.lbl_Pososto_Diagrafeda.Name = "lbl_Pososto_Diagrafeda"
        Me.lbl_Pososto_Diagrafeda.Size = New System.Drawing.Size(40, 20)
        Me.lbl_Pososto_Diagrafeda.TabIndex = 4
        Me.lbl_Pososto_Diagrafeda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.UiGroupBox3.Controls.Add(Me.lbl_Pososto_Endalmatopii)
        Me.UiGroupBox3.Controls.Add(Me.lbl_Pososto_Plirotheda)
        Me.UiGroupBox3.Controls.Add(Me.lbl_Pososto_AplirotaTim)
        Me.UiGroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UiGroupBox3.Location = New System.Drawing.Point(260, 264)
        Me.UiGroupBox3.Name = "UiGroupBox3"
        Me.UiGroupBox3.Size = New System.Drawing.Size(316, 140)
        Me.UiGroupBox3.TabIndex = 70
        Me.UiGroupBox3.Text = "Έξοδα"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label8.Location = New System.Drawing.Point(4, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(132, 20)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Παραστατικά Δαπανών"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label9.Location = New System.Drawing.Point(12, 52)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(124, 20)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Ενταλματοποιηθέντα"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label10.Location = New System.Drawing.Point(56, 80)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 20)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "Πληρωθέντα"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label11.Location = New System.Drawing.Point(4, 108)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(132, 20)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Απλήρωτα Παραστατικά"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Num_Edalmatopoii
        '
        Me.txt_Num_Edalmatopoii.Location = New System.Drawing.Point(144, 52)
        Me.txt_Num_Edalmatopoii.Name = "txt_Num_Edalmatopoii"
        Me.txt_Num_Edalmatopoii.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_Edalmatopoii.Num_Decimal_Points = Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_Edalmatopoii.Num_Format_Thousands = False
        Me.txt_Num_Edalmatopoii.Num_Range_Max = 0
        Me.txt_Num_Edalmatopoii.Num_Range_Min = 0
        Me.txt_Num_Edalmatopoii.Num_Size = 0
        Me.txt_Num_Edalmatopoii.Num_Text = ""
        Me.txt_Num_Edalmatopoii.Num_Type = Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_Edalmatopoii.ReadOnly = True
        Me.txt_Num_Edalmatopoii.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_Edalmatopoii.Size = New System.Drawing.Size(120, 24)
        Me.txt_Num_Edalmatopoii.TabIndex = 2
        '
        'txt_Num_ParastatDapanon
        '
        Me.txt_Num_ParastatDapanon.Location = New System.Drawing.Point(144, 24)
        Me.txt_Num_ParastatDapanon.Name = "txt_Num_ParastatDapanon"
        Me.txt_Num_ParastatDapanon.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_ParastatDapanon.Num_Decimal_Points = Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_ParastatDapanon.Num_Format_Thousands = False
        Me.txt_Num_ParastatDapanon.Num_Range_Max = 0
        Me.txt_Num_ParastatDapanon.Num_Range_Min = 0
        Me.txt_Num_ParastatDapanon.Num_Size = 0
        Me.txt_Num_ParastatDapanon.Num_Text = ""
        Me.txt_Num_ParastatDapanon.Num_Type = Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_ParastatDapanon.ReadOnly = True
        Me.txt_Num_ParastatDapanon.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_ParastatDapanon.Size = New System.Drawing.Size(120, 24)
        Me.txt_Num_ParastatDapanon.TabIndex = 0
        '
        'txt_Num_Plirotheda
        '
        Me.txt_Num_Plirotheda.Location = New System.Drawing.Point(144, 80)
        Me.txt_Num_Plirotheda.Name = "txt_Num_Plirotheda"
        Me.txt_Num_Plirotheda.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_Plirotheda.Num_Decimal_Points = Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_Plirotheda.Num_Format_Thousands = False
        Me.txt_Num_Plirotheda.Num_Range_Max = 0
        Me.txt_Num_Plirotheda.Num_Range_Min = 0
        Me.txt_Num_Plirotheda.Num_Size = 0
        Me.txt_Num_Plirotheda.Num_Text = ""
        Me.txt_Num_Plirotheda.Num_Type = Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_Plirotheda.ReadOnly = True
        Me.txt_Num_Plirotheda.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_Plirotheda.Size = New System.Drawing.Size(120, 24)
        Me.txt_Num_Plirotheda.TabIndex = 4
        '
        'txt_Num_AplirotaTimolog
        '
        Me.txt_Num_AplirotaTimolog.Location = New System.Drawing.Point(144, 108)
        Me.txt_Num_AplirotaTimolog.Name = "txt_Num_AplirotaTimolog"
        Me.txt_Num_AplirotaTimolog.Num_Border_Style = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txt_Num_AplirotaTimolog.Num_Decimal_Points = Torlafen_NumericTextBox.Decimal_Digits.Two
        Me.txt_Num_AplirotaTimolog.Num_Format_Thousands = False
        Me.txt_Num_AplirotaTimolog.Num_Range_Max = 0
        Me.txt_Num_AplirotaTimolog.Num_Range_Min = 0
        Me.txt_Num_AplirotaTimolog.Num_Size = 0
        Me.txt_Num_AplirotaTimolog.Num_Text = ""
        Me.txt_Num_AplirotaTimolog.Num_Type = Torlafen_NumericTextBox.NType.Num_Decimal
        Me.txt_Num_AplirotaTimolog.ReadOnly = True
        Me.txt_Num_AplirotaTimolog.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txt_Num_AplirotaTimolog.Size = New System.Drawing.Size(120, 24)
        Me.txt_Num_AplirotaTimolog.TabIndex = 6
        '
        'lbl_Pososto_Endalmatopii
        '
        Me.lbl_Pososto_Endalmatopii.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Pososto_Endalmatopii.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_Pososto_Endalmatopii.Location = New System.Drawing.Point(268, 52)
        Me.lbl_Pososto_Endalmatopii.Name = "lbl_Pososto_Endalmatopii"
        Me.lbl_Pososto_Endalmatopii.Size = New System.Drawing.Size(40, 20)
        Me.lbl_Pososto_Endalmatopii.TabIndex = 4
        Me.lbl_Pososto_Endalmatopii.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Pososto_Plirotheda
        '
        Me.lbl_Pososto_Plirotheda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Pososto_Plirotheda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_Pososto_Plirotheda.Location = New System.Drawing.Point(268, 80)
        Me.lbl_Pososto_Plirotheda.Name = "lbl_Pososto_Plirotheda"
        Me.lbl_Pososto_Plirotheda.Size = New System.Drawing.Size(40, 20)
        Me.lbl_Pososto_Plirotheda.TabIndex = 4
        Me.lbl_Pososto_Plirotheda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Pososto_AplirotaTim
        '
        Me.lbl_Pososto_AplirotaTim.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Pososto_AplirotaTim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_Pososto_AplirotaTim.Location = New System.Drawing.Point(268, 108)
        Me.lbl_Pososto_AplirotaTim.Name = "lbl_Pososto_AplirotaTim"
        Me.lbl_Pososto_AplirotaTim.Size = New System.Drawing.Size(40, 20)
        Me.lbl_Pososto_AplirotaTim.TabIndex = 4
        Me.lbl_Pososto_AplirotaTim.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmb_Xrisis
        '
        Me.cmb_Xrisis.Location = New System.Drawing.Point(64, 44)
        Me.cmb_Xrisis.Name = "cmb_Xrisis"
        Me.cmb_Xrisis.Size = New System.Drawing.Size(144, 20)
        StringFormat1.Alignment = System.Drawing.StringAlignment.Near
        StringFormat1.FormatFlags = CType(((System.Drawing.StringFormatFlags.FitBlackBox Or System.Drawing.StringFormatFlags.NoWrap) _
                    Or System.Drawing.StringFormatFlags.NoClip), System.Drawing.StringFormatFlags)
        StringFormat1.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.None
        StringFormat1.LineAlignment = System.Drawing.StringAlignment.Center
        StringFormat1.Trimming = System.Drawing.StringTrimming.Character
        Me.cmb_Xrisis.StringFormat = StringFormat1
        Me.cmb_Xrisis.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label12.Location = New System.Drawing.Point(4, 44)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(52, 20)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Χρήση"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'bt_Prev
        '
        Me.bt_Prev.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Prev.Icon = CType(resources.GetObject("bt_Prev.Icon"), System.Drawing.Icon)
        Me.bt_Prev.Location = New System.Drawing.Point(16, 84)
        Me.bt_Prev.Name = "bt_Prev"
        Me.bt_Prev.Size = New System.Drawing.Size(104, 28)
        Me.bt_Prev.TabIndex = 2
        Me.bt_Prev.Text = "Προηγούμενη"
        Me.bt_Prev.ToolTipText = "Προηγούμενη"
        '
        'bt_Next
        '
        Me.bt_Next.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Next.Icon = CType(resources.GetObject("bt_Next.Icon"), System.Drawing.Icon)
        Me.bt_Next.ImageHorizontalAlignment = CType(5, Janus.Windows.EditControls.ImageHorizontalAlignment)
        Me.bt_Next.Location = New System.Drawing.Point(136, 84)
        Me.bt_Next.Name = "bt_Next"
        Me.bt_Next.Size = New System.Drawing.Size(104, 28)
        Me.bt_Next.TabIndex = 4
        Me.bt_Next.Text = "Επόμενη"
        Me.bt_Next.ToolTipText = "Επόμενη"
        '
        'bt_Compare
        '
        Me.bt_Compare.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Compare.Icon = CType(resources.GetObject("bt_Compare.Icon"), System.Drawing.Icon)
        Me.bt_Compare.Location = New System.Drawing.Point(56, 244)
        Me.bt_Compare.Name = "bt_Compare"
        Me.bt_Compare.Size = New System.Drawing.Size(148, 40)
        Me.bt_Compare.TabIndex = 6
        Me.bt_Compare.Text = "Σύγκριση Χρήσεων"
        Me.bt_Compare.ToolTipText = "Σύγκριση Χρήσεων"
        '
        'bt_Graphs
        '
        Me.bt_Graphs.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Graphs.Icon = CType(resources.GetObject("bt_Graphs.Icon"), System.Drawing.Icon)
        Me.bt_Graphs.Location = New System.Drawing.Point(56, 300)
        Me.bt_Graphs.Name = "bt_Graphs"
        Me.bt_Graphs.Size = New System.Drawing.Size(148, 40)
        Me.bt_Graphs.TabIndex = 8
        Me.bt_Graphs.Text = "Γράφημα"
        Me.bt_Graphs.ToolTipText = "Γραφήματα"
        '
        'bt_Close
        '
        Me.bt_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.bt_Close.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Close.Icon = CType(resources.GetObject("bt_Close.Icon"), System.Drawing.Icon)
        Me.bt_Close.Location = New System.Drawing.Point(56, 368)
        Me.bt_Close.Name = "bt_Close"
        Me.bt_Close.Size = New System.Drawing.Size(148, 36)
        Me.bt_Close.TabIndex = 10
        Me.bt_Close.Text = "Κλείσιμο"
        Me.bt_Close.ToolTipText = "Κλείσιμο"
        '
        'frm_TorlafenOik_OverallView
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(596, 414)
        Me.Controls.Add(Me.bt_Prev)
        Me.Controls.Add(Me.cmb_Xrisis)
        Me.Controls.Add(Me.UiGroupBox3)
        Me.Controls.Add(Me.UiGroupBox2)
        Me.Controls.Add(Me.UiGroupBox1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.bt_Next)
        Me.Controls.Add(Me.bt_Compare)
        Me.Controls.Add(Me.bt_Graphs)
        Me.Controls.Add(Me.bt_Close)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(604, 516)
        Me.Name = "frm_TorlafenOik_OverallView"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Συνολική Εικόνα"
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents txt_Num_Arxikos As Torlafen_NumericTextBox
    Friend WithEvents txt_Num_Anamorf As Torlafen_NumericTextBox
    Friend WithEvents txt_Num_Telikos As Torlafen_NumericTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_Num_SynVevaiotheda As Torlafen_NumericTextBox
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents txt_Num_Diagraf As Torlafen_NumericTextBox
    Friend WithEvents txt_Num_Eispraxth As Torlafen_NumericTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_Num_EisprakYpoloipo As Torlafen_NumericTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents UiGroupBox3 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents txt_Num_Edalmatopoii As Torlafen_NumericTextBox
    Friend WithEvents txt_Num_ParastatDapanon As Torlafen_NumericTextBox
    Friend WithEvents txt_Num_Plirotheda As Torlafen_NumericTextBox
    Friend WithEvents txt_Num_AplirotaTimolog As Torlafen_NumericTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lbl_Pososto_Anamorf As System.Windows.Forms.Label
    Friend WithEvents lbl_Pososto_EisprakteoYpol As System.Windows.Forms.Label
    Friend WithEvents lbl_Pososto_Endalmatopii As System.Windows.Forms.Label
    Friend WithEvents lbl_Pososto_Plirotheda As System.Windows.Forms.Label
    Friend WithEvents lbl_Pososto_AplirotaTim As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents bt_Prev As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Next As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Compare As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Graphs As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Close As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmb_Xrisis As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents lbl_Pososto_Diagrafeda As System.Windows.Forms.Label
End Class
