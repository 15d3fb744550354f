Imports TalroTia.Interfaces

#Region " Application "

<Serializable()> Public Class Application
    Implements IApplication

    Public Shared SelectStatement As String = "AppID, AppName, AppText, AppVer, AppDate, IsActive FROM Torlafen_App"

    Private f_AppID As [Object]
    Private f_AppName As [Object]
    Private f_AppText As [Object]
    Private f_AppVer As [Object]
    Private f_AppDate As [Object]
    Private f_IsActive As [Object]

#Region " Properties "

    ReadOnly Property AppID_IsNull() As Boolean Implements IApplication.AppID_IsNull
        Get
            Return (f_AppID Is Nothing)
        End Get
    End Property

    Property AppID() As [Object] Implements IApplication.AppID
        Get
            If AppID_IsNull Then Return Nothing
            Return CType(f_AppID, Long)
        End Get
        Set(ByVal Value As [Object])
            f_AppID = Value
        End Set
    End Property

    ReadOnly Property AppName_IsNull() As Boolean Implements IApplication.AppName_IsNull
        Get
            Return (f_AppName Is Nothing)
        End Get
    End Property

    Property AppName() As [Object] Implements IApplication.AppName
        Get
            If AppName_IsNull Then Return Nothing
            Return CType(f_AppName, String)
        End Get
        Set(ByVal Value As [Object])
            f_AppName = Value
        End Set
    End Property

    ReadOnly Property AppText_IsNull() As Boolean Implements IApplication.AppText_IsNull
        Get
            Return (f_AppText Is Nothing)
        End Get
    End Property

    Property AppText() As [Object] Implements IApplication.AppText
        Get
            If AppText_IsNull Then Return Nothing
            Return CType(f_AppText, String)
        End Get
        Set(ByVal Value As [Object])
            f_AppText = Value
        End Set
    End Property

    ReadOnly Property AppVer_IsNull() As Boolean Implements IApplication.AppVer_IsNull
        Get
            Return (f_AppVer Is Nothing)
        End Get
    End Property

    Property AppVer() As [Object] Implements IApplication.AppVer
        Get
            If AppVer_IsNull Then Return Nothing
            Return CType(f_AppVer, String)
        End Get
        Set(ByVal Value As [Object])
            f_AppVer = Value
        End Set
    End Property

    ReadOnly Property AppDate_IsNull() As Boolean Implements IApplication.AppDate_IsNull
        Get
            Return (f_AppDate Is Nothing)
        End Get
    End Property

    Property AppDate() As [Object] Implements IApplication.AppDate
        Get
            If AppDate_IsNull Then Return Nothing
            Return CType(f_AppDate, Date)
        End Get
        Set(ByVal Value As [Object])
            f_AppDate = Value
        End Set
    End Property

    ReadOnly Property IsActive_IsNull() As Boolean Implements IApplication.IsActive_IsNull
        Get
            Return (f_IsActive Is Nothing)
        End Get
    End Property

    Property IsActive() As [Object] Implements IApplication.IsActive
        Get
            If IsActive_IsNull Then Return Nothing
            Return CType(f_IsActive, Boolean)
        End Get
        Set(ByVal Value As [Object])
            f_IsActive = Value
        End Set
    End Property

#End Region

End Class

<Serializable()> Public Class ApplicationCollection
    Inherits System.Collections.CollectionBase

    Default Public ReadOnly Property Item(ByVal index As Integer) As Application
        Get
            Return CType(Me.List(index), Application)
        End Get
    End Property

    Public Sub Add(ByVal item As Application)
        Me.List.Add(item)
    End Sub

    Public Sub Insert(ByVal index As Integer, ByVal item As Application)
        Me.List.Insert(index, item)
    End Sub

    Public Function ToArray() As Application()
        Dim array(Me.Count - 1) As Application
        Dim i As Integer
        For i = 0 To Me.Count - 1
            array(i) = Me(i)
        Next
        Return array
    End Function
End Class
#End Region
