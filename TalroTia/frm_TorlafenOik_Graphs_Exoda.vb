''' <summary>
''' Charts yearly expense figures from a DataSet handed in through Init_Data, which has to be called
''' before the form loads because the Load handler immediately draws a stacked chart from
''' Exoda_Ds.Tables(0). Load_Graph sets the chart style for the requested type and appends the
''' series that getData builds from the table's rows. The style buttons clear the series and rebuild
''' with another type. Printing draws the chart's bitmap on one page, and resizing keeps the chart's
''' size tied to the form's.
''' </summary>
Public Class frm_TorlafenOik_Graphs_Exoda

    ''' <summary>
    ''' Starts as an empty DataSet with no tables, so getData fails on Tables(0) until Init_Data
    ''' replaces it.
    ''' </summary>
    Dim Exoda_Ds As New DataSet

    Private Sub Load_Graph(ByVal pType As String)

        ' Add your title
        Chart1.Title = ""

        ' Any type other than "Line" or "Normal", including "Stacked", falls to the 3D bar branch.
        If pType = "Line" Then

            'Line Chart Type

            Chart1.Depth = 15

            Chart1.Use3D = False

            Chart1.XAxis.ClusterColumns = False

            Chart1.DefaultSeries.DefaultElement.Transparency = 0

            Chart1.DefaultSeries.Type = dotnetCHARTING.WinForms.SeriesType.Lines
            Chart1.DefaultSeries.Line.Width = 4
            Chart1.DefaultSeries.DefaultElement.Marker.Type = dotnetCHARTING.WinForms.ElementMarkerType.Triangle

        ElseIf pType = "Normal" Then

            Chart1.Use3D = False

            Chart1.XAxis.ClusterColumns = True

            Chart1.DefaultSeries.DefaultElement.Transparency = 0

            Chart1.DefaultSeries.Type = dotnetCHARTING.WinForms.SeriesType.Bar

        Else

            Chart1.Use3D = True

            Chart1.XAxis.ClusterColumns = True

            Chart1.DefaultSeries.DefaultElement.Transparency = 0

            Chart1.DefaultSeries.Type = dotnetCHARTING.WinForms.SeriesType.Bar

        End If

        Chart1.XAxis.Label.Text = "Χρήση"
        Chart1.YAxis.Label.Text = "Έξοδα"

        ' Only "Stacked" piles the series on each other; the other types keep separate values on a
        ' normal scale.
        If pType = "Stacked" Then
            Chart1.YAxis.Scale = dotnetCHARTING.WinForms.Scale.Stacked ' Use 'Stacked' for Stacked Bar Charts / Area Charts
        Else
            Chart1.YAxis.Scale = dotnetCHARTING.WinForms.Scale.Normal
        End If

        Chart1.TempDirectory = "temp"
        Chart1.Size = New System.Drawing.Size(Me.Width - 32, Me.Height - 92)

        ' Add your data
        Chart1.SeriesCollection.Add(getData(pType))

    End Sub

    ''' <summary>
    ''' Builds one series per expense column, two for "Stacked" (unpaid and paid) and three
    ''' otherwise (adding the documents column). Element names come from Xrisi and values from the
    ''' matching column, converted with CDbl.
    ''' </summary>
    Private Function getData( _
    ByVal pType As String) As dotnetCHARTING.WinForms.SeriesCollection

        Dim SC As New dotnetCHARTING.WinForms.SeriesCollection

        Dim SeriesNo As Integer = 1

        If pType <> "Stacked" Then
            SeriesNo = SeriesNo + 1
        End If

        Dim s As dotnetCHARTING.WinForms.Series
        Dim e As dotnetCHARTING.WinForms.Element

        Dim y, i As Integer
        Dim x As Integer
        '' populates series1 with data.
        For y = 0 To SeriesNo
            s = New dotnetCHARTING.WinForms.Series()
            x = Exoda_Ds.Tables(0).Rows.Count - 1
            i = 0


            Select Case y
                Case 0
                    s.Name = "Απλήρωτα Παρ."
                Case 1
                    s.Name = "Πληρωθέντα"
                Case 2
                    s.Name = "Παραστ.Δαπανών"
            End Select


            ' x starts at the last row and walks backward, so elements appear in reverse row
            ' order: with 3 rows they are taken from rows 2, 1, 0. An empty table gives x = -1 and
            ' a series with no elements.
            For i = 0 To Exoda_Ds.Tables(0).Rows.Count - 1

                ' define a new data element

                e = New dotnetCHARTING.WinForms.Element

                Select Case y
                    Case 0

                        e.Name = CStr(Exoda_Ds.Tables(0).Rows(x).Item("Xrisi"))
                        e.YValue = CDbl(Exoda_Ds.Tables(0).Rows(x).Item("AplirotaTim"))
                    Case 1

                        e.Name = CStr(Exoda_Ds.Tables(0).Rows(x).Item("Xrisi"))
                        e.YValue = CDbl(Exoda_Ds.Tables(0).Rows(x).Item("Plirotheda"))
                    Case 2

                        e.Name = CStr(Exoda_Ds.Tables(0).Rows(x).Item("Xrisi"))
                        e.YValue = CDbl(Exoda_Ds.Tables(0).Rows(x).Item("ParastatikaDapanon"))
                End Select


                ' The inner loop runs Rows.Count times but x only needs Count - 1 decrements, so
                ' this guard keeps x from going to -1 after the final element.
                If x = 0 Then
                    x = 0
                Else
                    x = x - 1
                End If


                ' add the new element to the series
                s.Elements.Add(e)
            Next

            SC.Add(s)
        Next

        SC(0).DefaultElement.Color = Color.FromArgb(CType(49, Byte), CType(255, Byte), CType(49, Byte))
        SC(1).DefaultElement.Color = Color.FromArgb(CType(255, Byte), CType(255, Byte), CType(0, Byte))

        ' Only "Normal" colours the third series here; for "Line" it keeps the chart's default
        ' colour.
        If SeriesNo = 2 And pType = "Normal" Then
            SC(2).DefaultElement.Color = Color.FromArgb(CType(0, Byte), CType(0, Byte), CType(255, Byte))
        End If

        Return SC

    End Function

    ''' <summary>
    ''' Keeps a reference to the caller's DataSet rather than copying it, so later changes to it
    ''' show up on the next rebuild.
    ''' </summary>
    Public Sub Init_Data(ByVal pDS As DataSet)
        Exoda_Ds = pDS
    End Sub

    Private Sub frm_TorlafenOik_Graphs_Exoda_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' A missing table, column or a value CDbl cannot convert is caught here, and the form
            ' closes after the message.
            Load_Graph("Stacked")

        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & vbCrLf & "[" & ex.Message & "]", "Φόρτωση Γραφήματος...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End Try

    End Sub

    Private Sub frm_TorlafenOik_Graphs_Exoda_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then

            Me.Close()

        End If

    End Sub

    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click

        Me.Close()

    End Sub

    Private Sub bt_Stacked_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Stacked.Click

        ' Load_Graph only appends series, so without clearing, each click would stack a new set on
        ' top of the old one. These handlers have no Try, so a data error here is not caught.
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

        Dim pd As New Printing.PrintDocument
        ' Picks landscape whenever the chart is wider than it is tall.
        pd.DefaultPageSettings.Landscape = Chart1.Width > Chart1.Height 'Options: Landscape, Portrait
        AddHandler pd.PrintPage, AddressOf PrintImageHandler
        pd.Print()

    End Sub

    Private Sub PrintImageHandler(ByVal sender As Object, ByVal ppeArgs As Printing.PrintPageEventArgs)

        Dim img As System.Drawing.Image = Nothing

        Dim g As System.Drawing.Graphics = ppeArgs.Graphics

        img = Chart1.GetChartBitmap
        If (Not img Is Nothing) Then
            ' The bitmap is drawn at the page origin at its own pixel size, not scaled to the
            ' page, and disposed once drawn.
            g.DrawImage(img, 0, 0, (img.Width), (img.Height))
            img.Dispose()
        End If

    End Sub


    Private Sub Graphs_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Uses the same size formula as Load_Graph, so the chart keeps the same margins as the
        ' form is resized.
        Chart1.Size = New System.Drawing.Size(Me.Width - 32, Me.Height - 92)
    End Sub

End Class
