' Fills a chart with per-Xrisi sums from the OikDap table when the form loads, and ends Excel
' processes when it closes. The load handler first records the IDs of running Excel processes in
' _excelIdsAtLoad. The closing handler spares those IDs, so the filter depends on load having run
' first. Chart data comes from CreateDataTable, which queries through its own connection and data
' adapter.
Imports System.Data
Imports System.Data.SqlClient
Imports TalroTia.Dal
Imports dotnetCHARTING.WinForms

Public Class frm_TorlafenOik_Graphs

    ''' <summary>
    ''' Holds the IDs of the Excel instances running when the form loaded; the closing handler never
    ''' kills a process whose ID is listed here.
    ''' </summary>
    Private _excelIdsAtLoad As New List(Of Integer)

    Private Sub frm_TorlafenOik_Graphs_Load(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles MyBase.Load

        ' The snapshot is taken before chart setup, so Excel instances that already existed are
        ' excluded from the kill on close.
        For Each p As Process In Process.GetProcessesByName("excel")
            _excelIdsAtLoad.Add(p.Id)
        Next

        Dim _CnStr As SqlConnection
        _CnStr = Dal.Globals.GetNewConnection("TorlafenOik")

        Try

            Chart1.Title = "Item sales report"

            Chart1.ChartArea.XAxis.Label.Text = "Customers"
            Chart1.TempDirectory = "temp"
            Chart1.Debug = True
            Chart1.Series.Name = "Items Test"
            ' If the query in CreateDataTable fails, control passes to the Catch, which shows the
            ' message and leaves the chart without data.
            Chart1.Series.Data = CreateDataTable()

            Chart1.SeriesCollection.Add()

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

        _CnStr.Close()
        _CnStr.Dispose()

    End Sub
    Function CreateDataTable() As DataTable

        Dim aTable As New DataTable()
        Dim conStr As String = CStr(Dal.Globals.App_ConStrings("TorlafenOik"))
        Dim Conn As New SqlConnection(conStr)
        Dim ad As New SqlDataAdapter
        Dim Sql As String

        ' Sums are grouped and ordered by Xrisi and rounded to two decimals; for example, amounts
        ' 1.005 and 2 in one Xrisi give 3.01.
        Sql = "select Xrisi, cast(sum(OikDapPoso) as decimal(10, 2)) as Sum1" & _
              " from OikDap group by Xrisi order by Xrisi"

        ad.SelectCommand = New SqlCommand(Sql, Conn)

        ' Fill opens a closed connection itself and closes it again afterwards, so no explicit
        ' Open is needed.
        ad.Fill(aTable)

        Return aTable

    End Function

    Private Function getRandomData() As SeriesCollection
        ' The fixed seed of 1 makes every call produce the same sample values.
        Dim rGen As New Random(1)
        Dim sc As New SeriesCollection
        Dim se As Series
        Dim e As Element
        Dim g, i As Integer
        For g = 0 To 3
            se = New Series
            se.Name = "Series " & g
            For i = 0 To 4
                e = New Element
                e.Name = "E " & i
                e.YValue = rGen.Next(50)
                se.Elements.Add(e)
            Next
            sc.Add(se)
        Next
        sc(0).DefaultElement.Color = Color.FromArgb(49, 255, 49)
        sc(1).DefaultElement.Color = Color.FromArgb(255, 255, 0)
        sc(2).DefaultElement.Color = Color.FromArgb(255, 99, 49)
        sc(3).DefaultElement.Color = Color.FromArgb(0, 156, 255)
        ' The third element of each of the four series gets NaN in place of a number.
        sc(0).Elements(2).YValue = Double.NaN
        sc(1).Elements(2).YValue = Double.NaN
        sc(2).Elements(2).YValue = Double.NaN
        sc(3).Elements(2).YValue = Double.NaN
        Return sc
    End Function

    Private Sub frm_TorlafenOik_Graphs_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        Dim pros As Process()
        ' All processes are fetched here, and the name test below does the filtering.
        pros = Process.GetProcesses()

        Dim i As Integer
        If pros.Length > 0 Then
            For i = 0 To pros.Length - 1
                ' Matches the name case-insensitively; only windowless Excel processes started
                ' after this form loaded are killed on close.
                If LCase(pros(i).ProcessName) = LCase("excel") AndAlso _
                   Not _excelIdsAtLoad.Contains(pros(i).Id) AndAlso _
                   pros(i).MainWindowHandle = IntPtr.Zero Then
                    pros(i).Kill()
                End If
            Next
        End If
    End Sub
End Class
