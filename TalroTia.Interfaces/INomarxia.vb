''' <summary>
''' Declares a Nomarxia record holding its own ID and description plus a NomosID and NomosDescr, all
''' Object-typed with read-only IsNull flags.
''' </summary>
Public Interface INomarxia
	ReadOnly Property NomarxID_IsNull() As Boolean
	Property NomarxID() As Object

	ReadOnly Property NomarxDescr_IsNull() As Boolean
	Property NomarxDescr() As Object

	ReadOnly Property NomosID_IsNull() As Boolean
	Property NomosID() As Object

	ReadOnly Property NomosDescr_IsNull() As Boolean
	Property NomosDescr() As Object

End Interface
