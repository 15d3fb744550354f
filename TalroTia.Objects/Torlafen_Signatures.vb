Imports TalroTia.Interfaces

#Region " Torlafen_Signatures "

<Serializable()> Public Class Torlafen_Signatures
    Implements ITorlafen_Signatures

    Public Shared SQL_Script As String = "S_ID, S_Title, S_Text, S_Def FROM Torlafen_Signatures"
    Public Length As Integer = 4
    Public Table_Name As String = "Torlafen_Signatures"
    Public Function Item(ByVal i As Integer) As String
        Dim r() As String = {"S_ID", "S_Title", "S_Text", "S_Def"}
        Return r(i)
    End Function
    Public Function Value(ByVal i As Integer) As String
        Dim r() As String = {CStr(S_ID), CStr(S_Title), CStr(S_Text), CStr(S_Def)}
        Return r(i)
    End Function

    Private f_S_ID As [Object]
    Private f_S_Title As [Object]
    Private f_S_Text As [Object]
    Private f_S_Def As [Object]

#Region " Properties "

    Property S_ID() As [Object] Implements ITorlafen_Signatures.S_ID
        Get
            If f_S_ID Is Nothing Then Return Nothing
            Return CType(f_S_ID, Long)
        End Get
        Set(ByVal Value As [Object])
            f_S_ID = Value
        End Set
    End Property

    Property S_Title() As [Object] Implements ITorlafen_Signatures.S_Title
        Get
            If f_S_Title Is Nothing Then Return Nothing
            Return CType(f_S_Title, String)
        End Get
        Set(ByVal Value As [Object])
            f_S_Title = Value
        End Set
    End Property

    Property S_Text() As [Object] Implements ITorlafen_Signatures.S_Text
        Get
            If f_S_Text Is Nothing Then Return Nothing
            Return CType(f_S_Text, String)
        End Get
        Set(ByVal Value As [Object])
            f_S_Text = Value
        End Set
    End Property

    Property S_Def() As [Object] Implements ITorlafen_Signatures.S_Def
        Get
            If f_S_Def Is Nothing Then Return Nothing
            Return CType(f_S_Def, Boolean)
        End Get
        Set(ByVal Value As [Object])
            f_S_Def = Value
        End Set
    End Property

#End Region

End Class

<Serializable()> Public Class Torlafen_SignaturesCollection
    Inherits System.Collections.CollectionBase

    Default Public ReadOnly Property Item(ByVal index As Integer) As Torlafen_Signatures
        Get
            Return CType(Me.List(index), Torlafen_Signatures)
        End Get
    End Property

    Public Sub Add(ByVal item As Torlafen_Signatures)
        Me.List.Add(item)
    End Sub

    Public Sub Insert(ByVal index As Integer, ByVal item As Torlafen_Signatures)
        Me.List.Insert(index, item)
    End Sub

    Public Function ToArray() As Torlafen_Signatures()
        Dim array(Me.Count - 1) As Torlafen_Signatures
        Dim i As Integer
        For i = 0 To Me.Count - 1
            array(i) = Me(i)
        Next
        Return array
    End Function
End Class
#End Region
