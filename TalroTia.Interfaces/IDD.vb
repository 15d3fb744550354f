''' <summary>
''' Declares a DD record of eight Object-typed fields, each with a read-only IsNull flag. Alongside
''' its own DD fields it carries OtaID and OtaDescr, and its DDIsEdra and DDIsDimos flags are
''' Objects rather than Booleans.
''' </summary>
Public Interface IDD
	ReadOnly Property DDID_IsNull() As Boolean
	Property DDID() As Object

	ReadOnly Property OtaID_IsNull() As Boolean
	Property OtaID() As Object

	ReadOnly Property DDDescr_IsNull() As Boolean
	Property DDDescr() As Object

	ReadOnly Property DDXaraktir_IsNull() As Boolean
	Property DDXaraktir() As Object

	ReadOnly Property DDPopul_IsNull() As Boolean
	Property DDPopul() As Object

	ReadOnly Property DDIsEdra_IsNull() As Boolean
	Property DDIsEdra() As Object

	ReadOnly Property DDIsDimos_IsNull() As Boolean
	Property DDIsDimos() As Object

	ReadOnly Property OtaDescr_IsNull() As Boolean
	Property OtaDescr() As Object

End Interface
