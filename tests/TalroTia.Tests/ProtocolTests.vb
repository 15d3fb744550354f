Imports System.Windows.Forms
Imports TalroTia

''' <summary>
''' Tests of the protocol windows. Prot_Main is never cleared, so each test uses years of its own
''' and finds its rows by year.
''' </summary>
Public Class ProtocolTests

    ''' <summary>Adds protocol entries of one year: incoming, outgoing and internal counts, all in the given month.</summary>
    Private Sub AddEntries(etos As Integer, month As Integer, eiserx As Integer, ekserx As Integer, oikoth As Integer)
        For Each t As String In New String() {"E", "X", "O"}
            ' E, X and O stand for the incoming, outgoing and internal counts in the order of the
            ' parameters. Every entry is dated the 10th of the given month.
            Dim n As Integer = If(t = "E", eiserx, If(t = "X", ekserx, oikoth))
            For i As Integer = 1 To n
                TestDb.Exec("Protocol", "INSERT INTO Prot_Main (Prot_Etos, Prot_Date, Prot_Type) VALUES (@p0, @p1, @p2)", etos, New Date(etos, month, 10), t)
            Next
        Next
    End Sub

    <Fact>
    Public Sub Yearly_Grid_From_The_Hub_Shows_Directions_Totals_And_Change()
        TestDb.Ready()
        AddEntries(2091, 3, 1, 1, 0)
        ' 2091 has 1 + 1 + 0 = 2 entries and 2092 has 2 + 0 + 1 = 3, so the change is (3 - 2) / 2
        ' = 50%.
        AddEntries(2092, 5, 2, 0, 1)
        Using main As New Form
            Dim hub As frm_Protocol = OpenHub(Of frm_Protocol)(main)
            hub.bt_Prot_Main.PerformClick()
            Application.DoEvents()
            Dim w As frm_Protocol_Prot_Main = TestUi.Child(Of frm_Protocol_Prot_Main)(main)
            Dim g = w.GridEX1
            ' RowOf leaves the grid on the row of that year, which g.Row then reads.
            RowOf(g, "Etos", 2092)
            Dim r As Integer = g.Row
            RowOf(g, "Etos", 2091)
            ' 2091 sits directly below 2092, so the grid lists the newest year first.
            Assert.Equal(r + 1, g.Row)
            Assert.Equal(2, CInt(g.GetRow(r).Cells("eiserx").Value))
            Assert.Equal(0, CInt(g.GetRow(r).Cells("ekserx").Value))
            Assert.Equal(1, CInt(g.GetRow(r).Cells("oikoth").Value))
            Assert.Equal(3, CInt(g.GetRow(r).Cells("Synolo").Value))
            Assert.Equal("50%", g.GetRow(r).Cells("Synolo_Pososta").Text)
            Assert.Equal(2, CInt(g.GetRow(r + 1).Cells("Synolo").Value))
            w.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Month_Analysis_Shows_The_Months_Of_The_Chosen_Year()
        TestDb.Ready()
        AddEntries(2081, 1, 1, 0, 0)
        ' There are no February entries here, and the expected rows show that a month with no
        ' entries gets no row.
        AddEntries(2081, 3, 0, 2, 1)
        Using w As New frm_Protocol_Prot_Main
            w.Show()
            Application.DoEvents()
            ' Selecting the year first makes the detailed view break down that year: 1 + 3 = 4
            ' entries.
            RowOf(w.GridEX1, "Etos", 2081)
            Dim months As New List(Of String)
            Dim label As String = ""
            TestUi.OnModal(Of frm_Protocol_Prot_Main_PerMonth)(AddressOf w.bt_Etos_Detailed.PerformClick,
                    Sub(m)
                        For i As Integer = 0 To m.GridEX1.RowCount - 1
                            Dim c = m.GridEX1.GetRow(i).Cells
                            months.Add(c("M_Short_Name").Value & " " & c("eiserx").Value & " " & c("ekserx").Value & " " & c("oikoth").Value & " " & c("Synolo").Value)
                        Next
                        label = m.Label1.Text
                    End Sub)
            Assert.Equal(New String() {"Ιαν 1 0 0 1", "Μαρ 0 2 1 3"}, months.ToArray())
            Assert.Equal("Σύνολο :      4", label)
        End Using
    End Sub

    <Fact>
    Public Sub Month_Analysis_In_Demo_Mode_Answers_Demo_Version()
        TestDb.Ready()
        AddEntries(2071, 2, 1, 0, 0)
        Using w As New frm_Protocol_Prot_Main
            w.Show()
            Application.DoEvents()
            RowOf(w.GridEX1, "Etos", 2071)
            ' The demo flag is set after the row is chosen and is reset in Finally, because
            ' Globals is shared with the other tests.
            Globals.Mode_Demo = True
            Try
                TestUi.OnModal(Of Form)(AddressOf w.bt_Etos_Detailed.PerformClick, Sub(f) Assert.Equal("Demo Version", TestUi.MessageText(f)))
            Finally
                Globals.Mode_Demo = False
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Yearly_Chart_Draws_One_Column_Per_Year_Oldest_First()
        TestDb.Ready()
        AddEntries(2061, 4, 1, 1, 1)
        AddEntries(2062, 4, 0, 0, 1)
        Using w As New frm_Protocol_Prot_Main
            w.Show()
            Application.DoEvents()
            Dim cols As New List(Of String)
            TestUi.OnModal(Of frm_Protocol_Graphs_Prot_Main)(AddressOf w.bt_Stacked.PerformClick,
                    Sub(f)
                        For Each el In f.Chart1.SeriesCollection(0).Elements
                            cols.Add(el.Name & "=" & el.YValue)
                        Next
                    End Sub)
            ' Years added by other tests also appear in the chart, so only the order of 2061 (1 +
            ' 1 + 1 = 3) and 2062 (1) is checked, not their positions.
            Dim i As Integer = cols.IndexOf("2061=3")
            Assert.True(i >= 0)
            Assert.Equal("2062=1", cols(i + 1))
        End Using
    End Sub

    <Fact>
    Public Sub Frequent_Senders_And_Recipients_Come_Most_Frequent_First()
        TestDb.Ready()
        ' Type E counts toward the sender column and X toward the recipient column. The O entry
        ' adds to neither, so the second name totals 1 and not 2.
        Dim entries(,) As String = {{"E", "Περιφέρεια"}, {"X", "Περιφέρεια"}, {"E", "Υπουργείο"}, {"E", "Περιφέρεια"}, {"O", "Υπουργείο"}, {"X", "Εφορία"}}
        For i As Integer = 0 To entries.GetLength(0) - 1
            TestDb.Exec("Protocol", "INSERT INTO Prot_Main (Prot_Etos, Prot_Date, Prot_Type, Prot_Apost_Apod) VALUES (2051, @p0, @p1, @p2)", New Date(2051, 1, 1), entries(i, 0), entries(i, 1))
        Next
        Using main As New Form
            Dim hub As frm_Protocol = OpenHub(Of frm_Protocol)(main)
            hub.bt_Frequently.PerformClick()
            Application.DoEvents()
            Dim g = TestUi.Child(Of frm_Protocol_Frequently_ApostApod)(main).GridEX1
            Dim rows As New List(Of String)
            For i As Integer = 0 To g.RowCount - 1
                Dim c = g.GetRow(i).Cells
                rows.Add(c("Onoma").Value & " " & c("Apostoleas").Value & " " & c("Apodektis").Value & " " & c("Synolo").Value)
            Next
            Assert.Equal(New String() {"Περιφέρεια 2 1 3", "Εφορία 0 1 1", "Υπουργείο 1 0 1"}, rows.ToArray())
        End Using
    End Sub

End Class
