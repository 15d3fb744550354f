''' <summary>
''' Declares a trace entry of nine Object-typed fields, including a column name with its old and new
''' values; none has an IsNull flag.
''' </summary>
Public Interface ITrace
	Property Trace_ID() As Object

	Property Trace_DateTime() As Object

	Property Trace_App_ID() As Object

	Property Trace_UserID() As Object

	Property Trace_RecID() As Object

	Property Trace_Procedure() As Object

	Property Trace_Column_Name() As Object

	Property Trace_Old_Value() As Object

	Property Trace_New_Value() As Object

End Interface
