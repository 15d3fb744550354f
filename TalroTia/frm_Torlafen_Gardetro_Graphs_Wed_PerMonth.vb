' Displays a 3D chart of per-month totals for one year, taken from a DataSet that the caller
' passes in through Init_Data before the form loads. On Load the year string is appended to the
' caption and Load_Graph builds the chart, with getData turning each row of the first table into
' one chart element. Any failure there shows an error message and closes the form. The chart
' follows the form's size when it is resized and can be printed as a bitmap.
Option Strict Off
Option Explicit On 
Imports dotnetCHARTING.WinForms

Public Class frm_Torlafen_Gardetro_Graphs_Wed_PerMonth

    ''' <summary>
    ''' Starts as an empty DataSet with no tables, so if Init_Data is not called first, Tables(0) in
    ''' getData throws and the Load handler closes the form.
    ''' </summary>
    Private PerMonth_DS As DataSet = New DataSet
    Private Etos As String = ""

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub

    Private Sub Load_Graph()
        With Chart1
            .Title = ""

            .Use3D = True
            .XAxis.ClusterColumns = True
            .DefaultSeries.DefaultElement.Transparency = 0
            .DefaultSeries.Type = CType(7, SeriesType)

            .XAxis.Label.Text = "Μήνες"
            .YAxis.Label.Text = "Σύνολο"
            .YAxis.Scale = CType(4, dotnetCHARTING.WinForms.Scale)

            .TempDirectory = "temp"

            ' Leaves a 32-pixel horizontal and 112-pixel vertical margin, so an 800x600 form gives
            ' a 768x488 chart; Graphs_Resize repeats the same formula.
            .Size = New Size(Me.Width - 32, Me.Height - 112)

            .SeriesCollection.Add(getData())
        End With
    End Sub

    Private Function getData() As SeriesCollection
        Dim c As Integer
        Dim smc As New SeriesCollection()
        Dim s As Series
        Dim k As Element
        Dim j As Integer
        Dim l As Integer = 0

        ' Runs once, so the collection always holds exactly one series, which the colour
        ' assignment through smc(0) relies on.
        For l = 0 To 0
            s = New Series

            j = PerMonth_DS.Tables(0).Rows.Count - 1 'Ετήσια Στοιχεία
            c = 0
            s.Name = "Σύνολο"

            ' Each row becomes one element in table order, named from M_Short_Name with its height
            ' from synolo; both values are converted implicitly under Option Strict Off.
            For c = 0 To PerMonth_DS.Tables(0).Rows.Count - 1
                k = New Element
                k.Name = PerMonth_DS.Tables(0).Rows(c).Item("M_Short_Name")
                k.YValue = PerMonth_DS.Tables(0).Rows(c).Item("synolo")

                If j = 0 Then
                    j = 0
                Else
                    j = j - 1
                End If

                s.Elements.Add(k)

            Next

            smc.Add(s)
        Next

        smc(0).DefaultElement.Color = Color.FromArgb(&H31, &HFF, &H31)
        Return smc
    End Function

    ''' <summary>
    ''' Must run before the form is shown, since the Load handler reads both fields.
    ''' </summary>
    Public Sub Init_Data(ByVal pDS As DataSet, ByVal pEtos As String)
        PerMonth_DS = pDS
        Etos = pEtos
    End Sub

    Private Sub frm_Torlafen_Gardetro_Graphs_Wed_PerMonth_Load(ByVal sender As Object, _
          ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' Etos is appended as is, so an empty year leaves the designer caption unchanged.
            Me.Text = Me.Text & Etos
            Load_Graph()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση " & _
            "των δεδομένων." & vbCrLf & _
            "[" & ex.Message & "]", "Φόρτωση Γραφήματος...", _
            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End Try


    End Sub

    Private Sub frm_Torlafen_Gardetro_Graphs_Wed_PerMonth_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub bt_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Print.Click
        Dim myPrintDocument As New System.Drawing.Printing.PrintDocument()

        ' Select landscape mode if chart width is greater then its height.
        myPrintDocument.DefaultPageSettings.Landscape = Chart1.Width > Chart1.Height

        ' Add PrintPage Event Handler.
        AddHandler myPrintDocument.PrintPage, New System.Drawing.Printing.PrintPageEventHandler(AddressOf PrintImageHandler)

        ' Each click builds a fresh PrintDocument with its own handler, and since the handler
        ' never sets HasMorePages, one page is printed per click.
        myPrintDocument.Print()
    End Sub

    ' Event handler for PrintPage event. 
    Private Sub PrintImageHandler(ByVal sender As Object, ByVal ppeArgs As System.Drawing.Printing.PrintPageEventArgs)
        Dim myImage As System.Drawing.Image = Nothing

        ' Use PrintPageEventsArgs Graphics.
        Dim g As Graphics = ppeArgs.Graphics

        ' Draw the Chart image.
        myImage = Chart1.GetChartBitmap()

        ' The bitmap is drawn at its own pixel size from the page origin, with no scaling to the
        ' page margins.
        If (Not myImage Is Nothing) Then
            g.DrawImage(myImage, 0, 0, myImage.Width, myImage.Height)
            myImage.Dispose()
        End If
    End Sub

    Private Sub Graphs_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Chart1.Size = New Size(Me.Width - 32, Me.Height - 112)
    End Sub

End Class
