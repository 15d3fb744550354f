''' <summary>
''' Declares an action record whose fields are all typed Object; each is paired with a read-only
''' IsNull flag except AppText, which has none.
''' </summary>
Public Interface IAction
	ReadOnly Property ActionID_IsNull() As Boolean
	Property ActionID() As Object

	ReadOnly Property ActionDescr_IsNull() As Boolean
	Property ActionDescr() As Object

	ReadOnly Property AppID_IsNull() As Boolean
	Property AppID() As Object

	ReadOnly Property ActionDateIn_IsNull() As Boolean
	Property ActionDateIn() As Object

	ReadOnly Property AppNAme_IsNull() As Boolean
	Property AppName() As Object

	Property AppText() As Object

End Interface
