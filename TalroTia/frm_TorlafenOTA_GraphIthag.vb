' Shows the first table of a supplied DataSet as a single-series chart, with one element for each
' row whose "cnt" is positive. The caller must hand over the data through Init_Data before the
' form loads, because the Load handler builds the chart straight away with the "Pie" style.
' Load_Graph sets the chart's style and size, then calls getData to turn the rows into elements.
' The buttons and the Escape key close the form. Printing renders the current chart bitmap onto
' one page.
Imports dotnetCHARTING.WinForms

Public Class frm_TorlafenOTA_GraphIthag
    ''' <summary>
    ''' Starts as an empty DataSet, so loading without Init_Data gives a chart with no elements
    ''' instead of a null error.
    ''' </summary>
    Private ds As New DataSet

    ''' <summary>
    ''' Keeps the caller's DataSet by reference, so it has to be called before Show for the Load
    ''' handler to see the rows.
    ''' </summary>
    Public Sub Init_Data(ByVal dtset As DataSet)
        Me.ds = dtset
    End Sub

    Private Sub frm_TorlafenOTA_GraphIthag_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Load_Graph("Pie")
    End Sub

    ''' <summary>
    ''' Only "Line", "Normal" and "Pie" are recognised, and any other text gets the 3D cone style.
    ''' Settings made by one style stay on the chart unless a later style overwrites them.
    ''' </summary>
    Private Sub Load_Graph(ByVal pType As String)
        Chart1.SeriesCollection.Clear()
        Try
            Chart1.Title = ""
            If pType = "Line" Then
                Chart1.Depth = 15
                Chart1.Use3D = False
                Chart1.XAxis.ClusterColumns = False
                Chart1.DefaultSeries.DefaultElement.Transparency = 0
                Chart1.DefaultSeries.Type = SeriesType.Line
                Chart1.DefaultSeries.Line.Width = 4
                Chart1.DefaultSeries.DefaultElement.Marker.Type = ElementMarkerType.Circle
            ElseIf pType = "Normal" Then
                Chart1.Use3D = False
                Chart1.XAxis.ClusterColumns = True
                Chart1.DefaultSeries.DefaultElement.Transparency = 0
                Chart1.DefaultSeries.Type = SeriesType.Cone

            ElseIf pType = "Pie" Then
                Chart1.Use3D = True
                Chart1.Type = ChartType.Pies
                Chart1.DefaultSeries.DefaultElement.Transparency = 10
                Chart1.DefaultSeries.DefaultElement.ShowValue = True
                Chart1.PieLabelMode = PieLabelMode.Outside

            Else
                Chart1.Use3D = True
                Chart1.XAxis.ClusterColumns = True
                Chart1.DefaultSeries.DefaultElement.Transparency = 0
                Chart1.DefaultSeries.Type = SeriesType.Cone
            End If

            Chart1.TempDirectory = "temp"

            ' Leaves a 32-pixel margin across and 92 down for the buttons, so an 800×600 form
            ' gives a 768×508 chart. Resize repeats this.
            Chart1.Size = New System.Drawing.Size(Me.Width - 32, Me.Height - 92)


            Cursor = Cursors.WaitCursor
            ' Add a series to the chart
            Chart1.SeriesCollection.Add(getData(pType))
            Cursor = Cursors.Default

        Catch ex As Exception
            Cursor = Cursors.Default
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns an empty collection when there is no table or no rows. Otherwise it returns one
    ''' series.
    ''' </summary>
    Private Function getData(ByVal pType As String) As SeriesCollection
        Dim serColl As New SeriesCollection
        If ds.Tables.Count > 0 Then
            If ds.Tables(0).Rows.Count > 0 Then

                Dim i As Integer

                For i = 0 To 0

                    Dim ser As New Series
                    Dim re As Integer = ds.Tables(0).Rows.Count - 1
                    Dim c As Integer = 0

                    ser.Name = "Υπηκοότητες"

                    For c = 0 To ds.Tables(0).Rows.Count - 1
                        ' Rows with a zero or negative count are left out, so the chart shows only
                        ' the groups that are present.
                        If ds.Tables(0).Rows(c).Item("cnt") > 0 Then
                            Dim e As New Element

                            ' A null description becomes an empty label, so the element still
                            ' draws.
                            e.Name = IIf(ds.Tables(0).Rows(c).Item("IthagDescr") Is DBNull.Value, "", ds.Tables(0).Rows(c).Item("IthagDescr"))
                            e.YValue = CDbl(ds.Tables(0).Rows(c).Item("cnt"))

                            ' Picks the colour from the row index rather than the element index.
                            ' If row 0 is skipped, row 1's element is still yellow. Rows from 8
                            ' onward keep the chart's default colours.
                            Select Case c
                                Case 0
                                    e.Color = Color.FromArgb(49, 255, 49)
                                Case 1
                                    e.Color = Color.FromArgb(255, 255, 0)
                                Case 2
                                    e.Color = Color.FromArgb(255, 99, 49)
                                Case 3
                                    e.Color = Color.FromArgb(0, 156, 255)
                                Case 4
                                    e.Color = Color.FromArgb(0, 0, 255)
                                Case 5
                                    e.Color = Color.FromArgb(255, 0, 255)
                                Case 6
                                    e.Color = Color.FromArgb(255, 0, 0)
                                Case 7
                                    e.Color = Color.FromArgb(0, 255, 255)
                                Case 8

                                Case 9

                            End Select

                            If re = 0 Then re = 0 Else re = re - 1

                            ser.Elements.Add(e)
                        End If
                    Next

                    serColl.Add(ser)
                Next
                Return serColl
            End If
            Return serColl
        End If
        Return serColl
    End Function

    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Close()
    End Sub

    Private Sub bt_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Print.Click
        Dim printDoc As New Drawing.Printing.PrintDocument

        ' Prints in landscape only when the chart is wider than it is tall.
        printDoc.DefaultPageSettings.Landscape = Chart1.Width > Chart1.Height

        AddHandler printDoc.PrintPage, AddressOf PrintImageHandler

        printDoc.Print()
    End Sub

    Private Sub PrintImageHandler(ByVal sender As Object, ByVal ppeArgs As Drawing.Printing.PrintPageEventArgs)
        Dim img As Image = Nothing
        Dim gr As Drawing.Graphics = ppeArgs.Graphics

        ' Draws the bitmap at the top-left corner at its pixel size without scaling. It then
        ' disposes the bitmap, because a fresh one is made for each page. HasMorePages is never
        ' set, so one page prints.
        img = Chart1.GetChartBitmap
        If Not img Is Nothing Then
            gr.DrawImage(img, 0, 0, img.Width, img.Height)
            img.Dispose()
        End If
    End Sub

    Private Sub frm_TorlafenOTA_GraphIthag_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same margins as Load_Graph, so the chart keeps filling the form after a resize.
    ''' </summary>
    Private Sub Graphs_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Chart1.Size = New System.Drawing.Size(Me.Width - 32, Me.Height - 92)
    End Sub
End Class
