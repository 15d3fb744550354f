' Shows a chart of amounts per month, built from a DataSet that the caller hands over through
' Init_Data before the form loads. On load, the text passed as pXrisi is appended to the window
' title and Load_Graph draws the chart. Load_Graph sets the chart style and then adds the series
' that getData builds from the first table. The Print button renders the chart as a bitmap onto
' one printed page, and resizing keeps the chart matched to the form.
Imports dotNetCHARTING.WinForms
Imports System.Drawing.Printing


Public Class frm_TorlafenOik_Graphs_Vevaioseis_PerMonth_01

#Region "Variables"
    Private PerMonth_DS As New DataSet
    Private Xrisi As String = ""
#End Region

#Region "Private Sub's & Function's"

    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' "Line" gives a flat line chart, "Normal" gives flat clustered bars, and any other value,
    ''' including the "Bar" passed on load, gives 3D bars.
    ''' </summary>
    Private Sub Load_Graph(ByVal pType As String)

        Chart1.Title = ""
        If pType = "Line" Then
            Chart1.Depth = 15
            Chart1.Use3D = False
            Chart1.XAxis.ClusterColumns = False
            Chart1.DefaultSeries.DefaultElement.Transparency = 0
            Chart1.DefaultSeries.Type = SeriesType.Line
            Chart1.DefaultSeries.Line.Width = 4
            Chart1.DefaultSeries.DefaultElement.Marker.Type = ElementMarkerType.FieldMarker
        ElseIf pType = "Normal" Then
            Chart1.Use3D = False
            Chart1.XAxis.ClusterColumns = True
            Chart1.DefaultSeries.DefaultElement.Transparency = 0
            Chart1.DefaultSeries.Type = SeriesType.Bar
        Else
            Chart1.Use3D = True
            Chart1.XAxis.ClusterColumns = True
            Chart1.DefaultSeries.DefaultElement.Transparency = 0
            Chart1.DefaultSeries.Type = SeriesType.Bar
        End If

        Chart1.XAxis.Label.Text = "Μήνες"
        Chart1.YAxis.Label.Text = "Ποσό"

        ' Only "Stacked" switches the Y axis to stacked values, and it also falls into the 3D bar
        ' branch above.
        If pType = "Stacked" Then
            Chart1.YAxis.Scale = dotnetCHARTING.WinForms.Scale.Stacked
        Else
            Chart1.YAxis.Scale = dotnetCHARTING.WinForms.Scale.Normal
        End If

        Chart1.TempDirectory = "temp"
        ' The chart is the form size minus 32 by 112 pixels, so an 800x600 form gives a 768x488
        ' chart.
        Chart1.Size = New Size(Me.Width - 32, Me.Height - 112)

        Chart1.SeriesCollection.Add(Me.getData(pType))

    End Sub

    ''' <summary>
    ''' The outer loop runs once because i_1 is 0, so this returns exactly one series with one
    ''' element per row of the first table.
    ''' </summary>
    Private Function getData(ByVal pType As String) As dotNetCHARTING.WinForms.SeriesCollection

        Dim oSC As New SeriesCollection()
        Dim i_1 As Integer = 0
        Dim i_2 As Integer = 0

        For i_2 = 0 To i_1
            Dim oSe As New Series()

            Dim i_j As Integer = PerMonth_DS.Tables(0).Rows.Count - 1
            Dim i_2j As Integer = 0
            For i_2j = 0 To PerMonth_DS.Tables(0).Rows.Count - 1
                Dim oS As New Element()
                ' Each row needs M_Short_Name and Poso columns. A missing column or a Poso that
                ' CDbl cannot convert throws, and the Load handler catches it.
                oS.Name = CStr(PerMonth_DS.Tables(0).Rows(i_2j)("M_Short_Name"))
                oS.YValue = CDbl(PerMonth_DS.Tables(0).Rows(i_2j)("Poso"))
                If (i_j = 0) Then
                    i_j = 0
                Else
                    i_j = i_j - 1
                End If

                oSe.Elements.Add(oS)
            Next
            oSC.Add(oSe)
            ' The single series is coloured through its index, which matches i_2.
            oSC.Item(i_2).DefaultElement.Color = Color.FromArgb(49, 255, 49)

        Next i_2

        Return oSC

    End Function

    ''' <summary>
    ''' Must run before the form loads, because Load reads both fields.
    ''' </summary>
    Public Sub Init_Data(ByVal pDS As DataSet, ByVal pXrisi As String)
        PerMonth_DS = pDS
        Xrisi = pXrisi
    End Sub

#End Region

#Region "Events"

    Private Sub frm_TorlafenOik_Graphs_Vevaioseis_PerMonth_01_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failure here, including an empty DataSet with no tables, shows the error message and
        ' closes the form.
        Try
            Me.Text = Me.Text & Xrisi
            Load_Graph("Bar")


        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & vbNewLine & "[" & ex.Message & "]", "Φόρτωση Γραφήματος...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End Try
    End Sub

    Private Sub frm_TorlafenOik_Graphs_Vevaioseis_PerMonth_01_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub bt_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Print.Click

        Dim pd As PrintDocument
        pd = New PrintDocument

        'Calculate Orientation based on chart dimensions
        pd.DefaultPageSettings.Landscape = (Chart1.Width > Chart1.Height)

        'Add the Print Image Handler method to the PrintPage Event
        AddHandler pd.PrintPage, AddressOf PrintImageHandler

        'Now that the page has been initialized and the handler is registered we can print
        pd.Print()

    End Sub

    ''' <summary>
    ''' Draws the bitmap at its own pixel size from the page's top-left corner. HasMorePages is left
    ''' false, so only one page prints.
    ''' </summary>
    Private Sub PrintImageHandler(ByVal sender As Object, ByVal ppeArgs As PrintPageEventArgs)

        Dim img As Image = Nothing

        ' Get Graphics object from event args
        Dim g As Graphics = ppeArgs.Graphics

        ' Create an image from the chart
        img = Chart1.GetChartBitmap()

        If Not img Is Nothing Then

            ' Draw the image into the Graphics object
            g.DrawImage(img, 0, 0, img.Width, img.Height)
            img.Dispose()

        End If

    End Sub

    Private Sub Graphs_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Chart1.Size = New Size(Me.Width - 32, Me.Height - 112)
    End Sub

#End Region

End Class
