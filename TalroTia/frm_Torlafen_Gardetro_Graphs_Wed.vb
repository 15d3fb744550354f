''' <summary>
''' The marriages per year chart: the window frm_Torlafen_Gardetro_Graphs_Death with its own title.
''' </summary>
Public Class frm_Torlafen_Gardetro_Graphs_Wed
    Inherits frm_Torlafen_Gardetro_Graphs_Death

    Public Sub New()
        MyBase.New()
        Me.Name = "frm_Torlafen_Gardetro_Graphs_Wed"
        Me.Text = "Γάμοι"
    End Sub

End Class
