Partial Class TorlafenSelectOtaDD
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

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
    Friend WithEvents cmb_Ota As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents cmb_DD As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents txt_NomosDescr As Janus.Windows.GridEX.EditControls.EditBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cmb_Ota = New Janus.Windows.GridEX.EditControls.EditBox
        Me.cmb_DD = New Janus.Windows.GridEX.EditControls.EditBox
        Me.txt_NomosDescr = New Janus.Windows.GridEX.EditControls.EditBox
        Me.SuspendLayout()
        '
        'cmb_Ota
        '
        Me.cmb_Ota.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.cmb_Ota.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.cmb_Ota.ButtonStyle = Janus.Windows.GridEX.EditControls.EditButtonStyle.Ellipsis
        Me.cmb_Ota.Location = New System.Drawing.Point(0, 0)
        Me.cmb_Ota.Name = "cmb_Ota"
        Me.cmb_Ota.Size = New System.Drawing.Size(144, 21)
        Me.cmb_Ota.TabIndex = 45
        Me.cmb_Ota.TextAlignment = Janus.Windows.GridEX.TextAlignment.Near
        '
        'cmb_DD
        '
        Me.cmb_DD.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.cmb_DD.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.cmb_DD.ButtonStyle = Janus.Windows.GridEX.EditControls.EditButtonStyle.Ellipsis
        Me.cmb_DD.Location = New System.Drawing.Point(0, 24)
        Me.cmb_DD.Name = "cmb_DD"
        Me.cmb_DD.Size = New System.Drawing.Size(144, 21)
        Me.cmb_DD.TabIndex = 46
        Me.cmb_DD.TextAlignment = Janus.Windows.GridEX.TextAlignment.Near
        '
        'txt_NomosDescr
        '
        Me.txt_NomosDescr.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.txt_NomosDescr.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.txt_NomosDescr.Enabled = False
        Me.txt_NomosDescr.Location = New System.Drawing.Point(0, 48)
        Me.txt_NomosDescr.Name = "txt_NomosDescr"
        Me.txt_NomosDescr.ReadOnly = True
        Me.txt_NomosDescr.Size = New System.Drawing.Size(186, 21)
        Me.txt_NomosDescr.TabIndex = 47
        Me.txt_NomosDescr.TextAlignment = Janus.Windows.GridEX.TextAlignment.Near
        '
        'TorlafenSelectOtaDD
        '
        Me.Controls.Add(Me.txt_NomosDescr)
        Me.Controls.Add(Me.cmb_DD)
        Me.Controls.Add(Me.cmb_Ota)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Name = "TorlafenSelectOtaDD"
        Me.Size = New System.Drawing.Size(280, 128)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
