' Holds one role row as untyped fields with typed getters, and a typed list class for sets of
' roles. Item(i) and Value(i) pair column names with field text for indexes 0 to 2, covering only
' RoleID, RoleDescr and AppID, so AppName and AppText have no index there. Setters keep any object
' as given and the getters convert on read, so a bad value surfaces only when it is read.
Option Strict On
Option Explicit On

Imports TalroTia.Interfaces
#Region " Role "

''' <summary>
''' Data object for one role. SelectStatement uses an INNER JOIN to Torlafen_App, so a role whose
''' AppID has no row there is not returned. AppName and AppText come only from that join.
''' </summary>
<Serializable()> Public Class Role
    Implements IRole

    ' variables
    Public Shared SelectStatement As String = "T1.RoleID, T1.RoleDescr, T1.AppID, T2.AppName, " & _
                                              "T2.AppText FROM Torlafen_Role T1 INNER JOIN Torlafen_App T2 ON T1.AppID=T2.AppID"
    ''' <summary>
    ''' Three pairs, matching the entries Item and Value fill. The two joined fields are outside
    ''' this count.
    ''' </summary>
    Public Length As Integer = 3
    Public Table_Name As String = "Role"
    Public Function Item(ByVal i As Integer) As String Implements IRole.Item
        Dim r(,) As String = New String(2, 1) {}
        r(0, 1) = "RoleID"
        r(1, 1) = "RoleDescr"
        r(2, 1) = "AppID"
        Return r(i, 1)
    End Function
    ''' <summary>
    ''' Each entry reads through its property, so an unset field gives Nothing. For example, RoleID
    ''' stored as the string "5" reads as Long 5 and comes back as "5".
    ''' </summary>
    Public Function Value(ByVal i As Integer) As String Implements IRole.Value
        Dim r(,) As String = New String(2, 1) {}
        r(0, 1) = CStr(RoleID)
        r(1, 1) = CStr(RoleDescr)
        r(2, 1) = CStr(AppID)
        Return r(i, 1)
    End Function
    ' fields
    Private f_RoleID As [Object]
    Private f_RoleDescr As [Object]
    Private f_AppID As [Object]
    Private f_AppName As [Object]
    Private f_AppText As [Object]

    ' Constructor
    Public Sub New()
        ' Every field starts at Nothing, so each _IsNull property is True, and each getter returns
        ' Nothing, until the field is assigned.
        MyBase.New()

        f_RoleID = Nothing
        f_RoleDescr = Nothing
        f_AppID = Nothing
        f_AppName = Nothing
        f_AppText = Nothing
    End Sub


#Region " Properties "

#Region " RoleID "

    ReadOnly Property RoleID_IsNull() As Boolean Implements IRole.RoleID_IsNull
        Get
            Return (f_RoleID Is Nothing)
        End Get
    End Property

    ''' <summary>
    ''' Converts the stored object to Long on every read. DBNull.Value is not Nothing, so it passes
    ''' the null check and makes CType throw InvalidCastException.
    ''' </summary>
    Property RoleID() As [Object] Implements IRole.RoleID
        Get
            If RoleID_IsNull Then
                Return Nothing
            End If
            Return CType(f_RoleID, Long)
        End Get
        Set(ByVal Value As [Object])
            f_RoleID = Value
        End Set
    End Property

#End Region

#Region " RoleDescr "

    ReadOnly Property RoleDescr_IsNull() As Boolean Implements IRole.RoleDescr_IsNull
        Get
            Return (f_RoleDescr Is Nothing)
        End Get
    End Property

    Property RoleDescr() As [Object] Implements IRole.RoleDescr
        Get
            If RoleDescr_IsNull Then
                Return Nothing
            End If
            Return CType(f_RoleDescr, String)
        End Get
        Set(ByVal Value As [Object])
            f_RoleDescr = Value
        End Set
    End Property

#End Region

#Region " AppID "

    ReadOnly Property AppID_IsNull() As Boolean Implements IRole.AppID_IsNull
        Get
            Return (f_AppID Is Nothing)
        End Get
    End Property

    Property AppID() As [Object] Implements IRole.AppID
        Get
            If AppID_IsNull Then
                Return Nothing
            End If
            Return CType(f_AppID, Long)
        End Get
        Set(ByVal Value As [Object])
            f_AppID = Value
        End Set
    End Property

#End Region

#Region " AppName "

    ReadOnly Property AppName_IsNull() As Boolean Implements IRole.AppName_IsNull
        Get
            Return (f_AppName Is Nothing)
        End Get
    End Property

    Property AppName() As [Object] Implements IRole.AppName
        Get
            If AppName_IsNull Then
                Return Nothing
            End If
            Return CType(f_AppName, String)
        End Get
        Set(ByVal Value As [Object])
            f_AppName = Value
        End Set
    End Property

#End Region

#Region " AppText "

    ''' <summary>
    ''' Unlike the other fields, AppText has no _IsNull property. Its getter tests the field itself,
    ''' with the same result of Nothing for an unset value.
    ''' </summary>
    Property AppText() As [Object] Implements IRole.AppText
        Get
            If f_AppText Is Nothing Then Return Nothing
            Return CType(f_AppText, String)
        End Get
        Set(ByVal value As [Object])
            f_AppText = value
        End Set
    End Property

#End Region

#End Region


End Class


''' <summary>
''' Same typed wrapper as the other list classes. Add and Insert pass through List and its hooks,
''' AddArray appends through InnerList without them, and ToArray returns an empty array when Count
''' is 0.
''' </summary>
<Serializable()> Public Class RoleCollection
    Inherits System.Collections.CollectionBase

    Default Public ReadOnly Property Item(ByVal index As Integer) As Role
        Get
            Return CType(Me.List(index), Role)
        End Get
    End Property


    Public Sub Add(ByVal item As Role)
        Me.List.Add(item)
    End Sub


    Public Sub Insert(ByVal index As Integer, ByVal item As Role)
        Me.List.Insert(index, item)
    End Sub


    Public Function ToArray() As Role()
        Dim array(Me.Count - 1) As Role
        Dim i As Integer
        For i = 0 To Me.Count - 1
            array(i) = Me(i)
        Next
        Return array
    End Function


    Public Sub AddArray(ByVal objects() As Role)
        Me.InnerList.AddRange(objects)
    End Sub
End Class
#End Region
