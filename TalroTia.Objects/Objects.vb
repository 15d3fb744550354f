' Row objects and typed lists for three database tables: rows of Torlafen_Ota with names joined
' from two lookup tables, parameter rows of torlafen_ota_params, and report definitions. Each row
' class pairs a shared column list and FROM clause, which a caller prefixes with SELECT, with
' Object-typed fields in which Nothing stands for a database null. Item(i) and Value(i) walk the
' same positions, so a caller loops i from 0 to Length - 1 to pair each column name with its
' current value as text. Properties convert on read, not on write, so a stored value that cannot
' convert surfaces only when the getter runs. Each collection class narrows CollectionBase to one
' row type and copies it out with ToArray.
Imports System
Imports TalroTia.Interfaces

'Classes and Collections for Table:	Ota
<Serializable()> Public Class Ota
   Implements IOTA
   ''' <summary>
   ''' Holds the column list and FROM clause without the SELECT keyword, so a caller must put that
   ''' in front and any WHERE or ORDER BY after. The two LEFT OUTER JOINs keep each T1 row even when
   ''' NomosID or NomarxID has no match, and then NomosDescr and NomarxDescr come back null. Columns
   ''' follow Item's positions 0 to 7, then the two joined descriptions.
   ''' </summary>
   Public Shared SelectStatement As String = "T1.OtaID, T1.IsDimos, T1.OtaDescr, T1.NomosID, T1.NomarxID, " & _
                              "T1.OtaPopul, T1.IsSpecialGardetro, T1.Kod_Eklog, T2.NomosDescr, T3.NomarxDescr " & _
                              "FROM ((Torlafen_Ota T1 LEFT OUTER JOIN Torlafen_Nomos T2 ON T1.NomosID=T2.NomosID) " & _
                              "LEFT OUTER JOIN Torlafen_Nomarxia T3 ON T1.NomarxID=T3.NomarxID)"
   ''' <summary>
   ''' Count of positions Item and Value accept, 0 to 7; the joined NomosDescr and NomarxDescr lie
   ''' outside it, so loops bounded by Length never see them. It is an instance field, so changing
   ''' it does not resize the arrays below.
   ''' </summary>
   Public Length As Integer = 8
   Public Table_Name As String = "Ota"
   ''' <summary>
   ''' Builds a fresh 8 by 2 array on each call and reads only its second column; an i outside 0 to
   ''' 7 throws IndexOutOfRangeException. Positions must stay in step with Value, or names and
   ''' values pair up wrongly.
   ''' </summary>
   Public Function Item(ByVal i As Integer) As String Implements IOTA.Item
      Dim Titles(7, 1) As String
      Titles(0, 1) = "OtaID"
      Titles(1, 1) = "IsDimos"
      Titles(2, 1) = "OtaDescr"
      Titles(3, 1) = "NomosID"
      Titles(4, 1) = "NomarxID"
      Titles(5, 1) = "OtaPopul"
      Titles(6, 1) = "IsSpecialGardetro"
      Titles(7, 1) = "Kod_Eklog"
      Return Titles(i, 1)
   End Function
   ''' <summary>
   ''' Reads through the typed getters, so a null field gives Nothing and a set one gives its
   ''' converted text, for example OtaID 42 gives "42" and IsDimos True gives "True". All eight
   ''' getters run on every call, so one field holding a value that cannot convert makes every
   ''' position fail, not just its own.
   ''' </summary>
   Public Function Value(ByVal i As Integer) As String Implements IOTA.Value
      Dim Titles(7, 1) As String
      Titles(0, 1) = CType(OtaID, String)
      Titles(1, 1) = CType(IsDimos, String)
      Titles(2, 1) = CType(OtaDescr, String)
      Titles(3, 1) = CType(NomosID, String)
      Titles(4, 1) = CType(NomarxID, String)
      Titles(5, 1) = CType(OtaPopul, String)
      Titles(6, 1) = CType(IsSpecialGardetro, String)
      Titles(7, 1) = CType(Kod_Eklog, String)
      Return Titles(i, 1)
   End Function

   ''' <summary>
   ''' Object storage lets Nothing mean a missing column value; every field below follows the same
   ''' pattern of an IsNull test, a converting getter and an unchecked setter.
   ''' </summary>
   Private f_OtaID As Object
   Public ReadOnly Property OtaID_IsNull() As Boolean Implements IOTA.OtaID_IsNull
      Get
         Return f_OtaID Is Nothing
      End Get
   End Property
   Public Property OtaID() As Object Implements IOTA.OtaID
      Get
         If OtaID_IsNull Then
            Return Nothing
         Else
            ' Converts on each read: a stored Integer 7 or string "7" returns Long 7, while a
            ' value that cannot convert throws InvalidCastException here rather than in the
            ' setter.
            Return CType(f_OtaID, Long)
         End If
      End Get
      Set(ByVal Value As Object)
         ' Stores anything as given; code loading from a data reader must pass Nothing, not
         ' DBNull.Value, for a null column, because OtaID_IsNull tests only for Nothing and
         ' converting DBNull.Value to Long throws.
         f_OtaID = Value
      End Set
   End Property
   Private f_IsDimos As Object
   Public ReadOnly Property IsDimos_IsNull() As Boolean Implements IOTA.IsDimos_IsNull
      Get
         Return f_IsDimos Is Nothing
      End Get
   End Property
   Public Property IsDimos() As Object Implements IOTA.IsDimos
      Get
         If IsDimos_IsNull Then
            Return Nothing
         Else
            ' A stored string "True" or a nonzero number also reads as True here, while a string
            ' such as "yes" throws InvalidCastException.
            Return CType(f_IsDimos, Boolean)
         End If
      End Get
      Set(ByVal Value As Object)
         f_IsDimos = Value
      End Set
   End Property
   Private f_OtaDescr As Object
   Public ReadOnly Property OtaDescr_IsNull() As Boolean Implements IOTA.OtaDescr_IsNull
      Get
         Return f_OtaDescr Is Nothing
      End Get
   End Property
   Public Property OtaDescr() As Object Implements IOTA.OtaDescr
      Get
         If OtaDescr_IsNull Then
            Return Nothing
         Else
            Return CType(f_OtaDescr, String)
         End If
      End Get
      Set(ByVal Value As Object)
         f_OtaDescr = Value
      End Set
   End Property
   Private f_NomosID As Object
   Public ReadOnly Property NomosID_IsNull() As Boolean Implements IOTA.NomosID_IsNull
      Get
         Return f_NomosID Is Nothing
      End Get
   End Property
   Public Property NomosID() As Object Implements IOTA.NomosID
      Get
         If NomosID_IsNull Then
            Return Nothing
         Else
            Return CType(f_NomosID, Long)
         End If
      End Get
      Set(ByVal Value As Object)
         f_NomosID = Value
      End Set
   End Property
   Private f_NomarxID As Object
   Public ReadOnly Property NomarxID_IsNull() As Boolean Implements IOTA.NomarxID_IsNull
      Get
         Return f_NomarxID Is Nothing
      End Get
   End Property
   Public Property NomarxID() As Object Implements IOTA.NomarxID
      Get
         If NomarxID_IsNull Then
            Return Nothing
         Else
            Return CType(f_NomarxID, Long)
         End If
      End Get
      Set(ByVal Value As Object)
         f_NomarxID = Value
      End Set
   End Property
   Private f_OtaPopul As Object
   Public ReadOnly Property OtaPopul_IsNull() As Boolean Implements IOTA.OtaPopul_IsNull
      Get
         Return f_OtaPopul Is Nothing
      End Get
   End Property
   Public Property OtaPopul() As Object Implements IOTA.OtaPopul
      Get
         If OtaPopul_IsNull Then
            Return Nothing
         Else
            Return CType(f_OtaPopul, Long)
         End If
      End Get
      Set(ByVal Value As Object)
         f_OtaPopul = Value
      End Set
   End Property
   Private f_IsSpecialGardetro As Object
   Public ReadOnly Property IsSpecialGardetro_IsNull() As Boolean Implements IOTA.IsSpecialGardetro_IsNull
      Get
         Return f_IsSpecialGardetro Is Nothing
      End Get
   End Property
   Public Property IsSpecialGardetro() As Object Implements IOTA.IsSpecialGardetro
      Get
         If IsSpecialGardetro_IsNull Then
            Return Nothing
         Else
            Return CType(f_IsSpecialGardetro, Boolean)
         End If
      End Get
      Set(ByVal Value As Object)
         f_IsSpecialGardetro = Value
      End Set
   End Property
   Private f_Kod_Eklog As Object
   Public ReadOnly Property Kod_Eklog_IsNull() As Boolean Implements IOTA.Kod_Eklog_IsNull
      Get
         Return f_Kod_Eklog Is Nothing
      End Get
   End Property
   Public Property Kod_Eklog() As Object Implements IOTA.Kod_Eklog
      Get
         If Kod_Eklog_IsNull Then
            Return Nothing
         Else
            Return CType(f_Kod_Eklog, String)
         End If
      End Get
      Set(ByVal Value As Object)
         f_Kod_Eklog = Value
      End Set
   End Property
   ''' <summary>
   ''' Filled from the T2 join, not from Torlafen_Ota itself, and left out of Item and Value, so
   ''' code that walks those positions never sees it or NomarxDescr.
   ''' </summary>
   Private f_NomosDescr As Object
   Public ReadOnly Property NomosDescr_IsNull() As Boolean Implements IOTA.NomosDescr_IsNull
      Get
         Return f_NomosDescr Is Nothing
      End Get
   End Property
   Public Property NomosDescr() As Object Implements IOTA.NomosDescr
      Get
         If NomosDescr_IsNull Then
            Return Nothing
         Else
            Return CType(f_NomosDescr, String)
         End If
      End Get
      Set(ByVal Value As Object)
         f_NomosDescr = Value
      End Set
   End Property
   Private f_NomarxDescr As Object
   Public ReadOnly Property NomarxDescr_IsNull() As Boolean Implements IOTA.NomarxDescr_IsNull
      Get
         Return f_NomarxDescr Is Nothing
      End Get
   End Property
   Public Property NomarxDescr() As Object Implements IOTA.NomarxDescr
      Get
         If NomarxDescr_IsNull Then
            Return Nothing
         Else
            Return CType(f_NomarxDescr, String)
         End If
      End Get
      Set(ByVal Value As Object)
         f_NomarxDescr = Value
      End Set
   End Property
   ''' <summary>
   ''' Goes through the setters, so all ten fields end as Nothing and every IsNull property reports
   ''' True until a value is assigned.
   ''' </summary>
   Sub New()
      OtaID = Nothing
      IsDimos = Nothing
      OtaDescr = Nothing
      NomosID = Nothing
      NomarxID = Nothing
      OtaPopul = Nothing
      IsSpecialGardetro = Nothing
      Kod_Eklog = Nothing
      NomosDescr = Nothing
      NomarxDescr = Nothing
   End Sub
End Class
''' <summary>
''' Typed list of Ota rows; the indexer casts back from the untyped inner list, so an object of
''' another type added through the IList interface throws InvalidCastException when read.
''' </summary>
<Serializable()> Public Class OtaCollection
   Inherits System.Collections.CollectionBase
   Default Public ReadOnly Property Item(ByVal index As Integer) As Ota
      Get
         ' An index outside 0 to Count - 1 throws ArgumentOutOfRangeException from the inner list.
         Return CType(list(index), Ota)
      End Get
   End Property
   Public Sub Add(ByVal item As Ota)
      ' Goes through List, so CollectionBase validates the item first and a Nothing argument
      ' throws ArgumentNullException.
      list.Add(item)
   End Sub
   Public Sub Insert(ByVal index As Integer, ByVal item As Ota)
      ' An index equal to Count appends; one above Count or below zero throws
      ' ArgumentOutOfRangeException.
      list.Insert(index, item)
   End Sub
   Public Function ToArray() As Ota()
      ' With Count 0 the upper bound is -1, which VB treats as an empty array, so the loop is
      ' skipped and an empty array comes back rather than Nothing. The array is new but holds the
      ' same row objects, so editing an element changes the row in the collection.
      Dim tmparray(Count - 1) As Ota
      Dim I As Integer
      For I = 0 To Count - 1
         tmparray(I) = Item(I)
      Next
      Return tmparray
   End Function
End Class
'Classes and Collections for Table:	Ota_Params
<Serializable()> Public Class Ota_Params
   Implements IOTA_Params
   ''' <summary>
   ''' Starts with a space and uses plain LEFT JOIN; T2 supplies otadescr for OtaDescr and T3
   ''' supplies DDDescr for OtaDDDescr, so a missing Ota_ID or Ota_DD_ID match leaves that
   ''' description null while the T1 row is kept.
   ''' </summary>
   Public Shared SelectStatement As String = " T1.OTA_IsDimos, " & _
                              "T1.OTA_Text, " & _
                              "T1.OTA_Name, " & _
                              "T1.OTA_Name_Gen, " & _
                              "T1.OTA_Nomarxia, " & _
                              "T1.OTA_Perifereia, " & _
                              "T1.OTA_DD_ID,T3.DDDescr, " & _
                              "T1.OTA_ID,T2.otadescr " & _
"from (torlafen_ota_params T1 left join torlafen_ota T2 on T1.Ota_ID=T2.OtaID) left join torlafen_dd T3 on T1.Ota_DD_ID=T3.DDID"
   ''' <summary>
   ''' Covers positions 0 to 8 of Item and Value, including TorlafenKeys but not OtaDescr or
   ''' OtaDDDescr.
   ''' </summary>
   Public Length As Integer = 9
   Public Table_Name As String = "Ota_Params"
   ''' <summary>
   ''' Builds a fresh 9 by 2 name table on each call; an i outside 0 to 8 throws
   ''' IndexOutOfRangeException.
   ''' </summary>
   Public Function Item(ByVal i As Integer) As String Implements IOTA_Params.Item
      Dim Titles(8, 1) As String
      Titles(0, 1) = "Ota_IsDimos"
      Titles(1, 1) = "Ota_Text"
      Titles(2, 1) = "Ota_Name"
      Titles(3, 1) = "Ota_Name_Gen"
      Titles(4, 1) = "Ota_Nomarxia"
      Titles(5, 1) = "Ota_Perifereia"
      Titles(6, 1) = "Ota_DD_ID"
      Titles(7, 1) = "Ota_ID"
      ' Position 8, TorlafenKeys, has no column in the select text above.
      Titles(8, 1) = "TorlafenKeys"
      Return Titles(i, 1)
   End Function
   ''' <summary>
   ''' Runs all nine getters on each call, so a stored TorlafenKeys that cannot convert to Boolean
   ''' breaks every position, not only 8; Ota_DD_ID 3 gives "3" and a null TorlafenKeys gives
   ''' Nothing.
   ''' </summary>
   Public Function Value(ByVal i As Integer) As String Implements IOTA_Params.Value
      Dim Titles(8, 1) As String
      Titles(0, 1) = CType(Ota_IsDimos, String)
      Titles(1, 1) = CType(Ota_Text, String)
      Titles(2, 1) = CType(Ota_Name, String)
      Titles(3, 1) = CType(Ota_Name_Gen, String)
      Titles(4, 1) = CType(Ota_Nomarxia, String)
      Titles(5, 1) = CType(Ota_Perifereia, String)
      Titles(6, 1) = CType(Ota_DD_ID, String)
      Titles(7, 1) = CType(Ota_ID, String)
      Titles(8, 1) = CType(TorlafenKeys, String)
      Return Titles(i, 1)
   End Function

   Private f_Ota_IsDimos As Object
   Public ReadOnly Property Ota_IsDImos_IsNull() As Boolean Implements IOTA_Params.Ota_IsDImos_IsNull
      Get
         Return f_Ota_IsDimos Is Nothing
      End Get
   End Property
   Public Property Ota_IsDimos() As Object Implements IOTA_Params.Ota_IsDImos
      Get
         If Ota_IsDImos_IsNull Then
            Return Nothing
         Else
            Return CType(f_Ota_IsDimos, Boolean)
         End If
      End Get
      Set(ByVal Value As Object)
         f_Ota_IsDimos = Value
      End Set
   End Property
   Private f_Ota_Text As Object
   Public ReadOnly Property Ota_Text_IsNull() As Boolean Implements IOTA_Params.Ota_Text_IsNull
      Get
         Return f_Ota_Text Is Nothing
      End Get
   End Property
   Public Property Ota_Text() As Object Implements IOTA_Params.Ota_Text
      Get
         If Ota_Text_IsNull Then
            Return Nothing
         Else
            Return CType(f_Ota_Text, String)
         End If
      End Get
      Set(ByVal Value As Object)
         f_Ota_Text = Value
      End Set
   End Property
   Private f_Ota_Name As Object
   Public ReadOnly Property Ota_Name_IsNull() As Boolean Implements IOTA_Params.Ota_Name_IsNull
      Get
         Return f_Ota_Name Is Nothing
      End Get
   End Property
   Public Property Ota_Name() As Object Implements IOTA_Params.Ota_Name
      Get
         If Ota_Name_IsNull Then
            Return Nothing
         Else
            Return CType(f_Ota_Name, String)
         End If
      End Get
      Set(ByVal Value As Object)
         f_Ota_Name = Value
      End Set
   End Property
   Private f_Ota_Name_Gen As Object
   Public ReadOnly Property Ota_Name_Gen_IsNull() As Boolean Implements IOTA_Params.Ota_Name_Gen_IsNull
      Get
         Return f_Ota_Name_Gen Is Nothing
      End Get
   End Property
   Public Property Ota_Name_Gen() As Object Implements IOTA_Params.Ota_Name_Gen
      Get
         If Ota_Name_Gen_IsNull Then
            Return Nothing
         Else
            Return CType(f_Ota_Name_Gen, String)
         End If
      End Get
      Set(ByVal Value As Object)
         f_Ota_Name_Gen = Value
      End Set
   End Property
   Private f_Ota_Nomarxia As Object
   Public ReadOnly Property Ota_Nomarxia_IsNull() As Boolean Implements IOTA_Params.Ota_Nomarxia_IsNull
      Get
         Return f_Ota_Nomarxia Is Nothing
      End Get
   End Property
   Public Property Ota_Nomarxia() As Object Implements IOTA_Params.Ota_Nomarxia
      Get
         If Ota_Nomarxia_IsNull Then
            Return Nothing
         Else
            Return CType(f_Ota_Nomarxia, String)
         End If
      End Get
      Set(ByVal Value As Object)
         f_Ota_Nomarxia = Value
      End Set
   End Property
   Private f_Ota_Perifereia As Object
   Public ReadOnly Property Ota_Perifereia_IsNull() As Boolean Implements IOTA_Params.Ota_Perifereia_IsNull
      Get
         Return f_Ota_Perifereia Is Nothing
      End Get
   End Property
   Public Property Ota_Perifereia() As Object Implements IOTA_Params.Ota_Perifereia
      Get
         If Ota_Perifereia_IsNull Then
            Return Nothing
         Else
            Return CType(f_Ota_Perifereia, String)
         End If
      End Get
      Set(ByVal Value As Object)
         f_Ota_Perifereia = Value
      End Set
   End Property
   Private f_Ota_DD_ID As Object
   Public ReadOnly Property Ota_DD_ID_IsNull() As Boolean Implements IOTA_Params.Ota_DD_ID_IsNull
      Get
         Return f_Ota_DD_ID Is Nothing
      End Get
   End Property
   Public Property Ota_DD_ID() As Object Implements IOTA_Params.Ota_DD_ID
      Get
         If Ota_DD_ID_IsNull Then
            Return Nothing
         Else
            ' Reads as Integer, not Long as the ids in Ota do, so a stored Long above 2147483647
            ' throws OverflowException here.
            Return CType(f_Ota_DD_ID, Integer)
         End If
      End Get
      Set(ByVal Value As Object)
         f_Ota_DD_ID = Value
      End Set
   End Property
   Private f_Ota_ID As Object
   Public ReadOnly Property Ota_ID_IsNull() As Boolean Implements IOTA_Params.Ota_ID_IsNull
      Get
         Return f_Ota_ID Is Nothing
      End Get
   End Property
   Public Property Ota_ID() As Object Implements IOTA_Params.Ota_ID
      Get
         If Ota_ID_IsNull Then
            Return Nothing
         Else
            ' Same Integer conversion as Ota_DD_ID; an OtaID read from Ota as Long 5 can be stored
            ' here and reads back as Integer 5.
            Return CType(f_Ota_ID, Integer)
         End If
      End Get
      Set(ByVal Value As Object)
         f_Ota_ID = Value
      End Set
   End Property
   ''' <summary>
   ''' Carries the T2 description joined on Ota_ID; it shares its name with Ota.OtaDescr but here
   ''' lies outside Item and Value.
   ''' </summary>
   Private f_OtaDescr As Object
   Public ReadOnly Property OtaDescr_IsNull() As Boolean Implements IOTA_Params.OtaDescr_IsNull
      Get
         Return f_OtaDescr Is Nothing
      End Get
   End Property
   Public Property OtaDescr() As Object Implements IOTA_Params.OtaDescr
      Get
         If OtaDescr_IsNull Then
            Return Nothing
         Else
            Return CType(f_OtaDescr, String)
         End If
      End Get
      Set(ByVal Value As Object)
         f_OtaDescr = Value
      End Set
   End Property
   ''' <summary>
   ''' Carries DDDescr from the T3 join on Ota_DD_ID and is null in the result when no matching row
   ''' exists.
   ''' </summary>
   Private f_OtaDDDescr As Object
   Public ReadOnly Property OtaDDDescr_IsNull() As Boolean Implements IOTA_Params.OtaDDDescr_IsNull
      Get
         Return f_OtaDDDescr Is Nothing
      End Get
   End Property
   Public Property OtaDDDescr() As Object Implements IOTA_Params.OtaDDDescr
      Get
         If OtaDDDescr_IsNull Then
            Return Nothing
         Else
            Return CType(f_OtaDDDescr, String)
         End If
      End Get
      Set(ByVal Value As Object)
         f_OtaDDDescr = Value
      End Set
   End Property
   Private f_TorlafenKeys As Object
   Public ReadOnly Property TorlafenKeys_IsNull() As Boolean Implements IOTA_Params.TorlafenKeys_IsNull
      Get
         Return f_TorlafenKeys Is Nothing
      End Get
   End Property
   Public Property TorlafenKeys() As Object Implements IOTA_Params.TorlafenKeys
      Get
         If TorlafenKeys_IsNull Then
            Return Nothing
         Else
            ' Missing reads as Nothing, not False, so callers have to check TorlafenKeys_IsNull
            ' before treating the value as a flag.
            Return CType(f_TorlafenKeys, Boolean)
         End If
      End Get
      Set(ByVal Value As Object)
         f_TorlafenKeys = Value
      End Set
   End Property
   ''' <summary>
   ''' TorlafenKeys is not listed here. It still starts as Nothing from its field default.
   ''' </summary>
   Sub New()
      Ota_IsDimos = Nothing
      Ota_Name = Nothing
      Ota_Name_Gen = Nothing
      Ota_Nomarxia = Nothing
      Ota_Perifereia = Nothing
      Ota_Text = Nothing
      Ota_DD_ID = Nothing
      Ota_ID = Nothing
      OtaDDDescr = Nothing
      OtaDescr = Nothing
   End Sub
End Class
''' <summary>
''' Same typed wrapper as OtaCollection for Ota_Params rows, with the same casting indexer and the
''' same empty-array result from ToArray on an empty list.
''' </summary>
<Serializable()> Public Class OtaParamsCollection
   Inherits System.Collections.CollectionBase
   Default Public ReadOnly Property Item(ByVal index As Integer) As Ota_Params
      Get
         Return CType(list(index), Ota_Params)
      End Get
   End Property
   Public Sub Add(ByVal item As Ota_Params)
      list.Add(item)
   End Sub
   Public Sub Insert(ByVal index As Integer, ByVal item As Ota_Params)
      list.Insert(index, item)
   End Sub
   Public Function ToArray() As Ota_Params()
      Dim tmparray(Count - 1) As Ota_Params
      Dim I As Integer
      For I = 0 To Count - 1
         tmparray(I) = Item(I)
      Next
      Return tmparray
   End Function
End Class
''' <summary>
''' Plain pair of a name and a text value; unlike the other classes it has no Serializable
''' attribute, so binary serialization of a graph that holds one throws SerializationException.
''' </summary>
Public Class ParamValue
   Public Name As String
   Public Value As String
End Class
<Serializable()> Public Class Report
   Implements IREPORT
   ''' <summary>
   ''' Reads every column from Torlafen_Reports alone, with no join, in the same order as Item
   ''' positions 0 to 6, so each selected column maps one to one onto a property.
   ''' </summary>
   Public Shared SelectStatement As String = " T1.ReportID, " & _
                              "T1.ReportTitle, " & _
                              "T1.SQLQuery, " & _
                              "T1.ReportType, " & _
                              "T1.Sequence, " & _
                              "T1.ReportFileName, " & _
                              "T1.ReportCategory FROM Torlafen_Reports T1"
   ''' <summary>
   ''' Covers positions 0 to 6, which here means every property of the class.
   ''' </summary>
   Public Length As Integer = 7
   Public Table_Name As String = "Report"
   Public Function Item(ByVal i As Integer) As String Implements IREPORT.Item
      Dim Titles(6, 1) As String
      Titles(0, 1) = "ReportID"
      Titles(1, 1) = "ReportTitle"
      Titles(2, 1) = "SQLQuery"
      Titles(3, 1) = "ReportType"
      Titles(4, 1) = "Sequence"
      Titles(5, 1) = "ReportFileName"
      Titles(6, 1) = "ReportCategory"
      Return Titles(i, 1)
   End Function
   Public Function Value(ByVal i As Integer) As String Implements IREPORT.Value
      Dim Titles(6, 1) As String
      Titles(0, 1) = CType(ReportID, String)
      Titles(1, 1) = CType(ReportTitle, String)
      ' Position 2 returns the stored SQL text itself, so code that lists values by position shows
      ' the whole query string.
      Titles(2, 1) = CType(SQLQuery, String)
      Titles(3, 1) = CType(ReportType, String)
      Titles(4, 1) = CType(Sequence, String)
      Titles(5, 1) = CType(ReportFileName, String)
      Titles(6, 1) = CType(ReportCategory, String)
      Return Titles(i, 1)
   End Function
   ''' <summary>
   ''' Sits above the fields it sets, which does not matter, since each field already holds Nothing
   ''' before this body runs; the calls go through the setters and leave all seven as Nothing.
   ''' </summary>
   Sub New()
      ReportID = Nothing
      ReportTitle = Nothing
      ReportType = Nothing
      Sequence = Nothing
      SQLQuery = Nothing
      ReportFileName = Nothing
      ReportCategory = Nothing
   End Sub

   Private f_ReportID As Object
   Public Property ReportID() As Object Implements IREPORT.ReportID
      Get
         If ReportID_IsNull Then
            Return Nothing
         Else
            ' ReportID and Sequence read as Integer; a Sequence stored as the string "10" reads
            ' back as 10, and a non-numeric string throws InvalidCastException.
            Return CType(f_ReportID, Integer)
         End If
      End Get
      Set(ByVal Value As Object)
         f_ReportID = Value
      End Set
   End Property
   Public ReadOnly Property ReportID_IsNull() As Boolean Implements IREPORT.ReportID_IsNull
      Get
         Return f_ReportID Is Nothing
      End Get
   End Property
   Private f_ReportTitle As Object
   Public Property ReportTitle() As Object Implements IREPORT.ReportTitle
      Get
         If ReportTitle_IsNull Then
            Return Nothing
         Else
            Return CType(f_ReportTitle, String)
         End If
      End Get
      Set(ByVal Value As Object)
         f_ReportTitle = Value
      End Set
   End Property
   Public ReadOnly Property ReportTitle_IsNull() As Boolean Implements IREPORT.ReportTitle_IsNull
      Get
         Return f_ReportTitle Is Nothing
      End Get
   End Property
   Private f_SQLQuery As Object
   Public Property SQLQuery() As Object Implements IREPORT.SQLQuery
      Get
         If SQLQuery_IsNull Then
            Return Nothing
         Else
            Return CType(f_SQLQuery, String)
         End If
      End Get
      Set(ByVal Value As Object)
         f_SQLQuery = Value
      End Set
   End Property
   Public ReadOnly Property SQLQuery_IsNull() As Boolean Implements IREPORT.SQLQuery_IsNull
      Get
         Return f_SQLQuery Is Nothing
      End Get
   End Property
   Private f_ReportType As Object
   Public Property ReportType() As Object Implements IREPORT.ReportType
      Get
         If ReportType_IsNull Then
            Return Nothing
         Else
            Return CType(f_ReportType, String)
         End If
      End Get
      Set(ByVal Value As Object)
         f_ReportType = Value
      End Set
   End Property
   Public ReadOnly Property ReportType_IsNull() As Boolean Implements IREPORT.ReportType_IsNull
      Get
         Return f_ReportType Is Nothing
      End Get
   End Property
   Private f_Sequence As Object
   Public Property Sequence() As Object Implements IREPORT.Sequence
      Get
         If Sequence_IsNull Then
            Return Nothing
         Else
            Return CType(f_Sequence, Integer)
         End If
      End Get
      Set(ByVal Value As Object)
         f_Sequence = Value
      End Set
   End Property
   Public ReadOnly Property Sequence_IsNull() As Boolean Implements IREPORT.Sequence_IsNull
      Get
         Return f_Sequence Is Nothing
      End Get
   End Property
   Private f_ReportFileName As Object
   Public Property ReportFileName() As Object Implements IREPORT.ReportFileName
      Get
         If ReportFileName_IsNull Then
            Return Nothing
         Else
            Return CType(f_ReportFileName, String)
         End If
      End Get
      Set(ByVal Value As Object)
         f_ReportFileName = Value
      End Set
   End Property
   Public ReadOnly Property ReportFileName_IsNull() As Boolean Implements IREPORT.ReportFileName_IsNull
      Get
         Return f_ReportFileName Is Nothing
      End Get
   End Property
   Private f_ReportCategory As Object
   Public Property ReportCategory() As Object Implements IREPORT.ReportCategory
      Get
         If ReportCategory_IsNull Then
            Return Nothing
         Else
            Return CType(f_ReportCategory, String)
         End If
      End Get
      Set(ByVal Value As Object)
         f_ReportCategory = Value
      End Set
   End Property
   Public ReadOnly Property ReportCategory_IsNull() As Boolean Implements IREPORT.ReportCategory_IsNull
      Get
         Return f_ReportCategory Is Nothing
      End Get
   End Property
End Class
''' <summary>
''' Typed list of Report rows with the same indexer, Add, Insert and ToArray as the other
''' collections, plus a bulk add.
''' </summary>
<Serializable()> Public Class ReportCollection
   Inherits System.Collections.CollectionBase
   Default Public ReadOnly Property Item(ByVal index As Integer) As Report
      Get
         Return CType(list(index), Report)
      End Get
   End Property
   Public Sub Add(ByVal item As Report)
      list.Add(item)
   End Sub
   Public Sub Insert(ByVal index As Integer, ByVal item As Report)
      list.Insert(index, item)
   End Sub
   Public Function ToArray() As Report()
      Dim tmparray(Count - 1) As Report
      Dim I As Integer
      For I = 0 To Count - 1
         tmparray(I) = Item(I)
      Next
      Return tmparray
   End Function
   Public Sub AddArray(ByVal objects() As Report)
      ' Appends the whole array through InnerList, which skips the OnValidate and OnInsert hooks
      ' that Add and Insert pass through via List, so Nothing elements are added as they are
      ' instead of throwing; a Nothing array throws ArgumentNullException.
      Me.InnerList.AddRange(objects)
   End Sub
End Class
