' Draws a chart of the values in the first table of a data set supplied by the caller, one element
' per row, with the year-like "Xrisi" column as each element's label. Init_Data must store the
' data set before the form loads, because the Load handler builds the stacked chart straight away.
' Load_Graph sets the chart style for one of three modes and then adds the series that getData
' builds. The Stacked, Bars and Line buttons clear the existing series and rebuild the chart in
' their mode, and a Print button sends a bitmap of the chart to the printer.
Imports dotnetCHARTING.WinForms

Public Class frm_TorlafenOik_Graphs_Esoda

    ''' <summary>
    ''' Replaced by Init_Data. Until then it holds no tables, so any chart build fails at Tables(0).
    ''' </summary>
    Dim Esoda_Ds As New DataSet

    ''' <summary>
    ''' pType is "Line", "Normal" or "Stacked". Any other value takes the 3D clustered-column branch
    ''' with a normal scale. The method only adds series, so callers must clear SeriesCollection
    ''' first or the old series stay.
    ''' </summary>
    Private Sub Load_Graph(ByVal pType As String)
        Chart1.Title = ""
        ' Line mode leaves Depth at 15 on the chart, and the column branches never reset it.
        If pType = "Line" Then
            '-- Parameterize the length of the lines by setting the chart depth, not setting it to a determined 3D value and not clustering the bars.
            Chart1.Depth = 15
            Chart1.Use3D = False
            Chart1.XAxis.ClusterColumns = False

            '-- Set the types of the series to line and assign values so they actually draw.
            Chart1.DefaultSeries.DefaultElement.Transparency = 0
            Chart1.DefaultSeries.Type = SeriesType.Line
            Chart1.DefaultSeries.Line.Width = 4
            Chart1.DefaultSeries.DefaultElement.Marker.Type = ElementMarkerType.Triangle
        Else
            '-- Cluster the columns, in 2D or in 3D.
            If pType = "Normal" Then
                Chart1.Use3D = False
                Chart1.XAxis.ClusterColumns = True
                Chart1.DefaultSeries.DefaultElement.Transparency = 0
                Chart1.DefaultSeries.Type = SeriesType.Column
            Else
                Chart1.Use3D = True
                Chart1.XAxis.ClusterColumns = True
                Chart1.DefaultSeries.DefaultElement.Transparency = 0
                Chart1.DefaultSeries.Type = SeriesType.Column
            End If
        End If

        '-- X Axis Label
        Chart1.XAxis.Label.Text = "Χρήση"
        '-- Y Axis Label
        Chart1.YAxis.Label.Text = "Έσοδα"

        '-- If chart is stacked, set scale to stacked.  Otherwise, set to 'Normal'.
        If pType = "Stacked" Then
            ' Only "Stacked" piles the series on top of each other. "Normal" and "Line" draw each
            ' series against zero.
            Chart1.YAxis.Scale = dotnetCHARTING.WinForms.Scale.Stacked
        Else
            Chart1.YAxis.Scale = dotnetCHARTING.WinForms.Scale.Normal
        End If
        '-- Chart 1 dimensions
        Chart1.TempDirectory = "temp"
        ' The same margins are reapplied in the Resize handler so the chart keeps filling the
        ' form.
        Chart1.Size = New System.Drawing.Size(Me.Width - 32, Me.Height - 92)

        '-- Add values to the charts.
        Chart1.SeriesCollection.Add(getData(pType))

    End Sub

    ''' <summary>
    ''' Builds three series for "Stacked" and four for the other modes, each holding one element per
    ''' row of Esoda_Ds.Tables(0).
    ''' </summary>
    Private Function getData(ByVal pType As String) As SeriesCollection
        Dim SC As SeriesCollection = New SeriesCollection()

        Dim Band_Count As Integer = 2

        ' This is an upper loop bound, not a count. 2 gives series 0–2, and 3 gives series 0–3,
        ' adding the "SynVevaiotheda" total.
        If pType <> "Stacked" Then Band_Count += 1

        Dim i As Integer

        For i = 0 To Band_Count

            Dim s As Series = New Series()
            ' k is reset for each series, so every series reads the rows from last to first.
            Dim k As Integer = Esoda_Ds.Tables(0).Rows.Count - 1
            Dim j As Integer = 0

            ' Only "Normal" puts "Diagrafeda" first. "Line" also has Band_Count 3 but takes the
            ' Else order.
            If Band_Count = 3 And pType = "Normal" Then
                Select Case i
                    Case 0
                        s.Name = "Διαγραφέντα"
                    Case 1
                        s.Name = "Εισπρακτ.Υπόλοιπο"
                    Case 2
                        s.Name = "Εισπραχθέντα"
                    Case 3
                        s.Name = "Συν.Βεβαιωθέντα"
                End Select
            Else
                Select Case i
                    Case 0
                        s.Name = "Εισπρακτ.Υπόλοιπο"
                    Case 1
                        s.Name = "Εισπραχθέντα"
                    Case 2
                        s.Name = "Διαγραφέντα"
                    Case 3
                        s.Name = "Συν.Βεβαιωθέντα"
                End Select
            End If

            ' An empty table gives series with no elements and no error.
            For j = 0 To Esoda_Ds.Tables(0).Rows.Count - 1
                Dim e As Element = New Element()
                If Band_Count = 3 And pType = "Normal" Then
                    Select Case i
                        Case 0
                            e.Name = Esoda_Ds.Tables(0).Rows(k)("Xrisi")
                            e.YValue = Esoda_Ds.Tables(0).Rows(k)("Diagrafeda")
                        Case 1
                            e.Name = Esoda_Ds.Tables(0).Rows(k)("Xrisi")
                            e.YValue = Esoda_Ds.Tables(0).Rows(k)("EisprakteoYpoloipo")
                        Case 2
                            e.Name = Esoda_Ds.Tables(0).Rows(k)("Xrisi")
                            e.YValue = Esoda_Ds.Tables(0).Rows(k)("Eispraxtheda")
                        Case 3
                            e.Name = Esoda_Ds.Tables(0).Rows(k)("Xrisi")
                            e.YValue = Esoda_Ds.Tables(0).Rows(k)("SynVevaiotheda")
                    End Select
                Else
                    Select Case i
                        Case 0
                            e.Name = Esoda_Ds.Tables(0).Rows(k)("Xrisi")
                            e.YValue = Esoda_Ds.Tables(0).Rows(k)("EisprakteoYpoloipo")
                        Case 1
                            e.Name = Esoda_Ds.Tables(0).Rows(k)("Xrisi")
                            e.YValue = Esoda_Ds.Tables(0).Rows(k)("Eispraxtheda")
                        Case 2
                            e.Name = Esoda_Ds.Tables(0).Rows(k)("Xrisi")
                            e.YValue = Esoda_Ds.Tables(0).Rows(k)("Diagrafeda")
                        Case 3
                            e.Name = Esoda_Ds.Tables(0).Rows(k)("Xrisi")
                            e.YValue = Esoda_Ds.Tables(0).Rows(k)("SynVevaiotheda")
                    End Select

                End If
                ' With 5 rows, k reads 4,3,2,1,0. The clamp only keeps k at 0 after the last
                ' element, because the loop runs exactly Rows.Count times.
                If k = 0 Then
                    k = 0
                Else
                    k = k - 1
                End If
                s.Elements.Add(e)
            Next
            SC.Add(s)
        Next

        ' These colours go to "EisprakteoYpoloipo", "Eispraxtheda" and "Diagrafeda", which is the
        ' order used by "Stacked" and "Line". The fourth series in "Line" keeps the chart's
        ' default colour.
        SC.Item(0).DefaultElement.Color = Color.FromArgb(49, 255, 49)
        SC.Item(1).DefaultElement.Color = Color.FromArgb(255, 255, 0)
        SC.Item(2).DefaultElement.Color = Color.FromArgb(255, 99, 49)

        ' This repeats the mapping above for the "Normal" order. "Diagrafeda" stays (255,99,49)
        ' and the others keep their colours, with blue added for the fourth series.
        If Band_Count = 3 And pType = "Normal" Then
            SC.Item(0).DefaultElement.Color = Color.FromArgb(255, 99, 49)
            SC.Item(1).DefaultElement.Color = Color.FromArgb(49, 255, 49)
            SC.Item(2).DefaultElement.Color = Color.FromArgb(255, 255, 0)
            SC.Item(3).DefaultElement.Color = Color.FromArgb(0, 0, 255)
        End If


        Return SC

    End Function
    ''' <summary>
    ''' Must be called before the form is shown. The reference is stored, not copied.
    ''' </summary>
    Public Sub Init_Data(ByVal pDS As DataSet)
        Esoda_Ds = pDS
    End Sub

    Private Sub frm_TorlafenOik_Graphs_Esoda_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A missing table or column, or a value that cannot convert to YValue, lands here. The
        ' form then shows the message and closes.
        Try
            Load_Graph("Stacked")
        Catch er As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & vbCrLf & "[" & er.Message & "]", "Φόρτωση Γραφήματος...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End Try
    End Sub

    Private Sub frm_TorlafenOik_Graphs_Esoda_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub

    Private Sub bt_Stacked_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Stacked.Click
        ' Clearing is needed because Load_Graph appends. DoEvents lets the emptied chart repaint
        ' before the rebuild.
        Chart1.SeriesCollection.Clear()
        Application.DoEvents()
        Load_Graph("Stacked")
        Chart1.Refresh()
    End Sub

    Private Sub bt_Bars_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Bars.Click
        Chart1.SeriesCollection.Clear()
        Application.DoEvents()
        Load_Graph("Normal")
        Chart1.Refresh()
    End Sub

    Private Sub bt_Line_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Line.Click
        Chart1.SeriesCollection.Clear()
        Application.DoEvents()
        Load_Graph("Line")
        Chart1.Refresh()
    End Sub

    Private Sub bt_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Print.Click
        Dim pd As New System.Drawing.Printing.PrintDocument()
        ' Uses landscape when the chart is wider than it is tall, so it fits the page better.
        pd.DefaultPageSettings.Landscape = Chart1.Width > Chart1.Height
        AddHandler pd.PrintPage, AddressOf PrintImageHandler
        pd.Print()
    End Sub

    Private Sub PrintImageHandler(ByVal sender As Object, ByVal ppeArgs As System.Drawing.Printing.PrintPageEventArgs)
        Dim bmpImage As System.Drawing.Image = Nothing
        Dim g As System.Drawing.Graphics = ppeArgs.Graphics
        ' The bitmap is drawn at the page origin at its pixel size. Only one page prints because
        ' HasMorePages is never set.
        bmpImage = Chart1.GetChartBitmap()
        If Not bmpImage Is Nothing Then
            g.DrawImage(bmpImage, 0, 0, bmpImage.Width, bmpImage.Height)
            bmpImage.Dispose()
        End If
    End Sub

    Private Sub Graphs_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Chart1.Size = New System.Drawing.Size(Me.Width - 32, Me.Height - 92)
    End Sub

End Class
