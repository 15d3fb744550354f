''' <summary>
''' Declares a report definition with seven Object-typed fields, each with a read-only IsNull flag,
''' among them an SQL query text, a file name and a Sequence value. Item and Value return Strings by
''' Integer index, as on IReportParameter.
''' </summary>
Public Interface IReport
	ReadOnly Property ReportID_IsNull() As Boolean
	Property ReportID() As Object

	ReadOnly Property ReportTitle_IsNull() As Boolean
	Property ReportTitle() As Object

	ReadOnly Property SQLQuery_IsNull() As Boolean
	Property SQLQuery() As Object

	ReadOnly Property ReportType_IsNull() As Boolean
	Property ReportType() As Object

	ReadOnly Property Sequence_IsNull() As Boolean
	Property Sequence() As Object

	ReadOnly Property ReportFileName_IsNull() As Boolean
	Property ReportFileName() As Object

	ReadOnly Property ReportCategory_IsNull() As Boolean
	Property ReportCategory() As Object

	Function Item(ByVal i As Integer) As String
	Function Value(ByVal i As Integer) As String
End Interface
