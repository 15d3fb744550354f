' Holds one role-to-action link as untyped fields with typed getters, and a typed list class for
' sets of links. Item(i) and Value(i) cover only indexes 0 and 1, RoleID and ActionID, so the
' joined descriptions and application IDs carry no index and are reachable only through their
' properties. Each getter checks its _IsNull property and otherwise converts on read, to Long for
' the four IDs and to String for the two descriptions, so a wrong stored type throws when read
' rather than when set.
Option Strict On
Option Explicit On

Imports TalroTia.Interfaces
#Region " UserRight "

''' <summary>
''' Links one role to one action. Only RoleID and ActionID come from Torlafen_UserRight. The
''' descriptions and both AppIDs are read through the joins in SelectStatement. Both joined tables
''' have an AppID column, and the aliases RoleAppID and ActionAppID keep them apart. Jet SQL needs
''' the parentheses when more than two tables are joined.
''' </summary>
<Serializable()> Public Class UserRight
    Implements IUserRight

    ' variables
    Public Shared SelectStatement As String = "T1.RoleID, T1.ActionID, T2.RoleDescr, T2.AppID AS RoleAppID, " & _
                                              "T3.ActionDescr, T3.AppID AS ActionAppID " & _
                                              "FROM (Torlafen_UserRight T1 INNER JOIN Torlafen_Role T2 ON T1.RoleID=T2.RoleID) " & _
                                              "INNER JOIN Torlafen_Action T3 ON T1.ActionID=T3.ActionID"
    ''' <summary>
    ''' Two pairs, equal to the entries Item and Value fill.
    ''' </summary>
    Public Length As Integer = 2
    Public Table_Name As String = "UserRight"
    ''' <summary>
    ''' Returns the key column name for index 0 or 1. Any other index raises
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public Function Item(ByVal i As Integer) As String Implements IUserRight.Item
        Dim r(,) As String = New String(1, 1) {}
        r(0, 1) = "RoleID"
        r(1, 1) = "ActionID"
        Return r(i, 1)
    End Function
    ''' <summary>
    ''' Reads through the properties, so a RoleID set to 4 comes back as "4" and an unset one as
    ''' Nothing.
    ''' </summary>
    Public Function Value(ByVal i As Integer) As String Implements IUserRight.Value
        Dim r(,) As String = New String(1, 1) {}
        r(0, 1) = CStr(RoleID)
        r(1, 1) = CStr(ActionID)
        Return r(i, 1)
    End Function
    ' fields
    Private f_RoleID As [Object]
    Private f_ActionID As [Object]
    Private f_ActionDescr As [Object]
    Private f_RoleDescr As [Object]
    Private f_ActionAppID As [Object]
    Private f_RoleAppID As [Object]


#Region " Properties "

#Region " RoleID "
    ReadOnly Property RoleID_IsNull() As Boolean Implements IUserRight.RoleID_IsNull
        Get
            Return (f_RoleID Is Nothing)
        End Get
    End Property


    ''' <summary>
    ''' Converts on every read. DBNull.Value is not Nothing, so it passes RoleID_IsNull and then
    ''' makes the Long conversion throw InvalidCastException.
    ''' </summary>
    Property RoleID() As [Object] Implements IUserRight.RoleID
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

#Region " ActionID "

    ReadOnly Property ActionID_IsNull() As Boolean Implements IUserRight.ActionID_IsNull
        Get
            Return (f_ActionID Is Nothing)
        End Get
    End Property

    Property ActionID() As [Object] Implements IUserRight.ActionID
        Get
            If ActionID_IsNull Then
                Return Nothing
            End If
            Return CType(f_ActionID, Long)
        End Get
        Set(ByVal Value As [Object])
            f_ActionID = Value
        End Set
    End Property

#End Region

#Region " ActionDescr "

    ReadOnly Property ActionDescr_IsNull() As Boolean Implements IUserRight.ActionDescr_IsNull
        Get
            Return (f_ActionDescr Is Nothing)
        End Get
    End Property

    Property ActionDescr() As [Object] Implements IUserRight.ActionDescr
        Get
            If ActionDescr_IsNull Then
                Return Nothing
            End If
            Return CType(f_ActionDescr, String)
        End Get
        Set(ByVal Value As [Object])
            f_ActionDescr = Value
        End Set
    End Property


#End Region

#Region " RoleDescr "

    ReadOnly Property RoleDescr_IsNull() As Boolean Implements IUserRight.RoleDescr_IsNull
        Get
            Return (f_RoleDescr Is Nothing)
        End Get
    End Property


    Property RoleDescr() As [Object] Implements IUserRight.RoleDescr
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

#Region " ActionAppID "

    ReadOnly Property ActionAppID_IsNull() As Boolean Implements IUserRight.ActionAppID_IsNull
        Get
            Return (f_ActionAppID Is Nothing)
        End Get
    End Property


    ''' <summary>
    ''' Filled from the ActionAppID alias, which is T3.AppID of the action row. RoleAppID holds
    ''' T2.AppID of the role, so the two can differ for the same link.
    ''' </summary>
    Property ActionAppID() As [Object] Implements IUserRight.ActionAppID
        Get
            If ActionAppID_IsNull Then
                Return Nothing
            End If
            Return CType(f_ActionAppID, Long)
        End Get
        Set(ByVal Value As [Object])
            f_ActionAppID = Value
        End Set
    End Property

#End Region

#Region " RoleAppID "

    ReadOnly Property RoleAppID_IsNull() As Boolean Implements IUserRight.RoleAppID_IsNull
        Get
            Return (f_RoleAppID Is Nothing)
        End Get
    End Property


    Property RoleAppID() As [Object] Implements IUserRight.RoleAppID
        Get
            If RoleAppID_IsNull Then
                Return Nothing
            End If
            Return CType(f_RoleAppID, Long)
        End Get
        Set(ByVal Value As [Object])
            f_RoleAppID = Value
        End Set
    End Property

#End Region

#End Region


#Region " Constructor "
    ' Constructor
    Public Sub New()
        ' Placed after the properties but runs like any constructor, leaving all six fields
        ' Nothing so every _IsNull property starts True.
        MyBase.New()
        f_RoleID = Nothing
        f_ActionID = Nothing
        f_ActionAppID = Nothing
        f_RoleAppID = Nothing
        f_ActionDescr = Nothing
        f_RoleDescr = Nothing

    End Sub
#End Region


End Class


''' <summary>
''' Typed list of UserRight rows with the same behaviour as the other list classes: it casts on
''' read, runs the hooks for Add and Insert but not for AddArray, and returns an empty array from
''' ToArray when Count is 0.
''' </summary>
<Serializable()> Public Class UserRightCollection
    Inherits System.Collections.CollectionBase

    Default Public ReadOnly Property Item(ByVal index As Integer) As UserRight
        Get
            Return CType(Me.List(index), UserRight)
        End Get
    End Property


    Public Sub Add(ByVal item As UserRight)
        Me.List.Add(item)
    End Sub


    Public Sub Insert(ByVal index As Integer, ByVal item As UserRight)
        Me.List.Insert(index, item)
    End Sub


    ''' <summary>
    ''' Index i of the result is index i of the list, so element order follows the order of Add
    ''' calls and the positions given to Insert.
    ''' </summary>
    Public Function ToArray() As UserRight()
        Dim array(Me.Count - 1) As UserRight
        Dim i As Integer
        For i = 0 To Me.Count - 1
            array(i) = Me(i)
        Next
        Return array
    End Function


    Public Sub AddArray(ByVal objects() As UserRight)
        Me.InnerList.AddRange(objects)
    End Sub
End Class
#End Region
