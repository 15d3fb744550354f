''' <summary>
''' Declares a link between a role and an action, carrying both IDs and descriptions and keeping the
''' action's and the role's application IDs in separate fields. Every field is Object with an IsNull
''' flag, and Item and Value return Strings by Integer index.
''' </summary>
Public Interface IUserRight
	ReadOnly Property RoleID_IsNull() As Boolean
	Property RoleID() As Object

	ReadOnly Property ActionID_IsNull() As Boolean
	Property ActionID() As Object

	ReadOnly Property ActionDescr_IsNull() As Boolean
	Property ActionDescr() As Object

	ReadOnly Property RoleDescr_IsNull() As Boolean
	Property RoleDescr() As Object

	ReadOnly Property ActionAppID_IsNull() As Boolean
	Property ActionAppID() As Object

	ReadOnly Property RoleAppID_IsNull() As Boolean
	Property RoleAppID() As Object

	Function Item(ByVal i As Integer) As String
	Function Value(ByVal i As Integer) As String
End Interface
