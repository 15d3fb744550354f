Imports dotnetCHARTING.WinForms
Imports System.Drawing
Imports System.Drawing.Printing

Public Class frm_TorlafenOTA_GraphOverall
    ''' <summary>
    ''' Init_Data replaces this DataSet. Tables(0) must exist and have the Etos, Male, Female and
    ''' Synolo columns, or getData throws and Load reports the error.
    ''' </summary>
    Dim ds As New DataSet

    ''' <summary>
    ''' Call before the form is shown. Takes the overview's table (Etos, Male, Female, Synolo),
    ''' newest row first.
    ''' </summary>
    Public Sub Init_Data(ByVal dtset As DataSet)
        ds = dtset
    End Sub

    Private Sub Load_Graph()
        Chart1.Title = ""
        Chart1.Use3D = True
        ' Clustering sets the three series' columns side by side for each year.
        Chart1.XAxis.ClusterColumns = True
        Chart1.XAxis.Label.Text = "Έτος"
        Chart1.YAxis.Label.Text = "Δημότες"
        Chart1.DefaultSeries.Type = SeriesType.Column
        Chart1.TempDirectory = "temp"
        Chart1.Size = New Size(Me.Width - 32, Me.Height - 92)

        Chart1.SeriesCollection.Add(getData)
    End Sub

    ''' <summary>
    ''' One series each for men, women and total, with one element per row, oldest year first.
    ''' An empty value counts as 0.
    ''' </summary>
    Private Function getData() As SeriesCollection
        Dim SC As New SeriesCollection
        ' cols and names are parallel: index k picks both the column and the series name, so k = 1
        ' reads Female and names the series Γυναίκες. Change them together.
        Dim cols() As String = {"Male", "Female", "Synolo"}
        Dim names() As String = {"Άνδρες", "Γυναίκες", "Σύνολο"}
        Dim k, i As Integer

        For k = 0 To 2
            Dim SE As New Series()
            SE.Name = names(k)
            ' The rows come newest first, so they are read from last to first. Rows 2010, 2009,
            ' 2008 are read at i = 2, 1, 0, which draws 2008, 2009, 2010 from left to right.
            For i = ds.Tables(0).Rows.Count - 1 To 0 Step -1
                Dim EE As New Element()
                ' Every series takes its element names from Etos in the same order, so the three
                ' columns of each year line up.
                EE.Name = ds.Tables(0).Rows(i)("Etos")
                ' An empty value becomes 0 and draws as a zero-height column, so a missing count
                ' does not stop the chart.
                If ds.Tables(0).Rows(i)(cols(k)) Is DBNull.Value Then
                    EE.YValue = 0
                Else
                    EE.YValue = ds.Tables(0).Rows(i)(cols(k))
                End If
                SE.Elements.Add(EE)
            Next
            SC.Add(SE)
        Next

        Return SC
    End Function

    Private Sub bt_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Print.Click
        Dim pd As New PrintDocument()
        ' The page is landscape only when the chart is wider than tall.
        pd.DefaultPageSettings.Landscape = Chart1.Width > Chart1.Height
        AddHandler pd.PrintPage, AddressOf Me.PrintImageHandler
        pd.Print()
    End Sub

    Private Sub PrintImageHandler(ByVal sender As Object, ByVal ppeArgs As System.Drawing.Printing.PrintPageEventArgs)
        Dim bm As System.Drawing.Image = Chart1.GetChartBitmap()
        If bm IsNot Nothing Then
            ' The bitmap is drawn unscaled on a single page and disposed right after.
            ppeArgs.Graphics.DrawImage(bm, 0, 0, bm.Width, bm.Height)
            bm.Dispose()
        End If
    End Sub

    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub

    Private Sub frm_TorlafenOTA_GraphOverall_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Load_Graph()
        Catch exp As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & ControlChars.NewLine & _
             "[" & exp.Message & "]", "Φόρτωση Γραφήματος...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End Try
    End Sub

    Private Sub frm_TorlafenOTA_GraphOverall_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frm_TorlafenOTA_GraphOverall_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Same margins as Load_Graph.
        Chart1.Size = New Size(Me.Width - 32, Me.Height - 92)
    End Sub

End Class
