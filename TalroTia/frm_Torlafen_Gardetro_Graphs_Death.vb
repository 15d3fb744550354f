' Shows a 3D chart of yearly totals taken from the first table of a DataSet that the caller passes
' in, with buttons to print the chart and close the form. Init_Data must supply the DataSet before
' the form loads, because the Load handler builds the chart from it. Any failure while building
' shows an error message and closes the form. getData turns each row's etos and synolo columns
' into one chart element, and Resize keeps the chart fitted to the form.
Imports dotnetCHARTING.WinForms
Imports System.Drawing
Imports System.Drawing.Printing


Partial Public Class frm_Torlafen_Gardetro_Graphs_Death
	Inherits System.Windows.Forms.Form
	Dim ds As New DataSet

	''' <summary>
	''' Keeps a reference to the caller's DataSet; call this before showing the form so the Load
	''' handler finds Tables(0) filled.
	''' </summary>
	Public Sub Init_Data(ByVal dtset As DataSet)
		ds = dtset
	End Sub

	Private Sub Load_Graph()
		Chart1.Title = ""
		Chart1.Use3D = True

		Chart1.XAxis.Label.Text = "Έτος"
		Chart1.YAxis.Label.Text = "Σύνολο"
		Chart1.YAxis.Scale = CType(4, Scale)

		Chart1.TempDirectory = "temp"

		' Leaves a margin of 32 pixels in width and 92 in height; the Resize handler applies the
		' same rule.
		Chart1.Size = New Size(Me.Width - 32, Me.Height - 92)

		Chart1.SeriesCollection.Add(getData)
		Chart1.PrinterOptimizedText = True
	End Sub

	Private Function getData() As SeriesCollection
		Dim SC As New SeriesCollection

		Dim i As Integer = 0
		Dim intRows_Count As Integer

		For i = 0 To 0
			Dim SE As New Series()
			Dim intCount_of_pietrigmata As Integer

			' Reading starts at the last row and moves backward, so elements are added in reverse
			' table order: with 3 rows the elements come from rows 2, 1, then 0.
			intCount_of_pietrigmata = ds.Tables(0).Rows.Count - 1

			intRows_Count = 0
			SE.Name = "Σύνολο"
			For intRows_Count = 0 To ds.Tables(0).Rows.Count - 1
				Dim EE As New Element()

				EE.Name = ds.Tables(0).Rows(intCount_of_pietrigmata)("etos")
				EE.YValue = ds.Tables(0).Rows(intCount_of_pietrigmata)("synolo")

				' At row 0 the index stays at 0 instead of going to -1; the loop stops there
				' because it runs exactly Rows.Count times.
				If intCount_of_pietrigmata = 0 Then
					intCount_of_pietrigmata = 0
				Else
					intCount_of_pietrigmata -= 1
				End If

				SE.Elements.Add(EE)
			Next

			SC.Add(SE)
		Next

		' Gives every element of the single series the same RGB color.
		SC(0).DefaultElement.Color = System.Drawing.Color.FromArgb(CInt(CByte(49)), CInt(CByte(255)), CInt(CByte(49)))

		Return SC
	End Function

	
#Region " Buttons for Print and Close Form "
    Private Sub bt_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Print.Click
        Dim pd As New PrintDocument()
        ' Landscape is chosen only when the chart is wider than it is tall, e.g. 800 by 500.
        pd.DefaultPageSettings.Landscape = Chart1.Width > Chart1.Height
        AddHandler pd.PrintPage, AddressOf Me.PrintImageHandler
        pd.Print()
    End Sub
    Private Sub PrintImageHandler(ByVal sender As Object, ByVal ppeArgs As System.Drawing.Printing.PrintPageEventArgs)
        'Print the image
        Dim bm As System.Drawing.Image = Nothing
        Dim g As Graphics = ppeArgs.Graphics
        bm = Chart1.GetChartBitmap()

        If bm IsNot Nothing Then
            Try
                ' Draws the bitmap at the page's top-left corner at its own pixel size, without
                ' scaling it to the page.
                g.DrawImage(bm, 0, 0, bm.Width, bm.Height)
            Finally
                bm.Dispose()
            End Try
        End If
    End Sub

    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub
#End Region

#Region " Handlers "
	Private Sub frm_Torlafen_Gardetro_Graphs_Death_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
		Try
			Load_Graph()
		Catch exp As Exception
			' Shows the exception text in brackets, then closes the form so that no empty chart
			' stays open.
			MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & ControlChars.NewLine & _
			 "[" & exp.Message & "]", "Φόρτωση Γραφήματος...", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Me.Close()
		End Try
	End Sub

	Private Sub frm_Torlafen_Gardetro_Graphs_Death_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		If e.KeyCode = Keys.Escape Then Me.Close()
	End Sub

	Private Sub frm_Torlafen_Gardetro_Graphs_Deaths_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
		Chart1.Size = New Size(Me.Width - 32, Me.Height - 92)
	End Sub
#End Region

End Class
