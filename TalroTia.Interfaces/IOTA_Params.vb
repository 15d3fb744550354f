''' <summary>
''' Every field, including TorlafenKeys, is an untyped Object with its own empty flag.
''' </summary>
Public Interface IOTA_Params
	ReadOnly Property Ota_IsDImos_IsNull() As Boolean
	Property Ota_IsDimos() As Object

	ReadOnly Property Ota_Text_IsNull() As Boolean
	Property Ota_Text() As Object

	ReadOnly Property Ota_Name_IsNull() As Boolean
	Property Ota_Name() As Object

	ReadOnly Property Ota_Name_Gen_IsNull() As Boolean
	Property Ota_Name_Gen() As Object

	ReadOnly Property Ota_Nomarxia_IsNull() As Boolean
	Property Ota_Nomarxia() As Object

	ReadOnly Property Ota_Perifereia_IsNull() As Boolean
	Property Ota_Perifereia() As Object

	''' <summary>
	''' Ota_DD_ID and Ota_ID are separate fields, so one instance can carry both identifiers, and
	''' either can be empty on its own.
	''' </summary>
	ReadOnly Property Ota_DD_ID_IsNull() As Boolean
	Property Ota_DD_ID() As Object

	ReadOnly Property Ota_ID_IsNull() As Boolean
	Property Ota_ID() As Object

	ReadOnly Property TorlafenKeys_IsNull() As Boolean
	Property TorlafenKeys() As Object

	ReadOnly Property OtaDescr_IsNull() As Boolean
	Property OtaDescr() As Object

	ReadOnly Property OtaDDDescr_IsNull() As Boolean
	Property OtaDDDescr() As Object

	''' <summary>
	''' Item and Value each take an Integer index and return a String; the interface fixes no range
	''' or mapping for the index, so that comes from the implementation.
	''' </summary>
	Function Item(ByVal i As Integer) As String
	Function Value(ByVal i As Integer) As String
End Interface
