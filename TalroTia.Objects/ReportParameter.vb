' Holds one report parameter row as untyped fields exposed through typed getters, plus a typed
' list class for sets of such rows. SelectStatement gives the column list and table without the
' SELECT keyword, so whatever builds the query adds that keyword in front. Item(i) and Value(i)
' pair up by index over 0..6, giving a column name and the matching field value as text, and
' Length holds the count of pairs. Setters store any object as given and conversion happens only
' when a getter runs, so a bad value fails on read, not on write.
Option Strict On
Option Explicit On

Imports TalroTia.Interfaces
#Region " ReportParameter "

<Serializable()> Public Class ReportParameter
    Implements IReportParameter

    ' variables
    Public Shared SelectStatement As String = " T1.ParameterID, T1.ReportID, T1.Caption, T1.Name, " & _
                                              "T1.ParameterType, T1.SQLQuery, T1.Sequence FROM Torlafen_Report_Parameters T1"
    ''' <summary>
    ''' Count of index pairs served by Item and Value, so valid indexes run from 0 to Length - 1,
    ''' that is 0 to 6.
    ''' </summary>
    Public Length As Integer = 7
    Public Table_Name As String = "ReportParameter"
    ''' <summary>
    ''' Builds the name table anew on each call and returns the entry in column 1. The same index in
    ''' Value gives that column's value, e.g. Item(2) is "SQLQuery" and Value(2) is the SQLQuery
    ''' field. An index outside 0..6 raises IndexOutOfRangeException.
    ''' </summary>
    Public Function Item(ByVal i As Integer) As String Implements IReportParameter.Item
        Dim r(,) As String = New String(6, 1) {}
        r(0, 1) = "ReportID"
        r(1, 1) = "ParameterID"
        r(2, 1) = "SQLQuery"
        r(3, 1) = "Caption"
        r(4, 1) = "Name"
        r(5, 1) = "ParameterType"
        r(6, 1) = "Sequence"
        Return r(i, 1)
    End Function
    ''' <summary>
    ''' Reads through the properties, so an unset field comes back as Nothing and a numeric field as
    ''' its digits, e.g. ReportID 12 gives "12". A numeric field holding a non-numeric object throws
    ''' here, from its property getter.
    ''' </summary>
    Public Function Value(ByVal i As Integer) As String Implements IReportParameter.Value
        Dim r(,) As String = New String(6, 1) {}
        r(0, 1) = CStr(ReportID)
        r(1, 1) = CStr(ParameterID)
        r(2, 1) = CStr(SQLQuery)
        r(3, 1) = CStr(Caption)
        r(4, 1) = CStr(Name)
        r(5, 1) = CStr(ParameterType)
        r(6, 1) = CStr(Sequence)
        Return r(i, 1)
    End Function
    ' fields
    Private f_ReportID As [Object]
    Private f_ParameterID As [Object]
    Private f_SQLQuery As [Object]
    Private f_Caption As [Object]
    Private f_Name As [Object]
    Private f_ParameterType As [Object]
    Private f_Sequence As [Object]

    ' Constructor
    Public Sub New()
        ' Starting every field at Nothing makes each _IsNull property True, and each getter return
        ' Nothing, until the field is assigned.
        MyBase.New()
        f_Caption = Nothing
        f_Name = Nothing
        f_ParameterID = Nothing
        f_ParameterType = Nothing
        f_ReportID = Nothing
        f_Sequence = Nothing
        f_SQLQuery = Nothing

    End Sub

#Region " Properties "

    ''' <summary>
    ''' Returns a boxed Integer converted from whatever was stored, e.g. the string "12" reads back
    ''' as 12. DBNull.Value is not Nothing, so it passes the null check and the conversion throws
    ''' InvalidCastException; a non-numeric string throws the same way.
    ''' </summary>
    Property ReportID() As [Object] Implements IReportParameter.ReportID
        Get
            If ReportID_IsNull Then
                Return Nothing
            End If
            Return CType(f_ReportID, Integer)
        End Get
        Set(ByVal Value As [Object])
            f_ReportID = Value
        End Set
    End Property
    ''' <summary>
    ''' True only when the field is Nothing. DBNull.Value counts as set.
    ''' </summary>
    ReadOnly Property ReportID_IsNull() As Boolean Implements IReportParameter.ReportID_IsNull
        Get
            Return f_ReportID Is Nothing
        End Get
    End Property
    Property ParameterID() As [Object] Implements IReportParameter.ParameterID
        Get
            If ParameterID_IsNull Then
                Return Nothing
            End If
            Return CType(f_ParameterID, Integer)
        End Get
        Set(ByVal Value As [Object])
            f_ParameterID = Value
        End Set
    End Property
    ReadOnly Property ParameterID_IsNull() As Boolean Implements IReportParameter.ParameterID_IsNull
        Get
            Return f_ParameterID Is Nothing
        End Get
    End Property
    Property Caption() As [Object] Implements IReportParameter.Caption
        Get
            If Caption_IsNull Then
                Return Nothing
            End If
            Return CType(f_Caption, String)
        End Get
        Set(ByVal Value As [Object])
            f_Caption = Value
        End Set
    End Property
    ReadOnly Property Caption_IsNull() As Boolean Implements IReportParameter.Caption_IsNull
        Get
            Return f_Caption Is Nothing
        End Get
    End Property
    Property Name() As [Object] Implements IReportParameter.Name
        Get
            If Name_IsNull Then
                Return Nothing
            End If
            Return CType(f_Name, String)
        End Get
        Set(ByVal Value As [Object])
            f_Name = Value
        End Set
    End Property
    ReadOnly Property Name_IsNull() As Boolean Implements IReportParameter.Name_IsNull
        Get
            Return f_Name Is Nothing
        End Get
    End Property
    ''' <summary>
    ''' Uses CStr rather than CType, which yields the same text for strings. A stored number comes
    ''' back as its digits, e.g. 3 reads as "3".
    ''' </summary>
    Property ParameterType() As [Object] Implements IReportParameter.ParameterType
        Get
            If ParameterType_IsNull Then
                Return Nothing
            End If
            Return CStr(f_ParameterType)
        End Get
        Set(ByVal Value As [Object])
            f_ParameterType = Value
        End Set
    End Property
    ReadOnly Property ParameterType_IsNull() As Boolean Implements IReportParameter.ParameterType_IsNull
        Get
            Return f_ParameterType Is Nothing
        End Get
    End Property
    Property SQLQuery() As [Object] Implements IReportParameter.SQLQuery
        Get
            If SQLQuery_IsNull Then
                Return Nothing
            End If
            Return CType(f_SQLQuery, String)
        End Get
        Set(ByVal Value As [Object])
            f_SQLQuery = Value
        End Set
    End Property
    ReadOnly Property SQLQuery_IsNull() As Boolean Implements IReportParameter.SQLQuery_IsNull
        Get
            Return f_SQLQuery Is Nothing
        End Get
    End Property
    ''' <summary>
    ''' Converts to Integer like the ID properties, so a stored Long above Integer.MaxValue throws
    ''' OverflowException on read.
    ''' </summary>
    Property Sequence() As [Object] Implements IReportParameter.Sequence
        Get
            If Sequence_IsNull Then
                Return Nothing
            End If
            Return CType(f_Sequence, Integer)
        End Get
        Set(ByVal Value As [Object])
            f_Sequence = Value
        End Set
    End Property
    ReadOnly Property Sequence_IsNull() As Boolean Implements IReportParameter.Sequence_IsNull
        Get
            Return f_Sequence Is Nothing
        End Get
    End Property

#End Region

End Class


''' <summary>
''' Typed wrapper over CollectionBase. Reads cast each entry back to ReportParameter, and Add and
''' Insert go through List, so the CollectionBase insert and validate hooks run for them.
''' </summary>
<Serializable()> Public Class ReportParameterCollection
    Inherits System.Collections.CollectionBase

    ''' <summary>
    ''' Casts the stored entry. An index outside 0..Count - 1 raises ArgumentOutOfRangeException
    ''' from the underlying list.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal index As Integer) As ReportParameter
        Get
            Return CType(Me.List(index), ReportParameter)
        End Get
    End Property


    Public Sub Add(ByVal item As ReportParameter)
        Me.List.Add(item)
    End Sub


    Public Sub Insert(ByVal index As Integer, ByVal item As ReportParameter)
        Me.List.Insert(index, item)
    End Sub


    ''' <summary>
    ''' Copies entries in index order into a new array. With Count 0 the declaration is array(-1),
    ''' which gives an empty array rather than Nothing.
    ''' </summary>
    Public Function ToArray() As ReportParameter()
        Dim array(Me.Count - 1) As ReportParameter
        Dim i As Integer
        For i = 0 To Me.Count - 1
            array(i) = Me(i)
        Next
        Return array
    End Function


    ''' <summary>
    ''' Goes through InnerList, so the hooks that Add triggers are skipped and the elements are
    ''' appended in array order. A Nothing array throws ArgumentNullException, while Nothing
    ''' elements are added as they are.
    ''' </summary>
    Public Sub AddArray(ByVal objects() As ReportParameter)
        Me.InnerList.AddRange(objects)
    End Sub
End Class
#End Region
