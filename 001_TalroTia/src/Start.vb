Module Start

    Public Sub Main()
        Application.EnableVisualStyles()
        DAL.Globals.Read_ConnStrings()
    End Sub

End Module
