''' <summary>
''' The chosen fiscal year's payment orders per month (usp_MIS_Endalmatop_PerMonth): the window
''' frm_TorlafenOik_Plirotheda with its own procedure and title.
''' </summary>
Public Class frm_TorlafenOik_Endalmatop
    Inherits frm_TorlafenOik_Plirotheda

    Public Sub New()
        MyBase.New()
        Me.Procedure = "usp_MIS_Endalmatop_PerMonth"
        Me.Name = "frm_TorlafenOik_Endalmatop"
        Me.Text = "Ενταλματοποιηθέντα ανά Μήνα"
    End Sub

End Class
