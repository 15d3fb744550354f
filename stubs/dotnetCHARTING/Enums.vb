' Stand-in for the enums of the dotnetCHARTING.WinForms charting library.
' Only the names the program uses. The values that the program casts from numbers are
' fixed: SeriesType 7 is a column type and 3 a line type; Scale 0 is Normal and 4 Stacked.
Namespace dotnetCHARTING.WinForms

	Public Enum SeriesType
		Bar = 0
		Cylinder = 1
		Cone = 2
		Line = 3
		Lines = 4
		Column = 7
	End Enum

	Public Enum Scale
		Normal = 0
		Stacked = 4
	End Enum

	Public Enum ElementMarkerType
		Circle = 0
		Cylinder = 1
		FieldMarker = 2
		Triangle = 3
	End Enum

	Public Enum ChartType
		Combo = 0
		Pies = 1
	End Enum

	Public Enum PieLabelMode
		Outside = 0
	End Enum

	' Looks only.
	Public Enum LabelType
		Normal
		Text
		Regular
		ColoredText
		[Default]
		ChartTitle
		Shadow
	End Enum

	Public Enum LegendBoxPosition
		Top
		LeftMiddle
		ChartArea
		Automatic
	End Enum

	Public Enum ShadingEffectMode
		None
		Effect1
		Effect2
		Style1
	End Enum

	Public Enum ShapeType
		None
		Rectangle
		Box
	End Enum

	Public Enum BoxCorner
		Square
		Cut
		Round
	End Enum

End Namespace
