''' <summary>
''' Declares a named default value tied to an application through both AppID and AppName; every
''' field is Object-typed and paired with a read-only IsNull flag.
''' </summary>
Public Interface IDefaultValue
	ReadOnly Property DefValID_IsNull() As Boolean
	Property DefValID() As Object

	ReadOnly Property AppID_IsNull() As Boolean
	Property AppID() As Object

	ReadOnly Property DefValueName_IsNull() As Boolean
	Property DefValueName() As Object

	ReadOnly Property DefValue_IsNull() As Boolean
	Property DefValue() As Object

	ReadOnly Property AppName_IsNull() As Boolean
	Property AppName() As Object

End Interface
