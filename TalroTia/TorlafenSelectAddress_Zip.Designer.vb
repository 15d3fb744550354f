<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TorlafenSelectAddress_Zip
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    Friend WithEvents cmb_AddrRoad As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents txt_AddrCountry As System.Windows.Forms.TextBox
    Friend WithEvents txt_AddrNomos As System.Windows.Forms.TextBox
    Friend WithEvents txt_AddrCity As System.Windows.Forms.TextBox
    Friend WithEvents txt_AddrNo As System.Windows.Forms.TextBox
    Friend WithEvents txt_AddrZip As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmb_AddrRoad = New Janus.Windows.GridEX.EditControls.EditBox
        Me.txt_AddrCountry = New System.Windows.Forms.TextBox
        Me.txt_AddrNomos = New System.Windows.Forms.TextBox
        Me.txt_AddrCity = New System.Windows.Forms.TextBox
        Me.txt_AddrNo = New System.Windows.Forms.TextBox
        Me.txt_AddrZip = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'cmb_AddrRoad
        '
        Me.cmb_AddrRoad.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.cmb_AddrRoad.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.cmb_AddrRoad.ButtonStyle = Janus.Windows.GridEX.EditControls.EditButtonStyle.ForcedButtonAlways
        Me.cmb_AddrRoad.Location = New System.Drawing.Point(0, 2)
        Me.cmb_AddrRoad.Name = "cmb_AddrRoad"
        Me.cmb_AddrRoad.Size = New System.Drawing.Size(184, 20)
        Me.cmb_AddrRoad.TabIndex = 0
        Me.cmb_AddrRoad.TextAlignment = Janus.Windows.GridEX.TextAlignment.Near
        '
        'txt_AddrCountry
        '
        Me.txt_AddrCountry.Location = New System.Drawing.Point(0, 98)
        Me.txt_AddrCountry.Name = "txt_AddrCountry"
        Me.txt_AddrCountry.Size = New System.Drawing.Size(184, 20)
        Me.txt_AddrCountry.TabIndex = 4
        Me.txt_AddrCountry.Text = ""
        '
        'txt_AddrNomos
        '
        Me.txt_AddrNomos.Location = New System.Drawing.Point(0, 74)
        Me.txt_AddrNomos.Name = "txt_AddrNomos"
        Me.txt_AddrNomos.Size = New System.Drawing.Size(184, 20)
        Me.txt_AddrNomos.TabIndex = 3
        Me.txt_AddrNomos.Text = ""
        '
        'txt_AddrCity
        '
        Me.txt_AddrCity.Location = New System.Drawing.Point(0, 50)
        Me.txt_AddrCity.Name = "txt_AddrCity"
        Me.txt_AddrCity.Size = New System.Drawing.Size(184, 20)
        Me.txt_AddrCity.TabIndex = 2
        Me.txt_AddrCity.Text = ""
        '
        'txt_AddrNo
        '
        Me.txt_AddrNo.Location = New System.Drawing.Point(0, 26)
        Me.txt_AddrNo.Name = "txt_AddrNo"
        Me.txt_AddrNo.Size = New System.Drawing.Size(72, 20)
        Me.txt_AddrNo.TabIndex = 1
        Me.txt_AddrNo.Text = ""
        '
        'txt_AddrZip
        '
        Me.txt_AddrZip.Location = New System.Drawing.Point(0, 121)
        Me.txt_AddrZip.Name = "txt_AddrZip"
        Me.txt_AddrZip.Size = New System.Drawing.Size(72, 20)
        Me.txt_AddrZip.TabIndex = 5
        Me.txt_AddrZip.Text = ""
        '
        'TorlafenSelectAddress
        '
        Me.Controls.Add(Me.txt_AddrZip)
        Me.Controls.Add(Me.cmb_AddrRoad)
        Me.Controls.Add(Me.txt_AddrCountry)
        Me.Controls.Add(Me.txt_AddrNomos)
        Me.Controls.Add(Me.txt_AddrCity)
        Me.Controls.Add(Me.txt_AddrNo)
        Me.Name = "TorlafenSelectAddress"
        Me.Size = New System.Drawing.Size(192, 144)
        Me.ResumeLayout(False)

    End Sub

End Class
