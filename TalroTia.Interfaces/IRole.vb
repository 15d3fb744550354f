''' <summary>
''' Declares a role belonging to an application, with AppText as the only field lacking an IsNull
''' flag, plus Item and Value returning Strings by Integer index.
''' </summary>
Public Interface IRole
	ReadOnly Property RoleID_IsNull() As Boolean
	Property RoleID() As Object

	ReadOnly Property RoleDescr_IsNull() As Boolean
	Property RoleDescr() As Object

	ReadOnly Property AppID_IsNull() As Boolean
	Property AppID() As Object

	ReadOnly Property AppName_IsNull() As Boolean
	Property AppName() As Object

	Property AppText() As Object

	Function Item(ByVal i As Integer) As String
	Function Value(ByVal i As Integer) As String
End Interface
