' Class NOMOI
<Serializable()> Public Class Nomos

#Region "Member Variables"

    Implements TalroTia.Interfaces.INomos

    Private f_NomosID As Object
    Private f_NomosDescr As Object

    ''' <summary>
    ''' Equals the two entries that Item and Value serve, at indices 0 and 1.
    ''' </summary>
    Public Length As Integer = 2
    Public Table_Name As String = "Nomos"
#End Region

#Region "Readonly SelectStatement Implementation"

    ''' <summary>
    ''' There is no SELECT keyword at the front and no join, so every Torlafen_Nomos row is
    ''' read.
    ''' </summary>
    Public Shared SelectStatement As String = "T1.NomosID, T1.NomosDescr FROM Torlafen_Nomos T1"

#End Region

#Region "Field Names and Values"

    ''' <summary>
    ''' Maps position 0 to NomosID and position 1 to NomosDescr, and any other i throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public Function Item(ByVal i As Integer) As String
        Dim a(1, 1) As String
        a(0, 1) = "NomosID"
        a(1, 1) = "NomosDescr"
        Return a(i, 1)
    End Function

    ''' <summary>
    ''' Pairs with Item by position. Each getter converts before CStr runs, so a NomosID stored as
    ''' Integer 3 comes back as "3".
    ''' </summary>
    Public Function Value(ByVal i As Integer) As String
        Dim a(1, 1) As String
        a(0, 1) = CStr(NomosID)
        a(1, 1) = CStr(NomosDescr)
        Return a(i, 1)
    End Function

#End Region

#Region "Property Implementations"

    ''' <summary>
    ''' Only Nothing counts as missing. A DBNull.Value assigned here would make the getter's CLng
    ''' throw.
    ''' </summary>
    Public ReadOnly Property NomosID_IsNull() As Boolean Implements TalroTia.Interfaces.INomos.NomosID_IsNull
        Get
            Return Me.f_NomosID Is Nothing
        End Get
    End Property

    Public Property NomosID() As Object Implements TalroTia.Interfaces.INomos.NomosID
        Get
            If Me.NomosID_IsNull() Then
                Return Nothing
            End If
            ' Conversion happens on read, so a non-numeric value set earlier throws here, while a
            ' string "3" reads as Long 3.
            Return CLng(Me.f_NomosID)
        End Get
        Set(ByVal Value As Object)
            Me.f_NomosID = Value
        End Set
    End Property

    Public ReadOnly Property NomosDescr_IsNull() As Boolean Implements TalroTia.Interfaces.INomos.NomosDescr_IsNull
        Get
            Return Me.f_NomosDescr Is Nothing
        End Get
    End Property

    Public Property NomosDescr() As Object Implements TalroTia.Interfaces.INomos.NomosDescr
        Get
            If Me.NomosDescr_IsNull() Then
                Return Nothing
            End If
            Return CStr(Me.f_NomosDescr)
        End Get
        Set(ByVal Value As Object)
            ' The value is stored as given, and CStr in the getter turns it into text on read.
            Me.f_NomosDescr = Value
        End Set
    End Property

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Both fields stay Nothing, so both _IsNull properties are True on a new object.
    ''' </summary>
    Public Sub New()
        NomosID = Nothing
        NomosDescr = Nothing
    End Sub

#End Region

End Class

#Region "Collection Class"

' Strongly Typed Collection of Nomos
<Serializable()> Public Class NomosCollection
    Inherits System.Collections.CollectionBase
    Public Default ReadOnly Property Item(ByVal index As Int32) As Nomos
        Get
            ' Casts the element back to Nomos, and the index must be in 0 to Count - 1.
            Return CType(Me.List(index), Nomos)
        End Get
    End Property

    Public Sub Add(ByVal item As Nomos)
        Me.List.Add(item)
    End Sub

    Public Sub Insert(ByVal index As Int32, ByVal item As Nomos)
        ' The index may be 0 to Count, and inserting at Count appends.
        Me.List.Insert(index, item)
    End Sub

    Public Function ToArray() As Nomos()
        ' The array has Count slots. An empty collection gives a zero-length array and no loop
        ' iterations.
        Dim arr(Me.Count - 1) As Nomos
        Dim i As Int32
        For i = 0 To Me.Count - 1
            arr(i) = Me.Item(i)
        Next
        Return arr
    End Function
End Class

#End Region
