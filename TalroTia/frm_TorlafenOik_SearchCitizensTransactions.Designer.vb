Partial Class frm_TorlafenOik_SearchCitizensTransactions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents bt_Close As Janus.Windows.EditControls.UIButton
    Friend WithEvents ubt_Search As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_AFM As System.Windows.Forms.TextBox
    Friend WithEvents txt_Eponymia As System.Windows.Forms.TextBox
    Friend WithEvents rdb_Ofeil As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents rdb_Prom As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents ubt_ViewTransactions As Janus.Windows.EditControls.UIButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_TorlafenOik_SearchCitizensTransactions))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txt_AFM = New System.Windows.Forms.TextBox
        Me.rdb_Ofeil = New Janus.Windows.EditControls.UIRadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.rdb_Prom = New Janus.Windows.EditControls.UIRadioButton
        Me.txt_Eponymia = New System.Windows.Forms.TextBox
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX
        Me.ubt_Search = New Janus.Windows.EditControls.UIButton
        Me.bt_Close = New Janus.Windows.EditControls.UIButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.ubt_ViewTransactions = New Janus.Windows.EditControls.UIButton
        Me.GroupBox1.SuspendLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txt_AFM)
        Me.GroupBox1.Controls.Add(Me.rdb_Ofeil)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.rdb_Prom)
        Me.GroupBox1.Controls.Add(Me.txt_Eponymia)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 36)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(580, 68)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Κριτήρια Αναζήτησης"
        '
        'txt_AFM
        '
        Me.txt_AFM.Location = New System.Drawing.Point(276, 36)
        Me.txt_AFM.Name = "txt_AFM"
        Me.txt_AFM.TabIndex = 3
        Me.txt_AFM.Text = ""
        '
        'rdb_Ofeil
        '
        Me.rdb_Ofeil.Checked = True
        Me.rdb_Ofeil.Location = New System.Drawing.Point(452, 20)
        Me.rdb_Ofeil.Name = "rdb_Ofeil"
        Me.rdb_Ofeil.Size = New System.Drawing.Size(100, 16)
        Me.rdb_Ofeil.TabIndex = 5
        Me.rdb_Ofeil.TabStop = True
        Me.rdb_Ofeil.Text = "Οφειλέτες"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Επωνυμία"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label3.Location = New System.Drawing.Point(276, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 16)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Α.Φ.Μ."
        '
        'rdb_Prom
        '
        Me.rdb_Prom.Location = New System.Drawing.Point(452, 40)
        Me.rdb_Prom.Name = "rdb_Prom"
        Me.rdb_Prom.Size = New System.Drawing.Size(100, 16)
        Me.rdb_Prom.TabIndex = 7
        Me.rdb_Prom.Text = "Προμηθευτές"
        '
        'txt_Eponymia
        '
        Me.txt_Eponymia.Location = New System.Drawing.Point(16, 36)
        Me.txt_Eponymia.Name = "txt_Eponymia"
        Me.txt_Eponymia.Size = New System.Drawing.Size(236, 20)
        Me.txt_Eponymia.TabIndex = 1
        Me.txt_Eponymia.Text = ""
        '
        'GridEX1
        '
        Me.GridEX1.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.GridEX1.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><RecordNavigator" & _
        ">Εγγραφή:| Από</RecordNavigator></LocalizableData>"
        GridEXLayout1.LayoutString = "<GridEXLayoutData><RootTable><Columns Collection=""true""><Column0 ID=""ID""><Capt" & _
        "ion>ID</Caption><DataMember>ID</DataMember><Key>ID</Key><Position>0</Position><" & _
        "ShowInFieldChooser>False</ShowInFieldChooser><Visible>False</Visible></Column0>" & _
        "<Column1 ID=""Eponymia""><Caption>Επωνυμία</Caption><DataMember>Eponymia</DataMe" & _
        "mber><Key>Eponymia</Key><Position>1</Position><Width>206</Width></Column1><Colum" & _
        "n2 ID=""Eponymo""><Caption>Επώνυμο</Caption><DataMember>Eponymo</DataMember><Key" & _
        ">Eponymo</Key><Position>2</Position><Width>144</Width></Column2><Column3 ID=""On" & _
        "oma""><Caption>Όνομα</Caption><DataMember>Onoma</DataMember><Key>Onoma</Key><Pos" & _
        "ition>3</Position><Width>130</Width></Column3><Column4 ID=""AFM""><Caption>Α.Φ.Μ" & _
        ".</Caption><DataMember>AFM</DataMember><Key>AFM</Key><Position>4</Position><Wid" & _
        "th>71</Width></Column4></Columns><GroupCondition ID="""" /></RootTable></GridEXLa" & _
        "youtData>"
        Me.GridEX1.DesignTimeLayout = GridEXLayout1
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.Location = New System.Drawing.Point(8, 140)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.RecordNavigator = True
        Me.GridEX1.Size = New System.Drawing.Size(580, 228)
        Me.GridEX1.TabIndex = 3
        '
        'ubt_Search
        '
        Me.ubt_Search.Icon = CType(resources.GetObject("ubt_Search.Icon"), System.Drawing.Icon)
        Me.ubt_Search.Location = New System.Drawing.Point(8, 108)
        Me.ubt_Search.Name = "ubt_Search"
        Me.ubt_Search.Size = New System.Drawing.Size(100, 28)
        Me.ubt_Search.TabIndex = 1
        Me.ubt_Search.Text = "Αναζήτηση"
        '
        'bt_Close
        '
        Me.bt_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Close.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.bt_Close.Icon = CType(resources.GetObject("bt_Close.Icon"), System.Drawing.Icon)
        Me.bt_Close.Location = New System.Drawing.Point(480, 376)
        Me.bt_Close.Name = "bt_Close"
        Me.bt_Close.Size = New System.Drawing.Size(108, 32)
        Me.bt_Close.TabIndex = 8
        Me.bt_Close.Text = "Κλείσιμο"
        Me.bt_Close.ToolTipText = "Κλείσιμο"
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("MS Reference Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(580, 20)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Διπλό κλίκ σε γραμμή λίστας για εμφάνιση στοιχείων συναλλασσόμενου."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ubt_ViewTransactions
        '
        Me.ubt_ViewTransactions.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ubt_ViewTransactions.Enabled = False
        Me.ubt_ViewTransactions.Icon = CType(resources.GetObject("ubt_ViewTransactions.Icon"), System.Drawing.Icon)
        Me.ubt_ViewTransactions.Location = New System.Drawing.Point(8, 376)
        Me.ubt_ViewTransactions.Name = "ubt_ViewTransactions"
        Me.ubt_ViewTransactions.Size = New System.Drawing.Size(160, 32)
        Me.ubt_ViewTransactions.TabIndex = 5
        Me.ubt_ViewTransactions.Text = "Εμφάνιση Στοιχείων Συναλλασσόμενου"
        '
        'frm_TorlafenOik_SearchCitizensTransactions
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(596, 414)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.bt_Close)
        Me.Controls.Add(Me.GridEX1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ubt_Search)
        Me.Controls.Add(Me.ubt_ViewTransactions)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(604, 448)
        Me.MinimumSize = New System.Drawing.Size(604, 448)
        Me.Name = "frm_TorlafenOik_SearchCitizensTransactions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Καρτέλα Συναλλασσόμενου - Αναζήτηση"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
