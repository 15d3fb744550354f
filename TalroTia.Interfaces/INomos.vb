''' <summary>
''' Declares a Nomos as an Object-typed ID and description, each with an IsNull flag.
''' </summary>
Public Interface INomos
	ReadOnly Property NomosID_IsNull() As Boolean
	Property NomosID() As Object

	ReadOnly Property NomosDescr_IsNull() As Boolean
	Property NomosDescr() As Object

End Interface
