''' <summary>
''' The finance module's windows on the SQL Server stand-in. Each test uses its own fiscal years.
''' </summary>
Public Class OikTests

    ''' <summary>
    ''' Connection key passed to TestDb for every statement against the finance database.
    ''' </summary>
    Private Const Key As String = "TorlafenOik"

    ''' <summary>
    ''' Readies the database and adds one fiscal year to MIS_Xriseis. A second call adds another
    ''' year, and the tests that call it several times expect every year they added to be listed.
    ''' </summary>
    Private Shared Sub Year(ByVal xrisi As Integer)
        TestDb.Ready()
        TestDb.Exec(Key, "insert into MIS_Xriseis (Xrisi) values (@p0)", xrisi)
    End Sub

    Private Shared Function Element(ByVal s As dotnetCHARTING.WinForms.Series, ByVal name As String) As Double
        ' First throws when no element has that name, so a missing year or month fails the test
        ' here instead of giving zero.
        Return s.Elements.First(Function(el) el.Name = name).YValue
    End Function

    <Fact>
    Public Sub Esoda_Shows_Each_Year_And_Its_Chart()
        Year(2101)
        ' The rows use OikOfeilID 0; the yearly sums checked here go by Xrisi alone.
        TestDb.Exec(Key, "insert into OikVevaioseis (Xrisi, OikOfeilID, Imerominia, Poso) values (2101, 0, @p0, 1000)", New Date(2101, 2, 1))
        TestDb.Exec(Key, "insert into OikEispraxeis (Xrisi, OikOfeilID, Imerominia, Poso) values (2101, 0, @p0, 600)", New Date(2101, 3, 1))
        TestDb.Exec(Key, "insert into OikDiagrafes (Xrisi, OikOfeilID, Imerominia, Poso) values (2101, 0, @p0, 100)", New Date(2101, 4, 1))
        Using f As New frm_TorlafenOik_Esoda
            f.Show()
            System.Windows.Forms.Application.DoEvents()
            Dim row As Janus.Windows.GridEX.GridEXRow = RowOf(f.GridEX1, "Xrisi", 2101)
            Assert.Equal(1000D, CDec(row.Cells("SynVevaiotheda").Value))
            Assert.Equal(600D, CDec(row.Cells("Eispraxtheda").Value))
            Assert.Equal(100D, CDec(row.Cells("Diagrafeda").Value))
            ' The receivable balance is certified minus collected minus written off: 1000 − 600 −
            ' 100 = 300. The chart's first series shows the same 300 for 2101.
            Assert.Equal(300D, CDec(row.Cells("EisprakteoYpoloipo").Value))
            TestUi.OnModal(Of frm_TorlafenOik_Graphs_Esoda)(AddressOf f.bt_Graph.PerformClick,
                Sub(g)
                    Assert.Equal("Εισπρακτ.Υπόλοιπο", g.Chart1.SeriesCollection(0).Name)
                    Assert.Equal(300.0, Element(g.Chart1.SeriesCollection(0), "2101"))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Exoda_Shows_Documents_Paid_And_Unpaid_Per_Year()
        Year(2102)
        ' One invoice of 800 net plus 200 FPA makes 1000 in expense documents.
        TestDb.Exec(Key, "insert into OikTimologia (Xrisi, OikPromID, Imerominia, Katharo, FPA) values (2102, 0, @p0, 800, 200)", New Date(2102, 1, 10))
        ' Of the two payment orders, only this one has a payment date, so Plirotheda is 700.
        TestDb.Exec(Key, "insert into OikXEP (Xrisi, OikPromID, ImerominiaEkdosis, Poso, ImerominiaPliromis) values (2102, 0, @p0, 700, @p1)", New Date(2102, 2, 1), New Date(2102, 2, 20))
        TestDb.Exec(Key, "insert into OikXEP (Xrisi, OikPromID, ImerominiaEkdosis, Poso) values (2102, 0, @p0, 200)", New Date(2102, 3, 1))
        Using f As New frm_TorlafenOik_Exoda
            f.Show()
            System.Windows.Forms.Application.DoEvents()
            Dim row As Janus.Windows.GridEX.GridEXRow = RowOf(f.GridEX1, "Xrisi", 2102)
            Assert.Equal(1000D, CDec(row.Cells("ParastatikaDapanon").Value))
            Assert.Equal(700D, CDec(row.Cells("Plirotheda").Value))
            ' Unpaid documents are the documents less what was paid, 1000 − 700 = 300; the unpaid
            ' 200 order does not enter this column.
            Assert.Equal(300D, CDec(row.Cells("AplirotaTim").Value))
        End Using
    End Sub

    <Fact>
    Public Sub Eispraxeis_Shows_A_Year_Per_Month_And_A_Month_Across_Years()
        Year(2103)
        Year(2104)
        ' 2103 has May receipts of 40 and 2 on different days and 2104 one of 7. May 2103
        ' therefore sums to 42, and the month chart across years shows 42 and 7.
        TestDb.Exec(Key, "insert into OikEispraxeis (Xrisi, OikOfeilID, Imerominia, Poso) values (2103, 0, @p0, 40)", New Date(2103, 5, 3))
        TestDb.Exec(Key, "insert into OikEispraxeis (Xrisi, OikOfeilID, Imerominia, Poso) values (2103, 0, @p0, 2)", New Date(2103, 5, 30))
        TestDb.Exec(Key, "insert into OikEispraxeis (Xrisi, OikOfeilID, Imerominia, Poso) values (2104, 0, @p0, 7)", New Date(2104, 5, 9))
        Using f As New frm_TorlafenOik_Eispraxeis
            f.Show()
            System.Windows.Forms.Application.DoEvents()
            ' The year is chosen through the combo's text, and messages are pumped before the grid
            ' is read.
            f.cmb_Xrisis.Text = "2103"
            System.Windows.Forms.Application.DoEvents()
            ' The grid has a row for each of the 12 months, empty months with 0. Rows are
            ' zero-based, so May is row 4 and June row 5.
            Assert.Equal(12, f.GridEX1.RowCount)
            Assert.Equal(42D, CDec(f.GridEX1.GetRow(4).Cells("Poso").Value))
            Assert.Equal(0D, CDec(f.GridEX1.GetRow(5).Cells("Poso").Value))
            ' Selecting row 4 picks May, the month the across-years chart is drawn for.
            f.GridEX1.Row = 4
            TestUi.OnModal(Of frm_TorlafenOik_Graphs_Eispraxeis_PerMonth_02)(AddressOf f.bt_Graph_Month.PerformClick,
                Sub(g)
                    Assert.Equal(42.0, Element(g.Chart1.SeriesCollection(0), "2103"))
                    Assert.Equal(7.0, Element(g.Chart1.SeriesCollection(0), "2104"))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Vevaioseis_Shows_A_Year_Per_Month_And_Its_Chart()
        Year(2105)
        ' A November amount lands in row 10, the eleventh month counted from row 0.
        TestDb.Exec(Key, "insert into OikVevaioseis (Xrisi, OikOfeilID, Imerominia, Poso) values (2105, 0, @p0, 55)", New Date(2105, 11, 2))
        Using f As New frm_TorlafenOik_Vevaioseis
            f.Show()
            System.Windows.Forms.Application.DoEvents()
            f.cmb_Xrisis.Text = "2105"
            System.Windows.Forms.Application.DoEvents()
            Assert.Equal(55D, CDec(f.GridEX1.GetRow(10).Cells("Poso").Value))
            ' The chart element is named by the month's short name, read from the same grid row
            ' while the chart window is open.
            TestUi.OnModal(Of frm_TorlafenOik_Graphs_Vevaioseis_PerMonth_01)(AddressOf f.bt_Graph.PerformClick,
                Sub(g) Assert.Equal(55.0, Element(g.Chart1.SeriesCollection(0), CStr(f.GridEX1.GetRow(10).Cells("M_Short_Name").Value))))
        End Using
    End Sub

    <Fact>
    Public Sub Plirotheda_Counts_Payments_By_Payment_Month()
        Year(2106)
        ' This 90 is issued in January but paid in February, and it is counted in February's row.
        ' The 30 order has no payment date and is not added to February, so January shows 0 and
        ' February 90.
        TestDb.Exec(Key, "insert into OikXEP (Xrisi, OikPromID, ImerominiaEkdosis, Poso, ImerominiaPliromis) values (2106, 0, @p0, 90, @p1)", New Date(2106, 1, 5), New Date(2106, 2, 5))
        TestDb.Exec(Key, "insert into OikXEP (Xrisi, OikPromID, ImerominiaEkdosis, Poso) values (2106, 0, @p0, 30)", New Date(2106, 2, 6))
        Using f As New frm_TorlafenOik_Plirotheda
            f.Show()
            System.Windows.Forms.Application.DoEvents()
            f.cmb_Xrisis.Text = "2106"
            System.Windows.Forms.Application.DoEvents()
            Assert.Equal(0D, CDec(f.GridEX1.GetRow(0).Cells("Poso").Value))
            Assert.Equal(90D, CDec(f.GridEX1.GetRow(1).Cells("Poso").Value))
        End Using
    End Sub

    <Fact>
    Public Sub Endalmatop_Counts_Payment_Orders_By_Issue_Month()
        Year(2107)
        ' Both orders are issued in January, one paid in February and one unpaid. Counting by
        ' issue month puts 90 + 30 = 120 in January and 0 in February.
        TestDb.Exec(Key, "insert into OikXEP (Xrisi, OikPromID, ImerominiaEkdosis, Poso, ImerominiaPliromis) values (2107, 0, @p0, 90, @p1)", New Date(2107, 1, 5), New Date(2107, 2, 5))
        TestDb.Exec(Key, "insert into OikXEP (Xrisi, OikPromID, ImerominiaEkdosis, Poso) values (2107, 0, @p0, 30)", New Date(2107, 1, 6))
        Using f As New frm_TorlafenOik_Endalmatop
            f.Show()
            System.Windows.Forms.Application.DoEvents()
            f.cmb_Xrisis.Text = "2107"
            System.Windows.Forms.Application.DoEvents()
            Assert.Equal(120D, CDec(f.GridEX1.GetRow(0).Cells("Poso").Value))
            Assert.Equal(0D, CDec(f.GridEX1.GetRow(1).Cells("Poso").Value))
        End Using
    End Sub

    ''' <summary>A debtor found by name prefix; the same tax number brings in the supplier side.</summary>
    <Fact>
    Public Sub Debtor_Card_By_Name_Shows_Both_Sides()
        TestDb.Ready()
        Year(2108)
        ' Debtor and supplier records carry the same tax number but sit in separate tables, each
        ' with its own ID.
        TestDb.Exec(Key, "insert into OikOfeil (OikOfeilEponymia, OikOfeilAFM) values (N'ΞΕΝΟΦΩΝΤΟΣ ΑΝΝΑ', '111111111')")
        Dim ofeil As Integer = CInt(TestDb.Scalar(Key, "select OikOfeilID from OikOfeil where OikOfeilAFM = '111111111'"))
        TestDb.Exec(Key, "insert into OikProm (OikPromEponymia, OikPromAFM) values (N'ΞΕΝΟΦΩΝΤΟΣ ΑΝΝΑ', '111111111')")
        Dim prom As Integer = CInt(TestDb.Scalar(Key, "select OikPromID from OikProm where OikPromAFM = '111111111'"))
        ' Debtor side: a certification of 80 and a receipt of 50. On the card, row 0 is the
        ' certification and row 1 the 50 receipt.
        TestDb.Exec(Key, "insert into OikVevaioseis (Xrisi, OikOfeilID, Imerominia, Perigrafi, Poso) values (2108, @p0, @p1, N'Τέλη', 80)", ofeil, New Date(2108, 1, 2))
        TestDb.Exec(Key, "insert into OikEispraxeis (Xrisi, OikOfeilID, Imerominia, Perigrafi, Poso) values (2108, @p0, @p1, N'Τέλη', 50)", ofeil, New Date(2108, 2, 2))
        ' Supplier side: an invoice of 100 net plus 24 FPA, shown as one row of 124.
        TestDb.Exec(Key, "insert into OikTimologia (Xrisi, OikPromID, Imerominia, Perigrafi, Katharo, FPA) values (2108, @p0, @p1, N'Υλικά', 100, 24)", prom, New Date(2108, 3, 2))
        Using f As New frm_TorlafenOik_SearchCitizensTransactions
            f.Show()
            f.txt_Eponymia.Text = "ΞΕΝΟΦ"
            f.ubt_Search.PerformClick()
            System.Windows.Forms.Application.DoEvents()
            Assert.Equal(1, f.GridEX1.RowCount)
            f.GridEX1.Row = 0
            TestUi.OnModal(Of frm_TorlafenOik_ViewCitizensTransactions)(AddressOf f.ubt_ViewTransactions.PerformClick,
                Sub(v)
                    Assert.Equal("111111111", v.txt_AFM.Text)
                    Assert.Equal(2, v.GridEX_Ofeil.RowCount)
                    Assert.Equal("Βεβαίωση", v.GridEX_Ofeil.GetRow(0).Cells("Eidos").Value)
                    Assert.Equal(50D, CDec(v.GridEX_Ofeil.GetRow(1).Cells("Poso").Value))
                    Assert.Equal(1, v.GridEX_Prom.RowCount)
                    Assert.Equal(124D, CDec(v.GridEX_Prom.GetRow(0).Cells("Poso").Value))
                End Sub)
        End Using
    End Sub

    ''' <summary>The card follows the kind of person searched, even when the choice changes afterwards.</summary>
    <Fact>
    Public Sub Debtor_Card_Stays_A_Debtors_After_The_Choice_Changes()
        TestDb.Ready()
        Year(2113)
        TestDb.Exec(Key, "insert into OikOfeil (OikOfeilEponymia) values (N'ΘΑΛΗΣ ΜΙΛΗΣΙΟΣ')")
        Dim ofeil As Integer = CInt(TestDb.Scalar(Key, "select OikOfeilID from OikOfeil where OikOfeilEponymia = N'ΘΑΛΗΣ ΜΙΛΗΣΙΟΣ'"))
        TestDb.Exec(Key, "insert into OikVevaioseis (Xrisi, OikOfeilID, Imerominia, Perigrafi, Poso) values (2113, @p0, @p1, N'Τέλη', 70)", ofeil, New Date(2113, 1, 2))
        Using f As New frm_TorlafenOik_SearchCitizensTransactions
            f.Show()
            f.txt_Eponymia.Text = "ΘΑΛΗΣ"
            f.ubt_Search.PerformClick()
            System.Windows.Forms.Application.DoEvents()
            ' The switch comes only after the search. GridEX_Ofeil on the card still lists the
            ' debtor's certification of 70.
            f.rdb_Prom.Checked = True
            f.GridEX1.Row = 0
            TestUi.OnModal(Of frm_TorlafenOik_ViewCitizensTransactions)(AddressOf f.ubt_ViewTransactions.PerformClick,
                Sub(v) Assert.Equal(70D, CDec(v.GridEX_Ofeil.GetRow(0).Cells("Poso").Value)))
        End Using
    End Sub

    <Fact>
    Public Sub Supplier_Card_By_Tax_Number_Shows_Its_Payments()
        TestDb.Ready()
        Year(2109)
        TestDb.Exec(Key, "insert into OikProm (OikPromEponymia, OikPromAFM) values (N'ΟΜΗΡΟΣ ΑΕ', '222222222')")
        Dim prom As Integer = CInt(TestDb.Scalar(Key, "select OikPromID from OikProm where OikPromAFM = '222222222'"))
        TestDb.Exec(Key, "insert into OikXEP (Xrisi, OikPromID, ImerominiaEkdosis, Perigrafi, Poso, ImerominiaPliromis) values (2109, @p0, @p1, N'Έργο', 500, @p2)", prom, New Date(2109, 4, 1), New Date(2109, 4, 20))
        Using f As New frm_TorlafenOik_SearchCitizensTransactions
            f.Show()
            ' The supplier choice is set before searching by tax number.
            f.rdb_Prom.Checked = True
            f.txt_AFM.Text = "222222222"
            f.ubt_Search.PerformClick()
            System.Windows.Forms.Application.DoEvents()
            Assert.Equal(1, f.GridEX1.RowCount)
            Assert.Equal("ΟΜΗΡΟΣ ΑΕ", f.GridEX1.GetRow(0).Cells("Eponymia").Value)
            f.GridEX1.Row = 0
            TestUi.OnModal(Of frm_TorlafenOik_ViewCitizensTransactions)(AddressOf f.ubt_ViewTransactions.PerformClick,
                Sub(v)
                    Assert.Equal(0, v.GridEX_Ofeil.RowCount)
                    ' The single paid order appears twice on the card: once as Ένταλμα for its
                    ' issue and once as Πληρωμή for its payment. The supplier has no debtor rows.
                    Assert.Equal(2, v.GridEX_Prom.RowCount)
                    Assert.Equal("Ένταλμα", v.GridEX_Prom.GetRow(0).Cells("Eidos").Value)
                    Assert.Equal("Πληρωμή", v.GridEX_Prom.GetRow(1).Cells("Eidos").Value)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub OverallView_Shows_A_Years_Figures_And_Percents()
        Year(2110)
        ' Two credit lines give an initial budget of 600 + 400 = 1000. The −50 revision makes the
        ' final 950, and −50 / 1000 = −5%, shown in red.
        TestDb.Exec(Key, "insert into OikProypExoda (Xrisi, ArxikiPistosi) values (2110, 600), (2110, 400)")
        TestDb.Exec(Key, "insert into OikAnamorfoseis (Xrisi, Poso) values (2110, -50)")
        TestDb.Exec(Key, "insert into OikVevaioseis (Xrisi, OikOfeilID, Imerominia, Poso) values (2110, 0, @p0, 200)", New Date(2110, 1, 1))
        ' Write-offs of 10 against 200 certified make 5%. The receivable balance is 200 − 10 − 150
        ' = 40, which is 40 / 200 = 20%.
        TestDb.Exec(Key, "insert into OikDiagrafes (Xrisi, OikOfeilID, Imerominia, Poso) values (2110, 0, @p0, 10)", New Date(2110, 1, 1))
        TestDb.Exec(Key, "insert into OikEispraxeis (Xrisi, OikOfeilID, Imerominia, Poso) values (2110, 0, @p0, 150)", New Date(2110, 1, 1))
        ' Expense documents are 80 + 20 = 100.
        TestDb.Exec(Key, "insert into OikTimologia (Xrisi, OikPromID, Imerominia, Katharo, FPA) values (2110, 0, @p0, 80, 20)", New Date(2110, 1, 1))
        ' @p0 fills both dates, so this 60 order is paid the day it is issued. With the unpaid 20
        ' below, orders total 80, which is 80% of 100, and 60 of those 80 paid is 75%.
        TestDb.Exec(Key, "insert into OikXEP (Xrisi, OikPromID, ImerominiaEkdosis, Poso, ImerominiaPliromis) values (2110, 0, @p0, 60, @p0)", New Date(2110, 1, 1))
        TestDb.Exec(Key, "insert into OikXEP (Xrisi, OikPromID, ImerominiaEkdosis, Poso) values (2110, 0, @p0, 20)", New Date(2110, 1, 1))
        Using f As New frm_TorlafenOik_OverallView
            f.Show()
            System.Windows.Forms.Application.DoEvents()
            f.cmb_Xrisis.Text = "2110"
            System.Windows.Forms.Application.DoEvents()
            Assert.Equal(1000D, CDec(f.txt_Num_Arxikos.Num_Text))
            Assert.Equal(950D, CDec(f.txt_Num_Telikos.Num_Text))
            Assert.Equal("-5%", f.lbl_Pososto_Anamorf.Text)
            Assert.Equal(System.Drawing.Color.Red, f.lbl_Pososto_Anamorf.ForeColor)
            Assert.Equal("5%", f.lbl_Pososto_Diagrafeda.Text)
            Assert.Equal(40D, CDec(f.txt_Num_EisprakYpoloipo.Num_Text))
            Assert.Equal("20%", f.lbl_Pososto_EisprakteoYpol.Text)
            Assert.Equal(100D, CDec(f.txt_Num_ParastatDapanon.Num_Text))
            Assert.Equal("80%", f.lbl_Pososto_Endalmatopii.Text)
            Assert.Equal("75%", f.lbl_Pososto_Plirotheda.Text)
            ' Unpaid documents are 100 − 60 = 40, which is 40% of the documents.
            Assert.Equal(40D, CDec(f.txt_Num_AplirotaTimolog.Num_Text))
            Assert.Equal("40%", f.lbl_Pososto_AplirotaTim.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Only two years exist: the newer goes right, the older left, a negative revision lowers the
    ''' final budget, and there is no older pair for Prev to move to.
    ''' </summary>
    <Fact>
    Public Sub CompareXrisis_Sets_Two_Years_Side_By_Side()
        TestDb.Ready()
        ' All fiscal years are cleared first, so the window sees exactly 2198 and 2199.
        TestDb.Exec(Key, "delete from MIS_Xriseis")
        Year(2198)
        Year(2199)
        TestDb.Exec(Key, "insert into OikProypExoda (Xrisi, ArxikiPistosi) values (2198, 1000), (2199, 1000)")
        ' Final budgets are 1000 − 50 = 950 for 2198 and 1000 + 90 = 1090 for 2199. The change
        ' (1090 − 950) / 950 ≈ 14.7% is shown rounded as 15%.
        TestDb.Exec(Key, "insert into OikAnamorfoseis (Xrisi, Poso) values (2198, -50), (2199, 90)")
        Using f As New frm_TorlafenOik_CompareXrisis
            f.Show()
            System.Windows.Forms.Application.DoEvents()
            Assert.Equal("ΧΡΗΣΗ 2198", f.UiGroupBox1.Text)
            Assert.Equal("ΧΡΗΣΗ 2199", f.UiGroupBox5.Text)
            Assert.Equal(950D, CDec(f.txt_Num_Telikos.Num_Text))
            Assert.Equal(1090D, CDec(f.txt_Num_Telikos_02.Num_Text))
            Assert.Equal("15%", f.lbl_Telikos.Text)
            Assert.False(f.bt_Prev.Enabled)
            Assert.False(f.bt_Next.Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' Four years: each press moves the pair by one year, also when the direction changes, and a
    ''' year with revisions but no initial budget has the revisions as its final budget.
    ''' </summary>
    <Fact>
    Public Sub CompareXrisis_Steps_One_Year_Each_Press_Both_Ways()
        TestDb.Ready()
        ' Only 2194 to 2197 remain as years. The first Prev lands on 2196 beside 2195, so the
        ' window opens on the newest pair, 2197 beside 2196.
        TestDb.Exec(Key, "delete from MIS_Xriseis")
        For y As Integer = 2194 To 2197
            Year(y)
        Next
        ' 2195 gets a revision of 30 and no initial budget, so its final budget is 30.
        TestDb.Exec(Key, "insert into OikAnamorfoseis (Xrisi, Poso) values (2195, 30)")
        Using f As New frm_TorlafenOik_CompareXrisis
            f.Show()
            System.Windows.Forms.Application.DoEvents()
            ' Gives the newer year first, from UiGroupBox5, then the older one, from UiGroupBox1.
            Dim pair As Func(Of String) = Function() f.UiGroupBox5.Text & " / " & f.UiGroupBox1.Text
            f.bt_Prev.PerformClick()
            Assert.Equal("ΧΡΗΣΗ 2196 / ΧΡΗΣΗ 2195", pair())
            Assert.Equal(30D, CDec(f.txt_Num_Telikos.Num_Text))
            f.bt_Next.PerformClick()
            Assert.Equal("ΧΡΗΣΗ 2197 / ΧΡΗΣΗ 2196", pair())
            ' The two Prevs go from 2196/2195 to 2195/2194, and the Next then returns one step to
            ' 2196/2195, not two.
            f.bt_Prev.PerformClick()
            f.bt_Prev.PerformClick()
            f.bt_Next.PerformClick()
            Assert.Equal("ΧΡΗΣΗ 2196 / ΧΡΗΣΗ 2195", pair())
            ' From 2196/2195, a Prev reaches the oldest pair, 2195/2194.
            f.bt_Prev.PerformClick()
            Assert.Equal("ΧΡΗΣΗ 2195 / ΧΡΗΣΗ 2194", pair())
        End Using
    End Sub

    <Fact>
    Public Sub Hub_Button_Shows_Only_A_Notice_In_Demo_Mode()
        Year(2111)
        Using main As New System.Windows.Forms.Form
            Dim hub As frm_TorlafenOik = OpenHub(Of frm_TorlafenOik)(main)
            Try
                ' Mode_Demo is shared state. The Finally resets it even when an assert fails, so
                ' later tests and the press below run outside demo mode.
                Globals.Mode_Demo = True
                ' In demo mode the press only shows a message box reading Demo Version and opens
                ' no child window in main.
                TestUi.OnModal(Of System.Windows.Forms.Form)(AddressOf hub.bt_Vevaioseis.PerformClick, Sub(m) Assert.Equal("Demo Version", TestUi.MessageText(m)))
                Assert.Empty(main.MdiChildren.OfType(Of frm_TorlafenOik_Vevaioseis))
            Finally
                Globals.Mode_Demo = False
            End Try
            ' Outside demo mode the same press opens exactly one Vevaioseis window as an MDI child
            ' of main.
            hub.bt_Vevaioseis.PerformClick()
            System.Windows.Forms.Application.DoEvents()
            Assert.Single(main.MdiChildren.OfType(Of frm_TorlafenOik_Vevaioseis))
        End Using
    End Sub

End Class
