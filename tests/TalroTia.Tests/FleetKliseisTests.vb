Imports System.Windows.Forms
Imports TalroTia

Public Class FleetKliseisTests

    <Fact>
    Public Sub Fleet_Overview_Shows_Vehicles_Trips_And_Km_Per_Year()
        TestDb.Ready()
        ' Three movements fall in 2041 across two plates and one falls in 2040; 2041 expects 2
        ' vehicles, 3 movements and 120 + 80 + 35 = 235 km, and 2040 expects 10 km.
        TestDb.Exec("Fleet_Manage", "INSERT INTO Fleet_Kiniseis (Kin_Date, Kin_Ar_Kykl, Kin_Km) VALUES (@p0, N'ΚΗΥ 1001', 120)", New Date(2041, 2, 3))
        TestDb.Exec("Fleet_Manage", "INSERT INTO Fleet_Kiniseis (Kin_Date, Kin_Ar_Kykl, Kin_Km) VALUES (@p0, N'ΚΗΥ 1001', 80)", New Date(2041, 6, 1))
        TestDb.Exec("Fleet_Manage", "INSERT INTO Fleet_Kiniseis (Kin_Date, Kin_Ar_Kykl, Kin_Km) VALUES (@p0, N'ΚΗΗ 2002', 35)", New Date(2041, 9, 9))
        TestDb.Exec("Fleet_Manage", "INSERT INTO Fleet_Kiniseis (Kin_Date, Kin_Ar_Kykl, Kin_Km) VALUES (@p0, N'ΚΗΗ 2002', 10)", New Date(2040, 9, 9))
        Using w As New frm_Fleet_SynolikiEikona
            w.Show()
            Application.DoEvents()
            Dim c = RowOf(w.GridEX1, "Etos", 2041).Cells
            Assert.Equal(2, CInt(c("Oximata").Value))
            Assert.Equal(3, CInt(c("Kiniseis").Value))
            Assert.Equal(235, CInt(c("Km").Value))
            Assert.Equal(10, CInt(RowOf(w.GridEX1, "Etos", 2040).Cells("Km").Value))
        End Using
    End Sub

    <Fact>
    Public Sub Kliseis_Overview_Shows_Tickets_Paid_And_Fines_Per_Year()
        TestDb.Ready()
        ' One paid fine of 40 and one unpaid fine of 80.5 give 2 tickets, 1 paid and a total of
        ' 120.5 for 2041.
        TestDb.Exec("Kliseis", "INSERT INTO Kliseis (Kl_Date, Kl_Ar_Kykl, Kl_Prostimo, Kl_Eksoflisi) VALUES (@p0, N'ΙΚΑ 1234', 40, 1)", New Date(2041, 1, 5))
        TestDb.Exec("Kliseis", "INSERT INTO Kliseis (Kl_Date, Kl_Ar_Kykl, Kl_Prostimo, Kl_Eksoflisi) VALUES (@p0, N'ΙΚΑ 1234', 80.5, 0)", New Date(2041, 4, 5))
        Using w As New frm_Kliseis_OverallView
            w.Show()
            Application.DoEvents()
            Dim c = RowOf(w.GridEX1, "Etos", 2041).Cells
            Assert.Equal(2, CInt(c("Kliseis").Value))
            Assert.Equal(1, CInt(c("Eksoflimenes").Value))
            Assert.Equal(120.5D, CDec(c("Prostima").Value))
            ' The Close button is expected to dispose the window.
            w.bt_Close.PerformClick()
            Assert.True(w.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub Launcher_Closes_A_Module_Window_Whose_Data_Cannot_Be_Read_And_Keeps_Running()
        TestDb.Ready()
        ' A connection saved for Κλήσεις Αυτοκινήτων, to a database the module was not activated in.
        TestDb.Exec("master", "IF DB_ID('Kliseis_NotActivated') IS NULL CREATE DATABASE Kliseis_NotActivated")
        ' The empty database has none of the module's objects, so the overview's read of
        ' usp_MIS_Kliseis_Synola fails there.
        Globals.App_ConStrings("Kliseis") = TestDb.ConString("Kliseis_NotActivated")
        Dim f As New frm_Main
        Try
            f.Show()
            Application.DoEvents()
            Dim groups As frm_App_Groups = f.MdiChildren.OfType(Of frm_App_Groups)().Single()
            ' The error appears as a message naming the procedure; once it is answered, the module
            ' window is expected to close while frm_Main stays visible.
            TestUi.OnModal(Of Form)(AddressOf groups.ubt_Kliseis.PerformClick, Sub(m) Assert.Contains("usp_MIS_Kliseis_Synola", TestUi.MessageText(m)))
            TestUi.WaitFor(Function() TestUi.Child(Of frm_Kliseis_OverallView)(f) Is Nothing)
            Assert.Null(TestUi.Child(Of frm_Kliseis_OverallView)(f))
            Assert.True(f.Visible)
        Finally
            f.Close()
            ' TestDb.Ready runs again after the main window closes, as the Kliseis connection
            ' string was changed above.
            TestDb.Ready()
        End Try
    End Sub

End Class
