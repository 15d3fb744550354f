''' <summary>
''' The births per month chart: the window frm_Torlafen_Gardetro_Graphs_Death_PerMonth with its own title.
''' </summary>
Public Class frm_Torlafen_Gardetro_Graphs_Gen_PerMonth
    Inherits frm_Torlafen_Gardetro_Graphs_Death_PerMonth

    Public Sub New()
        MyBase.New()
        Me.Name = "frm_Torlafen_Gardetro_Graphs_Gen_PerMonth"
        Me.Text = "Γεννήσεις - Ανάλυση Έτους "
    End Sub

End Class
