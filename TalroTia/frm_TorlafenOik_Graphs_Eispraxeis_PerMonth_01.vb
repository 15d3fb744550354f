' Shows a chart of amounts per month, built from a DataSet that a caller hands over through
' Init_Data before the form is shown. When the form loads, it adds the year string to the caption
' and calls Load_Graph with "Bar". Load_Graph sets up Chart1 and adds the series that getData
' builds from the first table. Printing draws the chart's bitmap onto a single page. Resizing
' keeps the chart matched to the form, less fixed margins.
Imports System.Data
Imports System.Exception
Imports System.Drawing
Imports System.Windows.Forms

Public Class frm_TorlafenOik_Graphs_Eispraxeis_PerMonth_01
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

#Region " Windows Form Controls "

    ''' <summary>
    ''' Starts as an empty DataSet, so if Init_Data is not called first, Tables(0) throws while
    ''' loading and the Load handler's error message runs.
    ''' </summary>
    Private PerMonth_DS As New DataSet
    Private Xrisi As String = ""

#End Region

#Region " Private methods"

    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Close()
    End Sub

    ''' <summary>
    ''' Only "Line" and "Normal" get their own setup; any other value, including the "Bar" passed
    ''' from Load, gives 3D clustered bars.
    ''' </summary>
    Private Sub Load_Graph(ByVal pType As String)

        Chart1.Title = ""

        If pType = "Line" Then
            Chart1.Depth = 15
            Chart1.Use3D = False
            Chart1.XAxis.ClusterColumns = False
            Chart1.DefaultSeries.DefaultElement.Transparency = 0
            Chart1.DefaultSeries.Type = dotnetCHARTING.WinForms.SeriesType.Line
            Chart1.DefaultSeries.Line.Width = 4
            Chart1.DefaultSeries.DefaultElement.Marker.Type = dotnetCHARTING.WinForms.ElementMarkerType.Cylinder
        Else
            If pType = "Normal" Then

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
        End If

        Chart1.XAxis.Label.Text = "Μήνες"
        Chart1.YAxis.Label.Text = "Ποσό"

        ' Only "Stacked" stacks the Y values; every other type, "Line" included, uses the normal
        ' scale.
        If pType = "Stacked" Then
            Chart1.YAxis.Scale = dotnetCHARTING.WinForms.Scale.Stacked
        Else
            Chart1.YAxis.Scale = dotnetCHARTING.WinForms.Scale.Normal
        End If

        Chart1.TempDirectory = "temp"
        ' Leaves 32 pixels of width and 112 of height for the form's frame and buttons, so an
        ' 800x600 form gives a 768x488 chart; Graphs_Resize applies the same formula.
        Chart1.Size = New Size(Me.Width - 32, Me.Height - 112)
        Chart1.SeriesCollection.Add(getData(pType))

    End Sub

    ''' <summary>
    ''' Builds one series with one element per row of the first table, named from M_Short_Name and
    ''' valued from Poso in row order; an empty table gives a series with no elements.
    ''' </summary>
    Private Function getData(ByVal pType As String) As dotnetCHARTING.WinForms.SeriesCollection
        Dim seriesCol As New dotnetCHARTING.WinForms.SeriesCollection()

        Dim j As Integer = 0
        For k As Integer = 0 To 0
            Dim ser As New dotnetCHARTING.WinForms.Series()
            Dim l As Integer = PerMonth_DS.Tables(0).Rows.Count - 1
            For i As Integer = 0 To PerMonth_DS.Tables(0).Rows.Count - 1
                Dim el As New dotnetCHARTING.WinForms.Element()

                el.Name = PerMonth_DS.Tables(0).Rows(i).Item("M_Short_Name")
                el.YValue = PerMonth_DS.Tables(0).Rows(i).Item("Poso")

                If l = 0 Then
                    l = 0
                Else : l -= 1
                End If

                ser.Elements.Add(el)
            Next

            seriesCol.Add(ser)
            ' j is 0 on the single pass, so this colours the series just added with one fixed
            ' colour for all its elements.
            seriesCol(j).DefaultElement.Color = System.Drawing.Color.FromArgb(&H31, &HFF, &H31)

            j += 1
        Next
        Return seriesCol
    End Function

    ''' <summary>
    ''' Must run before the form loads, because Load reads both values; the DataSet is kept by
    ''' reference.
    ''' </summary>
    Public Sub Init_Data(ByVal pDS As DataSet, ByVal pXrisi As String)
        PerMonth_DS = pDS
        Xrisi = pXrisi
    End Sub

#End Region

#Region " Handles and events "

    Private Sub frm_TorlafenOik_Graphs_Eispraxeis_PerMonth_01_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Xrisi is appended straight after the existing caption, with no separator added.
            Me.Text = Me.Text & Xrisi
            Load_Graph("Bar")
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & Chr(13) & Chr(10) & _
                                        "[" & ex.Message.ToString & "]", "Φόρτωση Γραφήματος...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End Try
    End Sub

    Private Sub frm_TorlafenOik_Graphs_Eispraxeis_PerMonth_01_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub bt_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Print.Click
        Dim objPrintDoc As System.Drawing.Printing.PrintDocument = New System.Drawing.Printing.PrintDocument()
        ' Chooses landscape when the chart is wider than tall, so a wide chart fits across the
        ' page.
        objPrintDoc.DefaultPageSettings.Landscape = (Chart1.Width > Chart1.Height)
        AddHandler objPrintDoc.PrintPage, New System.Drawing.Printing.PrintPageEventHandler(AddressOf Me.PrintImageHandler)
        objPrintDoc.Print()
    End Sub

    Private Sub PrintImageHandler(ByVal sender As Object, ByVal ppeArgs As System.Drawing.Printing.PrintPageEventArgs)
        Dim resultImage As Image = Nothing
        Dim g As System.Drawing.Graphics = ppeArgs.Graphics
        resultImage = Chart1.GetChartBitmap()
        ' If no bitmap comes back, the page is left blank.
        If resultImage Is Nothing Then Exit Sub
        Try
            g.DrawImage(resultImage, 0, 0, resultImage.Width, resultImage.Height)
        Finally
            ' Each printed page takes a fresh bitmap from the chart, so it is disposed once drawn.
            resultImage.Dispose()
        End Try
    End Sub

    Private Sub Graphs_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Chart1.Size = New System.Drawing.Size(Me.Width - 32, Me.Height - 112)
    End Sub

#End Region

End Class
