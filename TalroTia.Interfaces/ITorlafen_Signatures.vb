''' <summary>
''' Declares four S_-prefixed Object properties, none with an IsNull flag.
''' </summary>
Public Interface ITorlafen_Signatures
	Property S_ID() As Object

	Property S_Title() As Object

	Property S_Text() As Object

	Property S_Def() As Object

End Interface
