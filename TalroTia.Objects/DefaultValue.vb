' Class Default Values
<Serializable()> Public Class DefaultValue

#Region "Member Variables"

    Implements TalroTia.Interfaces.IDefaultValue

    ''' <summary>
    ''' Each field holds whatever was last assigned through its property, with no conversion, and
    ''' Nothing is the only value the matching _IsNull property treats as missing.
    ''' </summary>
    Private f_DefValID As Object
    Private f_AppID As Object
    Private f_DefValueName As Object
    Private f_DefValue As Object
    Private f_AppName As Object
#End Region

#Region "Readonly SelectStatement Implementation"

    ''' <summary>
    ''' There is no SELECT keyword at the front; the caller adds it. The INNER JOIN drops any
    ''' default whose AppID has no row in Torlafen_App, so such defaults never load.
    ''' </summary>
    Public Shared SelectStatement As String = "T1.DefValID, T1.AppID, T1.DefValueName, T1.DefValue, T2.AppName FROM Torlafen_DefaultValues T1 INNER JOIN Torlafen_App T2 ON T1.AppID = T2.AppID"

#End Region

#Region "Property Implementations"

    ''' <summary>
    ''' True only when the field is Nothing. A DBNull.Value assigned to DefValID counts as present,
    ''' so callers reading a data row must map DBNull to Nothing before assigning, or the getter's
    ''' CLng will throw.
    ''' </summary>
    Public ReadOnly Property DefValID_IsNull() As Boolean Implements TalroTia.Interfaces.IDefaultValue.DefValID_IsNull
        Get
            Return Me.f_DefValID Is Nothing
        End Get
    End Property

    Public Property DefValID() As Object Implements TalroTia.Interfaces.IDefaultValue.DefValID
        Get
            If Me.DefValID_IsNull() Then
                Return Nothing
            End If
            ' Conversion happens on read, not on write, so a bad value surfaces here as an
            ' InvalidCastException. For example, a stored string "42" and a stored Integer 42 both
            ' come back as Long 42, and a Double 3.5 rounds to 4.
            Return CLng(Me.f_DefValID)
        End Get
        Set(ByVal Value As Object)
            Me.f_DefValID = Value
        End Set
    End Property

    Public ReadOnly Property AppID_IsNull() As Boolean Implements TalroTia.Interfaces.IDefaultValue.AppID_IsNull
        Get
            Return Me.f_AppID Is Nothing
        End Get
    End Property

    Public Property AppID() As Object Implements TalroTia.Interfaces.IDefaultValue.AppID
        Get
            If Me.AppID_IsNull() Then
                Return Nothing
            End If
            ' AppID is read the same way as DefValID. It is also the key the SelectStatement join
            ' matches against Torlafen_App.
            Return CLng(Me.f_AppID)
        End Get
        Set(ByVal Value As Object)
            Me.f_AppID = Value
        End Set
    End Property

    Public ReadOnly Property DefValueName_IsNull() As Boolean Implements TalroTia.Interfaces.IDefaultValue.DefValueName_IsNull
        Get
            Return Me.f_DefValueName Is Nothing
        End Get
    End Property

    Public Property DefValueName() As Object Implements TalroTia.Interfaces.IDefaultValue.DefValueName
        Get
            If Me.DefValueName_IsNull() Then
                Return Nothing
            End If
            ' CStr turns a non-string into text on read, so a stored Integer 5 comes back as "5".
            Return CStr(Me.f_DefValueName)
        End Get
        Set(ByVal Value As Object)
            Me.f_DefValueName = Value
        End Set
    End Property

    Public ReadOnly Property DefValue_IsNull() As Boolean Implements TalroTia.Interfaces.IDefaultValue.DefValue_IsNull
        Get
            Return Me.f_DefValue Is Nothing
        End Get
    End Property

    Public Property DefValue() As Object Implements TalroTia.Interfaces.IDefaultValue.DefValue
        Get
            If Me.DefValue_IsNull() Then
                Return Nothing
            End If
            Return CStr(Me.f_DefValue)
        End Get
        Set(ByVal Value As Object)
            Me.f_DefValue = Value
        End Set
    End Property

    Public ReadOnly Property AppName_IsNull() As Boolean Implements TalroTia.Interfaces.IDefaultValue.AppName_IsNull
        Get
            Return Me.f_AppName Is Nothing
        End Get
    End Property

    Public Property AppName() As Object Implements TalroTia.Interfaces.IDefaultValue.AppName
        Get
            If Me.AppName_IsNull() Then
                Return Nothing
            End If
            ' This value comes from the joined Torlafen_App row.
            Return CStr(Me.f_AppName)
        End Get
        Set(ByVal Value As Object)
            Me.f_AppName = Value
        End Set
    End Property

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Each assignment goes through the property setter and leaves the field Nothing, so a new
    ''' object reports every _IsNull property as True until values are set.
    ''' </summary>
    Public Sub New()
        DefValID = Nothing
        AppID = Nothing
        DefValueName = Nothing
        DefValue = Nothing
        AppName = Nothing
    End Sub

#End Region

End Class

#Region "Collection Class"

' Strongly Typed Collection of Defaultvalue
<Serializable()> Public Class DefaultValueCollection
    Inherits System.Collections.CollectionBase
    ''' <summary>
    ''' Casts the stored element back to DefaultValue, and an index outside 0 to Count - 1 throws
    ''' from the underlying list.
    ''' </summary>
    Public Default ReadOnly Property Item(ByVal index As Int32) As DefaultValue
        Get
            Return CType(Me.List(index), DefaultValue)
        End Get
    End Property

    Public Sub Add(ByVal item As DefaultValue)
        Me.List.Add(item)
    End Sub

    ''' <summary>
    ''' The index may range from 0 to Count. Inserting at Count appends, and later items shift up by
    ''' one.
    ''' </summary>
    Public Sub Insert(ByVal index As Int32, ByVal item As DefaultValue)
        Me.List.Insert(index, item)
    End Sub

    Public Function ToArray() As DefaultValue()
        ' The upper bound is Count - 1, so the array has Count elements. With an empty collection
        ' this is arr(-1), a zero-length array, and the loop below does not run.
        Dim arr(Me.Count - 1) As DefaultValue
        Dim i As Int32
        For i = 0 To Me.Count - 1
            arr(i) = Me.Item(i)
        Next
        Return arr
    End Function
End Class

#End Region
