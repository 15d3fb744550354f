''' <summary>
''' Declares a record of user, role and application fields, each an untyped Object, with read-only
''' empty flags beside most of them, and two integer-indexed functions, Item and Value, that return
''' strings.
''' </summary>
Public Interface IUserRole
	ReadOnly Property UserID_IsNull() As Boolean
	Property UserID() As Object

	ReadOnly Property RoleID_IsNull() As Boolean
	Property RoleID() As Object

	ReadOnly Property RoleDescr_IsNull() As Boolean
	Property RoleDescr() As Object

	ReadOnly Property AppName_IsNull() As Boolean
	Property AppName() As Object

	''' <summary>
	''' AppText has no empty flag; the other fields each have one.
	''' </summary>
	Property AppText() As Object

	ReadOnly Property AppID_IsNull() As Boolean
	Property AppID() As Object

	ReadOnly Property UserFullName_IsNull() As Boolean
	Property UserFullName() As Object

	Function Item(ByVal i As Integer) As String
	Function Value(ByVal i As Integer) As String
End Interface
