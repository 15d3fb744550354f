''' <summary>
''' Flags such as IsDimos and IsSpecialGardetro are Objects, not Booleans; check the empty flag
''' before converting.
''' </summary>
Public Interface IOta
	ReadOnly Property OtaID_IsNull() As Boolean
	Property OtaID() As Object

	ReadOnly Property IsDimos_IsNull() As Boolean
	Property IsDimos() As Object

	ReadOnly Property OtaDescr_IsNull() As Boolean
	Property OtaDescr() As Object

	ReadOnly Property NomosID_IsNull() As Boolean
	Property NomosID() As Object

	ReadOnly Property NomarxID_IsNull() As Boolean
	Property NomarxID() As Object

	ReadOnly Property OtaPopul_IsNull() As Boolean
	Property OtaPopul() As Object

	ReadOnly Property IsSpecialGardetro_IsNull() As Boolean
	Property IsSpecialGardetro() As Object

	ReadOnly Property Kod_Eklog_IsNull() As Boolean
	Property Kod_Eklog() As Object

	''' <summary>
	''' NomosDescr and NomarxDescr sit beside NomosID and NomarxID, so an Ota can carry the
	''' descriptions as well as the IDs.
	''' </summary>
	ReadOnly Property NomosDescr_IsNull() As Boolean
	Property NomosDescr() As Object

	ReadOnly Property NomarxDescr_IsNull() As Boolean
	Property NomarxDescr() As Object

	''' <summary>
	''' Item and Value take an Integer index and return a String, matching the same pair on
	''' IOTA_Params, IReport, IReportParameter, IRole and IUserRight.
	''' </summary>
	Function Item(ByVal i As Integer) As String
	Function Value(ByVal i As Integer) As String
End Interface
