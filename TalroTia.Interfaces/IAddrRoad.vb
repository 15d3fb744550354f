''' <summary>
''' Describes a road address as six Object-typed fields, each paired with a read-only Boolean IsNull
''' flag, so an empty field can be told apart from a set value.
''' </summary>
Public Interface IAddrRoad
	ReadOnly Property street_IsNull() As Boolean
	Property street() As Object

	ReadOnly Property no_IsNull() As Boolean
	Property no() As Object

	ReadOnly Property zip_IsNull() As Boolean
	Property zip() As Object

	ReadOnly Property area_IsNull() As Boolean
	Property area() As Object

	ReadOnly Property nomos_IsNull() As Boolean
	Property nomos() As Object

	ReadOnly Property perif_IsNull() As Boolean
	Property perif() As Object

End Interface
