' Stand-in for the Chart control of the dotnetCHARTING.WinForms charting library.
' It keeps the chart's settings and series and draws them with a ZedGraph GraphPane:
' bar, column, cylinder and cone series as vertical bars over the element names, line
' series as lines with markers, pies as one slice per element. The 3D and other look
' settings are accepted and not drawn.
Imports ZedGraph

Namespace dotnetCHARTING.WinForms

	Public Class Chart
		Inherits Control
		Implements System.ComponentModel.ISupportInitialize

		Public Property Title As String = ""
		Public Property [Type] As ChartType
		Public Property PieLabelMode As PieLabelMode
		' Colours for series (slices of a pie) that have none of their own.
		Public Property Palette As Color() = {Color.RoyalBlue, Color.Orange, Color.SeaGreen, Color.Crimson, Color.Gold, Color.MediumPurple}
		Public ReadOnly Property SeriesCollection As New SeriesCollection
		Public ReadOnly Property DefaultSeries As New Series
		Public ReadOnly Property Series As New Series
		Public ReadOnly Property ChartArea As New ChartArea
		Public ReadOnly Property NoDataLabel As New Label
		Public ReadOnly Property Background As New Background
		Public ReadOnly Property TitleBox As New TitleBox

		' Looks only.
		Public Property Use3D As Boolean
		Public Property Depth As Integer
		Public Property DefaultElement As Element
		Public Property VolumeArea As ChartArea
		Public Property FunnelNozzleWidthPercentage As Integer
		Public Property SpacingPercentageNested As Integer
		Public Property StartDateOfYear As Date
		Public Property Application As String
		Public Property ApplicationDNC As String
		Public Property DefaultCultureName As String
		Public Property ToolTipTemplate As String
		Public Property DataGrid As Object
		Public Property TempDirectory As String
		Public Property PrinterOptimizedText As Boolean
		Public Property Debug As Boolean

		Public Sub New()
			SeriesCollection.Owner = Me
			NoDataLabel.Text = "No Data"
			SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
		End Sub

		Public ReadOnly Property XAxis As Axis
			Get
				Return ChartArea.XAxis
			End Get
		End Property

		Public ReadOnly Property YAxis As Axis
			Get
				Return ChartArea.YAxis
			End Get
		End Property

		' The chart as drawn at the control's current size.
		Public Function GetChartBitmap() As Bitmap
			Dim bm As New Bitmap(Math.Max(Width, 1), Math.Max(Height, 1))
			Using g As Graphics = Graphics.FromImage(bm)
				DrawChart(g, New Rectangle(0, 0, bm.Width, bm.Height))
			End Using
			Return bm
		End Function

		Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
			If Width > 0 AndAlso Height > 0 Then DrawChart(e.Graphics, ClientRectangle)
			MyBase.OnPaint(e)
		End Sub

		Private Sub DrawChart(ByVal g As Graphics, ByVal rect As Rectangle)
			g.Clear(Background.Color)

			Dim hasData As Boolean = False
			For Each s As Series In SeriesCollection
				If s.Elements.Count > 0 Then hasData = True
			Next
			If Not hasData Then
				Dim sf As New StringFormat
				sf.Alignment = StringAlignment.Center
				sf.LineAlignment = StringAlignment.Center
				g.DrawString(NoDataLabel.Text, Font, Brushes.Black, rect, sf)
				Return
			End If

			Dim pane As New GraphPane(rect, Title, XAxis.Label.Text, YAxis.Label.Text)
			pane.Title.IsVisible = Title <> "" AndAlso TitleBox.Visible
			pane.Fill = New Fill(Background.Color)
			pane.Border.IsVisible = False

			' All series' elements go into a single pie here, coloured from Palette in order when
			' they have no colour of their own. In dotnetCHARTING, ChartType.Pies draws a separate
			' pie for each series.
			If [Type] = ChartType.Pies Then
				Dim i As Integer = 0
				For Each s As Series In SeriesCollection
					For Each el As Element In s.Elements
						Dim c As Color = el.Color
						If c.IsEmpty Then c = PaletteColor(i)
						Dim slice As PieItem = pane.AddPieSlice(el.YValue, c, 0, el.Name)
						' The PieLabelMode property is never read here, so it does not move the
						' labels. In dotnetCHARTING it sets where the pie labels go, for example
						' Outside the slices.
						slice.LabelType = If(DefaultSeries.DefaultElement.ShowValue, PieLabelType.Name_Value, PieLabelType.Name)
						i += 1
					Next
				Next
			Else
				Dim names As New List(Of String)
				For Each el As Element In SeriesCollection(0).Elements
					names.Add(el.Name)
				Next
				pane.XAxis.Type = AxisType.Text
				pane.XAxis.Scale.TextLabels = names.ToArray()
				Dim stacked As Boolean = YAxis.Scale = dotnetCHARTING.WinForms.Scale.Stacked
				pane.BarSettings.Type = If(stacked, BarType.Stack, BarType.Cluster)
				pane.LineType = If(stacked, LineType.Stack, LineType.Normal)
				' Only DefaultSeries.Type decides whether every series is drawn as lines or as
				' bars, and a Type set on a single series is ignored. In a dotnetCHARTING combo
				' chart, each series can have its own type.
				Dim isLine As Boolean = DefaultSeries.Type = SeriesType.Line OrElse DefaultSeries.Type = SeriesType.Lines

				For si As Integer = 0 To SeriesCollection.Count - 1
					Dim s As Series = SeriesCollection(si)
					Dim n As Integer = s.Elements.Count
					Dim x(n - 1), y(n - 1) As Double
					For k As Integer = 0 To n - 1
						x(k) = k + 1
						y(k) = s.Elements(k).YValue
						If Double.IsNaN(y(k)) Then y(k) = PointPair.Missing
					Next
					Dim c As Color = s.DefaultElement.Color
					If c.IsEmpty Then c = PaletteColor(si)
					If isLine Then
						Dim curve As LineItem = pane.AddCurve(s.Name, x, y, c, MarkerSymbol(DefaultSeries.DefaultElement.Marker.Type))
						curve.Line.Width = DefaultSeries.Line.Width
						curve.Symbol.Size = 10
						curve.Symbol.Fill = New Fill(c)
					Else
						Dim bar As BarItem = pane.AddBar(s.Name, x, y, c)
						bar.Bar.Fill = New Fill(c)
					End If
				Next
			End If

			pane.AxisChange(g)
			pane.Draw(g)
		End Sub

		Private Function PaletteColor(ByVal i As Integer) As Color
			If Palette Is Nothing OrElse Palette.Length = 0 Then Return Color.RoyalBlue
			Return Palette(i Mod Palette.Length)
		End Function

		Private Function MarkerSymbol(ByVal t As ElementMarkerType) As SymbolType
			Select Case t
				Case ElementMarkerType.Triangle
					Return SymbolType.Triangle
				Case ElementMarkerType.Cylinder
					Return SymbolType.Square
				Case ElementMarkerType.FieldMarker
					Return SymbolType.Diamond
				Case Else
					Return SymbolType.Circle
			End Select
		End Function

		Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
		End Sub

		Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
		End Sub

	End Class

End Namespace
