' Class NOMARXIES
<Serializable()> Public Class Nomarxia

#Region "Member Variables"

    Implements TalroTia.Interfaces.INomarxia

    ''' <summary>
    ''' Each field keeps the raw value as assigned, and the getters convert on read: IDs to Long and
    ''' descriptions to String.
    ''' </summary>
    Private f_NomarxID As Object
    Private f_NomarxDescr As Object
    Private f_NomosID As Object
    Private f_NomosDescr As Object

    ''' <summary>
    ''' Equals the three entries that Item and Value serve at indices 0 to 2. The joined NomosDescr
    ''' is not among them.
    ''' </summary>
    Public Length As Integer = 3
    Public Table_Name As String = "Nomarxia"
#End Region

#Region "Readonly SelectStatement Implementation"

    ''' <summary>
    ''' There is no SELECT keyword at the front. The INNER JOIN drops every region whose NomosID
    ''' has no row in Torlafen_Nomos.
    ''' </summary>
    Public Shared SelectStatement As String = "T1.NomarxID, T1.NomarxDescr, T1.NomosID, T2.NomosDescr FROM Torlafen_Nomarxia T1 INNER JOIN Torlafen_Nomos T2 ON T1.NomosID=T2.NomosID"

#End Region

#Region "Field Names and Values"

    ''' <summary>
    ''' Returns the column name at position i: 0 is NomarxID, 1 is NomarxDescr and 2 is NomosID.
    ''' Only column 1 of a 3 by 2 array is filled, and an i outside 0 to 2 throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public Function Item(ByVal i As Integer) As String
        Dim a(2, 1) As String
        a(0, 1) = "NomarxID"
        a(1, 1) = "NomarxDescr"
        a(2, 1) = "NomosID"
        Return a(i, 1)
    End Function

    ''' <summary>
    ''' Uses the same positions as Item, so Item(i) and Value(i) pair a column name with its text.
    ''' The getters convert first and CStr then turns numbers into text, so a NomarxID stored as
    ''' "12" comes back as Long 12 and then as "12".
    ''' </summary>
    Public Function Value(ByVal i As Integer) As String
        Dim a(2, 1) As String
        a(0, 1) = CStr(NomarxID)
        a(1, 1) = CStr(NomarxDescr)
        a(2, 1) = CStr(NomosID)
        Return a(i, 1)
    End Function

#End Region

#Region "Property Implementations"

    ''' <summary>
    ''' Only Nothing counts as missing. Assign Nothing rather than DBNull.Value for an empty column,
    ''' or the getter's conversion throws.
    ''' </summary>
    Public ReadOnly Property NomarxID_IsNull() As Boolean Implements TalroTia.Interfaces.INomarxia.NomarxID_IsNull
        Get
            Return Me.f_NomarxID Is Nothing
        End Get
    End Property

    Public Property NomarxID() As Object Implements TalroTia.Interfaces.INomarxia.NomarxID
        Get
            If Me.NomarxID_IsNull() Then
                Return Nothing
            End If
            Return CLng(Me.f_NomarxID)
        End Get
        Set(ByVal Value As Object)
            Me.f_NomarxID = Value
        End Set
    End Property

    Public ReadOnly Property NomarxDescr_IsNull() As Boolean Implements TalroTia.Interfaces.INomarxia.NomarxDescr_IsNull
        Get
            Return Me.f_NomarxDescr Is Nothing
        End Get
    End Property

    Public Property NomarxDescr() As Object Implements TalroTia.Interfaces.INomarxia.NomarxDescr
        Get
            If Me.NomarxDescr_IsNull() Then
                Return Nothing
            End If
            Return CStr(Me.f_NomarxDescr)
        End Get
        Set(ByVal Value As Object)
            Me.f_NomarxDescr = Value
        End Set
    End Property

    Public ReadOnly Property NomosID_IsNull() As Boolean Implements TalroTia.Interfaces.INomarxia.NomosID_IsNull
        Get
            Return Me.f_NomosID Is Nothing
        End Get
    End Property

    Public Property NomosID() As Object Implements TalroTia.Interfaces.INomarxia.NomosID
        Get
            If Me.NomosID_IsNull() Then
                Return Nothing
            End If
            ' NomosID is the join key to Torlafen_Nomos. A stored 7 of any numeric type reads back
            ' as Long 7.
            Return CLng(Me.f_NomosID)
        End Get
        Set(ByVal Value As Object)
            Me.f_NomosID = Value
        End Set
    End Property

    Public ReadOnly Property NomosDescr_IsNull() As Boolean Implements TalroTia.Interfaces.INomarxia.NomosDescr_IsNull
        Get
            Return Me.f_NomosDescr Is Nothing
        End Get
    End Property

    Public Property NomosDescr() As Object Implements TalroTia.Interfaces.INomarxia.NomosDescr
        Get
            If Me.NomosDescr_IsNull() Then
                Return Nothing
            End If
            ' Filled from the joined Torlafen_Nomos row, and changing NomosID does not update it.
            Return CStr(Me.f_NomosDescr)
        End Get
        Set(ByVal Value As Object)
            Me.f_NomosDescr = Value
        End Set
    End Property

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Leaves all four fields Nothing, so every _IsNull property is True on a new object.
    ''' </summary>
    Public Sub New()
        NomarxID = Nothing
        NomarxDescr = Nothing
        NomosID = Nothing
        NomosDescr = Nothing
    End Sub

#End Region

End Class

#Region "Collection Class"

' Strongly Typed Collection of Nomarxia
<Serializable()> Public Class NomarxiaCollection
    Inherits System.Collections.CollectionBase
    Public Default ReadOnly Property Item(ByVal index As Int32) As Nomarxia
        Get
            ' Casts the element back to Nomarxia, and an index outside 0 to Count - 1 throws.
            Return CType(Me.List(index), Nomarxia)
        End Get
    End Property

    Public Sub Add(ByVal item As Nomarxia)
        Me.List.Add(item)
    End Sub

    Public Sub Insert(ByVal index As Int32, ByVal item As Nomarxia)
        Me.List.Insert(index, item)
    End Sub

    Public Function ToArray() As Nomarxia()
        ' The array has Count slots, with upper bound Count - 1. An empty collection gives a
        ' zero-length array and the loop is skipped.
        Dim arr(Me.Count - 1) As Nomarxia
        Dim i As Int32
        For i = 0 To Me.Count - 1
            arr(i) = Me.Item(i)
        Next
        Return arr
    End Function
End Class

#End Region
