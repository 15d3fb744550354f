''' <summary>
''' Declares one report parameter, tied to a report through ReportID, with its own caption, name,
''' type, SQL query and Sequence, all Object-typed with read-only IsNull flags. Item and Value
''' return Strings by Integer index.
''' </summary>
Public Interface IReportParameter
	ReadOnly Property ParameterID_IsNull() As Boolean
	Property ParameterID() As Object

	ReadOnly Property ReportID_IsNull() As Boolean
	Property ReportID() As Object

	ReadOnly Property Caption_IsNull() As Boolean
	Property Caption() As Object

	ReadOnly Property Name_IsNull() As Boolean
	Property Name() As Object

	ReadOnly Property ParameterType_IsNull() As Boolean
	Property ParameterType() As Object

	ReadOnly Property SQLQuery_IsNull() As Boolean
	Property SQLQuery() As Object

	ReadOnly Property Sequence_IsNull() As Boolean
	Property Sequence() As Object

	Function Item(ByVal i As Integer) As String
	Function Value(ByVal i As Integer) As String
End Interface
