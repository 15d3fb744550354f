' Plots one series of monthly totals from a DataSet the caller hands in through Init_Data, which
' must run before the form loads. On load, the caption gets the passed string appended, and
' Load_Graph sets up and sizes the chart before adding the series that getData builds from table
' 0. Any failure during load shows an error and closes the form. Printing draws the chart's bitmap
' on one page, and resizing keeps the chart fitted to the form.
#Region "Imports"

Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Windows.Forms.SystemInformation
Imports dotnetCHARTING.WinForms

#End Region

Public Class frm_Protocol_Graphs_Prot_Main_PerMonth

    ''' <summary>
    ''' Until Init_Data replaces it, this DataSet has no tables, so Tables(0) in getData would throw
    ''' and the load handler would close the form.
    ''' </summary>
    Private PerMonth_DS As New DataSet
    Private Etos As String = ""


    Private Sub bt_Close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs only from the load handler, so the data must already be set.
    ''' </summary>
    Private Sub Load_Graph()

        Chart1.Title = ""
        Chart1.Use3D = True
        Chart1.XAxis.ClusterColumns = True
        Chart1.DefaultSeries.DefaultElement.Transparency = 0
        Chart1.DefaultSeries.Type = CType(7, dotnetCHARTING.WinForms.SeriesType)

        Chart1.XAxis.Label.Text = "Μήνες"
        Chart1.YAxis.Label.Text = "Σύνολο"

        Chart1.YAxis.Scale = CType(4, Scale)


        Chart1.TempDirectory = "temp"
        ' The 32 and 112 pixel margins match Graphs_Resize and should change together; an 800x600
        ' form gives a 768x488 chart.
        Chart1.Size = New Size(Me.Width - 32, Me.Height - 112)
        Chart1.SeriesCollection.Add(getData())

    End Sub

    ''' <summary>
    ''' The outer loop runs once because h is 0, so the result holds exactly one series. Each row of
    ''' table 0 becomes one element in row order, and an empty table gives a series with no
    ''' elements.
    ''' </summary>
    Private Function getData() As SeriesCollection
        Dim mySeriesCollection As New SeriesCollection()

        Dim h As Integer = 0
        Dim i As Integer


        For i = 0 To h
            Dim mySeries As New Series()
            Dim y As Integer = PerMonth_DS.Tables(0).Rows.Count - 1
            Dim t As Integer = 0
            mySeries.Name = "Σύνολο"
            For t = 0 To PerMonth_DS.Tables(0).Rows.Count - 1
                Dim myElement As New Element()
                myElement.Name = PerMonth_DS.Tables(0).Rows(t).Item("M_Short_Name")
                myElement.YValue = PerMonth_DS.Tables(0).Rows(t).Item("synolo")
                If y = 0 Then
                    y = 0
                Else
                    y = y - 1
                End If

                mySeries.Elements.Add(myElement)
            Next
            mySeriesCollection.Add(mySeries)
        Next
        ' Index 0 always exists because the loop above adds one series.
        mySeriesCollection(0).DefaultElement.Color = Color.FromArgb(49, 255, 49)


        Return mySeriesCollection
    End Function

    Public Sub Init_Data(ByVal pDS As DataSet, ByVal pEtos As String)
        PerMonth_DS = pDS
        Etos = pEtos
    End Sub


    Private Sub frm_Protocol_Graphs_Prot_Main_PerMonth_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Me.Text = Me.Text & Etos

            Call Load_Graph()

        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & vbCrLf & "[" & ex.Message & "]", "Φόρτωση Γραφήματος...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End Try

    End Sub


    Private Sub frm_Protocol_Graphs_Prot_Main_PerMonth_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()

        End If
    End Sub

    Private Sub bt_Print_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_Print.Click
        Dim pd As New System.Drawing.Printing.PrintDocument
        ' The 768x488 chart from an 800x600 form is wider than tall, so it prints landscape.
        pd.DefaultPageSettings.Landscape = Chart1.Width > Chart1.Height
        AddHandler pd.PrintPage, AddressOf PrintImageHandler
        pd.Print()

    End Sub

    ''' <summary>
    ''' Draws the bitmap at the page origin at its pixel size without scaling. HasMorePages is never
    ''' set, so the job prints a single page.
    ''' </summary>
    Private Sub PrintImageHandler(ByVal sender As Object, ByVal ppeArgs As System.Drawing.Printing.PrintPageEventArgs)

        Dim myBitmap As Image = Nothing
        Dim g As Graphics = ppeArgs.Graphics 'this is our GDI+ Graphics layer


        myBitmap = Chart1.GetChartBitmap()

        If Not myBitmap Is Nothing Then
            g.DrawImage(myBitmap, 0, 0, myBitmap.Width, myBitmap.Height)
            myBitmap.Dispose()
        End If

    End Sub

    Private Sub Graphs_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        Chart1.Size = New Size(Me.Width - 32, Me.Height - 112)

    End Sub

End Class
