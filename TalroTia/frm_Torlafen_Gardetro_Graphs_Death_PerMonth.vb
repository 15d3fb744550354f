' Shows a single-series 3D cylinder chart of per-month totals taken from a DataSet that a caller
' supplies. Init_Data must run before the form loads, because the Load handler appends the stored
' text to the caption and builds the chart from the first table of that DataSet. Any failure while
' building shows an error and closes the form. The chart can be printed as a bitmap and follows
' the form's size.
Imports System.Data.SqlClient
Imports TalroTia.DAL
Imports TalroTia.clsGeneral
Imports TalroTia.publics
Imports dotnetCHARTING.WinForms

Public Class frm_Torlafen_Gardetro_Graphs_Death_PerMonth
    ''' <summary>
    ''' Stays empty until Init_Data replaces it; with no tables, Tables(0) throws in getData, and
    ''' the Load handler catches that.
    ''' </summary>
    Dim PerMonth_DS As New DataSet
    Dim Etos As String = ""

    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub

    Private Sub Load_Graph()
        Chart1.Title = ""
        '--------------------------
        Chart1.Use3D = True
        Chart1.XAxis.ClusterColumns = True
        Chart1.DefaultSeries.DefaultElement.Transparency = 0
        Chart1.DefaultSeries.Type = SeriesType.Cylinder
        '--------------------------
        Chart1.XAxis.Label.Text = "Μήνες"
        Chart1.YAxis.Label.Text = "Σύνολο"
        Chart1.YAxis.Scale = dotnetCHARTING.WinForms.Scale.Stacked
        '--------------------------
        Chart1.TempDirectory = "temp"
        ' Uses the same margins as Graphs_Resize, so the chart fits the same way before and after
        ' a resize.
        Chart1.Size = New Size(Me.Width - 32, Me.Height - 112)
        Chart1.SeriesCollection.Add(getData)
    End Sub

    Private Function getData() As SeriesCollection
        Dim SeriesCollect As New dotnetCHARTING.WinForms.SeriesCollection 'Collection of series
        '------------------------------------------------
        For j = 0 To 0
            Dim mySeries As New dotnetCHARTING.WinForms.Series
            Dim rowsLeft As Integer = PerMonth_DS.Tables(0).Rows.Count - 1
            Dim i As Integer = 0
            mySeries.Name = "Σύνολο"
            For i = 0 To PerMonth_DS.Tables(0).Rows.Count - 1
                Dim e As dotnetCHARTING.WinForms.Element = New Element
                ' Each row gives one element: the month label and its total. A missing column or a
                ' total that can't convert throws, and the Load handler reports it.
                e.Name = PerMonth_DS.Tables(0).Rows(i)("M_Short_Name")
                e.YValue = PerMonth_DS.Tables(0).Rows(i)("synolo")
                If rowsLeft = 0 Then
                    rowsLeft = 0
                Else
                    rowsLeft = rowsLeft - 1
                End If
                mySeries.Elements.Add(e)
            Next i
            SeriesCollect.Add(mySeries)
        Next j

        '--------------------

        SeriesCollect.Item(0).DefaultElement.Color = System.Drawing.Color.FromArgb(49, 255, 49)

        Return SeriesCollect
    End Function

    ''' <summary>
    ''' Only stores the references, so the caller must call this before the form is shown.
    ''' </summary>
    Public Sub Init_Data(ByVal pDS As DataSet, ByVal pEtos As String)
        PerMonth_DS = pDS
        Etos = pEtos
    End Sub

    Private Sub frm_Torlafen_Gardetro_Graphs_Death_PerMonth_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = Me.Text & Etos
            Load_Graph()
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & Chr(13) & Chr(10) & "[" & ex.Message & "]", "Φόρτωση Γραφήματος...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End Try
    End Sub

    Private Sub frm_Torlafen_Gardetro_Graphs_Death_PerMonth_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub bt_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Print.Click
        Dim myPrinDoc As New Printing.PrintDocument
        ' Chooses the paper orientation from the chart's shape, so an 800x500 chart prints
        ' landscape.
        myPrinDoc.DefaultPageSettings.Landscape = Chart1.Width > Chart1.Height
        AddHandler myPrinDoc.PrintPage, AddressOf PrintImageHandler
        myPrinDoc.Print()
    End Sub

    Private Sub PrintImageHandler(ByVal sender As System.Object, ByVal ppeArgs As System.Drawing.Printing.PrintPageEventArgs)
        Dim img As Image = Nothing
        Dim g As Graphics = ppeArgs.Graphics
        ' Takes a fresh bitmap for each print. It is drawn at its pixel size at the page's
        ' top-left corner and disposed afterwards, and only one page is printed.
        img = Chart1.GetChartBitmap()
        If Not img Is Nothing Then
            g.DrawImage(img, 0, 0, img.Width, img.Height)
            img.Dispose()
        End If
    End Sub

    Private Sub Graphs_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Chart1.Size = New Size(Me.Width - 32, Me.Height - 112)
    End Sub

End Class
