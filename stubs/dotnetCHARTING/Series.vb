' Stand-in for the series and elements of the dotnetCHARTING.WinForms charting library:
' Series, SeriesCollection, Element and what the program sets on them.
Namespace dotnetCHARTING.WinForms

	Public Class Element
		Public Property Name As String = ""
		Public Property YValue As Double
		Public Property Color As Color = Color.Empty
		Public Property ShowValue As Boolean
		Public Property Marker As New ElementMarker
		' Looks only.
		Public Property Transparency As Integer
		Public Property LegendEntry As LegendEntry
		Public Property ShapeType As ShapeType
		Public Property URL As String
		Public Property XAxisTick As Object
		Public Property YAxisTick As Object
	End Class

	Public Class ElementMarker
		Public Property [Type] As ElementMarkerType
	End Class

	Public Class Line
		Public Property Width As Integer = 2
	End Class

	Public Class Series
		Public Property Name As String = ""
		Public ReadOnly Property Elements As New List(Of Element)
		Public Property DefaultElement As New Element
		Public Property [Type] As SeriesType
		Public Property Line As New Line
		' Rows give the elements: the first column is the name, the second the value.
		Public Property Data As DataTable
	End Class

	Public Class SeriesCollection
		Inherits System.Collections.ObjectModel.Collection(Of Series)

		Friend Owner As Chart

		Public Overloads Sub Add(ByVal collection As SeriesCollection)
			For Each s As Series In collection
				Add(s)
			Next
		End Sub

		' Adds the chart's own Series, with elements made from its Data.
		Public Overloads Sub Add()
			Dim src As Series = Owner.Series
			Dim s As New Series
			s.Name = src.Name
			s.DefaultElement = src.DefaultElement
			If src.Data IsNot Nothing Then
				For Each row As DataRow In src.Data.Rows
					Dim e As New Element
					e.Name = If(row.IsNull(0), "", row(0).ToString())
					e.YValue = If(row.IsNull(1), Double.NaN, CDbl(row(1)))
					s.Elements.Add(e)
				Next
			Else
				s.Elements.AddRange(src.Elements)
			End If
			Add(s)
		End Sub

		Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Series)
			MyBase.InsertItem(index, item)
			If Owner IsNot Nothing Then Owner.Invalidate()
		End Sub

		Protected Overrides Sub ClearItems()
			MyBase.ClearItems()
			If Owner IsNot Nothing Then Owner.Invalidate()
		End Sub
	End Class

End Namespace
