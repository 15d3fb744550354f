' Stand-in for the smaller parts of the dotnetCHARTING.WinForms charting library: axes,
' labels, chart areas and the legend settings the designers write.
Namespace dotnetCHARTING.WinForms

	Public Class Label
		Public Property Text As String = ""
		' Looks only.
		Public Property GlowColor As Color
		Public Property [Type] As LabelType
	End Class

	Public Class Axis
		Public Property Label As New Label
		Public Property Scale As Scale
		' Looks only.
		Public Property ClusterColumns As Boolean
	End Class

	Public Class ChartArea
		Public Property XAxis As New Axis
		Public Property YAxis As New Axis
		' Looks only.
		Public Property CornerTopLeft As BoxCorner
		Public Property DefaultElement As Element
		Public Property LegendBox As LegendBox
		Public Property StartDateOfYear As Date
	End Class

	' Looks only.
	Public Class LegendBox
		Public Property CornerBottomRight As BoxCorner
		Public Property DefaultEntry As LegendEntry
		Public Property HeaderEntry As LegendEntry
		Public Property Padding As Integer
		Public Property Position As LegendBoxPosition
		Public Property Visible As Boolean = True
	End Class

	' Looks only.
	Public Class LegendEntry
		Public Property Name As String
		Public Property ShapeType As ShapeType
		Public Property SortOrder As Integer
		Public Property Value As String
		Public Property Visible As Boolean = True
	End Class

	Public Class Background
		Public Property Color As Color = Color.White
		' Looks only.
		Public Property ShadingEffectMode As ShadingEffectMode
	End Class

	Public Class TitleBox
		Public Property Visible As Boolean = True
	End Class

End Namespace
