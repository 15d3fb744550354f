Imports TalroTia.Objects

''' <summary>
''' The DAL's public calls that no window uses: reference data, reports, default values,
''' the municipality's parameters row and the working-day helpers, through the DAL's own calls.
''' </summary>
Public Class DalReferenceTests

    <Fact>
    Public Sub Ota_With_Its_DD_Nomos_And_Nomarxia_Is_Written_Read_Changed_And_Deleted()
        TestDb.Ready()
        ' Each Add call returns the new row's ID, which links the next row: nomos to nomarchy,
        ' both to the Ota, and the Ota to its DD.
        Dim nomosId As Long = Provide_Data.AddSqlNomos(New Nomos With {.NomosDescr = "Νομός Τ15"})
        Dim nomarxId As Long = Provide_Data.AddSqlNomarxia(New Nomarxia With {.NomarxDescr = "Νομαρχία Τ15", .NomosID = nomosId})
        Dim otaId As Long = Provide_Data.AddSqlOta(New Ota With {.IsDimos = True, .OtaDescr = "Δήμος Τ15", .NomosID = nomosId, .NomarxID = nomarxId, .OtaPopul = 1500, .Kod_Eklog = "15"})
        Dim ddId As Long = Provide_Data.AddSqlDD(New DD With {.OtaID = otaId, .DDDescr = "Δ.Δ. Τ15", .DDXaraktir = "ΧΩΡΙΟ", .DDPopul = 300, .DDIsEdra = True})

        ' LoadOtaFromDb also brings the descriptions of the Ota's nomos and nomarchy, which the
        ' updates below are checked through.
        Dim ota As Ota = Load_Data.LoadOtaFromDb(otaId)
        Assert.Equal("Δήμος Τ15", ota.OtaDescr)
        Assert.Equal("Νομός Τ15", ota.NomosDescr)
        Assert.Equal("Νομαρχία Τ15", ota.NomarxDescr)
        Assert.Equal(1500, ota.OtaPopul)
        ' Filters are passed as strings, here only the nomos ID with the others empty, and one
        ' matching nomarchy is expected.
        Dim nomarxies As NomarxiaCollection = Load_Data.LoadAllNomarxiaFromDb("", "", CStr(nomosId), -1)
        Assert.Equal(1, nomarxies.Count)
        Assert.Equal("Νομός Τ15", nomarxies(0).NomosDescr)
        Dim dds As DDCollection = Load_Data.LoadAllDDFromDb("", CStr(otaId), "", "", "", "", "", -1)
        Assert.Equal(1, dds.Count)
        Assert.Equal("Δήμος Τ15", dds(0).OtaDescr)
        Assert.True(dds(0).DDIsEdra)

        ota.OtaDescr = "Δήμος Τ15Β"
        Provide_Data.UpdateSqlOta(ota)
        Dim dd As DD = dds(0)
        dd.DDPopul = 310
        Provide_Data.UpdateSqlDD(dd)
        Provide_Data.UpdateSqlNomos(New Nomos With {.NomosID = nomosId, .NomosDescr = "Νομός Τ15Β"})
        Provide_Data.UpdateSqlNomarxia(New Nomarxia With {.NomarxID = nomarxId, .NomarxDescr = "Νομαρχία Τ15Β", .NomosID = nomosId})
        ota = Load_Data.LoadOtaFromDb(otaId)
        Assert.Equal("Δήμος Τ15Β", ota.OtaDescr)
        Assert.Equal("Νομός Τ15Β", ota.NomosDescr)
        Assert.Equal("Νομαρχία Τ15Β", ota.NomarxDescr)
        Assert.Equal(310, Load_Data.LoadDDFromDb(ddId).DDPopul)

        ' Rows are deleted children first: DD, Ota, nomarchy, then nomos, so no row is removed
        ' while another still points to it.
        Provide_Data.DeleteSqlDD(CStr(ddId))
        Provide_Data.DeleteSqlOta(CStr(otaId))
        Provide_Data.DeleteSqlNomarxia(CStr(nomarxId))
        Provide_Data.DeleteSqlNomos(CStr(nomosId))
        Assert.Equal(0, Load_Data.LoadAllDDFromDb("", CStr(otaId), "", "", "", "", "", -1).Count)
        Assert.Equal(0, Load_Data.LoadAllOtaFromDb(CStr(otaId), "", "", "", "", "", "", "", -1).Count)
        Assert.Equal(0, Load_Data.LoadAllNomarxiaFromDb(CStr(nomarxId), "", "", -1).Count)
        Assert.Equal(0, Load_Data.LoadAllNomosFromDb(CStr(nomosId), "", -1).Count)
    End Sub

    <Fact>
    Public Sub Report_With_Its_Parameters_Takes_The_Next_Tag_Name_And_Is_Deleted_With_Them()
        TestDb.Ready()
        ' The tag is read before the report is added; the new report takes exactly that tag, and
        ' the next call returns it plus one in two digits, so "07" would be followed by "08".
        Dim tag As String = DAL.Globals.MaxReport_TagName()
        Dim reportId As Long = Provide_Data.AddSqlReport(New Report With {.ReportTitle = "Αναφορά Τ15", .SQLQuery = "select 1", .ReportType = "Λίστα", .Sequence = 1, .ReportFileName = "r15.rpt", .ReportCategory = "Τ15"})
        Assert.Equal(tag, TestDb.Scalar("TalroTia", "SELECT Tag_Name FROM Torlafen_Reports WHERE ReportID=@p0", reportId))
        Assert.Equal((CInt(tag) + 1).ToString("00"), DAL.Globals.MaxReport_TagName())

        ' Parameters are added with Sequence 2 and then 1; the load returns @Minas first, so they
        ' come back ordered by Sequence.
        Provide_Data.AddSqlReportParameter(New ReportParameter With {.ReportID = reportId, .Caption = "Έτος", .Name = "@Etos", .ParameterType = "Int", .SQLQuery = "", .Sequence = 2})
        Provide_Data.AddSqlReportParameter(New ReportParameter With {.ReportID = reportId, .Caption = "Μήνας", .Name = "@Minas", .ParameterType = "Int", .SQLQuery = "", .Sequence = 1})
        Dim pars As ReportParameterCollection = Load_Data.LoadAllReportParametersFromDb("", CStr(reportId), "", "", "", "", -1)
        Assert.Equal(2, pars.Count)
        Assert.Equal("@Minas", pars(0).Name)
        pars(1).Caption = "Έτος αναφοράς"
        Provide_Data.UpdateSqlReportParameter(pars(1))
        Assert.Equal("Έτος αναφοράς", Load_Data.LoadReportParametersFromDb(pars(1).ParameterID).Caption)

        Dim rep As Report = Load_Data.LoadReportsFromDb(reportId)
        rep.ReportTitle = "Αναφορά Τ15Β"
        Provide_Data.UpdateSqlReport(rep)
        Assert.Equal("Αναφορά Τ15Β", Load_Data.LoadAllReportsFromDb(CStr(reportId), "", "", "", -1)(0).ReportTitle)

        ' Deleting the report also removes its parameters.
        Provide_Data.DeleteSqlReport(CStr(reportId))
        Assert.Equal(0, Load_Data.LoadAllReportsFromDb(CStr(reportId), "", "", "", -1).Count)
        Assert.Equal(0, Load_Data.LoadAllReportParametersFromDb("", CStr(reportId), "", "", "", "", -1).Count)
    End Sub

    <Fact>
    Public Sub SetDefaultValue_Inserts_The_Name_Once_And_Then_Changes_Its_Value()
        TestDb.Ready()
        ' The first call inserts the name for application 101 and returns a positive value; a
        ' second call with the same name returns -1 and changes the value, leaving one row.
        Assert.True(DAL.Globals.SetDefaultValue(101, "Def_T15_Folder", "C:\Backup") > 0)
        Assert.Equal(-1, DAL.Globals.SetDefaultValue(101, "Def_T15_Folder", "D:\Backup"))
        Dim col As DefaultValueCollection = Load_Data.LoadAllDefaultValueFromDb("", "101", "Def_T15_Folder", "", -1)
        Assert.Equal(1, col.Count)
        Assert.Equal("D:\Backup", col(0).DefValue)
        ' AppName comes from application 101, not from the default value row.
        Assert.Equal("TalroTia", col(0).AppName)

        ' An update by name that cannot reach the database says so to its caller.
        DAL.Globals.App_ConStrings("TalroTia") = "Server=127.0.0.1,1;Database=TalroTia;User ID=sa;Password=sa;Connect Timeout=2"
        ' TestDb.Ready runs in Finally, as after every change to App_ConStrings in these tests, so
        ' the unreachable server stays out of later tests.
        Try
            Assert.ThrowsAny(Of Exception)(Sub() Provide_Data.UpdateSqlDefaultValue_ByValName(col(0)))
        Finally
            TestDb.Ready()
        End Try
    End Sub

    <Fact>
    Public Sub Ota_Params_Row_Is_Updated_And_Read_With_Its_Ota_DD_Icon_And_Trace_Switch()
        TestDb.Ready()
        TestDb.Exec("TalroTia", "INSERT INTO Torlafen_Ota (IsDimos, OtaDescr) VALUES (1, @p0)", "Δήμος Παραμέτρων")
        Dim otaId As Integer = CInt(TestDb.Scalar("TalroTia", "SELECT OtaID FROM Torlafen_Ota WHERE OtaDescr=@p0", "Δήμος Παραμέτρων"))
        TestDb.Exec("TalroTia", "INSERT INTO Torlafen_DD (OtaID, DDDescr) VALUES (@p0, @p1)", otaId, "Έδρα Παραμέτρων")
        Dim ddId As Integer = CInt(TestDb.Scalar("TalroTia", "SELECT DDID FROM Torlafen_DD WHERE OtaID=@p0", otaId))
        ' A copy of the single parameters row is taken first and written back in Finally.
        Dim saved As Ota_Params = Load_Data.LoadAll_OTA_Params()
        Try
            Dim p As Ota_Params = Load_Data.LoadAll_OTA_Params()
            p.Ota_Name = "Δήμος Παραμέτρων"
            p.Ota_Nomarxia = "Νομαρχία Παραμέτρων"
            p.Ota_ID = otaId
            p.Ota_DD_ID = ddId
            Provide_Data.UpdateSqlOta_Params(p)
            p = Load_Data.LoadAll_OTA_Params()
            Assert.Equal("Δήμος Παραμέτρων", p.Ota_Name)
            Assert.Equal("Νομαρχία Παραμέτρων", p.Ota_Nomarxia)
            ' OtaDescr and OtaDDDescr are read through the Ota_ID and Ota_DD_ID just stored.
            Assert.Equal("Δήμος Παραμέτρων", p.OtaDescr)
            Assert.Equal("Έδρα Παραμέτρων", p.OtaDDDescr)

            DAL.Globals.Icon_Dimou("dimos.png")
            Assert.Equal("dimos.png", TestDb.Scalar("TalroTia", "SELECT Icon_Dimou FROM Torlafen_Ota_Params"))
            ' Enable_Trace writes the switch and Check_Trace_State reads it into Do_Trace; both
            ' are called again in Finally with 0, so Do_Trace is False afterwards.
            DAL.Globals.Enable_Trace(1)
            DAL.Globals.Check_Trace_State()
            Assert.True(DAL.Globals.Do_Trace)
        Finally
            Provide_Data.UpdateSqlOta_Params(saved)
            DAL.Globals.Icon_Dimou("")
            DAL.Globals.Enable_Trace(0)
            DAL.Globals.Check_Trace_State()
        End Try
        Assert.False(DAL.Globals.Do_Trace)
    End Sub

    <Fact>
    Public Sub Working_Days_And_Due_Date_Skip_The_Weekend_And_The_Holidays()
        ' Nothing in the program fills the holidays; they are set here the way Check_Argies reads them.
        DAL.Globals.Argies = New String(,) {{"2031-03-25", "Εθνική εορτή"}}
        Try
            ' 21 March 2031 is a Friday; one working day skips Saturday and Sunday to Monday the
            ' 24th, and two skip the holiday on the 25th to reach the 26th.
            Dim friday As New DateTime(2031, 3, 21)
            Assert.Equal(New DateTime(2031, 3, 24), DAL.Globals.Compute_DueDate(friday, 1))
            Assert.Equal(New DateTime(2031, 3, 26), DAL.Globals.Compute_DueDate(friday, 2))
            ' Zero days gives DateTime.MinValue, not the start date.
            Assert.Equal(DateTime.MinValue, DAL.Globals.Compute_DueDate(friday, 0))
            ' Compute_Ergasimes counts back the same days: Friday to Monday is 1, and Friday to
            ' Wednesday is 2.
            Assert.Equal(1, DAL.Globals.Compute_Ergasimes(friday, New DateTime(2031, 3, 24)))
            Assert.Equal(2, DAL.Globals.Compute_Ergasimes(friday, New DateTime(2031, 3, 26)))
        Finally
            ' Argies is shared, so it is cleared for the tests that follow.
            DAL.Globals.Argies = Nothing
        End Try
    End Sub

End Class
