''' <summary>
''' Holds shared strings naming database tables and their columns, so code can refer to them from
''' one place. Most groups give a table name followed by its ID and description column names, and
''' the WT group adds a title column. Field names do not always match their values, e.g. ListYpikoot
''' holds "DimListIthag" and YpikID holds "IthagID". The fields are shared and not ReadOnly, so an
''' assignment anywhere changes the name for all code in the process, and the empty constructor
''' gives instances no state of their own.
''' </summary>
Public Class Tables_Var
    Public Shared ListOta As String = "Torlafen_OTA"
    Public Shared ListDD As String = "Torlafen_DD"
    Public Shared ListNomos As String = "Torlafen_Nomos"


    ' Απο DimListThrisk
    Public Shared ListThrisk As String = "ListThrisk"
    Public Shared ThriskID As String = "ThriskID"
    Public Shared ThriskDescr As String = "ThriskDescr"

    'Apo DimListJobs
    Public Shared ListJobs As String = "ListJobs"
    Public Shared JobID As String = "JobID"
    Public Shared JobDescr As String = "JobDescr"

    'Απο DimListIthag
    Public Shared ListYpikoot As String = "DimListIthag"
    Public Shared YpikID As String = "IthagID"
    Public Shared YpikDescr As String = "IthagDescr"

    'Απο DimListNomarxia
    Public Shared ListNomarxia As String = "Torlafen_Nomarxia"
    Public Shared NomarxID As String = "NomarxID"
    Public Shared NomarxDescr As String = "NomarxDescr"

    'Μαρτυρες
    Public Shared Torlafen_WT_Name As String = "Torlafen_WT_Name"
    Public Shared WT_NameID As String = "WT_NameID"
    Public Shared WT_NameDescr As String = "WT_NameDescr"
    Public Shared WT_Title As String = "WT_Title"

    'Wedding
    Public Shared Torlafen_Wed_Place As String = "Torlafen_Wed_Place"
    Public Shared W_PlaceID As String = "W_PlaceID"
    Public Shared W_PlaceDescr As String = "W_PlaceDescr"

    Public Sub New()

    End Sub

End Class
