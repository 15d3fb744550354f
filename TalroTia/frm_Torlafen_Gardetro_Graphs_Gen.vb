''' <summary>
''' The births per year chart: the window frm_Torlafen_Gardetro_Graphs_Death with its own title.
''' </summary>
Public Class frm_Torlafen_Gardetro_Graphs_Gen
    Inherits frm_Torlafen_Gardetro_Graphs_Death

    Public Sub New()
        MyBase.New()
        Me.Name = "frm_Torlafen_Gardetro_Graphs_Gen"
        Me.Text = "Γεννήσεις"
    End Sub

End Class
