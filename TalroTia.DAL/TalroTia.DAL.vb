Imports TalroTia.Objects
Imports System.Data.SqlClient


''' <summary>
''' Shared loaders that read rows from SQL Server into the entity and collection types of
''' TalroTia.Objects. Nearly every method has one of three shapes: load one row by key, load all
''' rows with an optional TOP limit, or load the rows that match optional string filters. Each call
''' gets its own connection from GetNewConnection and builds its SQL by wrapping the entity's
''' SelectStatement fragment in "SELECT ... WHERE ... ORDER BY". Reader, command and connection are
''' released in a Finally block, so no connection outlives a call.
''' </summary>
Public Class Load_Data

    ''' <summary>
    ''' Looks up a single Ota by key and maps only the first row read. If no row matches, the
    ''' freshly constructed Ota is returned with its default values instead of Nothing, so callers
    ''' detect "not found" from the unchanged OtaID rather than from a null check.
    ''' </summary>
    Public Shared Function LoadOtaFromDb(ByVal OtaID As Long) As Ota
        ' ExecuteReader requires an open connection and Open is never called here, so
        ' GetNewConnection must hand back a connection that is already open.
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")
        ' Ota.SelectStatement has to supply the column list and the FROM clause; this method only
        ' prefixes "SELECT " and appends the key filter. The filter column is unqualified, so it
        ' must be unambiguous across any tables the fragment joins.
        Dim oComm As SqlCommand = New SqlCommand("SELECT " + Ota.SelectStatement + " WHERE  OtaID=@OtaID", oConnection)

        ' The parameter is declared as Decimal while the argument is a Long, so the key travels as
        ' a decimal value; 42 is sent as 42 and compares equal with an integer or numeric key
        ' column.
        Dim oParam As SqlParameter = New SqlParameter("@OtaID", SqlDbType.Decimal)
        Dim oOta As Ota = New Ota()
        oParam.Value = OtaID
        oComm.Parameters.Add(oParam)
        ' Initialised to Nothing so the Finally block can tell whether ExecuteReader returned a
        ' reader before any exception.
        Dim oReader As SqlDataReader = Nothing
        Try
        oReader = oComm.ExecuteReader()
        If oReader.Read() Then
            ' Convert.ToInt32 throws InvalidCastException on a DBNull key and OverflowException
            ' for values above 2,147,483,647, so keys must fit an Int32 even though the method
            ' accepts a Long.
            oOta.OtaID = Convert.ToInt32(oReader("OtaID"))
            ' A NULL flag column maps to False, so callers cannot tell an unrecorded value from an
            ' explicit "no".
            If oReader("IsDimos") Is System.DBNull.Value Then oOta.IsDimos = False Else oOta.IsDimos = Convert.ToBoolean(oReader("IsDimos"))
            ' Concatenating with "" turns a DBNull text column into an empty string instead of
            ' throwing, which is why text columns need no explicit DBNull test.
            oOta.OtaDescr = "" & oReader("OtaDescr")
            ' A NULL numeric column assigns Nothing, which gives the property its type's default;
            ' for an Integer property that is 0, which looks the same as a stored 0.
            If oReader("NomosID") Is System.DBNull.Value Then oOta.NomosID = Nothing Else oOta.NomosID = Convert.ToInt32(oReader("NomosID"))
            If oReader("NomarxID") Is System.DBNull.Value Then oOta.NomarxID = Nothing Else oOta.NomarxID = Convert.ToInt32(oReader("NomarxID"))
            If oReader("OtaPopul") Is System.DBNull.Value Then oOta.OtaPopul = Nothing Else oOta.OtaPopul = Convert.ToInt32(oReader("OtaPopul"))
            If oReader("IsSpecialGardetro") Is System.DBNull.Value Then oOta.IsSpecialGardetro = False Else oOta.IsSpecialGardetro = Convert.ToBoolean(oReader("IsSpecialGardetro"))
            oOta.Kod_Eklog = "" & oReader("Kod_Eklog")
            ' Columns are read by name, so SelectStatement must expose columns named exactly
            ' NomosDescr and NomarxDescr; if either name is missing, the SqlDataReader indexer
            ' throws IndexOutOfRangeException and the whole load fails.
            oOta.NomosDescr = "" & oReader("NomosDescr")
            oOta.NomarxDescr = "" & oReader("NomarxDescr")
        End If

        Finally
            ' The reader is closed first, then the command and connection are released. The
            ' Nothing test covers the case where ExecuteReader threw before assigning the reader,
            ' and the connection is closed whether or not a row was found.
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        ' This runs after Finally has closed the connection; the returned Ota holds only copied
        ' values, not a live reader.
        Return oOta

    End Function


    ''' <summary>
    ''' Loads every Ota ordered by OtaDescr. iCount caps the number of rows, and only the value -1
    ''' means no cap.
    ''' </summary>
    Public Shared Function LoadAllOtaFromDb(ByVal iCount As Integer) As OtaCollection
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")
        Dim StrTop As String = ""
        ' For iCount = 25 the command becomes "SELECT  TOP 25   <fragment> ORDER BY OtaDescr",
        ' which returns the first 25 rows by description because TOP is applied after the
        ' ordering; iCount = 0 yields "TOP 0" and an empty collection.
        If iCount <> -1 Then StrTop = " TOP " & iCount & " "
        Dim oComm As SqlCommand = New SqlCommand("SELECT " & StrTop & " " & Ota.SelectStatement & " ORDER BY OtaDescr", oConnection)

        Dim oReader As SqlDataReader = Nothing
        Dim oOta As Ota
        Dim oColl As OtaCollection = New OtaCollection()
        Try
        oReader = oComm.ExecuteReader()

        ' Each row gets a new Ota; reusing one instance would add the same object again and again,
        ' and every entry would show the last row.
        Do While oReader.Read()
            oOta = New Ota()
            oOta.OtaID = Convert.ToInt32(oReader("OtaID"))
            If oReader("IsDimos") Is System.DBNull.Value Then oOta.IsDimos = False Else oOta.IsDimos = Convert.ToBoolean(oReader("IsDimos"))
            oOta.OtaDescr = "" & oReader("OtaDescr")
            If oReader("NomosID") Is System.DBNull.Value Then oOta.NomosID = Nothing Else oOta.NomosID = Convert.ToInt32(oReader("NomosID"))
            If oReader("NomarxID") Is System.DBNull.Value Then oOta.NomarxID = Nothing Else oOta.NomarxID = Convert.ToInt32(oReader("NomarxID"))
            If oReader("OtaPopul") Is System.DBNull.Value Then oOta.OtaPopul = Nothing Else oOta.OtaPopul = Convert.ToInt32(oReader("OtaPopul"))
            If oReader("IsSpecialGardetro") Is System.DBNull.Value Then oOta.IsSpecialGardetro = False Else oOta.IsSpecialGardetro = Convert.ToBoolean(oReader("IsSpecialGardetro"))
            oOta.Kod_Eklog = "" & oReader("Kod_Eklog")
            oOta.NomosDescr = "" & oReader("NomosDescr")
            oOta.NomarxDescr = "" & oReader("NomarxDescr")
            ' Rows are added in reader order, so the collection keeps the ORDER BY OtaDescr
            ' sequence; an empty result still returns an empty collection, not Nothing.
            oColl.Add(oOta)
        Loop
        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oColl

    End Function


    ''' <summary>
    ''' Filtered search over Ota. Every filter is a string, an empty string means no condition on
    ''' that column, and the non-empty filters are combined with AND. iCount works as in the
    ''' unfiltered overload.
    ''' </summary>
    Public Shared Function LoadAllOtaFromDb(ByVal pOtaID As String, ByVal pIsDimos As String, ByVal pOtaDescr As String, ByVal pNomosID As String, ByVal pNomarxID As String, ByVal pOtaPopul As String, ByVal pIsSpecialGardetro As String, ByVal pKod_Eklog As String, ByVal iCount As Integer) As OtaCollection
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")

        Dim StrTop As String = ""
        If iCount <> -1 Then StrTop = " TOP " & iCount & " "

        ' "1=1" is always true, so each filter can be appended in the same way as " AND ..."; a
        ' call with all filters empty matches every row.
        Dim WhereStatement As String = "WHERE 1=1"

        ' The conditions qualify columns with T1, so Ota.SelectStatement must alias its main table
        ' as T1 or the filtered query fails to compile.
        If pOtaID <> "" Then WhereStatement = WhereStatement & " AND T1.OtaID=@OtaID"
        If pIsDimos <> "" Then WhereStatement = WhereStatement & " AND T1.IsDimos=@IsDimos"
        If pOtaDescr <> "" Then WhereStatement = WhereStatement & " AND T1.OtaDescr LIKE @OtaDescr"
        If pNomosID <> "" Then WhereStatement = WhereStatement & " AND T1.NomosID=@NomosID"
        If pNomarxID <> "" Then WhereStatement = WhereStatement & " AND T1.NomarxID=@NomarxID"
        If pOtaPopul <> "" Then WhereStatement = WhereStatement & " AND T1.OtaPopul=@OtaPopul"
        If pIsSpecialGardetro <> "" Then WhereStatement = WhereStatement & " AND T1.IsSpecialGardetro=@IsSpecialGardetro"
        If pKod_Eklog <> "" Then WhereStatement = WhereStatement & " AND T1.Kod_Eklog LIKE @Kod_Eklog"


        ' The WHERE text and the parameters are driven by the same non-empty tests. Every
        ' placeholder added to the text must get a matching parameter below, or SQL Server rejects
        ' the command because a scalar variable is not declared.
        Dim oComm As SqlCommand = New SqlCommand("SELECT " & StrTop & " " & Ota.SelectStatement & " " & WhereStatement & " ORDER BY OtaDescr", oConnection)
        ' AddWithValue with a String sends an nvarchar parameter, and SQL Server converts it to
        ' the column type when comparing. A non-numeric pOtaID such as "abc" therefore makes
        ' ExecuteReader fail with a conversion error instead of returning no rows.
        If pOtaID <> "" Then oComm.Parameters.AddWithValue("@OtaID", pOtaID)
        ' Flag filters rely on the same server-side conversion: "1" and "0" match a bit column,
        ' and so do "True" and "False", which SQL Server converts to bit.
        If pIsDimos <> "" Then oComm.Parameters.AddWithValue("@IsDimos", pIsDimos)
        ' Asterisks become SQL wildcards and a trailing % makes the match a prefix search. For
        ' example, "Ag*os" becomes "Ag%os%", which matches any description that starts with "Ag"
        ' and contains "os" later.
        If pOtaDescr <> "" Then oComm.Parameters.AddWithValue("@OtaDescr", pOtaDescr.Replace("*", "%").Replace("*", "%") & "%")
        If pNomosID <> "" Then oComm.Parameters.AddWithValue("@NomosID", pNomosID)
        If pNomarxID <> "" Then oComm.Parameters.AddWithValue("@NomarxID", pNomarxID)
        If pOtaPopul <> "" Then oComm.Parameters.AddWithValue("@OtaPopul", pOtaPopul)
        If pIsSpecialGardetro <> "" Then oComm.Parameters.AddWithValue("@IsSpecialGardetro", pIsSpecialGardetro)
        ' Kod_Eklog uses the same prefix-style LIKE: "12" becomes "12%" and matches "12", "120"
        ' and "12A".
        If pKod_Eklog <> "" Then oComm.Parameters.AddWithValue("@Kod_Eklog", pKod_Eklog.Replace("*", "%").Replace("*", "%") & "%")

        Dim oReader As SqlDataReader = Nothing
        Dim oOta As Ota
        Dim oColl As OtaCollection = New OtaCollection()
        Try
        oReader = oComm.ExecuteReader()

        ' This mapping repeats the single-row loader column for column, so a column added to Ota
        ' must be mapped in all three Ota loaders to appear the same way everywhere.
        Do While oReader.Read()
            oOta = New Ota()
            oOta.OtaID = Convert.ToInt32(oReader("OtaID"))
            If oReader("IsDimos") Is System.DBNull.Value Then oOta.IsDimos = False Else oOta.IsDimos = Convert.ToBoolean(oReader("IsDimos"))
            oOta.OtaDescr = "" & oReader("OtaDescr")
            If oReader("NomosID") Is System.DBNull.Value Then oOta.NomosID = Nothing Else oOta.NomosID = Convert.ToInt32(oReader("NomosID"))
            If oReader("NomarxID") Is System.DBNull.Value Then oOta.NomarxID = Nothing Else oOta.NomarxID = Convert.ToInt32(oReader("NomarxID"))
            If oReader("OtaPopul") Is System.DBNull.Value Then oOta.OtaPopul = Nothing Else oOta.OtaPopul = Convert.ToInt32(oReader("OtaPopul"))
            If oReader("IsSpecialGardetro") Is System.DBNull.Value Then oOta.IsSpecialGardetro = False Else oOta.IsSpecialGardetro = Convert.ToBoolean(oReader("IsSpecialGardetro"))
            oOta.Kod_Eklog = "" & oReader("Kod_Eklog")
            oOta.NomosDescr = "" & oReader("NomosDescr")
            oOta.NomarxDescr = "" & oReader("NomarxDescr")
            oColl.Add(oOta)
        Loop
        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oColl

    End Function


    ''' <summary>
    ''' Loads one DD by key and behaves like LoadOtaFromDb when nothing is found: it returns an
    ''' empty DD with default values, not Nothing.
    ''' </summary>
    Public Shared Function LoadDDFromDb(ByVal DDID As Long) As DD
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")
        Dim oComm As SqlCommand = New SqlCommand("SELECT " + DD.SelectStatement + " WHERE  DDID=@DDID", oConnection)

        Dim oParam As SqlParameter = New SqlParameter("@DDID", SqlDbType.Decimal)
        Dim oDD As DD = New DD()
        oParam.Value = DDID
        oComm.Parameters.Add(oParam)
        Dim oReader As SqlDataReader = Nothing
        Try
        oReader = oComm.ExecuteReader()
        If oReader.Read() Then
            oDD.DDID = Convert.ToInt32(oReader("DDID"))
            ' OtaID may be NULL on a DD row; NULL then maps to Nothing, so the property holds its
            ' type's default.
            If oReader("OtaID") Is System.DBNull.Value Then oDD.OtaID = Nothing Else oDD.OtaID = Convert.ToInt32(oReader("OtaID"))
            oDD.DDDescr = "" & oReader("DDDescr")
            oDD.DDXaraktir = "" & oReader("DDXaraktir")
            If oReader("DDPopul") Is System.DBNull.Value Then oDD.DDPopul = Nothing Else oDD.DDPopul = Convert.ToInt32(oReader("DDPopul"))
            If oReader("DDIsEdra") Is System.DBNull.Value Then oDD.DDIsEdra = False Else oDD.DDIsEdra = Convert.ToBoolean(oReader("DDIsEdra"))
            If oReader("DDIsDimos") Is System.DBNull.Value Then oDD.DDIsDimos = False Else oDD.DDIsDimos = Convert.ToBoolean(oReader("DDIsDimos"))
            ' DD.SelectStatement must return a column named OtaDescr next to the DD's own columns,
            ' or this indexer throws.
            oDD.OtaDescr = "" & oReader("OtaDescr")
        End If

        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oDD

    End Function


    ''' <summary>
    ''' Loads all DD rows ordered by DDDescr, capped by iCount unless it is -1.
    ''' </summary>
    Public Shared Function LoadAllDDFromDb(ByVal iCount As Integer) As DDCollection
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")
        Dim StrTop As String = ""
        If iCount <> -1 Then StrTop = " TOP " & iCount & " "
        Dim oComm As SqlCommand = New SqlCommand("SELECT " & StrTop & " " & DD.SelectStatement & " ORDER BY DDDescr", oConnection)

        Dim oReader As SqlDataReader = Nothing
        Dim oDD As DD
        Dim oColl As DDCollection = New DDCollection()
        Try
        oReader = oComm.ExecuteReader()

        ' One new DD per row, mapped exactly as in LoadDDFromDb.
        Do While oReader.Read()
            oDD = New DD()
            oDD.DDID = Convert.ToInt32(oReader("DDID"))
            If oReader("OtaID") Is System.DBNull.Value Then oDD.OtaID = Nothing Else oDD.OtaID = Convert.ToInt32(oReader("OtaID"))
            oDD.DDDescr = "" & oReader("DDDescr")
            oDD.DDXaraktir = "" & oReader("DDXaraktir")
            If oReader("DDPopul") Is System.DBNull.Value Then oDD.DDPopul = Nothing Else oDD.DDPopul = Convert.ToInt32(oReader("DDPopul"))
            If oReader("DDIsEdra") Is System.DBNull.Value Then oDD.DDIsEdra = False Else oDD.DDIsEdra = Convert.ToBoolean(oReader("DDIsEdra"))
            If oReader("DDIsDimos") Is System.DBNull.Value Then oDD.DDIsDimos = False Else oDD.DDIsDimos = Convert.ToBoolean(oReader("DDIsDimos"))
            oDD.OtaDescr = "" & oReader("OtaDescr")
            oColl.Add(oDD)
        Loop
        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oColl

    End Function


    ''' <summary>
    ''' Filtered DD search in which empty strings skip a filter and non-empty ones are combined with
    ''' AND. IDs, population and flags are compared for equality, while DDDescr and DDXaraktir are
    ''' matched as LIKE patterns.
    ''' </summary>
    Public Shared Function LoadAllDDFromDb(ByVal pDDID As String, ByVal pOtaID As String, ByVal pDDDescr As String, ByVal pDDXaraktir As String, ByVal pDDPopul As String, ByVal pDDIsEdra As String, ByVal pDDIsDimos As String, ByVal iCount As Integer) As DDCollection
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")

        Dim StrTop As String = ""
        If iCount <> -1 Then StrTop = " TOP " & iCount & " "

        Dim WhereStatement As String = "WHERE 1=1"

        If pDDID <> "" Then WhereStatement = WhereStatement & " AND T1.DDID=@DDID"
        ' pOtaID narrows the list to DD rows with that OtaID; "7" adds "AND T1.OtaID=@OtaID" with
        ' @OtaID set to "7".
        If pOtaID <> "" Then WhereStatement = WhereStatement & " AND T1.OtaID=@OtaID"
        If pDDDescr <> "" Then WhereStatement = WhereStatement & " AND T1.DDDescr LIKE @DDDescr"
        If pDDXaraktir <> "" Then WhereStatement = WhereStatement & " AND T1.DDXaraktir LIKE @DDXaraktir"
        If pDDPopul <> "" Then WhereStatement = WhereStatement & " AND T1.DDPopul=@DDPopul"
        If pDDIsEdra <> "" Then WhereStatement = WhereStatement & " AND T1.DDIsEdra=@DDIsEdra"
        If pDDIsDimos <> "" Then WhereStatement = WhereStatement & " AND T1.DDIsDimos=@DDIsDimos"

        Dim oComm As SqlCommand = New SqlCommand("SELECT " & StrTop & " " & DD.SelectStatement & " " & WhereStatement & " ORDER BY DDDescr", oConnection)
        If pDDID <> "" Then oComm.Parameters.AddWithValue("@DDID", pDDID)
        If pOtaID <> "" Then oComm.Parameters.AddWithValue("@OtaID", pOtaID)
        ' "Ano*" becomes "Ano%" and then "Ano%%", which matches the same rows as "Ano%"; a value
        ' without asterisks, such as "Ano", becomes "Ano%".
        If pDDDescr <> "" Then oComm.Parameters.AddWithValue("@DDDescr", pDDDescr.Replace("*", "%").Replace("*", "%") & "%")
        If pDDXaraktir <> "" Then oComm.Parameters.AddWithValue("@DDXaraktir", pDDXaraktir.Replace("*", "%").Replace("*", "%") & "%")
        ' Population is compared for equality, so "1500" matches only rows holding exactly 1500,
        ' not a range.
        If pDDPopul <> "" Then oComm.Parameters.AddWithValue("@DDPopul", pDDPopul)
        If pDDIsEdra <> "" Then oComm.Parameters.AddWithValue("@DDIsEdra", pDDIsEdra)
        If pDDIsDimos <> "" Then oComm.Parameters.AddWithValue("@DDIsDimos", pDDIsDimos)

        Dim oReader As SqlDataReader = Nothing
        Dim oDD As DD
        Dim oColl As DDCollection = New DDCollection()
        Try
        oReader = oComm.ExecuteReader()

        Do While oReader.Read()
            oDD = New DD()
            oDD.DDID = Convert.ToInt32(oReader("DDID"))
            If oReader("OtaID") Is System.DBNull.Value Then oDD.OtaID = Nothing Else oDD.OtaID = Convert.ToInt32(oReader("OtaID"))
            oDD.DDDescr = "" & oReader("DDDescr")
            oDD.DDXaraktir = "" & oReader("DDXaraktir")
            If oReader("DDPopul") Is System.DBNull.Value Then oDD.DDPopul = Nothing Else oDD.DDPopul = Convert.ToInt32(oReader("DDPopul"))
            If oReader("DDIsEdra") Is System.DBNull.Value Then oDD.DDIsEdra = False Else oDD.DDIsEdra = Convert.ToBoolean(oReader("DDIsEdra"))
            If oReader("DDIsDimos") Is System.DBNull.Value Then oDD.DDIsDimos = False Else oDD.DDIsDimos = Convert.ToBoolean(oReader("DDIsDimos"))
            oDD.OtaDescr = "" & oReader("OtaDescr")
            oColl.Add(oDD)
        Loop
        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oColl

    End Function


    ''' <summary>
    ''' Loads one AppUser by UserID and returns an empty AppUser, not Nothing, when no row matches.
    ''' The password placed on the object depends on whether the stored value contains "#".
    ''' </summary>
    Public Shared Function LoadAppUserFromDb(ByVal UserID As Long) As AppUser
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")
        ' Unlike most single-row loaders, this filter is qualified with T1, the alias the filtered
        ' overloads also use.
        Dim oComm As SqlCommand = New SqlCommand("SELECT " + AppUser.SelectStatement + " WHERE  T1.UserID=@UserID", oConnection)

        Dim oParam As SqlParameter = New SqlParameter("@UserID", SqlDbType.Decimal)
        Dim oAppUser As AppUser = New AppUser()
        oParam.Value = UserID
        oComm.Parameters.Add(oParam)
        Dim oReader As SqlDataReader = Nothing
        Try
        oReader = oComm.ExecuteReader()
        If oReader.Read() Then
            oAppUser.UserID = Convert.ToInt32(oReader("UserID"))
            ' A stored UserPass containing "#" is passed through DecryptText before it is put on
            ' the object, and any other stored value is copied unchanged. Every AppUser loader
            ' applies this test, so the object's UserPass need not equal the column.
            If InStr(oReader("UserPass"), "#") <> 0 Then
                oAppUser.UserPass = "" & DecryptText(oReader("UserPass"))
            Else
                oAppUser.UserPass = "" & oReader("UserPass")
            End If
            oAppUser.UserName = "" & oReader("UserName")
            oAppUser.UserFullName = "" & oReader("UserFullName")
            ' UserPassNT and UserNameNT are copied as stored, with no "#" test and no DecryptText
            ' call.
            oAppUser.UserPassNT = "" & oReader("UserPassNT")
            oAppUser.UserNameNT = "" & oReader("UserNameNT")
        End If

        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oAppUser

    End Function


    ''' <summary>
    ''' Loads all users ordered by UserFullName, optionally capped by iCount.
    ''' </summary>
    Public Shared Function LoadAllAppUserFromDb(ByVal iCount As Integer) As AppUserCollection
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")
        Dim StrTop As String = ""
        If iCount <> -1 Then StrTop = " TOP " & iCount & " "

        Dim oComm As SqlCommand = New SqlCommand("SELECT " & StrTop & " " & AppUser.SelectStatement & " ORDER BY UserFullName", oConnection)
        Dim oAppUser As AppUser = Nothing
        Dim oReader As SqlDataReader = Nothing
        Dim oColl As AppUserCollection = New AppUserCollection()
        Try
        oReader = oComm.ExecuteReader()

        Do While oReader.Read()
            oAppUser = New AppUser()
            oAppUser.UserID = Convert.ToInt32(oReader("UserID"))
            ' Applies the same "#" rule as LoadAppUserFromDb to each row.
            If InStr(oReader("UserPass"), "#") <> 0 Then
                oAppUser.UserPass = "" & DecryptText(oReader("UserPass"))
            Else
                oAppUser.UserPass = "" & oReader("UserPass")
            End If
            oAppUser.UserName = "" & oReader("UserName")
            oAppUser.UserFullName = "" & oReader("UserFullName")
            oAppUser.UserPassNT = "" & oReader("UserPassNT")
            oAppUser.UserNameNT = "" & oReader("UserNameNT")
            oColl.Add(oAppUser)
        Loop
        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oColl

    End Function


    ''' <summary>
    ''' Filtered user search in which each non-empty string adds one condition. All the text
    ''' conditions use LIKE, but each filter is turned into a pattern in its own way.
    ''' </summary>
    Public Shared Function LoadAllAppUserFromDb(ByVal pUserID As String, ByVal pUserPass As String, ByVal pUserName As String, ByVal pUserFullName As String, ByVal pUserPassNT As String, ByVal pUserNameNT As String, ByVal iCount As Integer) As AppUserCollection
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")

        Dim StrTop As String = ""
        Dim WhereStatement As String = "WHERE 1=1"
        If iCount <> -1 Then StrTop = " TOP " & iCount & " "
        If pUserID <> "" Then WhereStatement = WhereStatement & " AND T1.UserID=@UserID"
        If pUserPass <> "" Then WhereStatement = WhereStatement & " AND T1.UserPass LIKE @UserPass"
        If pUserName <> "" Then WhereStatement = WhereStatement & " AND T1.UserName LIKE @UserName"
        If pUserFullName <> "" Then WhereStatement = WhereStatement & " AND T1.UserFullName LIKE @UserFullName"
        If pUserPassNT <> "" Then WhereStatement = WhereStatement & " AND T1.UserPassNT LIKE @UserPassNT"
        If pUserNameNT <> "" Then WhereStatement = WhereStatement & " AND T1.UserNameNT LIKE @UserNameNT"

        ' This overload orders by UserID, while the unfiltered one orders by UserFullName, so the
        ' same users come back in a different order depending on the overload.
        Dim oComm As SqlCommand = New SqlCommand("SELECT " & StrTop & " " & AppUser.SelectStatement & " " & WhereStatement & " ORDER BY UserID", oConnection)
        If pUserID <> "" Then oComm.Parameters.AddWithValue("@UserID", pUserID)
        ' The '*' to '%' replacement happens before EncryptText, so the LIKE pattern compared with
        ' the stored column is whatever EncryptText produces from the wildcard text; no trailing %
        ' is added.
        If pUserPass <> "" Then oComm.Parameters.AddWithValue("@UserPass", EncryptText(pUserPass.Replace("*", "%")))
        ' No trailing % is added here. "admin" must match the whole user name, while "adm*"
        ' becomes "adm%" and matches any name that starts with "adm".
        If pUserName <> "" Then oComm.Parameters.AddWithValue("@UserName", pUserName.Replace("*", "%"))
        ' Full names get a trailing %, so "Pap" matches every full name that begins with "Pap".
        If pUserFullName <> "" Then oComm.Parameters.AddWithValue("@UserFullName", pUserFullName.Replace("*", "%").Replace("*", "%").Replace("*", "%") & "%")
        If pUserPassNT <> "" Then oComm.Parameters.AddWithValue("@UserPassNT", pUserPassNT.Replace("*", "%").Replace("*", "%") & "%")
        If pUserNameNT <> "" Then oComm.Parameters.AddWithValue("@UserNameNT", pUserNameNT.Replace("*", "%").Replace("*", "%") & "%")
        Dim oAppUser As AppUser = Nothing
        Dim oReader As SqlDataReader = Nothing
        Dim oColl As AppUserCollection = New AppUserCollection()
        Try
        oReader = oComm.ExecuteReader()

        Do While oReader.Read()
            oAppUser = New AppUser()
            oAppUser.UserID = Convert.ToInt32(oReader("UserID"))
            If InStr(oReader("UserPass"), "#") <> 0 Then
                oAppUser.UserPass = "" & DecryptText(oReader("UserPass"))
            Else
                oAppUser.UserPass = "" & oReader("UserPass")
            End If
            oAppUser.UserName = "" & oReader("UserName")
            oAppUser.UserFullName = "" & oReader("UserFullName")
            oAppUser.UserPassNT = "" & oReader("UserPassNT")
            oAppUser.UserNameNT = "" & oReader("UserNameNT")
            oColl.Add(oAppUser)
        Loop
        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oColl

    End Function


    ''' <summary>
    ''' Login lookup that finds the user whose name equals pUserName and whose stored password
    ''' matches pUserPass in one of three stored forms, tried in order. Returns Nothing when no form
    ''' matches, unlike LoadAppUserFromDb, which returns an empty object.
    ''' </summary>
    Public Shared Function LoadAppUserFromDbWithUserName(ByVal pUserPass As String, ByVal pUserName As String) As AppUser
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")

        ' StrTop stays empty, so no TOP is applied; if several rows match, only the first by
        ' UserID is mapped.
        Dim StrTop As String = ""
        Dim WhereStatement As String = "WHERE 1=1"

        WhereStatement = WhereStatement & " AND T1.UserPass = @UserPass"
        WhereStatement = WhereStatement & " AND T1.UserName = @UserName"

        Dim oAppUser As AppUser = Nothing
        ' This placeholder command is replaced inside the Try; the variable needs a value before
        ' the Try so that the Finally block can dispose it even if the first statement throws.
        Dim oComm As SqlCommand = New SqlCommand()
        Dim oReader As SqlDataReader = Nothing
        Try
            oComm = New SqlCommand("SELECT " & StrTop & " " & AppUser.SelectStatement & " " & WhereStatement & " ORDER BY UserID", oConnection)
            ' First attempt: the stored password is compared for equality, not LIKE, with
            ' EncryptText of the supplied password, so an asterisk or % in a password has no
            ' special meaning.
            oComm.Parameters.AddWithValue("@UserPass", "" & EncryptText(pUserPass))
            oComm.Parameters.AddWithValue("@UserName", "" & pUserName)
            oReader = oComm.ExecuteReader()
            Dim oColl As AppUserCollection = New AppUserCollection()

            ' A match on the first attempt maps the row and skips both fallbacks.
            If oReader.Read() Then
                oAppUser = New AppUser()
                oAppUser.UserID = Convert.ToInt32(oReader("UserID"))
                If InStr(oReader("UserPass"), "#") <> 0 Then
                    oAppUser.UserPass = "" & DecryptText(oReader("UserPass"))
                Else
                    oAppUser.UserPass = "" & oReader("UserPass")
                End If
                oAppUser.UserName = "" & oReader("UserName")
                oAppUser.UserFullName = "" & oReader("UserFullName")
                oAppUser.UserPassNT = "" & oReader("UserPassNT")
                oAppUser.UserNameNT = "" & oReader("UserNameNT")
            Else
                ' The second attempt builds a "#"-separated hexadecimal form of the password,
                ' writing each character's Asc code in hex followed by "#". For "ab", Asc gives 97
                ' and 98, which are 61 and 62 in hex, so copy becomes "61#62#"; an empty password
                ' gives an empty copy.
                Dim i As Integer, copy As String
                copy = ""
                For i = 1 To Len(pUserPass)
                    copy = copy & Hex(Asc(Mid(pUserPass, i, 1))) & "#"
                Next

                ' The rebuilt WHERE text is identical to the first one; only the value bound to
                ' @UserPass changes.
                WhereStatement = "WHERE 1=1"
                WhereStatement = WhereStatement & " AND T1.UserPass = @UserPass"
                WhereStatement = WhereStatement & " AND T1.UserName = @UserName"

                oComm = New SqlCommand("SELECT " & StrTop & " " & AppUser.SelectStatement & " " & WhereStatement & " ORDER BY UserID", oConnection)
                oComm.Parameters.AddWithValue("@UserPass", copy)
                oComm.Parameters.AddWithValue("@UserName", "" & pUserName)
                ' The previous reader must be closed before another command runs on the same
                ' connection, because a SqlConnection without MARS allows only one open reader.
                ' Moving this Close after ExecuteReader would throw InvalidOperationException.
                oReader.Close()
                oReader = oComm.ExecuteReader()
                oColl = New AppUserCollection()

                If oReader.Read() Then
                    oAppUser = New AppUser()
                    oAppUser.UserID = Convert.ToInt32(oReader("UserID"))
                    ' A row stored in the hex form contains "#", so on this path the mapping
                    ' passes the stored value to DecryptText.
                    If InStr(oReader("UserPass"), "#") <> 0 Then
                        oAppUser.UserPass = "" & DecryptText(oReader("UserPass"))
                    Else
                        oAppUser.UserPass = "" & oReader("UserPass")
                    End If
                    oAppUser.UserName = "" & oReader("UserName")
                    oAppUser.UserFullName = "" & oReader("UserFullName")
                    oAppUser.UserPassNT = "" & oReader("UserPassNT")
                    oAppUser.UserNameNT = "" & oReader("UserNameNT")
                Else
                    ' The third attempt compares the stored column with the password exactly as
                    ' the caller typed it.
                    WhereStatement = "WHERE 1=1"
                    WhereStatement = WhereStatement & " AND T1.UserPass = @UserPass"
                    WhereStatement = WhereStatement & " AND T1.UserName = @UserName"

                    oComm = New SqlCommand("SELECT " & StrTop & " " & AppUser.SelectStatement & " " & WhereStatement & " ORDER BY UserID", oConnection)
                    oComm.Parameters.AddWithValue("@UserPass", "" & pUserPass)
                    oComm.Parameters.AddWithValue("@UserName", "" & pUserName)
                    ' The second reader is closed before the third command runs, for the same
                    ' one-open-reader reason as before.
                    oReader.Close()
                    oReader = oComm.ExecuteReader()
                    oColl = New AppUserCollection()

                    If oReader.Read() Then
                        oAppUser = New AppUser()
                        oAppUser.UserID = Convert.ToInt32(oReader("UserID"))
                        If InStr(oReader("UserPass"), "#") <> 0 Then
                            oAppUser.UserPass = "" & DecryptText(oReader("UserPass"))
                        Else
                            oAppUser.UserPass = "" & oReader("UserPass")
                        End If
                        oAppUser.UserName = "" & oReader("UserName")
                        oAppUser.UserFullName = "" & oReader("UserFullName")
                        oAppUser.UserPassNT = "" & oReader("UserPassNT")
                        oAppUser.UserNameNT = "" & oReader("UserNameNT")
                        ' Only a match on the plain-text form calls Fix_OLDUserPASSWDS, and it
                        ' receives the typed password, not the loaded user. The call runs while
                        ' this method's reader is still open, before the Finally block.
                        Fix_OLDUserPASSWDS(pUserPass)
                    End If
                End If
            End If


        Catch ex As Exception
            Throw ex
        Finally
            ' Runs after whichever attempt finished last and closes the reader that attempt
            ' opened; an exception from any attempt reaches the caller only after this cleanup.
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oAppUser

    End Function


    ''' <summary>
    ''' Loads one Action by key and returns an empty Action when no row matches.
    ''' </summary>
    Public Shared Function LoadActionFromDb(ByVal ActionID As Long) As Action
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")
        Dim oComm As SqlCommand = New SqlCommand("SELECT " + Action.SelectStatement + " WHERE  ActionID=@ActionID", oConnection)

        Dim oParam As SqlParameter = New SqlParameter("@ActionID", SqlDbType.Decimal)
        Dim oAction As Action = New Action()
        oParam.Value = ActionID
        oComm.Parameters.Add(oParam)
        Dim oReader As SqlDataReader = Nothing
        Try
        oReader = oComm.ExecuteReader()
        If oReader.Read() Then
            oAction.ActionID = Convert.ToInt32(oReader("ActionID"))
            oAction.ActionDescr = "" & oReader("ActionDescr")
            ' AppID is converted without a DBNull test, so a NULL AppID makes Convert.ToInt32
            ' throw InvalidCastException and the load fails; the Finally block still releases the
            ' connection.
            oAction.AppID = Convert.ToInt32(oReader("AppID"))
            ' A NULL ActionDateIn assigns Nothing; for a Date property that is DateTime.MinValue.
            If oReader("ActionDateIn") Is System.DBNull.Value Then oAction.ActionDateIn = Nothing Else oAction.ActionDateIn = Convert.ToDateTime(oReader("ActionDateIn"))
            ' Action.SelectStatement must return columns named AppName and AppText next to the
            ' action's own columns.
            oAction.AppName = "" & oReader("AppName")
            oAction.AppText = "" & oReader("AppText")
        End If

        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oAction

    End Function


    ''' <summary>
    ''' Loads all actions ordered by T1.ActionID. Because the ORDER BY is alias-qualified, the
    ''' fragment must alias its main table as T1.
    ''' </summary>
    Public Shared Function LoadAllActionFromDb(ByVal iCount As Integer) As ActionCollection
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")
        Dim StrTop As String = ""
        If iCount <> -1 Then StrTop = " TOP " & iCount & " "
        Dim oComm As SqlCommand = New SqlCommand("SELECT " & StrTop & " " & Action.SelectStatement & " ORDER BY T1.ActionID", oConnection)

        Dim oReader As SqlDataReader = Nothing
        Dim oAction As Action
        Dim oColl As ActionCollection = New ActionCollection()
        Try
        oReader = oComm.ExecuteReader()

        Do While oReader.Read()
            oAction = New Action()
            oAction.ActionID = Convert.ToInt32(oReader("ActionID"))
            oAction.ActionDescr = "" & oReader("ActionDescr")
            oAction.AppID = Convert.ToInt32(oReader("AppID"))
            If oReader("ActionDateIn") Is System.DBNull.Value Then oAction.ActionDateIn = Nothing Else oAction.ActionDateIn = Convert.ToDateTime(oReader("ActionDateIn"))
            oAction.AppName = "" & oReader("AppName")
            oAction.AppText = "" & oReader("AppText")
            oColl.Add(oAction)
        Loop
        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oColl

    End Function


    ''' <summary>
    ''' Filtered action search: ID and AppID are compared for equality and the description is
    ''' matched as a prefix LIKE. The date filter is handled separately because it is parsed in .NET
    ''' before it reaches SQL.
    ''' </summary>
    Public Shared Function LoadAllActionFromDb(ByVal pActionID As String, ByVal pActionDescr As String, ByVal pAppID As String, ByVal pActionDateIn As String, ByVal iCount As Integer) As ActionCollection
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")

        Dim StrTop As String = ""
        Dim WhereStatement As String = "WHERE 1=1"
        If iCount <> -1 Then StrTop = " TOP " & iCount & " "
        If pActionID <> "" Then WhereStatement = WhereStatement & " AND T1.ActionID=@ActionID"
        If pActionDescr <> "" Then WhereStatement = WhereStatement & " AND T1.ActionDescr LIKE @ActionDescr"
        If pAppID <> "" Then WhereStatement = WhereStatement & " AND T1.AppID=@AppID"
        ' The date string is parsed by Convert.ToDateTime under the current culture and written
        ' into the SQL as a 'yyyy-MM-dd' literal, so only the day part of the parsed value takes
        ' part. Text that cannot be parsed is caught and becomes "AND 1=0", which returns an empty
        ' collection instead of raising an error.
        If pActionDateIn <> "" Then
            Try
                ' The literal comes from ToString with a fixed pattern, so it contains only digits
                ' and dashes whatever the caller typed. This condition is not qualified with T1,
                ' so ActionDateIn must be unambiguous within the fragment.
                WhereStatement = WhereStatement & " AND ActionDateIn ='" & Convert.ToDateTime(pActionDateIn).ToString("yyyy-MM-dd") & "'"
            Catch ex As Exception
                WhereStatement = WhereStatement & " AND 1=0"
            End Try
        End If

        Dim oComm As SqlCommand = New SqlCommand("SELECT " & StrTop & " " & Action.SelectStatement & " " & WhereStatement & " ORDER BY T1.ActionID", oConnection)
        If pActionID <> "" Then oComm.Parameters.AddWithValue("@ActionID", pActionID)
        ' "Add*" becomes "Add%" and then "Add%%", which is still a prefix match; only one Replace
        ' is applied here.
        If pActionDescr <> "" Then oComm.Parameters.AddWithValue("@ActionDescr", pActionDescr.Replace("*", "%") & "%")
        If pAppID <> "" Then oComm.Parameters.AddWithValue("@AppID", pAppID)

        Dim oReader As SqlDataReader = Nothing
        Dim oAction As Action
        Dim oColl As ActionCollection = New ActionCollection()
        Try
        oReader = oComm.ExecuteReader()

        Do While oReader.Read()
            oAction = New Action()
            oAction.ActionID = Convert.ToInt32(oReader("ActionID"))
            oAction.ActionDescr = "" & oReader("ActionDescr")
            oAction.AppID = Convert.ToInt32(oReader("AppID"))
            If oReader("ActionDateIn") Is System.DBNull.Value Then oAction.ActionDateIn = Nothing Else oAction.ActionDateIn = Convert.ToDateTime(oReader("ActionDateIn"))
            oAction.AppName = "" & oReader("AppName")
            oAction.AppText = "" & oReader("AppText")
            oColl.Add(oAction)
        Loop
        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oColl

    End Function

    ''' <summary>
    ''' Returns the actions a user may perform where AppID equals App_ID: those whose ActionID
    ''' appears in Torlafen_UserRight for any role the user holds in Torlafen_UserRole.
    ''' </summary>
    Public Shared Function LoadActionsForUser(ByVal UserID As Integer) As ActionCollection
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")

        ' The innermost subquery collects the user's RoleIDs and the middle one collects the
        ' ActionIDs granted to those roles. If a user holds roles 3 and 5, role 3 grants actions
        ' 10 and 11, and role 5 grants 11 and 12, the result is actions 10, 11 and 12. Action 11
        ' appears once because IN tests membership rather than joining. A user with no roles gets
        ' an empty collection.
        Dim oComm As SqlCommand = New SqlCommand("SELECT " & Action.SelectStatement & "  WHERE T1.ActionID IN (SELECT ActionID " & _
                                                                                    "FROM Torlafen_UserRight WHERE RoleID IN " & _
                                                                                    "(SELECT RoleID FROM Torlafen_UserRole WHERE UserID=" & UserID & "))" & _
                                                        " and T1.AppID = " & App_ID & _
                                                        " ORDER BY T1.ActionID", oConnection)


        Dim oReader As SqlDataReader = Nothing
        Dim oAction As Action
        Dim oColl As ActionCollection = New ActionCollection()
        Try
        oReader = oComm.ExecuteReader()


        ' Each row is mapped as in LoadActionFromDb, and the collection follows the ActionID
        ' order.
        Do While oReader.Read()
            oAction = New Action()
            oAction.ActionID = Convert.ToInt32(oReader("ActionID"))
            oAction.ActionDescr = "" & oReader("ActionDescr")
            oAction.AppID = Convert.ToInt32(oReader("AppID"))
            If oReader("ActionDateIn") Is System.DBNull.Value Then oAction.ActionDateIn = Nothing Else oAction.ActionDateIn = Convert.ToDateTime(oReader("ActionDateIn"))
            oAction.AppName = "" & oReader("AppName")
            oAction.AppText = "" & oReader("AppText")
            oColl.Add(oAction)
        Loop
        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oColl

    End Function


    ''' <summary>
    ''' Loads one Application by key and returns an empty Application when no row matches.
    ''' </summary>
    Public Shared Function LoadApplicationFromDb(ByVal AppID As Long) As Application
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")
        Dim oComm As SqlCommand = New SqlCommand("SELECT " + Application.SelectStatement + " WHERE  AppID=@AppID", oConnection)

        Dim oParam As SqlParameter = New SqlParameter("@AppID", SqlDbType.Decimal)
        Dim oApplication As Application = New Application()
        oParam.Value = AppID
        oComm.Parameters.Add(oParam)
        Dim oReader As SqlDataReader = Nothing
        Try
        oReader = oComm.ExecuteReader()
        If oReader.Read() Then
            oApplication.AppID = Convert.ToInt32(oReader("AppID"))
            oApplication.AppName = "" & oReader("AppName")
            oApplication.AppText = "" & oReader("AppText")
            oApplication.AppVer = "" & oReader("AppVer")
            If oReader("AppDate") Is System.DBNull.Value Then oApplication.AppDate = Nothing Else oApplication.AppDate = Convert.ToDateTime(oReader("AppDate"))
            ' A NULL IsActive maps to False, so an application with no recorded state is treated
            ' as inactive.
            If oReader("IsActive") Is System.DBNull.Value Then oApplication.IsActive = False Else oApplication.IsActive = Convert.ToBoolean(oReader("IsActive"))
        End If

        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oApplication

    End Function


    ''' <summary>
    ''' Loads all applications ordered by AppName, optionally capped by iCount.
    ''' </summary>
    Public Shared Function LoadAllApplicationFromDb(ByVal iCount As Integer) As ApplicationCollection
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")
        Dim StrTop As String = ""
        If iCount <> -1 Then StrTop = " TOP " & iCount & " "
        Dim oComm As SqlCommand = New SqlCommand("SELECT " & StrTop & " " & Application.SelectStatement & " ORDER BY AppName", oConnection)

        Dim oReader As SqlDataReader = Nothing
        Dim oApplication As Application
        Dim oColl As ApplicationCollection = New ApplicationCollection()
        Try
        oReader = oComm.ExecuteReader()

        Do While oReader.Read()
            oApplication = New Application()
            oApplication.AppID = Convert.ToInt32(oReader("AppID"))
            oApplication.AppName = "" & oReader("AppName")
            oApplication.AppText = "" & oReader("AppText")
            oApplication.AppVer = "" & oReader("AppVer")
            If oReader("AppDate") Is System.DBNull.Value Then oApplication.AppDate = Nothing Else oApplication.AppDate = Convert.ToDateTime(oReader("AppDate"))
            If oReader("IsActive") Is System.DBNull.Value Then oApplication.IsActive = False Else oApplication.IsActive = Convert.ToBoolean(oReader("IsActive"))
            oColl.Add(oApplication)
        Loop
        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oColl

    End Function


    ''' <summary>
    ''' Filtered application search. The conditions here are not qualified with T1, unlike most
    ''' other filtered loaders, so each of these column names must be unique within
    ''' Application.SelectStatement.
    ''' </summary>
    Public Shared Function LoadAllApplicationFromDb(ByVal pAppID As String, ByVal pAppName As String, ByVal pAppText As String, ByVal pAppVer As String, ByVal pAppDate As String, ByVal pIsActive As String, ByVal iCount As Integer) As ApplicationCollection
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")

        Dim StrTop As String = ""
        Dim WhereStatement As String = "WHERE 1=1"
        If iCount <> -1 Then StrTop = " TOP " & iCount & " "
        If pAppID <> "" Then WhereStatement = WhereStatement & " AND AppID=@AppID"
        If pAppName <> "" Then WhereStatement = WhereStatement & " AND AppName LIKE @AppName"
        If pAppText <> "" Then WhereStatement = WhereStatement & " AND AppText LIKE @AppText"
        If pAppVer <> "" Then WhereStatement = WhereStatement & " AND AppVer LIKE @AppVer"
        ' Same date handling as the action filter: the value is parsed with Convert.ToDateTime and
        ' inserted as a 'yyyy-MM-dd' literal, and an unparseable value becomes "AND 1=0", which
        ' empties the result.
        If pAppDate <> "" Then
            Try
                WhereStatement = WhereStatement & " AND AppDate ='" & Convert.ToDateTime(pAppDate).ToString("yyyy-MM-dd") & "'"
            Catch ex As Exception
                WhereStatement = WhereStatement & " AND 1=0"
            End Try
        End If
        If pIsActive <> "" Then WhereStatement = WhereStatement & " AND IsActive=@IsActive"

        Dim oComm As SqlCommand = New SqlCommand("SELECT " & StrTop & " " & Application.SelectStatement & " " & WhereStatement & " ORDER BY AppName", oConnection)
        If pAppID <> "" Then oComm.Parameters.AddWithValue("@AppID", pAppID)
        ' Name, text and version all become prefix patterns; "2*" becomes "2%%" and matches any
        ' AppVer that starts with "2".
        If pAppName <> "" Then oComm.Parameters.AddWithValue("@AppName", pAppName.Replace("*", "%") & "%")
        If pAppText <> "" Then oComm.Parameters.AddWithValue("@AppText", pAppText.Replace("*", "%") & "%")
        If pAppVer <> "" Then oComm.Parameters.AddWithValue("@AppVer", pAppVer.Replace("*", "%") & "%")
        ' The flag arrives as text and SQL Server converts it, so "1" and "True" both match a set
        ' bit.
        If pIsActive <> "" Then oComm.Parameters.AddWithValue("@IsActive", pIsActive)

        Dim oReader As SqlDataReader = Nothing
        Dim oApplication As Application
        Dim oColl As ApplicationCollection = New ApplicationCollection()
        Try
        oReader = oComm.ExecuteReader()

        Do While oReader.Read()
            oApplication = New Application()
            oApplication.AppID = Convert.ToInt32(oReader("AppID"))
            oApplication.AppName = "" & oReader("AppName")
            oApplication.AppText = "" & oReader("AppText")
            oApplication.AppVer = "" & oReader("AppVer")
            If oReader("AppDate") Is System.DBNull.Value Then oApplication.AppDate = Nothing Else oApplication.AppDate = Convert.ToDateTime(oReader("AppDate"))
            If oReader("IsActive") Is System.DBNull.Value Then oApplication.IsActive = False Else oApplication.IsActive = Convert.ToBoolean(oReader("IsActive"))
            oColl.Add(oApplication)
        Loop
        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oColl

    End Function


    ''' <summary>
    ''' Loads one Role by key and returns an empty Role when no row matches.
    ''' </summary>
    Public Shared Function LoadRoleFromDb(ByVal RoleID As Long) As Role
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")
        Dim oComm As SqlCommand = New SqlCommand("SELECT " + Role.SelectStatement + " WHERE  RoleID=@RoleID", oConnection)

        Dim oParam As SqlParameter = New SqlParameter("@RoleID", SqlDbType.Decimal)
        Dim oRole As Role = New Role()
        oParam.Value = RoleID
        oComm.Parameters.Add(oParam)
        Dim oReader As SqlDataReader = Nothing
        Try
        oReader = oComm.ExecuteReader()
        If oReader.Read() Then
            oRole.RoleID = Convert.ToInt32(oReader("RoleID"))
            oRole.RoleDescr = "" & oReader("RoleDescr")
            ' AppID has no DBNull test, so a NULL value throws InvalidCastException during
            ' mapping.
            oRole.AppID = Convert.ToInt32(oReader("AppID"))
            oRole.AppName = "" & oReader("AppName")
            oRole.AppText = "" & oReader("AppText")
        End If

        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oRole

    End Function


    ''' <summary>
    ''' Loads all roles ordered by RoleDescr, optionally capped by iCount.
    ''' </summary>
    Public Shared Function LoadAllRoleFromDb(ByVal iCount As Integer) As RoleCollection
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")
        Dim StrTop As String = ""
        If iCount <> -1 Then StrTop = " TOP " & iCount & " "
        Dim oComm As SqlCommand = New SqlCommand("SELECT " & StrTop & " " & Role.SelectStatement & " ORDER BY RoleDescr", oConnection)

        Dim oReader As SqlDataReader = Nothing
        Dim oRole As Role
        Dim oColl As RoleCollection = New RoleCollection()
        Try
        oReader = oComm.ExecuteReader()

        Do While oReader.Read()
            oRole = New Role()
            oRole.RoleID = Convert.ToInt32(oReader("RoleID"))
            oRole.RoleDescr = "" & oReader("RoleDescr")
            oRole.AppID = Convert.ToInt32(oReader("AppID"))
            oRole.AppName = "" & oReader("AppName")
            oRole.AppText = "" & oReader("AppText")
            oColl.Add(oRole)
        Loop
        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oColl

    End Function


    ''' <summary>
    ''' Filtered roles: equality on RoleID and AppID, and a prefix LIKE on RoleDescr. pAppID "2"
    ''' keeps only the roles whose AppID is 2.
    ''' </summary>
    Public Shared Function LoadAllRoleFromDb(ByVal pRoleID As String, ByVal pRoleDescr As String, ByVal pAppID As String, ByVal iCount As Integer) As RoleCollection
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")

        Dim StrTop As String = ""
        If iCount <> -1 Then StrTop = " TOP " & iCount & " "

        Dim WhereStatement As String = "WHERE 1=1"

        If pRoleID <> "" Then WhereStatement = WhereStatement & " AND T1.RoleID=@RoleID"
        If pRoleDescr <> "" Then WhereStatement = WhereStatement & " AND T1.RoleDescr LIKE @RoleDescr"
        If pAppID <> "" Then WhereStatement = WhereStatement & " AND T1.AppID=@AppID"

        Dim oComm As SqlCommand = New SqlCommand("SELECT " & StrTop & " " & Role.SelectStatement & " " & WhereStatement & " ORDER BY RoleDescr", oConnection)
        If pRoleID <> "" Then oComm.Parameters.AddWithValue("@RoleID", pRoleID)
        If pRoleDescr <> "" Then oComm.Parameters.AddWithValue("@RoleDescr", pRoleDescr.Replace("*", "%") & "%")
        If pAppID <> "" Then oComm.Parameters.AddWithValue("@AppID", pAppID)

        Dim oReader As SqlDataReader = Nothing
        Dim oRole As Role
        Dim oColl As RoleCollection = New RoleCollection()
        Try
        oReader = oComm.ExecuteReader()

        Do While oReader.Read()
            oRole = New Role()
            oRole.RoleID = Convert.ToInt32(oReader("RoleID"))
            oRole.RoleDescr = "" & oReader("RoleDescr")
            oRole.AppID = Convert.ToInt32(oReader("AppID"))
            oRole.AppName = "" & oReader("AppName")
            oRole.AppText = "" & oReader("AppText")
            oColl.Add(oRole)
        Loop
        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oColl

    End Function


    ''' <summary>
    ''' Loads one user-role pair by its two-part key, and both keys must match. If the pair does not
    ''' exist, the returned UserRole keeps its default values.
    ''' </summary>
    Public Shared Function LoadUserRoleFromDb(ByVal UserID As Long, ByVal RoleID As Long) As UserRole
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")
        Dim oComm As SqlCommand = New SqlCommand("SELECT " + UserRole.SelectStatement + " WHERE  T1.UserID=@UserID AND  T1.RoleID=@RoleID", oConnection)

        Dim oParam As SqlParameter
        Dim oUserRole As UserRole = New UserRole()
        ' The same variable is reused for the second parameter. Each New creates a separate
        ' SqlParameter, so both stay in the command's parameter collection.
        oParam = New SqlParameter("@UserID", SqlDbType.Decimal)
        oParam.Value = UserID
        oComm.Parameters.Add(oParam)

        oParam = New SqlParameter("@RoleID", SqlDbType.Decimal)
        oParam.Value = RoleID
        oComm.Parameters.Add(oParam)
        Dim oReader As SqlDataReader = Nothing
        Try
        oReader = oComm.ExecuteReader()
        If oReader.Read() Then
            oUserRole.UserID = Convert.ToInt32(oReader("UserID"))
            oUserRole.RoleID = Convert.ToInt32(oReader("RoleID"))
            oUserRole.RoleDescr = "" & oReader("RoleDescr")
            oUserRole.AppName = "" & oReader("AppName")
            oUserRole.UserFullName = "" & oReader("UserFullName")
            oUserRole.AppID = Convert.ToInt32(oReader("AppID"))
            oUserRole.AppText = "" & oReader("AppText")
        End If

        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oUserRole

    End Function


    ''' <summary>
    ''' Loads all user-role pairs ordered by AppName, then RoleDescr.
    ''' </summary>
    Public Shared Function LoadAllUserRoleFromDb(ByVal iCount As Integer) As UserRoleCollection
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")
        Dim StrTop As String = ""
        If iCount <> -1 Then StrTop = " TOP " & iCount & " "
        Dim oComm As SqlCommand = New SqlCommand("SELECT " & StrTop & " " & UserRole.SelectStatement & " ORDER BY AppName, RoleDescr", oConnection)

        Dim oReader As SqlDataReader = Nothing
        Dim oUserRole As UserRole
        Dim oColl As UserRoleCollection = New UserRoleCollection()
        Try
        oReader = oComm.ExecuteReader()

        Do While oReader.Read()
            oUserRole = New UserRole()
            oUserRole.UserID = Convert.ToInt32(oReader("UserID"))
            oUserRole.RoleID = Convert.ToInt32(oReader("RoleID"))
            oUserRole.RoleDescr = "" & oReader("RoleDescr")
            oUserRole.AppName = "" & oReader("AppName")
            oUserRole.UserFullName = "" & oReader("UserFullName")
            oUserRole.AppID = Convert.ToInt32(oReader("AppID"))
            oUserRole.AppText = "" & oReader("AppText")
            oColl.Add(oUserRole)
        Loop
        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oColl

    End Function


    ''' <summary>
    ''' Filters pairs by user, by role or by both, ordered by AppName and then UserFullName, which
    ''' is a different secondary key from the unfiltered overload. Passing only pUserID lists every
    ''' role that user holds.
    ''' </summary>
    Public Shared Function LoadAllUserRoleFromDb(ByVal pUserID As String, ByVal pRoleID As String, ByVal iCount As Integer) As UserRoleCollection
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")

        Dim StrTop As String = ""
        If iCount <> -1 Then StrTop = " TOP " & iCount & " "

        Dim WhereStatement As String = "WHERE 1=1"

        If pUserID <> "" Then WhereStatement = WhereStatement & " AND T1.UserID=@UserID"
        If pRoleID <> "" Then WhereStatement = WhereStatement & " AND T1.RoleID=@RoleID"

        Dim oComm As SqlCommand = New SqlCommand("SELECT " & StrTop & " " & UserRole.SelectStatement & " " & WhereStatement & " ORDER BY AppName, UserFullName", oConnection)
        If pUserID <> "" Then oComm.Parameters.AddWithValue("@UserID", pUserID)
        If pRoleID <> "" Then oComm.Parameters.AddWithValue("@RoleID", pRoleID)

        Dim oReader As SqlDataReader = Nothing
        Dim oUserRole As UserRole
        Dim oColl As UserRoleCollection = New UserRoleCollection()
        Try
        oReader = oComm.ExecuteReader()

        Do While oReader.Read()
            oUserRole = New UserRole()
            oUserRole.UserID = Convert.ToInt32(oReader("UserID"))
            oUserRole.RoleID = Convert.ToInt32(oReader("RoleID"))
            oUserRole.RoleDescr = "" & oReader("RoleDescr")
            oUserRole.AppName = "" & oReader("AppName")
            oUserRole.UserFullName = "" & oReader("UserFullName")
            oUserRole.AppID = Convert.ToInt32(oReader("AppID"))
            oUserRole.AppText = "" & oReader("AppText")
            oColl.Add(oUserRole)
        Loop
        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oColl

    End Function


    ''' <summary>
    ''' Loads one role-action grant by its two-part key and returns an empty UserRight when the
    ''' grant does not exist.
    ''' </summary>
    Public Shared Function LoadUserRightFromDb(ByVal RoleID As Long, ByVal ActionID As Long) As UserRight
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")
        Dim oComm As SqlCommand = New SqlCommand("SELECT " + UserRight.SelectStatement + " WHERE  T1.RoleID=@RoleID AND  T1.ActionID=@ActionID", oConnection)

        Dim oParam As SqlParameter
        Dim oUserRight As UserRight = New UserRight()
        oParam = New SqlParameter("@RoleID", SqlDbType.Decimal)
        oParam.Value = RoleID
        oComm.Parameters.Add(oParam)

        oParam = New SqlParameter("@ActionID", SqlDbType.Decimal)
        oParam.Value = ActionID
        oComm.Parameters.Add(oParam)
        Dim oReader As SqlDataReader = Nothing
        Try
        oReader = oComm.ExecuteReader()
        If oReader.Read() Then
            oUserRight.RoleID = Convert.ToInt32(oReader("RoleID"))
            oUserRight.ActionID = Convert.ToInt32(oReader("ActionID"))
            oUserRight.ActionDescr = "" & oReader("ActionDescr")
            oUserRight.RoleDescr = "" & oReader("RoleDescr")
            ' ActionAppID and RoleAppID are read as two separate values, and nothing here requires
            ' them to be equal. Both are converted without a DBNull test, so a NULL in either one
            ' throws.
            oUserRight.ActionAppID = Convert.ToInt32(oReader("ActionAppID"))
            oUserRight.RoleAppID = Convert.ToInt32(oReader("RoleAppID"))
        End If

        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oUserRight

    End Function


    ''' <summary>
    ''' Loads all grants ordered by ActionDescr.
    ''' </summary>
    Public Shared Function LoadAllUserRightFromDb(ByVal iCount As Integer) As UserRightCollection
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")
        Dim StrTop As String = ""
        If iCount <> -1 Then StrTop = " TOP " & iCount & " "
        Dim oComm As SqlCommand = New SqlCommand("SELECT " & StrTop & " " & UserRight.SelectStatement & " ORDER BY ActionDescr", oConnection)

        Dim oReader As SqlDataReader = Nothing
        Dim oUserRight As UserRight
        Dim oColl As UserRightCollection = New UserRightCollection()
        Try
        oReader = oComm.ExecuteReader()

        Do While oReader.Read()
            oUserRight = New UserRight()
            oUserRight.RoleID = Convert.ToInt32(oReader("RoleID"))
            oUserRight.ActionID = Convert.ToInt32(oReader("ActionID"))
            oUserRight.ActionDescr = "" & oReader("ActionDescr")
            oUserRight.RoleDescr = "" & oReader("RoleDescr")
            oUserRight.ActionAppID = Convert.ToInt32(oReader("ActionAppID"))
            oUserRight.RoleAppID = Convert.ToInt32(oReader("RoleAppID"))
            oColl.Add(oUserRight)
        Loop
        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oColl

    End Function


    ''' <summary>
    ''' Filtered grants. pRoleAppID is compared with T2.AppID rather than a T1 column, so
    ''' UserRight.SelectStatement must include a table aliased T2; the other two filters use T1.
    ''' </summary>
    Public Shared Function LoadAllUserRightFromDb(ByVal pRoleID As String, ByVal pActionID As String, ByVal pRoleAppID As String, ByVal iCount As Integer) As UserRightCollection
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")

        Dim StrTop As String = ""
        If iCount <> -1 Then StrTop = " TOP " & iCount & " "

        Dim WhereStatement As String = "WHERE 1=1"

        If pRoleID <> "" Then WhereStatement = WhereStatement & " AND T1.RoleID=@RoleID"
        If pActionID <> "" Then WhereStatement = WhereStatement & " AND T1.ActionID=@ActionID"
        If pRoleAppID <> "" Then WhereStatement = WhereStatement & " AND T2.AppID=@RoleAppID"

        Dim oComm As SqlCommand = New SqlCommand("SELECT " & StrTop & " " & UserRight.SelectStatement & " " & WhereStatement & " ORDER BY ActionDescr", oConnection)
        If pRoleID <> "" Then oComm.Parameters.AddWithValue("@RoleID", pRoleID)
        If pActionID <> "" Then oComm.Parameters.AddWithValue("@ActionID", pActionID)
        If pRoleAppID <> "" Then oComm.Parameters.AddWithValue("@RoleAppID", pRoleAppID)

        Dim oReader As SqlDataReader = Nothing
        Dim oUserRight As UserRight
        Dim oColl As UserRightCollection = New UserRightCollection()
        Try
        oReader = oComm.ExecuteReader()

        Do While oReader.Read()
            oUserRight = New UserRight()
            oUserRight.RoleID = Convert.ToInt32(oReader("RoleID"))
            oUserRight.ActionID = Convert.ToInt32(oReader("ActionID"))
            oUserRight.ActionDescr = "" & oReader("ActionDescr")
            oUserRight.RoleDescr = "" & oReader("RoleDescr")
            oUserRight.ActionAppID = Convert.ToInt32(oReader("ActionAppID"))
            oUserRight.RoleAppID = Convert.ToInt32(oReader("RoleAppID"))
            oColl.Add(oUserRight)
        Loop
        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oColl

    End Function


    ''' <summary>
    ''' Loads one Nomarxia by key and returns an empty object when no row matches.
    ''' </summary>
    Public Shared Function LoadNomarxiaFromDb(ByVal NomarxID As Long) As Nomarxia
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")
        Dim oComm As SqlCommand = New SqlCommand("SELECT " + Nomarxia.SelectStatement + " WHERE  NomarxID=@NomarxID", oConnection)

        Dim oParam As SqlParameter = New SqlParameter("@NomarxID", SqlDbType.Decimal)
        Dim oNomarxia As Nomarxia = New Nomarxia()
        oParam.Value = NomarxID
        oComm.Parameters.Add(oParam)
        Dim oReader As SqlDataReader = Nothing
        Try
        oReader = oComm.ExecuteReader()
        If oReader.Read() Then
            oNomarxia.NomarxID = Convert.ToInt32(oReader("NomarxID"))
            oNomarxia.NomarxDescr = "" & oReader("NomarxDescr")
            ' NomosID is converted without a DBNull test, so a NULL value throws during mapping.
            oNomarxia.NomosID = Convert.ToInt32(oReader("NomosID"))
            oNomarxia.NomosDescr = "" & oReader("NomosDescr")
        End If

        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oNomarxia

    End Function


    ''' <summary>
    ''' Loads all Nomarxia rows ordered by NomarxID, whereas the filtered overload orders by
    ''' NomarxDescr.
    ''' </summary>
    Public Shared Function LoadAllNomarxiaFromDb(ByVal iCount As Integer) As NomarxiaCollection
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")
        Dim StrTop As String = ""
        If iCount <> -1 Then StrTop = " TOP " & iCount & " "
        Dim oComm As SqlCommand = New SqlCommand("SELECT " & StrTop & " " & Nomarxia.SelectStatement & " ORDER BY NomarxID", oConnection)

        Dim oReader As SqlDataReader = Nothing
        Dim oNomarxia As Nomarxia
        Dim oColl As NomarxiaCollection = New NomarxiaCollection()
        Try
        oReader = oComm.ExecuteReader()

        Do While oReader.Read()
            oNomarxia = New Nomarxia()
            oNomarxia.NomarxID = Convert.ToInt32(oReader("NomarxID"))
            oNomarxia.NomarxDescr = "" & oReader("NomarxDescr")
            oNomarxia.NomosID = Convert.ToInt32(oReader("NomosID"))
            oNomarxia.NomosDescr = "" & oReader("NomosDescr")
            oColl.Add(oNomarxia)
        Loop
        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oColl

    End Function


    ''' <summary>
    ''' Filtered Nomarxia. NomarxID and NomarxDescr are unqualified while NomosID is qualified with
    ''' T1, so that condition refers to the NomosID column of the T1 table.
    ''' </summary>
    Public Shared Function LoadAllNomarxiaFromDb(ByVal pNomarxID As String, ByVal pNomarxDescr As String, ByVal pNomosID As String, ByVal iCount As Integer) As NomarxiaCollection
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")

        Dim StrTop As String = ""
        If iCount <> -1 Then StrTop = " TOP " & iCount & " "

        Dim WhereStatement As String = "WHERE 1=1"

        If pNomarxID <> "" Then WhereStatement = WhereStatement & " AND NomarxID=@NomarxID"
        If pNomarxDescr <> "" Then WhereStatement = WhereStatement & " AND NomarxDescr LIKE @NomarxDescr"
        If pNomosID <> "" Then WhereStatement = WhereStatement & " AND T1.NomosID=@NomosID"

        Dim oComm As SqlCommand = New SqlCommand("SELECT " & StrTop & " " & Nomarxia.SelectStatement & " " & WhereStatement & " ORDER BY NomarxDescr", oConnection)
        If pNomarxID <> "" Then oComm.Parameters.AddWithValue("@NomarxID", pNomarxID)
        ' "Ath*" becomes "Ath%%", which is a prefix match on the description.
        If pNomarxDescr <> "" Then oComm.Parameters.AddWithValue("@NomarxDescr", pNomarxDescr.Replace("*", "%").Replace("*", "%") & "%")
        If pNomosID <> "" Then oComm.Parameters.AddWithValue("@NomosID", pNomosID)

        Dim oReader As SqlDataReader = Nothing
        Dim oNomarxia As Nomarxia
        Dim oColl As NomarxiaCollection = New NomarxiaCollection()
        Try
        oReader = oComm.ExecuteReader()

        Do While oReader.Read()
            oNomarxia = New Nomarxia()
            oNomarxia.NomarxID = Convert.ToInt32(oReader("NomarxID"))
            oNomarxia.NomarxDescr = "" & oReader("NomarxDescr")
            oNomarxia.NomosID = Convert.ToInt32(oReader("NomosID"))
            oNomarxia.NomosDescr = "" & oReader("NomosDescr")
            oColl.Add(oNomarxia)
        Loop
        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oColl

    End Function


    ''' <summary>
    ''' Loads one Nomos by key and returns an empty Nomos when no row matches.
    ''' </summary>
    Public Shared Function LoadNomosFromDb(ByVal NomosID As Long) As Nomos
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")
        Dim oComm As SqlCommand = New SqlCommand("SELECT " + Nomos.SelectStatement + " WHERE  NomosID=@NomosID", oConnection)

        Dim oParam As SqlParameter = New SqlParameter("@NomosID", SqlDbType.Decimal)
        Dim oNomos As Nomos = New Nomos()
        oParam.Value = NomosID
        oComm.Parameters.Add(oParam)
        Dim oReader As SqlDataReader = Nothing
        Try
        oReader = oComm.ExecuteReader()
        If oReader.Read() Then
            oNomos.NomosID = Convert.ToInt32(oReader("NomosID"))
            oNomos.NomosDescr = "" & oReader("NomosDescr")
        End If

        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oNomos

    End Function


    ''' <summary>
    ''' Loads all Nomos rows ordered by NomosDescr, optionally capped by iCount.
    ''' </summary>
    Public Shared Function LoadAllNomosFromDb(ByVal iCount As Integer) As NomosCollection
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")
        Dim StrTop As String = ""
        If iCount <> -1 Then StrTop = " TOP " & iCount & " "
        Dim oComm As SqlCommand = New SqlCommand("SELECT " & StrTop & " " & Nomos.SelectStatement & " ORDER BY NomosDescr", oConnection)

        Dim oReader As SqlDataReader = Nothing
        Dim oNomos As Nomos
        Dim oColl As NomosCollection = New NomosCollection()
        Try
        oReader = oComm.ExecuteReader()

        Do While oReader.Read()
            oNomos = New Nomos()
            oNomos.NomosID = Convert.ToInt32(oReader("NomosID"))
            oNomos.NomosDescr = "" & oReader("NomosDescr")
            oColl.Add(oNomos)
        Loop
        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oColl

    End Function


    ''' <summary>
    ''' Filtered Nomos: equality on NomosID and a prefix LIKE on NomosDescr.
    ''' </summary>
    Public Shared Function LoadAllNomosFromDb(ByVal pNomosID As String, ByVal pNomosDescr As String, ByVal iCount As Integer) As NomosCollection
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")

        Dim StrTop As String = ""
        If iCount <> -1 Then StrTop = " TOP " & iCount & " "

        Dim WhereStatement As String = "WHERE 1=1"

        If pNomosID <> "" Then WhereStatement = WhereStatement & " AND NomosID=@NomosID"
        If pNomosDescr <> "" Then WhereStatement = WhereStatement & " AND NomosDescr LIKE @NomosDescr"

        Dim oComm As SqlCommand = New SqlCommand("SELECT " & StrTop & " " & Nomos.SelectStatement & " " & WhereStatement & " ORDER BY NomosDescr", oConnection)
        If pNomosID <> "" Then oComm.Parameters.AddWithValue("@NomosID", pNomosID)
        If pNomosDescr <> "" Then oComm.Parameters.AddWithValue("@NomosDescr", pNomosDescr.Replace("*", "%").Replace("*", "%") & "%")

        Dim oReader As SqlDataReader = Nothing
        Dim oNomos As Nomos
        Dim oColl As NomosCollection = New NomosCollection()
        Try
        oReader = oComm.ExecuteReader()

        Do While oReader.Read()
            oNomos = New Nomos()
            oNomos.NomosID = Convert.ToInt32(oReader("NomosID"))
            oNomos.NomosDescr = "" & oReader("NomosDescr")
            oColl.Add(oNomos)
        Loop
        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oColl

    End Function


    ''' <summary>
    ''' Reads a single settings row. The query has no WHERE, so the first row the fragment returns
    ''' is mapped. Returns Nothing when the query yields no rows, unlike the keyed loaders, which
    ''' return an empty object.
    ''' </summary>
    Public Shared Function LoadAll_OTA_Params() As Ota_Params
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")
        Dim oComm As SqlCommand = New SqlCommand("SELECT " + Ota_Params.SelectStatement, oConnection)
        Dim oReader As SqlDataReader = Nothing
        Dim oOta_Params As Ota_Params = New Ota_Params()
        Try
        oReader = oComm.ExecuteReader()
        If oReader.Read() Then
            ' The column is read as "Ota_IsDimos" and assigned to Ota_IsDImos. VB identifiers
            ' ignore case, and the SqlDataReader name lookup falls back to a case-insensitive
            ' match, so both spellings resolve.
            If oReader("Ota_IsDimos") Is System.DBNull.Value Then oOta_Params.Ota_IsDImos = False Else oOta_Params.Ota_IsDImos = Convert.ToBoolean(oReader("Ota_IsDimos"))
            oOta_Params.Ota_Text = "" & oReader("OTA_Text")
            oOta_Params.Ota_Name = "" & oReader("OTA_Name")
            oOta_Params.Ota_Name_Gen = "" & oReader("OTA_Name_Gen")
            oOta_Params.Ota_Nomarxia = "" & oReader("OTA_Nomarxia")
            oOta_Params.Ota_Perifereia = "" & oReader("OTA_Perifereia")
            If oReader("OTA_DD_ID") Is System.DBNull.Value Then oOta_Params.Ota_DD_ID = Nothing Else oOta_Params.Ota_DD_ID = Convert.ToInt32(oReader("OTA_DD_ID"))
            If oReader("OTA_ID") Is System.DBNull.Value Then oOta_Params.Ota_ID = Nothing Else oOta_Params.Ota_ID = Convert.ToInt32(oReader("OTA_ID"))
            ' The lower-case "otadescr" also resolves through the reader's case-insensitive
            ' fallback.
            oOta_Params.OtaDescr = "" & oReader("otadescr")
            oOta_Params.OtaDDDescr = "" & oReader("DDDescr")
            ' Resources are released here before the early return. The Finally block still runs
            ' afterwards, and closing or disposing objects that are already closed has no further
            ' effect.
            oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
            Return oOta_Params
        End If
        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try
        ' Reached only when Read found no row.
        Return Nothing
    End Function


    ''' <summary>
    ''' Loads one Report by key and returns an empty Report when no row matches.
    ''' </summary>
    Public Shared Function LoadReportsFromDb(ByVal ReportID As Long) As Report
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")
        Dim oComm As SqlCommand = New SqlCommand("SELECT " + Report.SelectStatement + " WHERE  ReportID=@ReportID", oConnection)

        Dim oParam As SqlParameter = New SqlParameter("@ReportID", SqlDbType.Decimal)
        Dim oReports As Report = New Report()
        oParam.Value = ReportID
        oComm.Parameters.Add(oParam)
        Dim oReader As SqlDataReader = Nothing
        Try
        oReader = oComm.ExecuteReader()
        If oReader.Read() Then
            oReports.ReportID = Convert.ToInt32(oReader("ReportID"))
            oReports.ReportTitle = "" & oReader("ReportTitle")
            ' The SQLQuery text is copied as stored; this loader never executes it.
            oReports.SQLQuery = "" & oReader("SQLQuery")
            oReports.ReportType = "" & oReader("ReportType")
            oReports.ReportFileName = "" & oReader("ReportFileName")
            oReports.ReportCategory = "" & oReader("ReportCategory")
            ' A NULL Sequence becomes 1 on the object. The SQL ORDER BY in the list loaders still
            ' sorts by the stored NULL, which SQL Server places before all non-NULL values.
            If oReader("Sequence") Is System.DBNull.Value Then oReports.Sequence = 1 Else oReports.Sequence = Convert.ToInt32(oReader("Sequence"))
        End If

        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oReports

    End Function


    ''' <summary>
    ''' Loads all reports ordered by Sequence, optionally capped by iCount.
    ''' </summary>
    Public Shared Function LoadAllReportsFromDb(ByVal iCount As Integer) As ReportCollection
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")
        Dim StrTop As String = ""
        If iCount <> -1 Then StrTop = " TOP " & iCount & " "
        Dim oComm As SqlCommand = New SqlCommand("SELECT " & StrTop & " " & Report.SelectStatement & " ORDER BY Sequence", oConnection)

        Dim oReader As SqlDataReader = Nothing
        Dim oReports As Report
        Dim oColl As ReportCollection = New ReportCollection()
        Try
        oReader = oComm.ExecuteReader()

        Do While oReader.Read()
            oReports = New Report()
            oReports.ReportID = Convert.ToInt32(oReader("ReportID"))
            oReports.ReportTitle = "" & oReader("ReportTitle")
            oReports.SQLQuery = "" & oReader("SQLQuery")
            oReports.ReportType = "" & oReader("ReportType")
            oReports.ReportFileName = "" & oReader("ReportFileName")
            oReports.ReportCategory = "" & oReader("ReportCategory")
            If oReader("Sequence") Is System.DBNull.Value Then oReports.Sequence = 1 Else oReports.Sequence = Convert.ToInt32(oReader("Sequence"))
            oColl.Add(oReports)
        Loop
        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oColl

    End Function


    ''' <summary>
    ''' Filtered reports: the title is a prefix LIKE, the type matches the whole value unless the
    ''' caller uses "*", and ID and Sequence are compared for equality.
    ''' </summary>
    Public Shared Function LoadAllReportsFromDb(ByVal pReportID As String, ByVal pReportTitle As String, ByVal pReportType As String, ByVal pSequence As String, ByVal iCount As Integer) As ReportCollection
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")

        Dim StrTop As String = ""
        If iCount <> -1 Then StrTop = " TOP " & iCount & " "

        Dim WhereStatement As String = "WHERE 1=1"

        If pReportID <> "" Then WhereStatement = WhereStatement & " AND ReportID=@ReportID"
        If pReportTitle <> "" Then WhereStatement = WhereStatement & " AND ReportTitle LIKE @ReportTitle"
        If pReportType <> "" Then WhereStatement = WhereStatement & " AND ReportType LIKE @ReportType"
        If pSequence <> "" Then WhereStatement = WhereStatement & " AND Sequence=@Sequence"

        Dim SQL As String
        SQL = "SELECT " & StrTop & " " & Report.SelectStatement & " " & WhereStatement & " ORDER BY T1.Sequence"

        Dim oComm As SqlCommand = New SqlCommand(SQL, oConnection)
        If pReportID <> "" Then oComm.Parameters.AddWithValue("@ReportID", pReportID)
        If pReportTitle <> "" Then oComm.Parameters.AddWithValue("@ReportTitle", pReportTitle.Replace("*", "%") & "%")
        ' No trailing % is added for the type. "List" matches only "List", while "L*" becomes "L%"
        ' and matches any type that starts with "L".
        If pReportType <> "" Then oComm.Parameters.AddWithValue("@ReportType", pReportType.Replace("*", "%"))
        If pSequence <> "" Then oComm.Parameters.AddWithValue("@Sequence", pSequence)
        Dim oReader As SqlDataReader = Nothing
        Dim oReports As Report
        Dim oColl As ReportCollection = New ReportCollection()
        Try
        oReader = oComm.ExecuteReader()

        Do While oReader.Read()
            oReports = New Report()
            oReports.ReportID = Convert.ToInt32(oReader("ReportID"))
            oReports.ReportTitle = "" & oReader("ReportTitle")
            oReports.SQLQuery = "" & oReader("SQLQuery")
            oReports.ReportType = "" & oReader("ReportType")
            oReports.ReportFileName = "" & oReader("ReportFileName")
            oReports.ReportCategory = "" & oReader("ReportCategory")
            If oReader("Sequence") Is System.DBNull.Value Then oReports.Sequence = 1 Else oReports.Sequence = Convert.ToInt32(oReader("Sequence"))
            oColl.Add(oReports)
        Loop
        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oColl

    End Function


    ''' <summary>
    ''' Loads one report parameter by key and returns an empty object when no row matches.
    ''' </summary>
    Public Shared Function LoadReportParametersFromDb(ByVal ParameterID As Long) As ReportParameter
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")
        Dim oComm As SqlCommand = New SqlCommand("SELECT " + ReportParameter.SelectStatement + " WHERE  ParameterID=@ParameterID", oConnection)

        Dim oParam As SqlParameter = New SqlParameter("@ParameterID", SqlDbType.Decimal)
        Dim oReportParameters As ReportParameter = New ReportParameter()
        oParam.Value = ParameterID
        oComm.Parameters.Add(oParam)
        Dim oReader As SqlDataReader = Nothing
        Try
        oReader = oComm.ExecuteReader()
        If oReader.Read() Then
            oReportParameters.ParameterID = Convert.ToInt32(oReader("ParameterID"))
            ' ReportID is converted without a DBNull test, so a NULL value throws during mapping.
            oReportParameters.ReportID = Convert.ToInt32(oReader("ReportID"))
            oReportParameters.Caption = "" & oReader("Caption")
            oReportParameters.Name = "" & oReader("Name")
            oReportParameters.ParameterType = "" & oReader("ParameterType")
            oReportParameters.SQLQuery = "" & oReader("SQLQuery")
            ' Applies the same NULL-to-1 rule for Sequence as the report loaders.
            If oReader("Sequence") Is System.DBNull.Value Then oReportParameters.Sequence = 1 Else oReportParameters.Sequence = Convert.ToInt32(oReader("Sequence"))
        End If

        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oReportParameters

    End Function


    ''' <summary>
    ''' Returns the parameters of every report, ordered only by Sequence, so parameters belonging to
    ''' different reports interleave.
    ''' </summary>
    Public Shared Function LoadAllReportParametersFromDb(ByVal iCount As Integer) As ReportParameterCollection
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")
        Dim StrTop As String = ""
        If iCount <> -1 Then StrTop = " TOP " & iCount & " "
        Dim oComm As SqlCommand = New SqlCommand("SELECT " & StrTop & " " & ReportParameter.SelectStatement & " ORDER BY Sequence", oConnection)

        Dim oReader As SqlDataReader = Nothing
        Dim oReportParameters As ReportParameter
        Dim oColl As ReportParameterCollection = New ReportParameterCollection()
        Try
        oReader = oComm.ExecuteReader()

        Do While oReader.Read()
            oReportParameters = New ReportParameter()
            oReportParameters.ParameterID = Convert.ToInt32(oReader("ParameterID"))
            oReportParameters.ReportID = Convert.ToInt32(oReader("ReportID"))
            oReportParameters.Caption = "" & oReader("Caption")
            oReportParameters.Name = "" & oReader("Name")
            oReportParameters.ParameterType = "" & oReader("ParameterType")
            oReportParameters.SQLQuery = "" & oReader("SQLQuery")
            If oReader("Sequence") Is System.DBNull.Value Then oReportParameters.Sequence = 1 Else oReportParameters.Sequence = Convert.ToInt32(oReader("Sequence"))
            oColl.Add(oReportParameters)
        Loop
        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oColl

    End Function


    ''' <summary>
    ''' Filtered parameters; passing only pReportID gives one report's parameters in Sequence order.
    ''' </summary>
    Public Shared Function LoadAllReportParametersFromDb(ByVal pParameterID As String, ByVal pReportID As String, ByVal pCaption As String, ByVal pName As String, ByVal pParameterType As String, ByVal pSequence As String, ByVal iCount As Integer) As ReportParameterCollection
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")

        Dim StrTop As String = ""
        If iCount <> -1 Then StrTop = " TOP " & iCount & " "

        Dim WhereStatement As String = "WHERE 1=1"


        If pReportID <> "" Then WhereStatement = WhereStatement & " AND ReportID=@ReportID"
        If pParameterID <> "" Then WhereStatement = WhereStatement & " AND ParameterID=@ParameterID"
        If pCaption <> "" Then WhereStatement = WhereStatement & " AND Caption LIKE @Caption"
        If pName <> "" Then WhereStatement = WhereStatement & " AND Name LIKE @Name"
        If pParameterType <> "" Then WhereStatement = WhereStatement & " AND ParameterType LIKE @ParameterType"
        If pSequence <> "" Then WhereStatement = WhereStatement & " AND Sequence=@Sequence"

        Dim oComm As SqlCommand = New SqlCommand("SELECT " & StrTop & " " & ReportParameter.SelectStatement & " " & WhereStatement & " ORDER BY Sequence", oConnection)
        If pReportID <> "" Then oComm.Parameters.AddWithValue("@ReportID", pReportID)
        If pParameterID <> "" Then oComm.Parameters.AddWithValue("@ParameterID", pParameterID)
        If pCaption <> "" Then oComm.Parameters.AddWithValue("@Caption", pCaption.Replace("*", "%") & "%")
        ' Name and ParameterType get no trailing %. "Year" matches only that name, while "Ye*"
        ' becomes "Ye%" and matches any name that starts with "Ye".
        If pName <> "" Then oComm.Parameters.AddWithValue("@Name", pName.Replace("*", "%"))
        If pParameterType <> "" Then oComm.Parameters.AddWithValue("@ParameterType", pParameterType.Replace("*", "%"))
        If pSequence <> "" Then oComm.Parameters.AddWithValue("@Sequence", pSequence)

        Dim oReader As SqlDataReader = Nothing
        Dim oReportParameters As ReportParameter
        Dim oColl As ReportParameterCollection = New ReportParameterCollection()
        Try
        oReader = oComm.ExecuteReader()

        Do While oReader.Read()
            oReportParameters = New ReportParameter()
            oReportParameters.ParameterID = Convert.ToInt32(oReader("ParameterID"))
            oReportParameters.ReportID = Convert.ToInt32(oReader("ReportID"))
            oReportParameters.Caption = "" & oReader("Caption")
            oReportParameters.Name = "" & oReader("Name")
            oReportParameters.ParameterType = "" & oReader("ParameterType")
            oReportParameters.SQLQuery = "" & oReader("SQLQuery")
            If oReader("Sequence") Is System.DBNull.Value Then oReportParameters.Sequence = 1 Else oReportParameters.Sequence = Convert.ToInt32(oReader("Sequence"))
            oColl.Add(oReportParameters)
        Loop
        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oColl

    End Function


    ''' <summary>
    ''' Loads one default value by key and returns an empty DefaultValue when no row matches.
    ''' </summary>
    Public Shared Function LoadDefaultValueFromDb(ByVal DefValID As Long) As DefaultValue
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")
        Dim oComm As SqlCommand = New SqlCommand("SELECT " + DefaultValue.SelectStatement + " WHERE  DefValID=@DefValID", oConnection)

        Dim oParam As SqlParameter = New SqlParameter("@DefValID", SqlDbType.Decimal)
        Dim oDefaultValue As DefaultValue = New DefaultValue()
        oParam.Value = DefValID
        oComm.Parameters.Add(oParam)
        Dim oReader As SqlDataReader = Nothing
        Try
        oReader = oComm.ExecuteReader()
        If oReader.Read() Then
            oDefaultValue.DefValID = Convert.ToInt32(oReader("DefValID"))
            ' AppID may be NULL, in which case it maps to Nothing, and an AppName read as DBNull
            ' becomes an empty string through concatenation.
            If oReader("AppID") Is System.DBNull.Value Then oDefaultValue.AppID = Nothing Else oDefaultValue.AppID = Convert.ToInt32(oReader("AppID"))
            oDefaultValue.DefValueName = "" & oReader("DefValueName")
            oDefaultValue.DefValue = "" & oReader("DefValue")
            oDefaultValue.AppName = "" & oReader("AppName")
        End If

        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oDefaultValue

    End Function


    ''' <summary>
    ''' Loads all default values ordered by DefValID.
    ''' </summary>
    Public Shared Function LoadAllDefaultValueFromDb(ByVal iCount As Integer) As DefaultValueCollection
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")
        Dim StrTop As String = ""
        If iCount <> -1 Then StrTop = " TOP " & iCount & " "
        Dim oComm As SqlCommand = New SqlCommand("SELECT " & StrTop & " " & DefaultValue.SelectStatement & " ORDER BY DefValID", oConnection)

        Dim oReader As SqlDataReader = Nothing
        Dim oDefaultValue As DefaultValue
        Dim oColl As DefaultValueCollection = New DefaultValueCollection()
        Try
        oReader = oComm.ExecuteReader()

        Do While oReader.Read()
            oDefaultValue = New DefaultValue()
            oDefaultValue.DefValID = Convert.ToInt32(oReader("DefValID"))
            If oReader("AppID") Is System.DBNull.Value Then oDefaultValue.AppID = Nothing Else oDefaultValue.AppID = Convert.ToInt32(oReader("AppID"))
            oDefaultValue.DefValueName = "" & oReader("DefValueName")
            oDefaultValue.DefValue = "" & oReader("DefValue")
            oDefaultValue.AppName = "" & oReader("AppName")
            oColl.Add(oDefaultValue)
        Loop
        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oColl

    End Function


    ''' <summary>
    ''' Filtered default values: equality on DefValID and AppID, and LIKE on the name and the value.
    ''' </summary>
    Public Shared Function LoadAllDefaultValueFromDb(ByVal pDefValID As String, ByVal pAppID As String, ByVal pDefValueName As String, ByVal pDefValue As String, ByVal iCount As Integer) As DefaultValueCollection
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")

        Dim StrTop As String = ""
        If iCount <> -1 Then StrTop = " TOP " & iCount & " "

        Dim WhereStatement As String = "WHERE 1=1"

        If pDefValID <> "" Then WhereStatement = WhereStatement & " AND T1.DefValID=@DefValID"
        If pAppID <> "" Then WhereStatement = WhereStatement & " AND T1.AppID=@AppID"
        If pDefValueName <> "" Then WhereStatement = WhereStatement & " AND T1.DefValueName LIKE @DefValueName"
        If pDefValue <> "" Then WhereStatement = WhereStatement & " AND T1.DefValue LIKE @DefValue"

        Dim oComm As SqlCommand = New SqlCommand("SELECT " & StrTop & " " & DefaultValue.SelectStatement & " " & WhereStatement & " ORDER BY DefValID", oConnection)
        If pDefValID <> "" Then oComm.Parameters.AddWithValue("@DefValID", pDefValID)
        If pAppID <> "" Then oComm.Parameters.AddWithValue("@AppID", pAppID)
        ' The name gets no "*" replacement and no trailing %. A plain name must match the whole
        ' stored name, and only SQL's own % and _ act as wildcards.
        If pDefValueName <> "" Then oComm.Parameters.AddWithValue("@DefValueName", pDefValueName)
        ' The value filter, by contrast, becomes a prefix pattern: "10" matches "10", "100" and
        ' "10 days".
        If pDefValue <> "" Then oComm.Parameters.AddWithValue("@DefValue", pDefValue.Replace("*", "%") & "%")

        Dim oReader As SqlDataReader = Nothing
        Dim oDefaultValue As DefaultValue
        Dim oColl As DefaultValueCollection = New DefaultValueCollection()
        Try
        oReader = oComm.ExecuteReader()

        Do While oReader.Read()
            oDefaultValue = New DefaultValue()
            oDefaultValue.DefValID = Convert.ToInt32(oReader("DefValID"))
            If oReader("AppID") Is System.DBNull.Value Then oDefaultValue.AppID = Nothing Else oDefaultValue.AppID = Convert.ToInt32(oReader("AppID"))
            oDefaultValue.DefValueName = "" & oReader("DefValueName")
            oDefaultValue.DefValue = "" & oReader("DefValue")
            oDefaultValue.AppName = "" & oReader("AppName")
            oColl.Add(oDefaultValue)
        Loop
        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oColl

    End Function


    ''' <summary>
    ''' Loads one signature by key, using Torlafen_Signatures.SQL_Script as the fragment rather than
    ''' a SelectStatement member; it returns an empty object when no row matches.
    ''' </summary>
    Public Shared Function LoadTorlafen_SignaturesFromDb(ByVal S_ID As Long) As Torlafen_Signatures
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")
        Dim oComm As SqlCommand = New SqlCommand("SELECT " + Torlafen_Signatures.SQL_Script + " WHERE S_ID=@S_ID", oConnection)

        Dim oParam As SqlParameter = New SqlParameter("@S_ID", SqlDbType.Decimal)
        Dim oTorlafen_Signatures As Torlafen_Signatures = New Torlafen_Signatures()
        oParam.Value = S_ID
        oComm.Parameters.Add(oParam)
        Dim oReader As SqlDataReader = Nothing
        Try
        oReader = oComm.ExecuteReader()
        If oReader.Read() Then
            oTorlafen_Signatures.S_ID = Convert.ToInt32(oReader("S_ID"))
            oTorlafen_Signatures.S_Title = "" & oReader("S_Title")
            oTorlafen_Signatures.S_Text = "" & oReader("S_Text")
            ' A NULL S_Def maps to False.
            If oReader("S_Def") Is System.DBNull.Value Then oTorlafen_Signatures.S_Def = False Else oTorlafen_Signatures.S_Def = Convert.ToBoolean(oReader("S_Def"))
        End If

        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oTorlafen_Signatures

    End Function


    ''' <summary>
    ''' Loads all signatures ordered by S_Title, optionally capped by iCount.
    ''' </summary>
    Public Shared Function LoadAllTorlafen_SignaturesFromDb(ByVal iCount As Integer) As Torlafen_SignaturesCollection
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")
        Dim StrTop As String = ""
        If iCount <> -1 Then StrTop = " TOP " & iCount & " "
        Dim oComm As SqlCommand = New SqlCommand("SELECT " & StrTop & " " & Torlafen_Signatures.SQL_Script & " ORDER BY S_Title", oConnection)

        Dim oReader As SqlDataReader = Nothing
        Dim oTorlafen_Signatures As Torlafen_Signatures = New Torlafen_Signatures()
        Dim oColl As Torlafen_SignaturesCollection = New Torlafen_SignaturesCollection()
        Try
        oReader = oComm.ExecuteReader()

        Do While oReader.Read()
            oTorlafen_Signatures = New Torlafen_Signatures()
            oTorlafen_Signatures.S_ID = Convert.ToInt32(oReader("S_ID"))
            oTorlafen_Signatures.S_Title = "" & oReader("S_Title")
            oTorlafen_Signatures.S_Text = "" & oReader("S_Text")
            If oReader("S_Def") Is System.DBNull.Value Then oTorlafen_Signatures.S_Def = False Else oTorlafen_Signatures.S_Def = Convert.ToBoolean(oReader("S_Def"))
            oColl.Add(oTorlafen_Signatures)
        Loop
        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oColl

    End Function


    ''' <summary>
    ''' Filtered signatures: equality on S_ID and a prefix LIKE on S_Title.
    ''' </summary>
    Public Shared Function LoadAllTorlafen_SignaturesFromDb(ByVal pS_ID As String, ByVal pS_Title As String, ByVal iCount As Integer) As Torlafen_SignaturesCollection
        Dim oConnection As SqlConnection = GetNewConnection("TalroTia")

        Dim StrTop As String = ""
        If iCount <> -1 Then StrTop = " TOP " & iCount & " "

        Dim WhereStatement As String = "WHERE 1=1"

        If pS_ID <> "" Then WhereStatement = WhereStatement & " AND S_ID=@S_ID"
        If pS_Title <> "" Then WhereStatement = WhereStatement & " AND S_Title LIKE @S_Title"

        Dim oComm As SqlCommand = New SqlCommand("SELECT " & StrTop & " " & Torlafen_Signatures.SQL_Script & " " & WhereStatement & " ORDER BY S_Title", oConnection)
        If pS_ID <> "" Then oComm.Parameters.AddWithValue("@S_ID", pS_ID)
        If pS_Title <> "" Then oComm.Parameters.AddWithValue("@S_Title", pS_Title.Replace("*", "%") & "%")

        Dim oReader As SqlDataReader = Nothing
        Dim oTorlafen_Signatures As Torlafen_Signatures = New Torlafen_Signatures()
        Dim oColl As Torlafen_SignaturesCollection = New Torlafen_SignaturesCollection()
        Try
        oReader = oComm.ExecuteReader()

        Do While oReader.Read()
            oTorlafen_Signatures = New Torlafen_Signatures()
            oTorlafen_Signatures.S_ID = Convert.ToInt32(oReader("S_ID"))
            oTorlafen_Signatures.S_Title = "" & oReader("S_Title")
            oTorlafen_Signatures.S_Text = "" & oReader("S_Text")
            If oReader("S_Def") Is System.DBNull.Value Then oTorlafen_Signatures.S_Def = False Else oTorlafen_Signatures.S_Def = Convert.ToBoolean(oReader("S_Def"))
            oColl.Add(oTorlafen_Signatures)
        Loop
        Finally
            If Not oReader Is Nothing Then oReader.Close()
            oComm.Dispose()
            oConnection.Close()
            oConnection.Dispose()
        End Try

        Return oColl

    End Function

    ''' <summary>
    ''' Counts Gardetro_Gen rows per Child_Sex value for one ID_Etos and returns the counts in a
    ''' DataSet. It connects under the "Torlafen_Gardetro" name rather than "TalroTia", so it reads
    ''' whatever database that name configures.
    ''' </summary>
    Public Shared Function LoadFromTorlafen_Gardetro_Gen(pEtos As String, pTomos As String, pArTomos As String) As DataSet

        Dim conn As SqlConnection = GetNewConnection("Torlafen_Gardetro")
        Dim da As SqlDataAdapter = New SqlDataAdapter
        Dim SQL As String = ""

        Dim ds As DataSet = New DataSet
        ' GROUP BY gives one row per distinct Child_Sex. COUNT(Child_Sex) skips NULLs, so for rows
        ' M, M, F and NULL the result is (M, 2), (F, 1) and (NULL, 0).
        SQL = "select Child_Sex, Count(Child_Sex) as cnt from Gardetro_Gen where ID_Etos = @Etos group by Child_Sex"

        Try
            da = New SqlDataAdapter(SQL, conn)
            da.SelectCommand.Parameters.AddWithValue("@Etos", pEtos)
            ' Fill opens the connection itself if it is closed and otherwise uses it as it is. It
            ' adds one table named "Table" to the DataSet, with the columns Child_Sex and cnt.
            da.Fill(ds)

        Catch ex As Exception
            Throw ex
        Finally
            ' Runs on success and on failure; an exception caught above reaches the caller only
            ' after the adapter and the connection are released.
            da.Dispose()
            conn.Close()
            conn.Dispose()
        End Try

        ' An ID_Etos with no rows still returns a DataSet holding one empty table, not Nothing.
        Return ds

    End Function


End Class
