''' <summary>
''' Checks that Globals.Read_ConnStrings fills App_ConStrings from TalroTia_config.xml beside the
''' executable. A plain TalroTia string is expected back unchanged. A Protocol string written with
''' Encrypt_Constring is expected back in plain form. A Kliseis key whose server cannot be reached
''' within its two-second timeout is expected to be left out. Afterwards the file's former content
''' is written back, or the file is deleted, and TestDb.Ready runs again.
''' </summary>
Public Class ConfigTests

    <Fact>
    Public Sub Read_ConnStrings_Loads_The_Keys_That_Connect()
        TestDb.Ready()
        Dim file As String = Application.StartupPath & "/TalroTia_config.xml"
        Dim saved As String = If(IO.File.Exists(file), IO.File.ReadAllText(file), Nothing)
        Try
            IO.File.WriteAllText(file, "<configuration><TalroTia>" & TestDb.ConString("TalroTia") & "</TalroTia>" &
                "<Protocol>" & Globals.Encrypt_Constring(TestDb.ConString("Protocol")) & "</Protocol>" &
                "<Kliseis>Server=127.0.0.1,1;Database=Kliseis;User ID=sa;Password=sa;Connect Timeout=2</Kliseis></configuration>")
            Globals.App_ConStrings.Clear()
            Globals.Read_ConnStrings()
            Assert.Equal(TestDb.ConString("TalroTia"), Globals.App_ConStrings("TalroTia"))
            Assert.Equal(TestDb.ConString("Protocol"), Globals.App_ConStrings("Protocol"))
            Assert.False(Globals.App_ConStrings.ContainsKey("Kliseis"))
        Finally
            If saved Is Nothing Then IO.File.Delete(file) Else IO.File.WriteAllText(file, saved)
            TestDb.Ready()
        End Try
    End Sub

End Class
