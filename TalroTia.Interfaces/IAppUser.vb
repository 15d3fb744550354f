''' <summary>
''' Declares an application user as six Object-typed fields, including a name and password pair and
''' a separate NT name and password pair, each with a read-only Boolean IsNull flag.
''' </summary>
Public Interface IAppUser
	ReadOnly Property UserID_IsNull() As Boolean
	Property UserID() As Object

	ReadOnly Property UserPass_IsNull() As Boolean
	Property UserPass() As Object

	ReadOnly Property UserName_IsNull() As Boolean
	Property UserName() As Object

	ReadOnly Property UserFullName_IsNull() As Boolean
	Property UserFullName() As Object

	ReadOnly Property UserPassNT_IsNull() As Boolean
	Property UserPassNT() As Object

	ReadOnly Property UserNameNT_IsNull() As Boolean
	Property UserNameNT() As Object

End Interface
