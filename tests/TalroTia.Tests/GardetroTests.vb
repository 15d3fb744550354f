''' <summary>
''' The civil registry module: the hub (frm_Torlafen_Gardetro), the yearly windows it opens,
''' their month analyses and a chart, on rows each test inserts for its own years.
''' </summary>
Public Class GardetroTests

    ''' <summary>
    ''' Clicks, then pumps the message queue once, so that what the click leaves queued on the UI
    ''' thread is handled before the caller reads any control.
    ''' </summary>
    Private Shared Sub Press(ByVal button As Janus.Windows.EditControls.UIButton)
        button.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>Opens the hub, presses one of its buttons and returns the yearly window it opened.</summary>
    Private Shared Function Yearly(Of T As Form)(ByVal button As Func(Of frm_Torlafen_Gardetro, Janus.Windows.EditControls.UIButton)) As T
        ' Tests insert their rows after their own Ready call and before this one, and they read
        ' those rows back through the window opened here.
        TestDb.Ready()
        Dim hub As New frm_Torlafen_Gardetro
        hub.Show()
        Application.DoEvents()
        Press(button(hub))
        ' First throws if the button opened no form of type T, so the test fails here rather than
        ' at a later assert.
        Dim f As T = Application.OpenForms.OfType(Of T)().First()
        ' Only the hub closes here; the caller reads the returned yearly window and closes it
        ' itself.
        hub.Close()
        Return f
    End Function

    ''' <summary>
    ''' Inserts n identical birth rows, one statement each; n of zero or less inserts none. The year
    ''' key etos is passed apart from the date, and every caller keeps both in the same year.
    ''' </summary>
    Private Shared Sub Gen(ByVal etos As Integer, ByVal day As Date, ByVal sex As String, ByVal n As Integer)
        For i As Integer = 1 To n
            TestDb.Exec("Torlafen_Gardetro", "INSERT INTO Gardetro_Gen (ID_Etos, Gen_Date, Child_Sex) VALUES (@p0, @p1, @p2)", etos, day, sex)
        Next
    End Sub

    <Fact>
    Public Sub Hub_Shows_The_Years_Births_By_Sex()
        TestDb.Ready()
        ' 1901 gets two "Α" rows and one "Θ" row. The 1900 row lies outside the chosen year and
        ' must not be counted, so the grid holds 2 rows, one per sex.
        Gen(1901, #3/1/1901#, "Α", 2)
        Gen(1901, #4/1/1901#, "Θ", 1)
        Gen(1900, #3/1/1900#, "Θ", 1)

        Dim hub As New frm_Torlafen_Gardetro
        hub.Show()
        Application.DoEvents()
        ' The year is typed into Year_C before bt_Gen is pressed.
        hub.Year_C.Text = "1901"
        Press(hub.bt_Gen)
        Dim g As Janus.Windows.GridEX.GridEX = hub.GridEX1

        Assert.Equal(2, g.RowCount)
        Assert.Equal(2, CInt(RowOf(g, "Child_Sex", "Α").Cells("cnt").Value))
        Assert.Equal(1, CInt(RowOf(g, "Child_Sex", "Θ").Cells("cnt").Value))
        hub.Close()
    End Sub

    <Fact>
    Public Sub Births_Per_Year_With_Total_And_Change()
        TestDb.Ready()
        ' 1950 totals 4 and 1951 totals 6, of which four are "Α" (Male) and two "Θ" (Female). The
        ' change is (6 − 4) / 4 = 50%, shown as text with a percent sign.
        Gen(1950, #5/1/1950#, "Α", 2)
        Gen(1950, #5/1/1950#, "Θ", 2)
        Gen(1951, #5/1/1951#, "Α", 4)
        Gen(1951, #6/1/1951#, "Θ", 2)

        Dim f As frm_Torlafen_Gardetro_Gen = Yearly(Of frm_Torlafen_Gardetro_Gen)(Function(h) h.UiButton1)
        Dim r As Janus.Windows.GridEX.GridEXRow = RowOf(f.GridEX1, "Etos", 1951)
        f.Close()

        Assert.Equal(4, CInt(r.Cells("Male").Value))
        Assert.Equal(2, CInt(r.Cells("Female").Value))
        Assert.Equal(6, CInt(r.Cells("Synolo").Value))
        Assert.Equal("50%", CStr(r.Cells("Synolo_Pososta").Value))
    End Sub

    <Fact>
    Public Sub Deaths_Per_Year_With_Total_And_Change()
        TestDb.Ready()
        ' Each triple is year, sex and count. 1960 totals 5 and 1961 totals 4, so 1961's change is
        ' (4 − 5) / 5 = −20%; a drop keeps its minus sign in the text.
        For Each d As Object() In {New Object() {1960, "Α", 3}, New Object() {1960, "Θ", 2}, New Object() {1961, "Α", 1}, New Object() {1961, "Θ", 3}}
            For i As Integer = 1 To CInt(d(2))
                TestDb.Exec("Torlafen_Gardetro", "INSERT INTO Gardetro_Death (ID_Etos, Death_Date, Sex) VALUES (@p0, @p1, @p2)", d(0), New Date(CInt(d(0)), 2, 1), d(1))
            Next
        Next

        Dim f As frm_Torlafen_Gardetro_Death = Yearly(Of frm_Torlafen_Gardetro_Death)(Function(h) h.bt_Death)
        Dim r As Janus.Windows.GridEX.GridEXRow = RowOf(f.GridEX1, "Etos", 1961)
        f.Close()

        Assert.Equal(1, CInt(r.Cells("Male").Value))
        Assert.Equal(3, CInt(r.Cells("Female").Value))
        Assert.Equal(4, CInt(r.Cells("Synolo").Value))
        Assert.Equal("-20%", CStr(r.Cells("Synolo_Pososta").Value))
    End Sub

    <Fact>
    Public Sub Marriages_Per_Year_With_Total_And_Change()
        TestDb.Ready()
        ' Each pair is year and Wed_Type. 1971 has two type 1 rows, counted as Thr, and one type
        ' 2, counted as Others. 1970 has 2 rows in all, so the change is (3 − 2) / 2 = 50%.
        For Each w As Integer() In {New Integer() {1970, 1}, New Integer() {1970, 2}, New Integer() {1971, 1}, New Integer() {1971, 1}, New Integer() {1971, 2}}
            TestDb.Exec("Torlafen_Gardetro", "INSERT INTO Gardetro_Wed (ID_Etos, Wed_Date, Wed_Type) VALUES (@p0, @p1, @p2)", w(0), New Date(w(0), 9, 1), w(1))
        Next

        Dim f As frm_Torlafen_Gardetro_Wed = Yearly(Of frm_Torlafen_Gardetro_Wed)(Function(h) h.bt_Wed)
        Dim r As Janus.Windows.GridEX.GridEXRow = RowOf(f.GridEX1, "Etos", 1971)
        f.Close()

        Assert.Equal(2, CInt(r.Cells("Thr").Value))
        Assert.Equal(1, CInt(r.Cells("Others").Value))
        Assert.Equal(3, CInt(r.Cells("Synolo").Value))
        Assert.Equal("50%", CStr(r.Cells("Synolo_Pososta").Value))
    End Sub

    <Fact>
    Public Sub Births_Month_Analysis_Of_A_Year()
        TestDb.Ready()
        ' Two January births and one in March. February has none and is not listed, so the month
        ' window shows 2 rows in month order.
        Gen(2090, #1/15/2090#, "Α", 1)
        Gen(2090, #1/20/2090#, "Θ", 1)
        Gen(2090, #3/2/2090#, "Α", 1)

        Dim f As frm_Torlafen_Gardetro_Gen = Yearly(Of frm_Torlafen_Gardetro_Gen)(Function(h) h.UiButton1)
        RowOf(f.GridEX1, "Etos", 2090)
        TestUi.OnModal(Of frm_Torlafen_Gardetro_Gen_PerMonth)(AddressOf f.bt_Etos_Detailed.PerformClick,
            Sub(m)
                Dim g As Janus.Windows.GridEX.GridEX = m.GridEX1
                Assert.Equal(2, g.RowCount)
                Assert.Equal("Ιαν", CStr(g.GetRow(0).Cells("M_Short_Name").Value))
                Assert.Equal(2, CInt(g.GetRow(0).Cells("Synolo").Value))
                Assert.Equal("Μαρ", CStr(g.GetRow(1).Cells("M_Short_Name").Value))
                Assert.Equal(1, CInt(g.GetRow(1).Cells("male").Value))
                Assert.Equal(0, CInt(g.GetRow(1).Cells("female").Value))
                Assert.Contains("2090", m.Text)
                ' Label1 ends with the year's total, 1 + 1 + 1 = 3.
                Assert.EndsWith(" 3", m.Label1.Text)
            End Sub)
        f.Close()
    End Sub

    <Fact>
    Public Sub Deaths_Month_Analysis_Of_A_Year()
        TestDb.Ready()
        For Each d As Date In {#2/3/2090#, #2/9/2090#, #12/1/2090#}
            ' Only the death on the 9th is "Θ", so February counts one female among its 2 deaths
            ' and December holds the third.
            TestDb.Exec("Torlafen_Gardetro", "INSERT INTO Gardetro_Death (ID_Etos, Death_Date, Sex) VALUES (2090, @p0, @p1)", d, If(d.Day = 9, "Θ", "Α"))
        Next

        Dim f As frm_Torlafen_Gardetro_Death = Yearly(Of frm_Torlafen_Gardetro_Death)(Function(h) h.bt_Death)
        RowOf(f.GridEX1, "Etos", 2090)
        TestUi.OnModal(Of frm_Torlafen_Gardetro_Death_PerMonth)(AddressOf f.bt_Etos_Detailed.PerformClick,
            Sub(m)
                Dim g As Janus.Windows.GridEX.GridEX = m.GridEX1
                Assert.Equal(2, g.RowCount)
                Assert.Equal("Φεβ", CStr(g.GetRow(0).Cells("M_Short_Name").Value))
                Assert.Equal(1, CInt(g.GetRow(0).Cells("female").Value))
                Assert.Equal(2, CInt(g.GetRow(0).Cells("Synolo").Value))
                Assert.Equal("Δεκ", CStr(g.GetRow(1).Cells("M_Short_Name").Value))
            End Sub)
        f.Close()
    End Sub

    <Fact>
    Public Sub Marriages_Month_Analysis_Of_A_Year()
        TestDb.Ready()
        ' June has one wedding of each type and July one of type 1, so the June row shows Thr 1,
        ' Others 1 and total 2.
        For Each w As Object() In {New Object() {#6/6/2090#, 1}, New Object() {#6/20/2090#, 2}, New Object() {#7/1/2090#, 1}}
            TestDb.Exec("Torlafen_Gardetro", "INSERT INTO Gardetro_Wed (ID_Etos, Wed_Date, Wed_Type) VALUES (2090, @p0, @p1)", w(0), w(1))
        Next

        Dim f As frm_Torlafen_Gardetro_Wed = Yearly(Of frm_Torlafen_Gardetro_Wed)(Function(h) h.bt_Wed)
        RowOf(f.GridEX1, "Etos", 2090)
        TestUi.OnModal(Of frm_Torlafen_Gardetro_Wed_PerMonth)(AddressOf f.bt_Etos_Detailed.PerformClick,
            Sub(m)
                Dim g As Janus.Windows.GridEX.GridEX = m.GridEX1
                Assert.Equal(2, g.RowCount)
                Assert.Equal("Ιουν", CStr(g.GetRow(0).Cells("M_Short_Name").Value))
                Assert.Equal(1, CInt(g.GetRow(0).Cells("Thr").Value))
                Assert.Equal(1, CInt(g.GetRow(0).Cells("Others").Value))
                Assert.Equal(2, CInt(g.GetRow(0).Cells("Synolo").Value))
                Assert.Equal("Ιουλ", CStr(g.GetRow(1).Cells("M_Short_Name").Value))
            End Sub)
        f.Close()
    End Sub

    <Fact>
    Public Sub Births_Chart_Draws_The_Years_Of_Its_Window()
        TestDb.Ready()
        ' 2080 has 3 births and 2079 one; the chart's first series carries one element per year,
        ' named by the year.
        Gen(2079, #1/1/2079#, "Α", 1)
        Gen(2080, #1/1/2080#, "Θ", 3)

        Dim f As frm_Torlafen_Gardetro_Gen = Yearly(Of frm_Torlafen_Gardetro_Gen)(Function(h) h.UiButton1)
        Dim c As frm_Torlafen_Gardetro_Graphs_Gen = Nothing
        ' The callback only keeps the chart window, so it can be read after the modal call
        ' returns.
        TestUi.OnModal(Of frm_Torlafen_Gardetro_Graphs_Gen)(AddressOf f.bt_Stacked.PerformClick, Sub(d) c = d)
        f.Close()
        Dim names As List(Of String) = c.Chart1.SeriesCollection(0).Elements.Select(Function(el) el.Name).ToList()
        ' The element is found by its year name, not by its position.
        Dim e2080 = c.Chart1.SeriesCollection(0).Elements(names.IndexOf("2080"))

        Assert.Equal(3, e2080.YValue)
        ' The older year's element comes first.
        Assert.True(names.IndexOf("2079") < names.IndexOf("2080"))
    End Sub

    ''' <summary>Εκτύπωση on the deaths chart prints it on the default printer: cups-pdf writes it into ~/PDF.</summary>
    <Fact>
    Public Sub Deaths_Chart_Is_Printed_On_The_Default_Printer()
        TestDb.Ready()
        TestDb.Exec("Torlafen_Gardetro", "INSERT INTO Gardetro_Death (ID_Etos, Death_Date, Sex) VALUES (2070, @p0, 'Α')", #5/5/2070#)
        Dim folder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' One second is taken off, so a file whose write time is rounded within the same second
        ' still counts as new.
        Dim started As Date = Now.AddSeconds(-1)
        Dim f As frm_Torlafen_Gardetro_Death = Yearly(Of frm_Torlafen_Gardetro_Death)(Function(h) h.bt_Death)
        ' Print is pressed from inside the callback, while the chart window is still open.
        TestUi.OnModal(Of frm_Torlafen_Gardetro_Graphs_Death)(AddressOf f.bt_Stacked.PerformClick, Sub(c) c.bt_Print.PerformClick())
        f.Close()
        ' A PDF counts as printed if its last write time is not before started. Older files in the
        ' folder are ignored, and a missing folder counts as not yet printed.
        Dim printed As Func(Of Boolean) = Function() IO.Directory.Exists(folder) AndAlso IO.Directory.GetFiles(folder, "*.pdf").Any(Function(x) IO.File.GetLastWriteTime(x) >= started)
        TestUi.WaitFor(printed)
        ' Checked again after the wait, by the assert itself.
        Assert.True(printed())
    End Sub

End Class
