Imports System.Windows.Forms
Imports TalroTia

''' <summary>
''' Tests of the TorlafenOTA windows against the shared test database. Each test starts with Clear
''' and inserts only its own citizens, so the counts it asserts cover exactly those rows.
''' </summary>
Public Class OtaTests

    ''' <summary>Empties the register, so each test counts only the citizens it inserts.</summary>
    Private Sub Clear()
        ' Ready must run before any Exec, because Exec builds its connection string from the
        ' server that Ready starts and from the port it picks.
        TestDb.Ready()
        ' Citizens are deleted before nationalities, so no citizen row is left holding an IthagID
        ' whose nationality is already gone.
        TestDb.Exec("TorlafenOTA", "DELETE FROM Dimotes")
        TestDb.Exec("TorlafenOTA", "DELETE FROM Ithageneies")
    End Sub

    ''' <summary>
    ''' Exec turns each Nothing for the birth date, the removal date or the nationality into DBNull.
    ''' A citizen with a removal date counts as having left the register from that date on.
    ''' </summary>
    Private Sub AddCitizen(fylo As String, born As Object, registered As Date, removed As Object, ithag As Object)
        TestDb.Exec("TorlafenOTA", "INSERT INTO Dimotes (Fylo, ImerominiaGennisis, ImerominiaEggrafis, ImerominiaDiagrafis, IthagID) VALUES (@p0, @p1, @p2, @p3, @p4)", fylo, born, registered, removed, ithag)
    End Sub

    ''' <summary>A birth date that makes the citizen this many years old today.</summary>
    Private Function Aged(years As Integer) As Date
        ' The extra day back puts the birthday at yesterday, so the age has just been reached and
        ' cannot round down. If today is the 15th, the birth date is the 14th of the same month,
        ' that many years earlier.
        Return Now.Date.AddYears(-years).AddDays(-1)
    End Function

    ''' <summary>Whether closing a window left its grid layout beside the exe; removes it.</summary>
    Private Function TakeLayout(window As String) As Boolean
        ' The layout file name includes Globals.UserName, so it must match the user that was
        ' logged in when the window closed.
        Dim f As String = IO.Path.Combine(Application.StartupPath, "1032", Globals.UserName & "_TorlafenOTA_" & window & ".gxl")
        ' Existence is read before the delete, because File.Delete does not fail on a missing file
        ' and the check would be lost afterwards.
        TakeLayout = IO.File.Exists(f)
        IO.File.Delete(f)
    End Function

    ''' <summary>
    ''' Elements are joined in chart order as name=value pairs, so one string assertion checks both
    ''' the values and their order.
    ''' </summary>
    Private Function Values(s As dotnetCHARTING.WinForms.Series) As String
        Return String.Join(" ", s.Elements.Select(Function(e) e.Name & "=" & e.YValue))
    End Function

    <Fact>
    Public Sub Overview_At_A_Date_Over_Two_Years_With_A_Sex_Missing_And_Its_Chart()
        Clear()
        ' This gives two men at the end of 2091. A third man arrives in 2092 (three men) and the
        ' second man leaves in early 2093 (two men). Women: one in 2092 and two by mid-2093.
        AddCitizen("Male", Nothing, #3/1/2091#, Nothing, Nothing)
        AddCitizen("Male", Nothing, #4/1/2091#, #3/1/2093#, Nothing)
        AddCitizen("Male", Nothing, #2/1/2092#, Nothing, Nothing)
        AddCitizen("Female", Nothing, #5/1/2092#, Nothing, Nothing)
        AddCitizen("Female", Nothing, #1/10/2093#, Nothing, Nothing)
        Using main As New Form
            OpenHub(Of frm_TorlafenOTA)(main).bt_Prot_Main.PerformClick()
            Application.DoEvents()
            Dim w As frm_TorlafenOTA_OverallView = TestUi.Child(Of frm_TorlafenOTA_OverallView)(main)
            w.dt_Date.BindableValue = #6/30/2093#
            w.txt_Num_Etos.Num_Text = "2"
            w.ubt_Search.PerformClick()
            Application.DoEvents()
            Dim g = w.GridEX1
            Dim rows As New List(Of String)
            For i As Integer = 0 To g.RowCount - 1
                Dim r = g.GetRow(i)
                ' Each empty cell becomes an empty string, which is why the expected rows contain
                ' double spaces.
                rows.Add(String.Join(" ", New String() {"Etos", "Male", "Male_Pososto", "Female", "Female_Pososto", "Synolo", "Synolo_Pososto"}.Select(Function(k) r.Cells(k).Value.ToString())))
            Next
            ' At the end of 2091 there is no woman: her columns stay empty and the rest still shows.
            Assert.Equal(New String() {"2093 2 -33% 2 100% 4 0%", "2092 3 50% 1  4 100%", "2091 2    2 "}, rows)

            ' The chart lists the years oldest first, in the reverse of the grid's order. Series 0
            ' is men, 1 is women and 2 is the total. A year with no women is drawn as 0, where the
            ' grid leaves the cell blank.
            TestUi.OnModal(Of frm_TorlafenOTA_GraphOverall)(AddressOf w.ubt_Graph.PerformClick, Sub(f)
                                     Dim c = f.Chart1
                                     Assert.Equal(3, c.SeriesCollection.Count)
                                     Assert.Equal("2091=2 2092=3 2093=2", Values(c.SeriesCollection(0)))
                                     Assert.Equal("2091=0 2092=1 2093=2", Values(c.SeriesCollection(1)))
                                     Assert.Equal("2091=2 2092=4 2093=4", Values(c.SeriesCollection(2)))
                                 End Sub)
            w.Close()
            ' Its result is not checked; it only removes a file of that name if one exists.
            TakeLayout("AgePerDecade")
            ' Closing keeps the user's grid layout in the 1032 folder beside the exe.
            Assert.True(TakeLayout("OverallView"))
        End Using
    End Sub

    <Fact>
    Public Sub Nationalities_Count_Current_Citizens_And_Draw_The_Pie()
        Clear()
        ' The IDs are fixed so that they match the IthagID values passed to AddCitizen below.
        TestDb.Exec("TorlafenOTA", "INSERT INTO Ithageneies (IthagID, IthagDescr) VALUES (1, N'ΕΛΛΗΝΙΚΗ'), (2, N'ΑΛΒΑΝΙΚΗ')")
        For i As Integer = 1 To 3
            AddCitizen("Male", Nothing, #1/1/2000#, Nothing, 1)
        Next
        AddCitizen("Female", Nothing, #1/1/2000#, Nothing, 2)
        ' This woman has been removed, so nationality 2 counts only the one current citizen and
        ' not two.
        AddCitizen("Female", Nothing, #1/1/2000#, #1/1/2001#, 2)
        Using main As New Form
            OpenHub(Of frm_TorlafenOTA)(main).bt_Frequently.PerformClick()
            Application.DoEvents()
            Dim w As frm_TorlafenOTA_Count_Ithag = TestUi.Child(Of frm_TorlafenOTA_Count_Ithag)(main)
            Dim g = w.GridEX1
            Assert.Equal(2, g.RowCount)
            Assert.Equal("ΕΛΛΗΝΙΚΗ", g.GetRow(0).Cells("IthagDescr").Value)
            Assert.Equal(3, CInt(g.GetRow(0).Cells("cnt").Value))
            Assert.Equal("ΑΛΒΑΝΙΚΗ", g.GetRow(1).Cells("IthagDescr").Value)
            Assert.Equal(1, CInt(g.GetRow(1).Cells("cnt").Value))

            w.ubt_Graph.PerformClick()
            Application.DoEvents()
            ' The pie opens as a form owned by the count window rather than as a modal dialog, so
            ' it is found through OwnedForms.
            Dim pie As frm_TorlafenOTA_GraphIthag = w.OwnedForms.OfType(Of frm_TorlafenOTA_GraphIthag)().Single()
            Assert.Equal("ΕΛΛΗΝΙΚΗ=3 ΑΛΒΑΝΙΚΗ=1", Values(pie.Chart1.SeriesCollection(0)))
            pie.Close()
            w.Close()
            TakeLayout("Count_Ithag")
        End Using
    End Sub

    ''' <summary>Unknown age, 5, 10 (a day past the birthday), 20 (birthday tomorrow, so not yet 21), 11 and 85.</summary>
    Private Sub AddAges()
        AddCitizen("Male", Nothing, #1/1/2000#, Nothing, Nothing)
        AddCitizen("Female", Aged(5), #1/1/2000#, Nothing, Nothing)
        AddCitizen("Male", Aged(10), #1/1/2000#, Nothing, Nothing)
        ' The 21st birthday falls tomorrow, so this citizen is still 20 and belongs in the 11-20
        ' band.
        AddCitizen("Female", Now.Date.AddYears(-21).AddDays(1), #1/1/2000#, Nothing, Nothing)
        AddCitizen("Female", Aged(11), #1/1/2000#, Nothing, Nothing)
        AddCitizen("Male", Aged(85), #1/1/2000#, Nothing, Nothing)
        ' This man has been removed, so he is left out of every band and of the total of 6.
        AddCitizen("Male", Aged(40), #1/1/2000#, #1/1/2001#, Nothing)
    End Sub

    <Fact>
    Public Sub Age_Bands_With_An_Unknown_Birth_Date_And_Their_Chart()
        Clear()
        AddAges()
        Using main As New Form
            OpenHub(Of frm_TorlafenOTA)(main).ubt_AgePerDecade.PerformClick()
            Application.DoEvents()
            Dim w As frm_TorlafenOTA_AgePerDecade = TestUi.Child(Of frm_TorlafenOTA_AgePerDecade)(main)
            Dim g = w.GridEX1
            Dim rows As New List(Of String)
            For i As Integer = 0 To g.RowCount - 1
                rows.Add(g.GetRow(i).Cells("Years").Value & " " & g.GetRow(i).Cells("cnt").Value & " " & g.GetRow(i).Cells("cnt_Pososto").Value.ToString())
            Next
            ' The percentages are shares of the 6 current citizens: 1/6 = 16.7% shows as 17% and
            ' 2/6 as 33%. Empty bands show a blank percentage.
            Assert.Equal(New String() {"Άγνωστη Ηλικία 1 17%", "0 - 10 2 33%", "11 - 20 2 33%", "21 - 30 0 ", "31 - 40 0 ", "41 - 50 0 ", "51 - 60 0 ", "61 - 70 0 ", "71 - 80 0 ", "81 - ... 1 17%"}, rows)
            Assert.Equal("Σύνολο :      6", w.Label1.Text)

            TestUi.OnModal(Of frm_TorlafenOTA_GraphAgePerDecade)(AddressOf w.bt_Graph.PerformClick,
                Sub(f) Assert.Equal("Άγνωστη Ηλικία=1 0 - 10=2 11 - 20=2 21 - 30=0 31 - 40=0 41 - 50=0 51 - 60=0 61 - 70=0 71 - 80=0 81 - ...=1", Values(f.Chart1.SeriesCollection(0))))
            w.Close()
            TakeLayout("AgePerDecade")
        End Using
    End Sub

    <Fact>
    Public Sub Search_Shows_Men_And_Women_Per_Age_Band()
        Clear()
        AddAges()
        Using main As New Form
            OpenHub(Of frm_TorlafenOTA)(main).ubt_AgePerDecade.PerformClick()
            Application.DoEvents()
            Dim w As frm_TorlafenOTA_AgePerDecade = TestUi.Child(Of frm_TorlafenOTA_AgePerDecade)(main)
            Dim rows As New List(Of String)
            ' The rows are read inside the callback while the modal form is still open.
            TestUi.OnModal(Of frm_TorlafenOTA_ShowCountM_F)(AddressOf w.ubt_Search.PerformClick, Sub(f)
                                      Dim g = f.GridEX1
                                      For i As Integer = 0 To g.RowCount - 1
                                          rows.Add(String.Join(" ", New String() {"Years", "Male", "Female", "Synolo"}.Select(Function(k) g.GetRow(i).Cells(k).Value.ToString())))
                                      Next
                                  End Sub)
            Assert.Equal(10, rows.Count)
            Assert.Equal("Άγνωστη Ηλικία 1 0 1", rows(0))
            ' The man aged 10 and the woman aged 5 share the 0-10 band.
            Assert.Equal("0 - 10 1 1 2", rows(1))
            Assert.Equal("11 - 20 0 2 2", rows(2))
            Assert.Equal("21 - 30 0 0 0", rows(3))
            Assert.Equal("81 - ... 1 0 1", rows(9))
            w.Close()
            TakeLayout("AgePerDecade")
        End Using
    End Sub

    <Fact>
    Public Sub Demo_Mode_Hub_Shows_A_Notice_Instead_Of_Nationalities()
        Clear()
        Using main As New Form
            Dim hub As frm_TorlafenOTA = OpenHub(Of frm_TorlafenOTA)(main)
            ' Demo mode is switched on only after the hub is open and is reset in Finally, so
            ' later tests in the same process do not inherit it.
            Globals.Mode_Demo = True
            Try
                TestUi.OnModal(Of Form)(AddressOf hub.bt_Frequently.PerformClick, Sub(f) Assert.Equal("Demo Version", TestUi.MessageText(f)))
            Finally
                Globals.Mode_Demo = False
            End Try
            ' In demo mode, the notice replaces the nationality window and nothing is opened.
            Assert.Null(TestUi.Child(Of frm_TorlafenOTA_Count_Ithag)(main))
        End Using
    End Sub

End Class
