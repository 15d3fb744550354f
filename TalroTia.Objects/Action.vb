Imports TalroTia.Interfaces

#Region " Action "

<Serializable()> Public Class Action
    Implements IAction

    Public Shared SelectStatement As String = "T1.ActionID, T1.ActionDescr, T1.AppID, T1.ActionDateIn, T2.AppName, " & _
                                              "T2.AppText FROM Torlafen_Action T1 INNER JOIN Torlafen_App T2 ON T1.AppID=T2.AppID"

    Private f_ActionID As [Object]
    Private f_ActionDescr As [Object]
    Private f_AppID As [Object]
    Private f_ActionDateIn As [Object]
    Private f_AppName As [Object]
    Private f_AppText As [Object]

#Region " Properties "

    ReadOnly Property ActionID_IsNull() As Boolean Implements IAction.ActionID_IsNull
        Get
            Return (f_ActionID Is Nothing)
        End Get
    End Property

    Property ActionID() As [Object] Implements IAction.ActionID
        Get
            If ActionID_IsNull Then Return Nothing
            Return CType(f_ActionID, Long)
        End Get
        Set(ByVal Value As [Object])
            f_ActionID = Value
        End Set
    End Property

    ReadOnly Property ActionDescr_IsNull() As Boolean Implements IAction.ActionDescr_IsNull
        Get
            Return (f_ActionDescr Is Nothing)
        End Get
    End Property

    Property ActionDescr() As [Object] Implements IAction.ActionDescr
        Get
            If ActionDescr_IsNull Then Return Nothing
            Return CType(f_ActionDescr, String)
        End Get
        Set(ByVal Value As [Object])
            f_ActionDescr = Value
        End Set
    End Property

    ReadOnly Property AppID_IsNull() As Boolean Implements IAction.AppID_IsNull
        Get
            Return (f_AppID Is Nothing)
        End Get
    End Property

    Property AppID() As [Object] Implements IAction.AppID
        Get
            If AppID_IsNull Then Return Nothing
            Return CType(f_AppID, Long)
        End Get
        Set(ByVal Value As [Object])
            f_AppID = Value
        End Set
    End Property

    ReadOnly Property ActionDateIn_IsNull() As Boolean Implements IAction.ActionDateIn_IsNull
        Get
            Return (f_ActionDateIn Is Nothing)
        End Get
    End Property

    Property ActionDateIn() As [Object] Implements IAction.ActionDateIn
        Get
            If ActionDateIn_IsNull Then Return Nothing
            Return CType(f_ActionDateIn, Date)
        End Get
        Set(ByVal Value As [Object])
            f_ActionDateIn = Value
        End Set
    End Property

    ReadOnly Property AppName_IsNull() As Boolean Implements IAction.AppNAme_IsNull
        Get
            Return (f_AppName Is Nothing)
        End Get
    End Property

    Property AppName() As [Object] Implements IAction.AppName
        Get
            If AppName_IsNull Then Return Nothing
            Return CType(f_AppName, String)
        End Get
        Set(ByVal Value As [Object])
            f_AppName = Value
        End Set
    End Property

    Property AppText() As [Object] Implements IAction.AppText
        Get
            If f_AppText Is Nothing Then Return Nothing
            Return CType(f_AppText, String)
        End Get
        Set(ByVal Value As [Object])
            f_AppText = Value
        End Set
    End Property

#End Region

End Class

<Serializable()> Public Class ActionCollection
    Inherits System.Collections.CollectionBase

    Default Public ReadOnly Property Item(ByVal index As Integer) As Action
        Get
            Return CType(Me.List(index), Action)
        End Get
    End Property

    Public Sub Add(ByVal item As Action)
        Me.List.Add(item)
    End Sub

    Public Sub Insert(ByVal index As Integer, ByVal item As Action)
        Me.List.Insert(index, item)
    End Sub

    Public Function ToArray() As Action()
        Dim array(Me.Count - 1) As Action
        Dim i As Integer
        For i = 0 To Me.Count - 1
            array(i) = Me(i)
        Next
        Return array
    End Function

    Public Sub AddArray(ByVal objects() As Action)
        Me.InnerList.AddRange(objects)
    End Sub
End Class
#End Region
