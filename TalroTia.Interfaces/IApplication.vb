''' <summary>
''' Declares an application record as six Object-typed fields, each paired with a read-only IsNull
''' flag; even IsActive and AppDate are Object, so the implementation decides what they hold.
''' </summary>
Public Interface IApplication
	ReadOnly Property AppID_IsNull() As Boolean
	Property AppID() As Object

	ReadOnly Property AppName_IsNull() As Boolean
	Property AppName() As Object

	ReadOnly Property AppText_IsNull() As Boolean
	Property AppText() As Object

	ReadOnly Property AppVer_IsNull() As Boolean
	Property AppVer() As Object

	ReadOnly Property AppDate_IsNull() As Boolean
	Property AppDate() As Object

	ReadOnly Property IsActive_IsNull() As Boolean
	Property IsActive() As Object

End Interface
