' Holds one activity trace row as untyped fields, plus a typed list class for sets of rows.
' SQL_Script supplies the column list and the table with alias t, without the SELECT keyword.
' Unlike the other row classes here, it has no Item, Value or _IsNull members, and each getter
' catches conversion errors and returns Nothing, so a bad stored value reads as missing instead of
' throwing. The date setter is the one setter that checks its input, turning anything IsDate
' rejects into Nothing at write time.
Option Strict On
Option Explicit On

Imports TalroTia.Interfaces

#Region " Trace "

<Serializable()> Public Class Trace
    Implements ITrace

    ' variables
    Public Shared SQL_Script As String = "t.TraceID, t.Trace_DateTime, t.Trace_App_ID, t.Trace_UserID, t.Trace_RecID, " & _
                               "t.Trace_Procedure, t.Trace_Column_Name, t.Trace_Old_Value, t.Trace_New_Value from Trace_Activity as t "
  
    ' fields
    Private f_Trace_ID As [Object]
    Private f_Trace_DateTime As [Object]
    Private f_Trace_App_ID As [Object]
    Private f_Trace_UserID As [Object]
    Private f_Trace_RecID As [Object]
    Private f_Trace_Procedure As [Object]
    Private f_Trace_Column_Name As [Object]
    Private f_Trace_Old_Value As [Object]
    Private f_Trace_New_Value As [Object]

    ' Constructor
    Public Sub New()
        ' All nine fields begin as Nothing, so every getter returns Nothing until its field is
        ' assigned.
        MyBase.New()
        f_Trace_App_ID = Nothing
        f_Trace_Column_Name = Nothing
        f_Trace_DateTime = Nothing
        f_Trace_ID = Nothing
        f_Trace_New_Value = Nothing
        f_Trace_Old_Value = Nothing
        f_Trace_Procedure = Nothing
        f_Trace_RecID = Nothing
        f_Trace_UserID = Nothing
    End Sub


#Region " Properties "
#Region " Trace_ID "
    ''' <summary>
    ''' The property is named Trace_ID while the column in SQL_Script is TraceID. CLng accepts
    ''' numeric strings and rounds fractions, e.g. "7.5" becomes 8. DBNull.Value or text like "x"
    ''' raises InvalidCastException, which the Catch turns into Nothing.
    ''' </summary>
    Property Trace_ID() As [Object] Implements ITrace.Trace_ID
        Get
            If f_Trace_ID Is Nothing Then Return Nothing
            Try
                Return CLng(f_Trace_ID)
            Catch e As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As [Object])
            f_Trace_ID = Value
        End Set
    End Property
#End Region

#Region " Trace_DateTime "
    Property Trace_DateTime() As [Object] Implements ITrace.Trace_DateTime
        Get
            If f_Trace_DateTime Is Nothing Then Return Nothing
            Try
                Return CDate(f_Trace_DateTime)
            Catch e As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As [Object])
            ' Anything IsDate rejects, such as a plain number or DBNull.Value, clears the field
            ' instead of being stored, so a previously held date is lost when a bad value is
            ' assigned.
            If IsDate(Value) Then
                f_Trace_DateTime = Value
            Else
                f_Trace_DateTime = Nothing
            End If
        End Set
    End Property
#End Region

#Region " Trace_App_ID "
    Property Trace_App_ID() As [Object] Implements ITrace.Trace_App_ID
        Get
            If f_Trace_App_ID Is Nothing Then
                Return Nothing
            Else
                Try
                    ' IsNumeric screens out text first, but a value that passes can still fail.
                    ' For example, 1E30 is numeric but too large for Long, and the resulting
                    ' OverflowException is caught and read as Nothing. Fractions are rounded, so
                    ' 12.7 reads as 13.
                    If IsNumeric(f_Trace_App_ID) Then
                        Return CType(f_Trace_App_ID, Long)
                    Else
                        Return Nothing
                    End If
                Catch e As Exception
                    Return Nothing
                End Try
            End If
        End Get
        Set(ByVal Value As [Object])
            f_Trace_App_ID = Value
        End Set
    End Property
#End Region

#Region " Trace_UserID "
    ''' <summary>
    ''' Same checks as Trace_App_ID: IsNumeric first, then conversion to Long, with any failure read
    ''' as Nothing.
    ''' </summary>
    Property Trace_UserID() As [Object] Implements ITrace.Trace_UserID
        Get
            If f_Trace_UserID Is Nothing Then
                Return Nothing
            Else
                Try
                    If IsNumeric(f_Trace_UserID) Then
                        Return CType(f_Trace_UserID, Long)
                    Else
                        Return Nothing
                    End If
                Catch e As Exception
                    Return Nothing
                End Try
            End If
        End Get
        Set(ByVal Value As [Object])
            f_Trace_UserID = Value
        End Set
    End Property
#End Region

#Region " Trace_RecID "
    Property Trace_RecID() As [Object] Implements ITrace.Trace_RecID
        Get
            If f_Trace_RecID Is Nothing Then
                Return Nothing
            Else
                Try
                    If IsNumeric(f_Trace_RecID) Then
                        Return CType(f_Trace_RecID, Long)
                    Else
                        Return Nothing
                    End If
                Catch e As Exception
                    Return Nothing
                End Try
            End If
        End Get
        Set(ByVal Value As [Object])
            f_Trace_RecID = Value
        End Set
    End Property
#End Region

#Region " Trace_Procedure "
    ''' <summary>
    ''' The four text getters convert with CType to String, so a stored number reads as its digits,
    ''' e.g. 42 becomes "42". A value that cannot be turned into text reads as Nothing.
    ''' </summary>
    Property Trace_Procedure() As [Object] Implements ITrace.Trace_Procedure
        Get
            If f_Trace_Procedure Is Nothing Then Return Nothing
            Try
                Return CType(f_Trace_Procedure, String)
            Catch e As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As [Object])
            f_Trace_Procedure = Value
        End Set
    End Property
#End Region

#Region " Trace_Column_Name "
    Property Trace_Column_Name() As [Object] Implements ITrace.Trace_Column_Name
        Get
            If f_Trace_Column_Name Is Nothing Then Return Nothing
            Try
                Return CType(f_Trace_Column_Name, String)
            Catch e As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As [Object])
            f_Trace_Column_Name = Value
        End Set
    End Property
#End Region

#Region " Trace_Old_Value "
    Property Trace_Old_Value() As [Object] Implements ITrace.Trace_Old_Value
        Get
            If f_Trace_Old_Value Is Nothing Then Return Nothing
            Try
                Return CType(f_Trace_Old_Value, String)
            Catch e As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As [Object])
            f_Trace_Old_Value = Value
        End Set
    End Property
#End Region

#Region " Trace_New_Value "
    Property Trace_New_Value() As [Object] Implements ITrace.Trace_New_Value
        Get
            If f_Trace_New_Value Is Nothing Then Return Nothing
            Try
                Return CType(f_Trace_New_Value, String)
            Catch e As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As [Object])
            f_Trace_New_Value = Value
        End Set
    End Property
#End Region

#End Region


End Class


''' <summary>
''' Typed list of Trace rows. ToArray keeps index order and gives an empty array for an empty list,
''' and AddArray appends through InnerList, skipping the CollectionBase hooks that Add and Insert
''' trigger.
''' </summary>
<Serializable()> Public Class TraceCollection
    Inherits System.Collections.CollectionBase

    Default Public ReadOnly Property Item(ByVal index As Integer) As Trace
        Get
            Return CType(Me.List(index), Trace)
        End Get
    End Property


    Public Sub Add(ByVal item As Trace)
        Me.List.Add(item)
    End Sub


    Public Sub Insert(ByVal index As Integer, ByVal item As Trace)
        Me.List.Insert(index, item)
    End Sub


    Public Function ToArray() As Trace()
        Dim array(Me.Count - 1) As Trace
        Dim i As Integer
        For i = 0 To Me.Count - 1
            array(i) = Me(i)
        Next
        Return array
    End Function


    ''' <summary>
    ''' A Nothing array throws ArgumentNullException from AddRange, and Nothing elements are
    ''' appended as they are.
    ''' </summary>
    Public Sub AddArray(ByVal objects() As Trace)
        Me.InnerList.AddRange(objects)
    End Sub
End Class
#End Region
