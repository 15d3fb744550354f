''' <summary>
''' Declares an action type's ID and description as Object properties, with no null flags.
''' </summary>
Public Interface IAction_Type
	Property Action_Type_ID() As Object

	Property Action_Type_Descr() As Object

End Interface
