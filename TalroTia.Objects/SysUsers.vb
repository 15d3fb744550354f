' Class AppUser
<Serializable()> Public Class AppUser

#Region "Member Variables"

    Implements TalroTia.Interfaces.IAppUser

    ''' <summary>
    ''' Each field keeps the raw value as assigned. The UserID getter converts to Long on read, and
    ''' the other shown getters convert to String.
    ''' </summary>
    Private f_UserID As Object
    Private f_UserPass As Object
    Private f_UserName As Object
    Private f_UserFullName As Object
    Private f_UserPassNT As Object
    Private f_UserNameNT As Object
    Private f_User_DieythID As Object

    ''' <summary>
    ''' Matches the six positions, 0 to 5, that Item and Value fill.
    ''' </summary>
    Public Length As Integer = 6
    Public Table_Name As String = "Torlafen_User"
#End Region

#Region "Readonly SelectStatement Implementation"

    ''' <summary>
    ''' There is no SELECT keyword at the front and no join, so every Torlafen_User row is read.
    ''' </summary>
    Public Shared SelectStatement As String = "T1.UserID, T1.UserPass, T1.UserName, T1.UserFullName, T1.UserPassNT, T1.UserNameNT, T1.User_DieythID FROM Torlafen_User T1"

#End Region

#Region "Field Names and Values"

    ''' <summary>
    ''' Returns the column name at position i, in the order UserID, UserPass, UserName,
    ''' UserFullName, UserPassNT, UserNameNT for i = 0 to 5. An i outside the array's bounds throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public Function Item(ByVal i As Integer) As String
        Dim a(6, 1) As String
        a(0, 1) = "UserID"
        a(1, 1) = "UserPass"
        a(2, 1) = "UserName"
        a(3, 1) = "UserFullName"
        a(4, 1) = "UserPassNT"
        a(5, 1) = "UserNameNT"
        Return a(i, 1)
    End Function

    ''' <summary>
    ''' Uses the same positions as Item, so Item(i) and Value(i) name a column and give its text.
    ''' Each entry reads through its getter, so a UserID stored as Integer 8 comes back as "8".
    ''' </summary>
    Public Function Value(ByVal i As Integer) As String
        Dim a(6, 1) As String
        a(0, 1) = CStr(UserID)
        a(1, 1) = CStr(UserPass)
        a(2, 1) = CStr(UserName)
        a(3, 1) = CStr(UserFullName)
        a(4, 1) = CStr(UserPassNT)
        a(5, 1) = CStr(UserNameNT)
        Return a(i, 1)
    End Function

#End Region

#Region "Property Implementations"

    ''' <summary>
    ''' Only Nothing counts as missing. Assign Nothing, not DBNull.Value, for an empty column, or
    ''' the getter's conversion throws.
    ''' </summary>
    Public ReadOnly Property UserID_IsNull() As Boolean Implements TalroTia.Interfaces.IAppUser.UserID_IsNull
        Get
            Return Me.f_UserID Is Nothing
        End Get
    End Property

    Public Property UserID() As Object Implements TalroTia.Interfaces.IAppUser.UserID
        Get
            If Me.UserID_IsNull() Then
                Return Nothing
            End If
            ' CLng runs on read, so an invalid value set earlier fails here. A string "8" reads as
            ' Long 8, and a value beyond the Long range throws OverflowException.
            Return CLng(Me.f_UserID)
        End Get
        Set(ByVal Value As Object)
            Me.f_UserID = Value
        End Set
    End Property

    Public ReadOnly Property UserPass_IsNull() As Boolean Implements TalroTia.Interfaces.IAppUser.UserPass_IsNull
        Get
            Return Me.f_UserPass Is Nothing
        End Get
    End Property

    Public Property UserPass() As Object Implements TalroTia.Interfaces.IAppUser.UserPass
        Get
            If Me.UserPass_IsNull() Then
                Return Nothing
            End If
            ' CStr converts on read, so a numeric value set here comes back as its text, for
            ' example 1234 as "1234".
            Return CStr(Me.f_UserPass)
        End Get
        Set(ByVal Value As Object)
            Me.f_UserPass = Value
        End Set
    End Property

    Public ReadOnly Property UserName_IsNull() As Boolean Implements TalroTia.Interfaces.IAppUser.UserName_IsNull
        Get
            Return Me.f_UserName Is Nothing
        End Get
    End Property

    Public Property UserName() As Object Implements TalroTia.Interfaces.IAppUser.UserName
        Get
            If Me.UserName_IsNull() Then
                Return Nothing
            End If
            ' Returned as set and converted to String, with no trimming or case change applied.
            Return CStr(Me.f_UserName)
        End Get
        Set(ByVal Value As Object)
            Me.f_UserName = Value
        End Set
    End Property

    Public ReadOnly Property UserFullName_IsNull() As Boolean Implements TalroTia.Interfaces.IAppUser.UserFullName_IsNull
        Get
            Return Me.f_UserFullName Is Nothing
        End Get
    End Property

    Public Property UserFullName() As Object Implements TalroTia.Interfaces.IAppUser.UserFullName
        Get
            If Me.UserFullName_IsNull() Then
                Return Nothing
            End If
            ' The stored value is converted with CStr on each read, and a Nothing field is
            ' returned as Nothing before any conversion is tried.
            Return CStr(Me.f_UserFullName)
        End Get
        Set(ByVal Value As Object)
            Me.f_UserFullName = Value
        End Set
    End Property

    Public ReadOnly Property UserPassNT_IsNull() As Boolean Implements TalroTia.Interfaces.IAppUser.UserPassNT_IsNull
        Get
            Return Me.f_UserPassNT Is Nothing
        End Get
    End Property

    Public Property UserPassNT() As Object Implements TalroTia.Interfaces.IAppUser.UserPassNT
        Get
            If Me.UserPassNT_IsNull() Then
                Return Nothing
            End If
            Return CStr(Me.f_UserPassNT)
        End Get
        Set(ByVal Value As Object)
            Me.f_UserPassNT = Value
        End Set
    End Property

    Public ReadOnly Property UserNameNT_IsNull() As Boolean Implements TalroTia.Interfaces.IAppUser.UserNameNT_IsNull
        Get
            Return Me.f_UserNameNT Is Nothing
        End Get
    End Property

    Public Property UserNameNT() As Object Implements TalroTia.Interfaces.IAppUser.UserNameNT
        Get
            If Me.UserNameNT_IsNull() Then
                Return Nothing
            End If
            Return CStr(Me.f_UserNameNT)
        End Get
        Set(ByVal Value As Object)
            Me.f_UserNameNT = Value
        End Set
    End Property

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Assigns Nothing through six setters, so those six _IsNull properties report True on a new
    ''' AppUser.
    ''' </summary>
    Public Sub New()
        UserID = Nothing
        UserPass = Nothing
        UserName = Nothing
        UserFullName = Nothing
        UserPassNT = Nothing
        UserNameNT = Nothing
    End Sub

#End Region

End Class

#Region "Collection Class"

' Strongly Typed Collection of AppUser
<Serializable()> Public Class AppUserCollection
    Inherits System.Collections.CollectionBase
    Public Default ReadOnly Property Item(ByVal index As Int32) As AppUser
        Get
            ' Casts the element back to AppUser, and the index must be in 0 to Count - 1.
            Return CType(Me.List(index), AppUser)
        End Get
    End Property

    Public Sub Add(ByVal item As AppUser)
        Me.List.Add(item)
    End Sub

    Public Sub Insert(ByVal index As Int32, ByVal item As AppUser)
        ' The index may be 0 to Count. Inserting at Count appends, and later items move up one.
        Me.List.Insert(index, item)
    End Sub

    Public Function ToArray() As AppUser()
        ' The array has Count slots, with upper bound Count - 1, so an empty collection yields a
        ' zero-length array and the loop is skipped. The array holds references to the same
        ' AppUser objects.
        Dim arr(Me.Count - 1) As AppUser
        Dim i As Int32
        For i = 0 To Me.Count - 1
            arr(i) = Me.Item(i)
        Next
        Return arr
    End Function
End Class

#End Region
