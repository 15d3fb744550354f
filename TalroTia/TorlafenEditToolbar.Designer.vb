<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TorlafenEditToolbar
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
    Public WithEvents ImageList1 As System.Windows.Forms.ImageList

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(TorlafenEditToolbar))
        Me.bt_New = New Janus.Windows.EditControls.UIButton
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.bt_Edit = New Janus.Windows.EditControls.UIButton
        Me.bt_Delete = New Janus.Windows.EditControls.UIButton
        Me.bt_First = New Janus.Windows.EditControls.UIButton
        Me.bt_Close = New Janus.Windows.EditControls.UIButton
        Me.bt_Save = New Janus.Windows.EditControls.UIButton
        Me.bt_Last = New Janus.Windows.EditControls.UIButton
        Me.bt_Next = New Janus.Windows.EditControls.UIButton
        Me.bt_Previous = New Janus.Windows.EditControls.UIButton
        Me.lbl_Rec = New System.Windows.Forms.Label
        Me.bt_Print = New Janus.Windows.EditControls.UIButton
        Me.bt_Search = New Janus.Windows.EditControls.UIButton
        Me.bt_Help = New Janus.Windows.EditControls.UIButton
        Me.SuspendLayout()
        '
        'bt_New
        '
        Me.bt_New.ImageIndex = 20
        Me.bt_New.ImageList = Me.ImageList1
        Me.bt_New.Location = New System.Drawing.Point(0, 2)
        Me.bt_New.Name = "bt_New"
        Me.bt_New.Size = New System.Drawing.Size(24, 24)
        Me.bt_New.TabIndex = 0
        Me.bt_New.ToolTipText = "Νέα εγγραφή (F3)"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'bt_Edit
        '
        Me.bt_Edit.ImageIndex = 1
        Me.bt_Edit.ImageList = Me.ImageList1
        Me.bt_Edit.Location = New System.Drawing.Point(24, 2)
        Me.bt_Edit.Name = "bt_Edit"
        Me.bt_Edit.Size = New System.Drawing.Size(24, 24)
        Me.bt_Edit.TabIndex = 1
        Me.bt_Edit.ToolTipText = "Διόρθωση εγγραφής (F2)"
        '
        'bt_Delete
        '
        Me.bt_Delete.ImageIndex = 9
        Me.bt_Delete.ImageList = Me.ImageList1
        Me.bt_Delete.Location = New System.Drawing.Point(58, 2)
        Me.bt_Delete.Name = "bt_Delete"
        Me.bt_Delete.Size = New System.Drawing.Size(24, 24)
        Me.bt_Delete.TabIndex = 2
        Me.bt_Delete.ToolTipText = "Διαγραφή"
        '
        'bt_First
        '
        Me.bt_First.ImageIndex = 10
        Me.bt_First.ImageList = Me.ImageList1
        Me.bt_First.Location = New System.Drawing.Point(90, 2)
        Me.bt_First.Name = "bt_First"
        Me.bt_First.Size = New System.Drawing.Size(24, 24)
        Me.bt_First.TabIndex = 3
        Me.bt_First.ToolTipText = "Πρώτη Εγγραφή"
        '
        'bt_Close
        '
        Me.bt_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Close.ImageIndex = 14
        Me.bt_Close.ImageList = Me.ImageList1
        Me.bt_Close.Location = New System.Drawing.Point(516, 2)
        Me.bt_Close.Name = "bt_Close"
        Me.bt_Close.Size = New System.Drawing.Size(24, 24)
        Me.bt_Close.TabIndex = 11
        Me.bt_Close.ToolTipText = "Κλείσιμο (ESC)"
        '
        'bt_Save
        '
        Me.bt_Save.ImageIndex = 15
        Me.bt_Save.ImageList = Me.ImageList1
        Me.bt_Save.Location = New System.Drawing.Point(268, 2)
        Me.bt_Save.Name = "bt_Save"
        Me.bt_Save.Size = New System.Drawing.Size(24, 24)
        Me.bt_Save.TabIndex = 7
        Me.bt_Save.ToolTipText = "Αποθήκευση (F10)"
        '
        'bt_Last
        '
        Me.bt_Last.ImageIndex = 11
        Me.bt_Last.ImageList = Me.ImageList1
        Me.bt_Last.Location = New System.Drawing.Point(237, 2)
        Me.bt_Last.Name = "bt_Last"
        Me.bt_Last.Size = New System.Drawing.Size(24, 24)
        Me.bt_Last.TabIndex = 6
        Me.bt_Last.ToolTipText = "Τελευταία Εγγραφή"
        '
        'bt_Next
        '
        Me.bt_Next.ImageIndex = 12
        Me.bt_Next.ImageList = Me.ImageList1
        Me.bt_Next.Location = New System.Drawing.Point(213, 2)
        Me.bt_Next.Name = "bt_Next"
        Me.bt_Next.Size = New System.Drawing.Size(24, 24)
        Me.bt_Next.TabIndex = 5
        Me.bt_Next.ToolTipText = "Επόμενη Εγγραφή"
        '
        'bt_Previous
        '
        Me.bt_Previous.ImageIndex = 13
        Me.bt_Previous.ImageList = Me.ImageList1
        Me.bt_Previous.Location = New System.Drawing.Point(114, 2)
        Me.bt_Previous.Name = "bt_Previous"
        Me.bt_Previous.Size = New System.Drawing.Size(24, 24)
        Me.bt_Previous.TabIndex = 4
        Me.bt_Previous.ToolTipText = "Προηγούμενη Εγγραφή"
        '
        'lbl_Rec
        '
        Me.lbl_Rec.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Rec.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.lbl_Rec.Location = New System.Drawing.Point(139, 4)
        Me.lbl_Rec.Name = "lbl_Rec"
        Me.lbl_Rec.Size = New System.Drawing.Size(73, 20)
        Me.lbl_Rec.TabIndex = 300
        Me.lbl_Rec.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bt_Print
        '
        Me.bt_Print.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Print.ImageIndex = 18
        Me.bt_Print.ImageList = Me.ImageList1
        Me.bt_Print.Location = New System.Drawing.Point(436, 2)
        Me.bt_Print.Name = "bt_Print"
        Me.bt_Print.Size = New System.Drawing.Size(24, 24)
        Me.bt_Print.TabIndex = 8
        Me.bt_Print.ToolTipText = "Εκτύπωση"
        '
        'bt_Search
        '
        Me.bt_Search.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Search.ImageIndex = 2
        Me.bt_Search.ImageList = Me.ImageList1
        Me.bt_Search.Location = New System.Drawing.Point(464, 2)
        Me.bt_Search.Name = "bt_Search"
        Me.bt_Search.Size = New System.Drawing.Size(24, 24)
        Me.bt_Search.TabIndex = 9
        Me.bt_Search.ToolTipText = "Αναζήτηση"
        '
        'bt_Help
        '
        Me.bt_Help.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Help.ImageIndex = 19
        Me.bt_Help.ImageList = Me.ImageList1
        Me.bt_Help.Location = New System.Drawing.Point(491, 2)
        Me.bt_Help.Name = "bt_Help"
        Me.bt_Help.Size = New System.Drawing.Size(24, 24)
        Me.bt_Help.TabIndex = 10
        Me.bt_Help.ToolTipText = "Βοήθεια (F1)"
        '
        'TorlafenEditToolbar
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.bt_Help)
        Me.Controls.Add(Me.bt_Search)
        Me.Controls.Add(Me.bt_Print)
        Me.Controls.Add(Me.lbl_Rec)
        Me.Controls.Add(Me.bt_Previous)
        Me.Controls.Add(Me.bt_Next)
        Me.Controls.Add(Me.bt_Last)
        Me.Controls.Add(Me.bt_Save)
        Me.Controls.Add(Me.bt_Close)
        Me.Controls.Add(Me.bt_First)
        Me.Controls.Add(Me.bt_Delete)
        Me.Controls.Add(Me.bt_Edit)
        Me.Controls.Add(Me.bt_New)
        Me.Name = "TorlafenEditToolbar"
        Me.Size = New System.Drawing.Size(540, 28)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents bt_New As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Edit As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Delete As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_First As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Close As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Save As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Last As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Next As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Previous As Janus.Windows.EditControls.UIButton
    Friend WithEvents lbl_Rec As System.Windows.Forms.Label
    Friend WithEvents bt_Print As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Search As Janus.Windows.EditControls.UIButton
    Friend WithEvents bt_Help As Janus.Windows.EditControls.UIButton

End Class
