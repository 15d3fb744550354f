' Class ΟΤΑ
<Serializable()> Public Class DD

#Region "Member Variables"

    Implements TalroTia.Interfaces.IDD

    ''' <summary>
    ''' Each field keeps the raw value as assigned and is typed only on read by its getter: DDPopul
    ''' is read as Long, and DDIsEdra and DDIsDimos are read as Boolean.
    ''' </summary>
    Private f_DDID As Object
    Private f_OtaID As Object
    Private f_DDDescr As Object
    Private f_DDXaraktir As Object
    Private f_DDPopul As Object
    Private f_DDIsEdra As Object
    Private f_DDIsDimos As Object
    Private f_OtaDescr As Object
#End Region

#Region "Readonly SelectStatement Implementation"

    ''' <summary>
    ''' The text starts at the column list with no SELECT keyword, so the caller puts that in
    ''' front and may append WHERE or ORDER BY. The INNER JOIN drops every DD row whose OtaID
    ''' has no match in Torlafen_Ota.
    ''' </summary>
    Public Shared SelectStatement As String = "T1.DDID, T1.OtaID, T1.DDDescr, T1.DDXaraktir, T1.DDPopul, T1.DDIsEdra, T1.DDIsDimos, T2.OtaDescr FROM Torlafen_DD T1 INNER JOIN Torlafen_Ota T2 ON T1.OtaID=T2.OtaID"

#End Region

#Region "Property Implementations"

    ''' <summary>
    ''' Only Nothing counts as missing. A DBNull.Value assigned from a data row would count as
    ''' present and make the getter's conversion throw, so map DBNull to Nothing first.
    ''' </summary>
    Public ReadOnly Property DDID_IsNull() As Boolean Implements TalroTia.Interfaces.IDD.DDID_IsNull
        Get
            Return Me.f_DDID Is Nothing
        End Get
    End Property

    Public Property DDID() As Object Implements TalroTia.Interfaces.IDD.DDID
        Get
            If Me.DDID_IsNull() Then
                Return Nothing
            End If
            ' A stored Integer 15 and a stored string "15" both come back as Long 15. A
            ' non-numeric string throws InvalidCastException here rather than when it was set.
            Return CLng(Me.f_DDID)
        End Get
        Set(ByVal Value As Object)
            Me.f_DDID = Value
        End Set
    End Property

    Public ReadOnly Property OtaID_IsNull() As Boolean Implements TalroTia.Interfaces.IDD.OtaID_IsNull
        Get
            Return Me.f_OtaID Is Nothing
        End Get
    End Property

    Public Property OtaID() As Object Implements TalroTia.Interfaces.IDD.OtaID
        Get
            If Me.OtaID_IsNull() Then
                Return Nothing
            End If
            ' OtaID is the column the SelectStatement joins on, so a DD loaded through that
            ' statement has an OtaID that matches a Torlafen_Ota row.
            Return CLng(Me.f_OtaID)
        End Get
        Set(ByVal Value As Object)
            Me.f_OtaID = Value
        End Set
    End Property

    Public ReadOnly Property DDDescr_IsNull() As Boolean Implements TalroTia.Interfaces.IDD.DDDescr_IsNull
        Get
            Return Me.f_DDDescr Is Nothing
        End Get
    End Property

    Public Property DDDescr() As Object Implements TalroTia.Interfaces.IDD.DDDescr
        Get
            If Me.DDDescr_IsNull() Then
                Return Nothing
            End If
            Return CStr(Me.f_DDDescr)
        End Get
        Set(ByVal Value As Object)
            Me.f_DDDescr = Value
        End Set
    End Property

    Public ReadOnly Property DDXaraktir_IsNull() As Boolean Implements TalroTia.Interfaces.IDD.DDXaraktir_IsNull
        Get
            Return Me.f_DDXaraktir Is Nothing
        End Get
    End Property

    Public Property DDXaraktir() As Object Implements TalroTia.Interfaces.IDD.DDXaraktir
        Get
            If Me.DDXaraktir_IsNull() Then
                Return Nothing
            End If
            Return CStr(Me.f_DDXaraktir)
        End Get
        Set(ByVal Value As Object)
            Me.f_DDXaraktir = Value
        End Set
    End Property

    Public ReadOnly Property DDPopul_IsNull() As Boolean Implements TalroTia.Interfaces.IDD.DDPopul_IsNull
        Get
            Return Me.f_DDPopul Is Nothing
        End Get
    End Property

    Public Property DDPopul() As Object Implements TalroTia.Interfaces.IDD.DDPopul
        Get
            If Me.DDPopul_IsNull() Then
                Return Nothing
            End If
            ' On a tie, CLng rounds fractional input to the nearest even whole number, so 2.5
            ' becomes 2 and 3.5 becomes 4. A value beyond the Long range throws OverflowException.
            Return CLng(Me.f_DDPopul)
        End Get
        Set(ByVal Value As Object)
            Me.f_DDPopul = Value
        End Set
    End Property

    Public ReadOnly Property DDIsEdra_IsNull() As Boolean Implements TalroTia.Interfaces.IDD.DDIsEdra_IsNull
        Get
            Return Me.f_DDIsEdra Is Nothing
        End Get
    End Property

    Public Property DDIsEdra() As Object Implements TalroTia.Interfaces.IDD.DDIsEdra
        Get
            If Me.DDIsEdra_IsNull() Then
                Return Nothing
            End If
            ' CBool maps numeric 0 to False and any other number to True, and it parses strings
            ' such as "True" or "False". A stored 1 therefore reads as True.
            Return CBool(Me.f_DDIsEdra)
        End Get
        Set(ByVal Value As Object)
            Me.f_DDIsEdra = Value
        End Set
    End Property

    Public ReadOnly Property DDIsDimos_IsNull() As Boolean Implements TalroTia.Interfaces.IDD.DDIsDimos_IsNull
        Get
            Return Me.f_DDIsDimos Is Nothing
        End Get
    End Property

    Public Property DDIsDimos() As Object Implements TalroTia.Interfaces.IDD.DDIsDimos
        Get
            If Me.DDIsDimos_IsNull() Then
                Return Nothing
            End If
            ' DDIsDimos uses the same read-time Boolean conversion as DDIsEdra. The two flags are
            ' independent, and both may be True at once.
            Return CBool(Me.f_DDIsDimos)
        End Get
        Set(ByVal Value As Object)
            Me.f_DDIsDimos = Value
        End Set
    End Property

    Public ReadOnly Property OtaDescr_IsNull() As Boolean Implements TalroTia.Interfaces.IDD.OtaDescr_IsNull
        Get
            Return Me.f_OtaDescr Is Nothing
        End Get
    End Property

    ''' <summary>
    ''' This value comes from the joined Torlafen_Ota row, not from Torlafen_DD.
    ''' </summary>
    Public Property OtaDescr() As Object Implements TalroTia.Interfaces.IDD.OtaDescr
        Get
            If Me.OtaDescr_IsNull() Then
                Return Nothing
            End If
            ' Returns whatever text was assigned. Nothing ties it to the current OtaID, so
            ' changing OtaID does not update this description.
            Return CStr(Me.f_OtaDescr)
        End Get
        Set(ByVal Value As Object)
            Me.f_OtaDescr = Value
        End Set
    End Property

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Every property starts as Nothing through its setter, so all eight _IsNull properties report
    ''' True on a new DD.
    ''' </summary>
    Public Sub New()
        DDID = Nothing
        OtaID = Nothing
        DDDescr = Nothing
        DDXaraktir = Nothing
        DDPopul = Nothing
        DDIsEdra = Nothing
        DDIsDimos = Nothing
        OtaDescr = Nothing
    End Sub

#End Region

End Class

#Region "Collection Class"

' Strongly Typed Collection of DD
<Serializable()> Public Class DDCollection
    Inherits System.Collections.CollectionBase
    ''' <summary>
    ''' Casts the element back to DD, and an index outside 0 to Count - 1 throws.
    ''' </summary>
    Public Default ReadOnly Property Item(ByVal index As Int32) As DD
        Get
            Return CType(Me.List(index), DD)
        End Get
    End Property

    Public Sub Add(ByVal item As DD)
        Me.List.Add(item)
    End Sub

    ''' <summary>
    ''' Valid indices run from 0 to Count, and inserting at Count appends.
    ''' </summary>
    Public Sub Insert(ByVal index As Int32, ByVal item As DD)
        Me.List.Insert(index, item)
    End Sub

    Public Function ToArray() As DD()
        ' The upper bound Count - 1 gives exactly Count slots, so an empty collection yields a
        ' zero-length array and the copy loop is skipped. The array holds the same DD references,
        ' so edits to its elements show in the collection.
        Dim arr(Me.Count - 1) As DD
        Dim i As Int32
        For i = 0 To Me.Count - 1
            arr(i) = Me.Item(i)
        Next
        Return arr
    End Function
End Class

#End Region
