' Holds one user-to-role row as a serializable object whose fields are filled from a four-table
' join described by SelectStatement. Each column has an Object-typed backing field, where Nothing
' means null, and a property that converts the stored value to Long or String only when it is
' read. Item and Value expose the two key columns, UserID and RoleID, as parallel name and value
' pairs picked by the same index.
Imports System

<Serializable()> Public Class UserRole
	Implements TalroTia.Interfaces.IUserRole
	''' <summary>
	''' Matches the number of name/value pairs that Item and Value return, so a loop over i from 0
	''' to Length-1 stays within their arrays.
	''' </summary>
	Public Length As Integer = 2
Public Table_Name As String = "UserRole"
''' <summary>
''' Starts at the column list and joins each UserRole row to its Role, App and User rows, so one
''' result row carries every column the properties below hold; being Shared, it is the same text for
''' all instances.
''' </summary>
Public Shared SelectStatement As String = "T1.UserID, T1.RoleID, T2.RoleDescr, T2.AppID, T3.AppName, T3.AppText, T4.UserFullName FROM ((Torlafen_UserRole T1 INNER JOIN Torlafen_Role T2 ON T1.RoleID=T2.RoleID) INNER JOIN Torlafen_App T3 ON T2.AppID=T3.AppID) INNER JOIN Torlafen_User T4 ON T1.UserID=T4.UserID"
''' <summary>
''' Only the second column of the array is filled: i=0 gives "UserID", i=1 gives "RoleID", and any
''' other i throws IndexOutOfRangeException.
''' </summary>
Public Function Item(ByVal i As Integer) As String Implements Interfaces.IUserRole.Item
	 Dim attname(1,1) As String
	attname(0,1) = "UserID"
	attname(1,1) = "RoleID"
	Return attname(i,1)
End Function

''' <summary>
''' Pairs with Item by index, so Value(1) is the text of RoleID for the name Item(1); it reads
''' through the properties, so their Long conversion runs first.
''' </summary>
Public Function Value(ByVal i As Integer) As String Implements Interfaces.IUserRole.Value
	Dim attval(1,1) As String
	attval(0,1) = CStr(UserID)
	attval(1,1) = CStr(RoleID)
	Return attval(i,1)
End Function

	''' <summary>
	''' Only Nothing counts as null here; the setter stores whatever object it is given.
	''' </summary>
	Private f_UserID As Object
	Public ReadOnly Property UserID_IsNull As Boolean Implements Interfaces.IUserRole.UserID_IsNull
		Get 
			Return f_UserID Is Nothing
		End Get
	End Property
	Public Property UserID As Object Implements Interfaces.IUserRole.UserID
		Get
			If UserID_IsNull Then
				Return Nothing
			Else
				' The conversion happens on read, not on set: a stored "12" comes back as 12L,
				' while a non-numeric value is accepted by the setter and only fails here.
				Return CLng(f_UserID)
			End If
		End Get
		Set(Value As object)
			f_UserID = Value
		End Set
	End Property
Private f_RoleID As Object
	Public ReadOnly Property RoleID_IsNull As Boolean Implements Interfaces.IUserRole.RoleID_IsNull
		Get 
			Return f_RoleID Is Nothing
		End Get
	End Property
	Public Property RoleID As Object Implements Interfaces.IUserRole.RoleID
		Get
			If RoleID_IsNull Then
				Return Nothing
			Else
				Return CLng(f_RoleID)
			End If
		End Get
		Set(Value As object)
			f_RoleID = Value
		End Set
	End Property
Private f_RoleDescr As Object
	Public ReadOnly Property RoleDescr_IsNull As Boolean Implements Interfaces.IUserRole.RoleDescr_IsNull
		Get 
			Return f_RoleDescr Is Nothing
		End Get
	End Property
	Public Property RoleDescr As Object Implements Interfaces.IUserRole.RoleDescr
		Get
			If RoleDescr_IsNull Then
				Return Nothing
			Else
				Return CStr(f_RoleDescr)
			End If
		End Get
		Set(Value As object)
			f_RoleDescr = Value
		End Set
	End Property
Private f_AppID As Object
	Public ReadOnly Property AppID_IsNull As Boolean Implements Interfaces.IUserRole.AppID_IsNull
		Get 
			Return f_AppID Is Nothing
		End Get
	End Property
	Public Property AppID As Object Implements Interfaces.IUserRole.AppID
		Get
			If AppID_IsNull Then
				Return Nothing
			Else
				Return CLng(f_AppID)
			End If
		End Get
		Set(Value As object)
			f_AppID = Value
		End Set
	End Property
Private f_UserFullName As Object
	Public ReadOnly Property UserFullName_IsNull As Boolean Implements Interfaces.IUserRole.UserFullName_IsNull
		Get 
			Return f_UserFullName Is Nothing
		End Get
	End Property
	Public Property UserFullName As Object Implements Interfaces.IUserRole.UserFullName
		Get
			If UserFullName_IsNull Then
				Return Nothing
			Else
				Return CStr(f_UserFullName)
			End If
		End Get
		Set(Value As object)
			f_UserFullName = Value
		End Set
	End Property
Private f_AppName As Object
	Public ReadOnly Property AppName_IsNull As Boolean Implements Interfaces.IUserRole.AppName_IsNull
		Get 
			Return f_AppName Is Nothing
		End Get
	End Property
	Public Property AppName As Object Implements Interfaces.IUserRole.AppName
		Get
			If AppName_IsNull Then
				Return Nothing
			Else
				Return CStr(f_AppName)
			End If
		End Get
		Set(Value As object)
			f_AppName = Value
		End Set
	End Property
''' <summary>
''' AppText has no IsNull property, so its getter tests for Nothing itself.
''' </summary>
Private f_AppText As Object
	Public Property AppText As Object Implements Interfaces.IUserRole.AppText
		Get
			if f_AppText Is Nothing Then
				Return Nothing
			Else
				Return CStr(f_AppText)
			End If
		End Get
		Set (value As Object)
			f_AppText = value
		End Set
	End Property
''' <summary>
''' Leaves every field Nothing, so each IsNull property reports True until a value is assigned.
''' </summary>
Public Sub New 
	MyBase.new
	UserID = Nothing
	RoleID = Nothing
	RoleDescr = Nothing
	AppID = Nothing
	AppName = Nothing
	UserFullName = Nothing
	AppText = Nothing
End Sub
End Class
