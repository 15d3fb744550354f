' Writes rows to the Torlafen_* tables, Trace_Activity and Torlafen_Signatures through shared
' methods, with no fields and no state kept between calls. Inserts into tables that generate their
' own key read it back with LastIdentity on the same connection. AddSqlAction and
' AddSqlApplication instead store a key chosen by the caller and return it. Deletes that take part
' in a cascade run child-first: rights, then user-role links, then roles, then the application or
' user row. The *Trans methods create one connection and transaction and pass both down to the
' optional-parameter deletes. Each Catch rethrows, and a connection the method opened itself is
' closed in Finally first.
Imports TalroTia.Objects
Imports System.Data.SqlClient


''' <summary>
''' Static writers for the TalroTia tables. Each method builds one parameterised command,
''' runs it and closes the connection it opened. Methods that take optional pCN and pTrans run
''' on the caller's connection and transaction instead and leave that connection open. This lets
''' the *Trans methods chain them in one transaction. String fields pass through "" &amp; value,
''' so a Nothing string is stored as an empty string and never as NULL. Update and delete
''' methods ignore the affected-row count, so an ID that matches no row passes without error.
''' </summary>
Public Class Provide_Data

#Region "Ota"
    ''' <summary>
    ''' Inserts one Torlafen_Ota row without an OtaID column, so the table supplies the key, and
    ''' returns the value LastIdentity reads back. NomosID, NomarxID and OtaPopul are optional and
    ''' become SQL NULL when Nothing; the two flags are written as bit 1 or 0.
    ''' </summary>
    Public Shared Function AddSqlOta(ByVal e As Ota) As Long

        ' -1 is only a start value. On success LastIdentity's result overwrites it, and on failure
        ' the Catch rethrows, so -1 never comes back by itself as a failure signal.
        Dim newID As Long = -1

        ' The name TalroTia is passed to GetNewConnection, and no Open call follows anywhere in
        ' this class, so every command here runs on the connection in the state GetNewConnection
        ' hands it over.
        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        ' In the VALUES clause, values match the column list by position: the first placeholder
        ' fills IsDimos, the second OtaDescr, and so on. Changing one list without the other
        ' shifts every later column.
        cmdToExecute.CommandText = "INSERT INTO Torlafen_Ota( IsDimos , OtaDescr , NomosID , NomarxID , OtaPopul , IsSpecialGardetro , Kod_Eklog ) VALUES (@IsDimos ,@OtaDescr ,@NomosID ,@NomarxID ,@OtaPopul ,@IsSpecialGardetro ,@Kod_Eklog )"

        Dim prmIsDimos As New SqlParameter("@IsDimos", SqlDbType.Bit)
        ' IIf returns Object, so the Bit parameter receives a boxed Integer. True gives 1 and
        ' False gives 0, and SqlClient sends either as a bit.
        prmIsDimos.Value = IIf(e.IsDimos, 1, 0)
        cmdToExecute.Parameters.Add(prmIsDimos)

        Dim prmOtaDescr As New SqlParameter("@OtaDescr", SqlDbType.NVarChar, 50)
        prmOtaDescr.Value = "" & e.OtaDescr
        cmdToExecute.Parameters.Add(prmOtaDescr)

        Dim prmNomosID As New SqlParameter("@NomosID", SqlDbType.Decimal)
        ' SqlClient treats a parameter whose Value is Nothing as not supplied and rejects the
        ' command. Mapping Nothing to DBNull.Value is therefore what lets an unset NomosID be
        ' stored as NULL.
        If (e.NomosID Is Nothing) Then
            prmNomosID.Value = DBNull.Value
        Else
            prmNomosID.Value = e.NomosID
        End If
        cmdToExecute.Parameters.Add(prmNomosID)

        Dim prmNomarxID As New SqlParameter("@NomarxID", SqlDbType.Decimal)
        If (e.NomarxID Is Nothing) Then
            prmNomarxID.Value = DBNull.Value
        Else
            prmNomarxID.Value = e.NomarxID
        End If
        cmdToExecute.Parameters.Add(prmNomarxID)

        Dim prmOtaPopul As New SqlParameter("@OtaPopul", SqlDbType.Decimal)
        If (e.OtaPopul Is Nothing) Then
            prmOtaPopul.Value = DBNull.Value
        Else
            prmOtaPopul.Value = e.OtaPopul
        End If
        cmdToExecute.Parameters.Add(prmOtaPopul)

        Dim prmIsSpecialGardetro As New SqlParameter("@IsSpecialGardetro", SqlDbType.Bit)
        prmIsSpecialGardetro.Value = IIf(e.IsSpecialGardetro, 1, 0)
        cmdToExecute.Parameters.Add(prmIsSpecialGardetro)

        Dim prmKod_Eklog As New SqlParameter("@Kod_Eklog", SqlDbType.NVarChar, 4)
        prmKod_Eklog.Value = "" & e.Kod_Eklog
        cmdToExecute.Parameters.Add(prmKod_Eklog)


        ' ExecuteNonQuery and LastIdentity share one Try, so a failure in either reaches the same
        ' rethrow, and the connection is still closed afterwards.
        Try
            cmdToExecute.ExecuteNonQuery()

            ' This call sits inside the Try, before Finally closes the connection, so LastIdentity
            ' gets the same open session that just ran the insert.
            newID = LastIdentity(strConn)

        Catch ex As Exception
            Throw ex
        Finally
            ' Close and Dispose run whether the insert succeeded or threw, so this method never
            ' leaves its own connection open.
            strConn.Close()
            strConn.Dispose()
        End Try

        Return newID

    End Function
    ''' <summary>
    ''' Rewrites every column of the Torlafen_Ota row chosen by e.OtaID. A field left Nothing on e
    ''' clears its column to NULL, or to empty text for strings, instead of keeping the stored
    ''' value, so the caller passes a fully loaded object.
    ''' </summary>
    Public Shared Sub UpdateSqlOta(ByVal e As Ota)

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "UPDATE Torlafen_Ota SET IsDimos=@IsDimos, OtaDescr=@OtaDescr, " + _
                                    "NomosID=@NomosID, NomarxID=@NomarxID, OtaPopul=@OtaPopul, " + _
                                    "IsSpecialGardetro=@IsSpecialGardetro, Kod_Eklog=@Kod_Eklog WHERE  OtaID=@OtaID"

        ' OtaID is the row filter and gets no DBNull mapping, unlike the optional columns below,
        ' so e.OtaID must be set for the statement to run.
        Dim prmOtaID As New SqlParameter("@OtaID", SqlDbType.Decimal)
        prmOtaID.Value = e.OtaID
        cmdToExecute.Parameters.Add(prmOtaID)

        Dim prmIsDimos As New SqlParameter("@IsDimos", SqlDbType.Bit)
        prmIsDimos.Value = IIf(e.IsDimos, 1, 0)
        cmdToExecute.Parameters.Add(prmIsDimos)

        Dim prmOtaDescr As New SqlParameter("@OtaDescr", SqlDbType.NVarChar, 50)
        prmOtaDescr.Value = "" & e.OtaDescr
        cmdToExecute.Parameters.Add(prmOtaDescr)

        Dim prmNomosID As New SqlParameter("@NomosID", SqlDbType.Decimal)
        If (e.NomosID Is Nothing) Then
            prmNomosID.Value = DBNull.Value
        Else
            prmNomosID.Value = e.NomosID
        End If
        cmdToExecute.Parameters.Add(prmNomosID)

        Dim prmNomarxID As New SqlParameter("@NomarxID", SqlDbType.Decimal)
        If (e.NomarxID Is Nothing) Then
            prmNomarxID.Value = DBNull.Value
        Else
            prmNomarxID.Value = e.NomarxID
        End If
        cmdToExecute.Parameters.Add(prmNomarxID)

        Dim prmOtaPopul As New SqlParameter("@OtaPopul", SqlDbType.Decimal)
        If (e.OtaPopul Is Nothing) Then
            prmOtaPopul.Value = DBNull.Value
        Else
            prmOtaPopul.Value = e.OtaPopul
        End If
        cmdToExecute.Parameters.Add(prmOtaPopul)

        Dim prmIsSpecialGardetro As New SqlParameter("@IsSpecialGardetro", SqlDbType.Bit)
        prmIsSpecialGardetro.Value = IIf(e.IsSpecialGardetro, 1, 0)
        cmdToExecute.Parameters.Add(prmIsSpecialGardetro)

        Dim prmKod_Eklog As New SqlParameter("@Kod_Eklog", SqlDbType.NVarChar, 4)
        prmKod_Eklog.Value = "" & e.Kod_Eklog
        cmdToExecute.Parameters.Add(prmKod_Eklog)


        ' ExecuteNonQuery's row count is dropped, so the caller cannot tell an updated row from an
        ' OtaID that matched nothing.
        Try
            cmdToExecute.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Takes the key as a String, which SqlClient converts to decimal for the Decimal parameter
    ''' when the command runs. "12" deletes row 12, while text that is not a number fails at
    ''' ExecuteNonQuery and is rethrown.
    ''' </summary>
    Public Shared Sub DeleteSqlOta(ByVal OtaID As String)

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        ' Only the Torlafen_Ota row is removed. Torlafen_DD rows that carry this OtaID are not
        ' touched here, and there is no pCN/pTrans overload, so this delete always commits on its
        ' own connection.
        cmdToExecute.CommandText = " DELETE FROM Torlafen_Ota WHERE OtaID=@OtaID"

        Dim prmOtaID As New SqlParameter("@OtaID", SqlDbType.Decimal)
        prmOtaID.Value = OtaID
        cmdToExecute.Parameters.Add(prmOtaID)


        Try
            cmdToExecute.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

    End Sub
#End Region

#Region "DD"

    ''' <summary>
    ''' Inserts a Torlafen_DD row under an optional parent OtaID and returns the key read back by
    ''' LastIdentity. A Nothing OtaID stores the row with NULL in that column, not attached to any
    ''' Ota row.
    ''' </summary>
    Public Shared Function AddSqlDD(ByVal e As DD) As Long

        Dim newID As Long = -1

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        ' Six columns, six placeholders: DDIsEdra and DDIsDimos are the last two and receive the
        ' bit values built below.
        cmdToExecute.CommandText = "INSERT INTO Torlafen_DD( OtaID , DDDescr , DDXaraktir , DDPopul , DDIsEdra , DDIsDimos ) VALUES (@OtaID ,@DDDescr ,@DDXaraktir ,@DDPopul ,@DDIsEdra ,@DDIsDimos )"

        Dim prmOtaID As New SqlParameter("@OtaID", SqlDbType.Decimal)
        If (e.OtaID Is Nothing) Then
            prmOtaID.Value = DBNull.Value
        Else
            prmOtaID.Value = e.OtaID
        End If
        cmdToExecute.Parameters.Add(prmOtaID)

        Dim prmDDDescr As New SqlParameter("@DDDescr", SqlDbType.NVarChar, 50)
        prmDDDescr.Value = "" & e.DDDescr
        cmdToExecute.Parameters.Add(prmDDDescr)

        ' DDXaraktir is declared as NVarChar with size 6, much narrower than DDDescr's 50, so the
        ' caller keeps this field to a short code.
        Dim prmDDXaraktir As New SqlParameter("@DDXaraktir", SqlDbType.NVarChar, 6)
        prmDDXaraktir.Value = "" & e.DDXaraktir
        cmdToExecute.Parameters.Add(prmDDXaraktir)

        Dim prmDDPopul As New SqlParameter("@DDPopul", SqlDbType.Decimal)
        If (e.DDPopul Is Nothing) Then
            prmDDPopul.Value = DBNull.Value
        Else
            prmDDPopul.Value = e.DDPopul
        End If
        cmdToExecute.Parameters.Add(prmDDPopul)

        Dim prmDDIsEdra As New SqlParameter("@DDIsEdra", SqlDbType.Bit)
        prmDDIsEdra.Value = IIf(e.DDIsEdra, 1, 0)
        cmdToExecute.Parameters.Add(prmDDIsEdra)

        Dim prmDDIsDimos As New SqlParameter("@DDIsDimos", SqlDbType.Bit)
        prmDDIsDimos.Value = IIf(e.DDIsDimos, 1, 0)
        cmdToExecute.Parameters.Add(prmDDIsDimos)


        Try
            cmdToExecute.ExecuteNonQuery()

            ' The key read here is returned to the caller, who can use it as the DDID for later
            ' UpdateSqlDD or DeleteSqlDD calls.
            newID = LastIdentity(strConn)

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

        Return newID

    End Function
    ''' <summary>
    ''' Full-row update keyed by e.DDID. Because OtaID is in the SET list, the row can move to
    ''' another parent, and leaving e.OtaID Nothing detaches it by writing NULL.
    ''' </summary>
    Public Shared Sub UpdateSqlDD(ByVal e As DD)

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "UPDATE Torlafen_DD SET  OtaID=@OtaID, DDDescr=@DDDescr, DDXaraktir=@DDXaraktir, DDPopul=@DDPopul, DDIsEdra=@DDIsEdra, DDIsDimos=@DDIsDimos WHERE  DDID=@DDID"

        ' DDID has no Nothing check, so it must hold a value even though the other numeric fields
        ' of DD may be empty.
        Dim prmDDID As New SqlParameter("@DDID", SqlDbType.Decimal)
        prmDDID.Value = e.DDID
        cmdToExecute.Parameters.Add(prmDDID)

        Dim prmOtaID As New SqlParameter("@OtaID", SqlDbType.Decimal)
        If (e.OtaID Is Nothing) Then
            prmOtaID.Value = DBNull.Value
        Else
            prmOtaID.Value = e.OtaID
        End If
        cmdToExecute.Parameters.Add(prmOtaID)

        Dim prmDDDescr As New SqlParameter("@DDDescr", SqlDbType.NVarChar, 50)
        prmDDDescr.Value = "" & e.DDDescr
        cmdToExecute.Parameters.Add(prmDDDescr)

        Dim prmDDXaraktir As New SqlParameter("@DDXaraktir", SqlDbType.NVarChar, 6)
        prmDDXaraktir.Value = "" & e.DDXaraktir
        cmdToExecute.Parameters.Add(prmDDXaraktir)

        Dim prmDDPopul As New SqlParameter("@DDPopul", SqlDbType.Decimal)
        If (e.DDPopul Is Nothing) Then
            prmDDPopul.Value = DBNull.Value
        Else
            prmDDPopul.Value = e.DDPopul
        End If
        cmdToExecute.Parameters.Add(prmDDPopul)

        Dim prmDDIsEdra As New SqlParameter("@DDIsEdra", SqlDbType.Bit)
        prmDDIsEdra.Value = IIf(e.DDIsEdra, 1, 0)
        cmdToExecute.Parameters.Add(prmDDIsEdra)

        Dim prmDDIsDimos As New SqlParameter("@DDIsDimos", SqlDbType.Bit)
        prmDDIsDimos.Value = IIf(e.DDIsDimos, 1, 0)
        cmdToExecute.Parameters.Add(prmDDIsDimos)


        Try
            cmdToExecute.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Removes one Torlafen_DD row by key on a private connection. The String key goes through the
    ''' same decimal conversion as in DeleteSqlOta, and an unknown key removes nothing without
    ''' raising an error.
    ''' </summary>
    Public Shared Sub DeleteSqlDD(ByVal DDID As String)

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = " DELETE FROM Torlafen_DD WHERE DDID=@DDID"

        Dim prmDDID As New SqlParameter("@DDID", SqlDbType.Decimal)
        prmDDID.Value = DDID
        cmdToExecute.Parameters.Add(prmDDID)


        Try
            cmdToExecute.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

    End Sub
#End Region

#Region "Action"

    ''' <summary>
    ''' Torlafen_Action takes its key from the caller: ActionID is written explicitly, and after a
    ''' successful insert the method returns CLng(e.ActionID), so inserting ActionID 42 returns 42.
    ''' LastIdentity is not used here.
    ''' </summary>
    Public Shared Function AddSqlAction(ByVal e As TalroTia.Objects.Action) As Long

        Dim newID As Long = -1

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "INSERT INTO Torlafen_Action (ActionID, ActionDescr , AppID , ActionDateIn) VALUES (@ActionID, @ActionDescr ,@AppID ,@ActionDateIn )"

        Dim prmActionID As New SqlParameter("@ActionID", SqlDbType.Decimal)
        ' ActionID and AppID get no DBNull mapping, unlike ActionDateIn, so both must be set on e
        ' before the call.
        prmActionID.Value = e.ActionID
        cmdToExecute.Parameters.Add(prmActionID)

        ' The description parameter allows 250 characters, the widest plain NVarChar here after
        ' AppText and the report query fields.
        Dim prmActionDescr As New SqlParameter("@ActionDescr", SqlDbType.NVarChar, 250)
        prmActionDescr.Value = "" & e.ActionDescr
        cmdToExecute.Parameters.Add(prmActionDescr)

        Dim prmAppID As New SqlParameter("@AppID", SqlDbType.Decimal)
        prmAppID.Value = e.AppID
        cmdToExecute.Parameters.Add(prmAppID)

        Dim prmActionDateIn As New SqlParameter("@ActionDateIn", SqlDbType.DateTime)
        ' ActionDateIn is optional: Nothing stores NULL, and any other value is sent as a
        ' DateTime.
        If (e.ActionDateIn Is Nothing) Then
            prmActionDateIn.Value = DBNull.Value
        Else
            prmActionDateIn.Value = e.ActionDateIn
        End If
        cmdToExecute.Parameters.Add(prmActionDateIn)


        Try
            cmdToExecute.ExecuteNonQuery()

            ' CLng runs only after ExecuteNonQuery has returned, so a failed insert never produces
            ' a return value from e.ActionID.
            newID = CLng(e.ActionID)

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

        Return newID

    End Function
    ''' <summary>
    ''' Changes description, application and date of the row whose ActionID matches. ActionID is
    ''' only the filter, so this method cannot rename an action's key.
    ''' </summary>
    Public Shared Sub UpdateSqlAction(ByVal e As TalroTia.Objects.Action)

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "UPDATE Torlafen_Action SET  ActionDescr=@ActionDescr, AppID=@AppID, ActionDateIn=@ActionDateIn WHERE  ActionID=@ActionID"

        Dim prmActionDescr As New SqlParameter("@ActionDescr", SqlDbType.NVarChar, 250)
        prmActionDescr.Value = "" & e.ActionDescr
        cmdToExecute.Parameters.Add(prmActionDescr)

        Dim prmAppID As New SqlParameter("@AppID", SqlDbType.Decimal)
        prmAppID.Value = e.AppID
        cmdToExecute.Parameters.Add(prmAppID)

        Dim prmActionDateIn As New SqlParameter("@ActionDateIn", SqlDbType.DateTime)
        If (e.ActionDateIn Is Nothing) Then
            prmActionDateIn.Value = DBNull.Value
        Else
            prmActionDateIn.Value = e.ActionDateIn
        End If
        cmdToExecute.Parameters.Add(prmActionDateIn)

        ' The filter parameter is added last while @ActionID is named in the WHERE clause.
        ' SqlClient matches parameters by name, so the order of the Add calls has no effect on the
        ' statement.
        Dim prmActionID As New SqlParameter("@ActionID", SqlDbType.Decimal)
        prmActionID.Value = e.ActionID
        cmdToExecute.Parameters.Add(prmActionID)


        Try
            cmdToExecute.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' With pCN Nothing it gets and later closes its own connection. With pCN given it runs on that
    ''' connection and leaves it open, so closing stays the caller's job. Rights in
    ''' Torlafen_UserRight that name this ActionID are not removed here.
    ''' </summary>
    Public Shared Sub DeleteSqlAction(ByVal ActionID As String, Optional ByVal pCN As SqlConnection = Nothing, Optional ByVal pTrans As SqlTransaction = Nothing)

        Dim strConn As SqlConnection
        If (pCN Is Nothing) Then
            strConn = GetNewConnection("TalroTia")
        Else
            strConn = pCN
        End If

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        ' If the caller's connection has an active transaction, pTrans must be that transaction.
        ' SqlClient refuses to run a command on such a connection unless its Transaction property
        ' is set.
        If (Not pTrans Is Nothing) Then
            cmdToExecute.Transaction = pTrans
        End If

        cmdToExecute.CommandText = " DELETE FROM Torlafen_Action WHERE ActionID=@ActionID"

        Dim prmActionID As New SqlParameter("@ActionID", SqlDbType.Decimal)
        prmActionID.Value = ActionID
        cmdToExecute.Parameters.Add(prmActionID)


        Try
            cmdToExecute.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            ' Closing depends only on pCN. A caller that passed its own connection gets it back
            ' open, whether or not it also passed a transaction.
            If (pCN Is Nothing) Then
                strConn.Close()
                strConn.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Removes an application's role rights and user-role links, then its roles, then the
    ''' application row, all in one transaction. Either all the deletes commit or none does.
    ''' </summary>
    Public Shared Sub DeleteSqlApplicationTrans(ByVal AppID As Long)

        ' The connection and transaction are created before the Try, and every delete below
        ' receives both, so none of them closes the connection or commits on its own.
        Dim strConn As SqlConnection = GetNewConnection("TalroTia")
        Dim strTrans As SqlTransaction = strConn.BeginTransaction()

        Try

            ' User-role links are found through a subquery on Torlafen_Role by AppID, so this step
            ' must run while the application's roles still exist. After the next call the
            ' subquery would match nothing and the links would stay. The roles' rights go first.
            For Each r As Role In Load_Data.LoadAllRoleFromDb("", "", AppID, -1)
                ' LoadAllRoleFromDb receives neither strConn nor strTrans, so the role list is
                ' read outside this transaction. Each RoleID found then has its rights deleted
                ' inside it.
                DeleteSqlUserRightForRole(r.RoleID, strConn, strTrans)
            Next
            ' AppID is a Long, and these methods take String parameters, so VB converts it on the
            ' call. AppID 7 becomes "7", which SqlClient then sends as decimal 7.
            DeleteSqlUserRoleForApplication(AppID, strConn, strTrans)
            DeleteSqlRoleForApplication(AppID, strConn, strTrans)
            DeleteSqlApplication(AppID, strConn, strTrans)
            ' Commit runs only after all the deletes have succeeded.
            strTrans.Commit()

        Catch ex As Exception
            ' Rollback undoes whichever deletes had already run. If DeleteSqlRoleForApplication
            ' fails, for example, the rights and user-role links removed before it come back as
            ' well.
            strTrans.Rollback()
            Throw ex
        Finally
            ' This Finally always closes the connection, because here the method created it rather
            ' than receiving it from a caller.
            strConn.Close()
            strConn.Dispose()
        End Try
    End Sub

#End Region

#Region "Application"

    ''' <summary>
    ''' Like AddSqlAction, the key is the caller's: e.AppID goes into the insert, and the method
    ''' returns CLng(e.AppID) once the insert succeeds, so an AppID of 3 returns 3.
    ''' </summary>
    Public Shared Function AddSqlApplication(ByVal e As TalroTia.Objects.Application) As Long

        Dim newID As Long = -1

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        ' AppID is the first column, written from e instead of generated, so a caller adding a new
        ' application must choose an AppID not yet in use.
        cmdToExecute.CommandText = "INSERT INTO Torlafen_App (AppID , AppName , AppText , AppVer , AppDate , IsActive ) VALUES (@AppID ,@AppName ,@AppText ,@AppVer ,@AppDate ,@IsActive )"

        Dim prmAppID As New SqlParameter("@AppID", SqlDbType.Decimal)
        prmAppID.Value = e.AppID
        cmdToExecute.Parameters.Add(prmAppID)

        Dim prmAppName As New SqlParameter("@AppName", SqlDbType.NVarChar, 50)
        prmAppName.Value = "" & e.AppName
        cmdToExecute.Parameters.Add(prmAppName)

        Dim prmAppText As New SqlParameter("@AppText", SqlDbType.NVarChar, 10000)
        prmAppText.Value = "" & e.AppText
        cmdToExecute.Parameters.Add(prmAppText)

        Dim prmAppVer As New SqlParameter("@AppVer", SqlDbType.NVarChar, 20)
        prmAppVer.Value = "" & e.AppVer
        cmdToExecute.Parameters.Add(prmAppVer)

        Dim prmAppDate As New SqlParameter("@AppDate", SqlDbType.DateTime)
        ' AppDate is optional and becomes NULL when Nothing; AppVer above is text, so any version
        ' string fits within 20 characters.
        If (e.AppDate Is Nothing) Then
            prmAppDate.Value = DBNull.Value
        Else
            prmAppDate.Value = e.AppDate
        End If
        cmdToExecute.Parameters.Add(prmAppDate)

        Dim prmIsActive As New SqlParameter("@IsActive", SqlDbType.Bit)
        ' IsActive becomes bit 1 for True and 0 for False.
        prmIsActive.Value = IIf(e.IsActive, 1, 0)
        cmdToExecute.Parameters.Add(prmIsActive)


        Try
            cmdToExecute.ExecuteNonQuery()

            newID = CLng(e.AppID)

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

        Return newID

    End Function
    ''' <summary>
    ''' Rewrites name, text, version, date and active flag of the row matching e.AppID. AppID is
    ''' only the filter and cannot be changed through this method.
    ''' </summary>
    Public Shared Sub UpdateSqlApplication(ByVal e As TalroTia.Objects.Application)

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "UPDATE Torlafen_App SET  AppName=@AppName, AppText=@AppText, AppVer=@AppVer, AppDate=@AppDate, IsActive=@IsActive WHERE  AppID=@AppID"

        Dim prmAppName As New SqlParameter("@AppName", SqlDbType.NVarChar, 50)
        prmAppName.Value = "" & e.AppName
        cmdToExecute.Parameters.Add(prmAppName)

        Dim prmAppText As New SqlParameter("@AppText", SqlDbType.NVarChar, 10000)
        prmAppText.Value = "" & e.AppText
        cmdToExecute.Parameters.Add(prmAppText)

        Dim prmAppVer As New SqlParameter("@AppVer", SqlDbType.NVarChar, 20)
        prmAppVer.Value = "" & e.AppVer
        cmdToExecute.Parameters.Add(prmAppVer)

        Dim prmAppDate As New SqlParameter("@AppDate", SqlDbType.DateTime)
        If (e.AppDate Is Nothing) Then
            prmAppDate.Value = DBNull.Value
        Else
            prmAppDate.Value = e.AppDate
        End If
        cmdToExecute.Parameters.Add(prmAppDate)

        Dim prmIsActive As New SqlParameter("@IsActive", SqlDbType.Bit)
        prmIsActive.Value = IIf(e.IsActive, 1, 0)
        cmdToExecute.Parameters.Add(prmIsActive)

        Dim prmAppID As New SqlParameter("@AppID", SqlDbType.Decimal)
        prmAppID.Value = e.AppID
        cmdToExecute.Parameters.Add(prmAppID)


        Try
            cmdToExecute.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Deletes only the Torlafen_App row. DeleteSqlApplicationTrans removes the application's
    ''' user-role links and roles first, in one transaction.
    ''' </summary>
    Public Shared Sub DeleteSqlApplication(ByVal AppID As String, Optional ByVal pCN As SqlConnection = Nothing, Optional ByVal pTrans As SqlTransaction = Nothing)

        ' A caller passing pCN keeps ownership of that connection; this method only borrows it for
        ' one DELETE.
        Dim strConn As SqlConnection
        If (pCN Is Nothing) Then
            strConn = GetNewConnection("TalroTia")
        Else
            strConn = pCN
        End If

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn
        ' Setting the transaction lets DeleteSqlApplicationTrans roll this delete back together
        ' with the role and link deletes that ran before it on the same connection.
        If (Not pTrans Is Nothing) Then
            cmdToExecute.Transaction = pTrans
        End If

        cmdToExecute.CommandText = "DELETE FROM Torlafen_App WHERE AppID=@AppID"

        Dim prmAppID As New SqlParameter("@AppID", SqlDbType.Decimal)
        prmAppID.Value = AppID
        cmdToExecute.Parameters.Add(prmAppID)


        Try
            cmdToExecute.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            If (pCN Is Nothing) Then
                strConn.Close()
                strConn.Dispose()
            End If
        End Try
    End Sub

#End Region

#Region "AppUser"
    ''' <summary>
    ''' Inserts a Torlafen_User row and returns the key read back by LastIdentity. UserPass is
    ''' stored as EncryptText's output, while UserPassNT and UserNameNT are stored exactly as given.
    ''' </summary>
    Public Shared Function AddSqlAppUser(ByVal e As AppUser) As Long

        Dim newID As Long = -1

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "INSERT INTO Torlafen_User (UserPass , UserName , UserFullName , UserPassNT , UserNameNT, User_DieythID, ViewRecs_Dieyth, User_A_ID, User_Empl_ID) VALUES (@UserPass ,@UserName ,@UserFullName ,@UserPassNT ,@UserNameNT, @User_DieythID, @ViewRecs_Dieyth, @User_A_ID, @User_Empl_ID)"

        Dim prmUserPass As New SqlParameter("@UserPass", SqlDbType.NVarChar, 50)
        ' CType to String accepts a UserPass that is Nothing. Whatever EncryptText returns is what
        ' gets stored, and the "" & in front turns a Nothing result into empty text.
        prmUserPass.Value = "" & EncryptText(CType(e.UserPass, String))
        cmdToExecute.Parameters.Add(prmUserPass)

        Dim prmUserName As New SqlParameter("@UserName", SqlDbType.NVarChar, 50)
        prmUserName.Value = "" & e.UserName
        cmdToExecute.Parameters.Add(prmUserName)

        Dim prmUserFullName As New SqlParameter("@UserFullName", SqlDbType.NVarChar, 50)
        prmUserFullName.Value = "" & e.UserFullName
        cmdToExecute.Parameters.Add(prmUserFullName)

        Dim prmUserPassNT As New SqlParameter("@UserPassNT", SqlDbType.NVarChar, 50)
        prmUserPassNT.Value = "" & e.UserPassNT
        cmdToExecute.Parameters.Add(prmUserPassNT)

        Dim prmUserNameNT As New SqlParameter("@UserNameNT", SqlDbType.NVarChar, 50)
        prmUserNameNT.Value = "" & e.UserNameNT
        cmdToExecute.Parameters.Add(prmUserNameNT)
        ' AppUser holds no directorate, view or employee values, so those columns are written empty.
        For Each prmName As String In New String() {"@User_DieythID", "@ViewRecs_Dieyth", "@User_A_ID", "@User_Empl_ID"}
            ' Parameters.Add(name, type) returns the new parameter, so its Value is set in the
            ' same statement that adds it.
            cmdToExecute.Parameters.Add(prmName, SqlDbType.Decimal).Value = DBNull.Value
        Next

        Try
            cmdToExecute.ExecuteNonQuery()

            ' The key is read before the connection closes, giving the caller the UserID to pass
            ' to AddSqlUserRole.
            newID = LastIdentity(strConn)

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

        Return newID

    End Function
    ''' <summary>
    ''' Rewrites the whole Torlafen_User row for e.UserID, including the four columns set to NULL
    ''' below. Every call therefore clears whatever other code stored in those columns.
    ''' </summary>
    Public Shared Sub UpdateSqlAppUser(ByVal e As AppUser)

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "UPDATE Torlafen_User SET UserPass=@UserPass, UserName=@UserName, UserFullName=@UserFullName, UserPassNT=@UserPassNT, UserNameNT=@UserNameNT, User_DieythID=@User_DieythID, ViewRecs_Dieyth=@ViewRecs_Dieyth, User_A_ID=@User_A_ID, User_Empl_ID=@User_Empl_ID WHERE UserID=@UserID"

        Dim prmUserPass As New SqlParameter("@UserPass", SqlDbType.NVarChar, 50)
        ' UserPass goes through EncryptText on every update, not only when the password changed.
        ' e.UserPass must therefore hold the value meant as input to EncryptText, not the text
        ' already stored in the column.
        prmUserPass.Value = "" & EncryptText(CType(e.UserPass, String))
        cmdToExecute.Parameters.Add(prmUserPass)

        Dim prmUserName As New SqlParameter("@UserName", SqlDbType.NVarChar, 50)
        prmUserName.Value = "" & e.UserName
        cmdToExecute.Parameters.Add(prmUserName)

        Dim prmUserFullName As New SqlParameter("@UserFullName", SqlDbType.NVarChar, 50)
        prmUserFullName.Value = "" & e.UserFullName
        cmdToExecute.Parameters.Add(prmUserFullName)

        Dim prmUserPassNT As New SqlParameter("@UserPassNT", SqlDbType.NVarChar, 50)
        prmUserPassNT.Value = "" & e.UserPassNT
        cmdToExecute.Parameters.Add(prmUserPassNT)

        Dim prmUserNameNT As New SqlParameter("@UserNameNT", SqlDbType.NVarChar, 50)
        prmUserNameNT.Value = "" & e.UserNameNT
        cmdToExecute.Parameters.Add(prmUserNameNT)
        ' AppUser holds no directorate, view or employee values, so those columns are written empty.
        For Each prmName As String In New String() {"@User_DieythID", "@ViewRecs_Dieyth", "@User_A_ID", "@User_Empl_ID"}
            cmdToExecute.Parameters.Add(prmName, SqlDbType.Decimal).Value = DBNull.Value
        Next

        ' UserID is the filter and gets no DBNull mapping, so it must be set on e.
        Dim prmUserID As New SqlParameter("@UserID", SqlDbType.Decimal)
        prmUserID.Value = e.UserID
        cmdToExecute.Parameters.Add(prmUserID)


        Try
            cmdToExecute.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Deletes only the Torlafen_User row. DeleteSqlAppUserTrans removes the user's role links
    ''' first.
    ''' </summary>
    Public Shared Sub DeleteSqlAppUser(ByVal UserID As String, Optional ByVal pCN As SqlConnection = Nothing, Optional ByVal pTrans As SqlTransaction = Nothing)

        Dim strConn As SqlConnection
        If (pCN Is Nothing) Then
            strConn = GetNewConnection("TalroTia")
        Else
            strConn = pCN
        End If

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn
        ' This lets DeleteSqlAppUserTrans run the user delete in the same transaction as the link
        ' delete that comes before it, so both commit or neither does.
        If (Not pTrans Is Nothing) Then
            cmdToExecute.Transaction = pTrans
        End If

        cmdToExecute.CommandText = "DELETE FROM Torlafen_User WHERE UserID=@UserID"

        Dim prmUserID As New SqlParameter("@UserID", SqlDbType.Decimal)
        prmUserID.Value = UserID
        cmdToExecute.Parameters.Add(prmUserID)


        Try
            cmdToExecute.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            If (pCN Is Nothing) Then
                strConn.Close()
                strConn.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Gets one connection, starts a transaction on it and passes both to the two deletes. Commit
    ''' runs only after both have returned without an exception.
    ''' </summary>
    Public Shared Sub DeleteSqlAppUserTrans(ByVal UserID As String)
        Dim strConn As SqlConnection = GetNewConnection("TalroTia")
        Dim strTrans As SqlTransaction = strConn.BeginTransaction()

        Try
            ' The links are deleted first so that no Torlafen_UserRole row is left pointing at a
            ' removed user.
            DeleteSqlUserRoleForUser(UserID, strConn, strTrans)
            DeleteSqlAppUser(UserID, strConn, strTrans)
            strTrans.Commit()
        Catch ex As Exception
            ' If the user delete fails, Rollback restores the links removed just before it, so a
            ' user that is still present keeps its role links.
            strTrans.Rollback()
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try
    End Sub

#End Region

#Region "Role"
    ''' <summary>
    ''' Inserts a role for e.AppID and returns the key read back by LastIdentity. AppID is sent as
    ''' is with no NULL mapping, so every role belongs to a set application.
    ''' </summary>
    Public Shared Function AddSqlRole(ByVal e As Role) As Long

        Dim newID As Long = -1

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "INSERT INTO Torlafen_Role (RoleDescr, AppID) VALUES (@RoleDescr, @AppID)"

        Dim prmRoleDescr As New SqlParameter("@RoleDescr", SqlDbType.NVarChar, 50)
        prmRoleDescr.Value = "" & e.RoleDescr
        cmdToExecute.Parameters.Add(prmRoleDescr)

        Dim prmAppID As New SqlParameter("@AppID", SqlDbType.Decimal)
        prmAppID.Value = e.AppID
        cmdToExecute.Parameters.Add(prmAppID)


        Try
            cmdToExecute.ExecuteNonQuery()

            newID = LastIdentity(strConn)

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

        Return newID

    End Function
    ''' <summary>
    ''' Rewrites description and application of the role matching e.RoleID. Changing e.AppID moves
    ''' the role to another application, and its rights and user links follow it, because those rows
    ''' refer only to RoleID.
    ''' </summary>
    Public Shared Sub UpdateSqlRole(ByVal e As Role)

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "UPDATE Torlafen_Role SET  RoleDescr=@RoleDescr, AppID=@AppID WHERE  RoleID=@RoleID"

        Dim prmRoleDescr As New SqlParameter("@RoleDescr", SqlDbType.NVarChar, 50)
        prmRoleDescr.Value = "" & e.RoleDescr
        cmdToExecute.Parameters.Add(prmRoleDescr)

        Dim prmAppID As New SqlParameter("@AppID", SqlDbType.Decimal)
        prmAppID.Value = e.AppID
        cmdToExecute.Parameters.Add(prmAppID)

        Dim prmRoleID As New SqlParameter("@RoleID", SqlDbType.Decimal)
        prmRoleID.Value = e.RoleID
        cmdToExecute.Parameters.Add(prmRoleID)


        Try
            cmdToExecute.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Clears one role in three statements on a single command: its rights, then its user links,
    ''' then the role row. Called alone these run without a shared transaction, so a failure on the
    ''' third leaves the first two done; DeleteSqlRoleTrans runs all three as one unit.
    ''' </summary>
    Public Shared Sub DeleteSqlRole(ByVal RoleID As String, Optional ByVal pCN As SqlConnection = Nothing, Optional ByVal pTrans As SqlTransaction = Nothing)

        Dim strConn As SqlConnection
        If (pCN Is Nothing) Then
            strConn = GetNewConnection("TalroTia")
        Else
            strConn = pCN
        End If

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn
        If (Not pTrans Is Nothing) Then
            cmdToExecute.Transaction = pTrans
        End If

        Try
            ' Clear empties the parameter list before each statement, so each of the three runs
            ' sends exactly one @RoleID.
            cmdToExecute.Parameters.Clear()
            cmdToExecute.CommandText = " DELETE FROM Torlafen_UserRight WHERE  RoleID=@RoleID"
            Dim prmRoleID As New SqlParameter("@RoleID", SqlDbType.Decimal)
            prmRoleID.Value = RoleID
            cmdToExecute.Parameters.Add(prmRoleID)
            cmdToExecute.ExecuteNonQuery()

            cmdToExecute.Parameters.Clear()
            cmdToExecute.CommandText = " DELETE FROM Torlafen_UserRole WHERE  RoleID=@RoleID"
            ' A new SqlParameter is built for each statement from the same RoleID text, which is
            ' converted to decimal when sent.
            prmRoleID = New SqlParameter("@RoleID", SqlDbType.Decimal)
            prmRoleID.Value = RoleID
            cmdToExecute.Parameters.Add(prmRoleID)
            cmdToExecute.ExecuteNonQuery()

            cmdToExecute.Parameters.Clear()
            ' The role row goes last, after the rights and links that refer to it have already
            ' been removed in this same sequence.
            cmdToExecute.CommandText = " DELETE FROM Torlafen_Role WHERE  RoleID=@RoleID"
            prmRoleID = New SqlParameter("@RoleID", SqlDbType.Decimal)
            prmRoleID.Value = RoleID
            cmdToExecute.Parameters.Add(prmRoleID)
            cmdToExecute.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            If (pCN Is Nothing) Then
                strConn.Close()
                strConn.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Wraps DeleteSqlRole in one transaction. If the role row delete fails, Rollback restores the
    ''' rights and links removed just before it.
    ''' </summary>
    Public Shared Sub DeleteSqlRoleTrans(ByVal RoleID As String)
        Dim strConn As SqlConnection = GetNewConnection("TalroTia")
        Dim strTrans As SqlTransaction = strConn.BeginTransaction()

        Try
            DeleteSqlRole(RoleID, strConn, strTrans)
            strTrans.Commit()
        Catch ex As Exception
            strTrans.Rollback()
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Removes every role of one application. Links in Torlafen_UserRole are found through these
    ''' roles, so DeleteSqlUserRoleForApplication must run before this when both are needed.
    ''' </summary>
    Public Shared Sub DeleteSqlRoleForApplication(ByVal AppID As String, Optional ByVal pCN As SqlConnection = Nothing, Optional ByVal pTrans As SqlTransaction = Nothing)

        Dim strConn As SqlConnection
        If (pCN Is Nothing) Then
            strConn = GetNewConnection("TalroTia")
        Else
            strConn = pCN
        End If

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn
        If (Not pTrans Is Nothing) Then
            cmdToExecute.Transaction = pTrans
        End If

        ' Only Torlafen_Role rows are deleted. Rights that name these roles stay unless removed
        ' earlier, which DeleteSqlApplicationTrans does role by role.
        cmdToExecute.CommandText = " DELETE FROM Torlafen_Role WHERE  AppID=@AppID"
        Dim prmAppID As New SqlParameter("@AppID", SqlDbType.Decimal)
        prmAppID.Value = AppID
        cmdToExecute.Parameters.Add(prmAppID)


        Try
            cmdToExecute.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            If (pCN Is Nothing) Then
                strConn.Close()
                strConn.Dispose()
            End If
        End Try
    End Sub

#End Region

#Region "UserRole"

    ''' <summary>
    ''' Links a user to a role. No key is read back, so a link is identified only by its UserID and
    ''' RoleID pair, and deleting it later needs both values.
    ''' </summary>
    Public Shared Sub AddSqlUserRole(ByVal e As UserRole)

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "INSERT INTO Torlafen_UserRole(UserID, RoleID) VALUES (@UserID, @RoleID)"

        Dim prmUserID As New SqlParameter("@UserID", SqlDbType.Decimal)
        prmUserID.Value = e.UserID
        cmdToExecute.Parameters.Add(prmUserID)

        Dim prmRoleID As New SqlParameter("@RoleID", SqlDbType.Decimal)
        prmRoleID.Value = e.RoleID
        cmdToExecute.Parameters.Add(prmRoleID)

        Try
            cmdToExecute.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

    End Sub
    Public Shared Sub UpdateSqlUserRole(ByVal e As UserRole)

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "UPDATE Torlafen_UserRole SET RoleID=@RoleID WHERE UserID=@UserID AND RoleID=@RoleID"

        Dim prmUserID As New SqlParameter("@UserID", SqlDbType.Decimal)
        prmUserID.Value = e.UserID
        cmdToExecute.Parameters.Add(prmUserID)

        Dim prmRoleID As New SqlParameter("@RoleID", SqlDbType.Decimal)
        prmRoleID.Value = e.RoleID
        cmdToExecute.Parameters.Add(prmRoleID)

        Try
            cmdToExecute.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Removes one link chosen by UserID and RoleID together. The user's other roles and the role's
    ''' other users stay linked.
    ''' </summary>
    Public Shared Sub DeleteSqlUserRole(ByVal UserID As String, ByVal RoleID As String, Optional ByVal pCN As SqlConnection = Nothing, Optional ByVal pTrans As SqlTransaction = Nothing)

        Dim strConn As SqlConnection
        If (pCN Is Nothing) Then
            strConn = GetNewConnection("TalroTia")
        Else
            strConn = pCN
        End If

        Dim cmdToExecute As SqlCommand = New SqlCommand
        cmdToExecute.Connection = strConn
        If (Not pTrans Is Nothing) Then
            cmdToExecute.Transaction = pTrans
        End If
        ' Setting Connection again here reassigns the same connection and has no further effect on
        ' the command.
        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = " DELETE FROM Torlafen_UserRole WHERE  UserID=@UserID AND  RoleID=@RoleID"
        Dim prmUserID As New SqlParameter("@UserID", SqlDbType.Decimal)
        prmUserID.Value = UserID
        cmdToExecute.Parameters.Add(prmUserID)

        Dim prmRoleID As New SqlParameter("@RoleID", SqlDbType.Decimal)
        prmRoleID.Value = RoleID
        cmdToExecute.Parameters.Add(prmRoleID)

        Try
            cmdToExecute.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            If (pCN Is Nothing) Then
                strConn.Close()
                strConn.Dispose()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Removes every link of one user across all applications, because the filter is UserID alone.
    ''' DeleteSqlAppUserTrans calls it with its own connection and transaction.
    ''' </summary>
    Public Shared Sub DeleteSqlUserRoleForUser(ByVal UserID As String, Optional ByVal pCN As SqlConnection = Nothing, Optional ByVal pTrans As SqlTransaction = Nothing)

        Dim strConn As SqlConnection
        If (pCN Is Nothing) Then
            strConn = GetNewConnection("TalroTia")
        Else
            strConn = pCN
        End If

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn
        If (Not pTrans Is Nothing) Then
            cmdToExecute.Transaction = pTrans
        End If

        cmdToExecute.CommandText = " DELETE FROM Torlafen_UserRole WHERE  UserID=@UserID"
        Dim prmUserID As New SqlParameter("@UserID", SqlDbType.Decimal)
        prmUserID.Value = UserID
        cmdToExecute.Parameters.Add(prmUserID)

        Try
            cmdToExecute.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            If (pCN Is Nothing) Then
                strConn.Close()
                strConn.Dispose()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Removes the links of all users to any role of the given application; links to other
    ''' applications' roles stay. If user 5 holds role 10 of app 1 and role 20 of app 2, a call with
    ''' AppID 1 removes only the pair 5 and 10.
    ''' </summary>
    Public Shared Sub DeleteSqlUserRoleForApplication(ByVal AppID As String, Optional ByVal pCN As SqlConnection = Nothing, Optional ByVal pTrans As SqlTransaction = Nothing)

        Dim strConn As SqlConnection
        If (pCN Is Nothing) Then
            strConn = GetNewConnection("TalroTia")
        Else
            strConn = pCN
        End If

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn
        If (Not pTrans Is Nothing) Then
            cmdToExecute.Transaction = pTrans
        End If

        ' This delete reaches user-role links through Torlafen_Role, so it has to run before
        ' DeleteSqlRoleForApplication removes the roles it joins on.
        cmdToExecute.CommandText = " DELETE FROM Torlafen_UserRole WHERE  RoleID IN (SELECT RoleID FROM Torlafen_Role WHERE AppID=@AppID)"
        Dim prmAppID As New SqlParameter("@AppID", SqlDbType.Decimal)
        prmAppID.Value = AppID
        cmdToExecute.Parameters.Add(prmAppID)

        Try
            cmdToExecute.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            If (pCN Is Nothing) Then
                strConn.Close()
                strConn.Dispose()
            End If
        End Try
    End Sub

#End Region

#Region "UserRight"

    ''' <summary>
    ''' Grants an action to a role by inserting the RoleID and ActionID pair. Nothing is returned,
    ''' since the row has no key of its own to read back.
    ''' </summary>
    Public Shared Sub AddSqlUserRight(ByVal e As UserRight)

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "INSERT INTO Torlafen_UserRight (RoleID, ActionID) VALUES (@RoleID, @ActionID)"

        Dim prmRoleID As New SqlParameter("@RoleID", SqlDbType.Decimal)
        prmRoleID.Value = e.RoleID
        cmdToExecute.Parameters.Add(prmRoleID)

        Dim prmActionID As New SqlParameter("@ActionID", SqlDbType.Decimal)
        prmActionID.Value = e.ActionID
        cmdToExecute.Parameters.Add(prmActionID)

        Try
            cmdToExecute.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

    End Sub
    Public Shared Sub UpdateSqlUserRight(ByVal e As UserRight)

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "UPDATE Torlafen_UserRight SET ActionID=@ActionID WHERE RoleID=@RoleID AND ActionID=@ActionID"

        Dim prmRoleID As New SqlParameter("@RoleID", SqlDbType.Decimal)
        prmRoleID.Value = e.RoleID
        cmdToExecute.Parameters.Add(prmRoleID)

        Dim prmActionID As New SqlParameter("@ActionID", SqlDbType.Decimal)
        prmActionID.Value = e.ActionID
        cmdToExecute.Parameters.Add(prmActionID)

        Try
            cmdToExecute.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Revokes one action from one role. Both RoleID and ActionID must match for the row to go, so
    ''' revoking an action the role never had changes nothing and raises no error.
    ''' </summary>
    Public Shared Sub DeleteSqlUserRight(ByVal RoleID As String, ByVal ActionID As String, Optional ByVal pCN As SqlConnection = Nothing, Optional ByVal pTrans As SqlTransaction = Nothing)

        Dim strConn As SqlConnection
        If (pCN Is Nothing) Then
            strConn = GetNewConnection("TalroTia")
        Else
            strConn = pCN
        End If

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn
        If (Not pTrans Is Nothing) Then
            cmdToExecute.Transaction = pTrans
        End If

        cmdToExecute.CommandText = "DELETE FROM Torlafen_UserRight WHERE RoleID=@RoleID AND ActionID=@ActionID"
        Dim prmRoleID As New SqlParameter("@RoleID", SqlDbType.Decimal)
        prmRoleID.Value = RoleID
        cmdToExecute.Parameters.Add(prmRoleID)

        Dim prmActionID As New SqlParameter("@ActionID", SqlDbType.Decimal)
        prmActionID.Value = ActionID
        cmdToExecute.Parameters.Add(prmActionID)

        Try
            cmdToExecute.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            If (pCN Is Nothing) Then
                strConn.Close()
                strConn.Dispose()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Removes every action granted to one role. DeleteSqlApplicationTrans calls it once per role,
    ''' with its shared connection and transaction, before any role row is deleted.
    ''' </summary>
    Public Shared Sub DeleteSqlUserRightForRole(ByVal pRoleID As String, Optional ByVal pCN As SqlConnection = Nothing, Optional ByVal pTrans As SqlTransaction = Nothing)

        Dim strConn As SqlConnection
        If (pCN Is Nothing) Then
            strConn = GetNewConnection("TalroTia")
        Else
            strConn = pCN
        End If

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn
        If (Not pTrans Is Nothing) Then
            cmdToExecute.Transaction = pTrans
        End If

        cmdToExecute.CommandText = "DELETE FROM Torlafen_UserRight WHERE RoleID=@RoleID"
        Dim prmRoleID As New SqlParameter("@RoleID", SqlDbType.Decimal)
        prmRoleID.Value = pRoleID
        cmdToExecute.Parameters.Add(prmRoleID)

        Try
            cmdToExecute.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            If (pCN Is Nothing) Then
                strConn.Close()
                strConn.Dispose()
            End If
        End Try
    End Sub

#End Region

#Region "Nomarxia"
    ''' <summary>
    ''' Inserts a row under a parent NomosID and returns the key read back by LastIdentity. NomosID
    ''' is sent as is with no NULL mapping, so the caller must set it.
    ''' </summary>
    Public Shared Function AddSqlNomarxia(ByVal e As Nomarxia) As Long

        Dim newID As Long = -1

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "INSERT INTO Torlafen_Nomarxia (NomarxDescr, NomosID) VALUES (@NomarxDescr, @NomosID)"

        Dim prmNomarxDescr As New SqlParameter("@NomarxDescr", SqlDbType.NVarChar, 50)
        prmNomarxDescr.Value = "" & e.NomarxDescr
        cmdToExecute.Parameters.Add(prmNomarxDescr)

        Dim prmNomosID As New SqlParameter("@NomosID", SqlDbType.Decimal)
        prmNomosID.Value = e.NomosID
        cmdToExecute.Parameters.Add(prmNomosID)


        Try
            cmdToExecute.ExecuteNonQuery()

            newID = LastIdentity(strConn)

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

        Return newID

    End Function
    ''' <summary>
    ''' Rewrites description and parent for the row matching e.NomarxID. Torlafen_Ota rows that
    ''' refer to this NomarxID keep their reference and are not updated here.
    ''' </summary>
    Public Shared Sub UpdateSqlNomarxia(ByVal e As Nomarxia)

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "UPDATE Torlafen_Nomarxia SET NomarxDescr=@NomarxDescr, NomosID=@NomosID WHERE NomarxID=@NomarxID"

        Dim prmNomarxID As New SqlParameter("@NomarxID", SqlDbType.Decimal)
        prmNomarxID.Value = e.NomarxID
        cmdToExecute.Parameters.Add(prmNomarxID)

        Dim prmNomarxDescr As New SqlParameter("@NomarxDescr", SqlDbType.NVarChar, 50)
        prmNomarxDescr.Value = "" & e.NomarxDescr
        cmdToExecute.Parameters.Add(prmNomarxDescr)

        Dim prmNomosID As New SqlParameter("@NomosID", SqlDbType.Decimal)
        prmNomosID.Value = e.NomosID
        cmdToExecute.Parameters.Add(prmNomosID)


        Try
            cmdToExecute.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Removes only the Torlafen_Nomarxia row. Torlafen_Ota rows whose NomarxID pointed at it are
    ''' not changed by this method.
    ''' </summary>
    Public Shared Sub DeleteSqlNomarxia(ByVal NomarxID As String)

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "DELETE FROM Torlafen_Nomarxia WHERE NomarxID=@NomarxID"

        Dim prmNomarxID As New SqlParameter("@NomarxID", SqlDbType.Decimal)
        prmNomarxID.Value = NomarxID
        cmdToExecute.Parameters.Add(prmNomarxID)


        Try
            cmdToExecute.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

    End Sub
#End Region

#Region "Nomos"
    ''' <summary>
    ''' Inserts a row holding only a description. The key comes from the table and is returned
    ''' through LastIdentity.
    ''' </summary>
    Public Shared Function AddSqlNomos(ByVal e As Nomos) As Long

        Dim newID As Long = -1

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "INSERT INTO Torlafen_Nomos (NomosDescr) VALUES (@NomosDescr)"

        Dim prmNomosDescr As New SqlParameter("@NomosDescr", SqlDbType.NVarChar, 50)
        prmNomosDescr.Value = "" & e.NomosDescr
        cmdToExecute.Parameters.Add(prmNomosDescr)


        Try
            cmdToExecute.ExecuteNonQuery()

            newID = LastIdentity(strConn)

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

        Return newID

    End Function
    ''' <summary>
    ''' Changes only the description; NomosID is the filter, so parent references to this row stay
    ''' valid.
    ''' </summary>
    Public Shared Sub UpdateSqlNomos(ByVal e As Nomos)

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "UPDATE Torlafen_Nomos SET NomosDescr=@NomosDescr WHERE NomosID=@NomosID"

        Dim prmNomosID As New SqlParameter("@NomosID", SqlDbType.Decimal)
        prmNomosID.Value = e.NomosID
        cmdToExecute.Parameters.Add(prmNomosID)

        Dim prmNomosDescr As New SqlParameter("@NomosDescr", SqlDbType.NVarChar, 50)
        prmNomosDescr.Value = "" & e.NomosDescr
        cmdToExecute.Parameters.Add(prmNomosDescr)


        Try
            cmdToExecute.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Removes only the Torlafen_Nomos row. Torlafen_Nomarxia and Torlafen_Ota rows that carry this
    ''' NomosID are left as they are.
    ''' </summary>
    Public Shared Sub DeleteSqlNomos(ByVal NomosID As String)

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "DELETE FROM Torlafen_Nomos WHERE NomosID=@NomosID"

        Dim prmNomosID As New SqlParameter("@NomosID", SqlDbType.Decimal)
        prmNomosID.Value = NomosID
        cmdToExecute.Parameters.Add(prmNomosID)


        Try
            cmdToExecute.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

    End Sub
#End Region

#Region "Ota_Params"

    ''' <summary>
    ''' The statement has no WHERE clause, so these values are written to every row of
    ''' Torlafen_Ota_Params.
    ''' </summary>
    Public Shared Sub UpdateSqlOta_Params(ByVal e As Ota_Params)

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        ' All eight columns are overwritten on each call, so the caller passes the complete set of
        ' values rather than only the fields that changed.
        cmdToExecute.CommandText = "UPDATE Torlafen_Ota_Params SET OTA_IsDimos=@OTA_IsDimos, " + _
                                    "OTA_Text=@OTA_Text, OTA_Name=@OTA_Name, " + _
                                    "OTA_Name_Gen=@OTA_Name_Gen, OTA_Nomarxia=@OTA_Nomarxia, " + _
                                    "OTA_Perifereia=@OTA_Perifereia, OTA_DD_ID=@OTA_DD_ID, OTA_ID=@OTA_ID"

        Dim prmOTA_IsDimos As New SqlParameter("@OTA_IsDimos", SqlDbType.Bit)
        prmOTA_IsDimos.Value = IIf(e.Ota_IsDImos, 1, 0)
        cmdToExecute.Parameters.Add(prmOTA_IsDimos)

        Dim prmOTA_Text As New SqlParameter("@OTA_Text", SqlDbType.NVarChar, 50)
        prmOTA_Text.Value = "" & e.Ota_Text
        cmdToExecute.Parameters.Add(prmOTA_Text)

        Dim prmOTA_Name As New SqlParameter("@OTA_Name", SqlDbType.NVarChar, 50)
        prmOTA_Name.Value = "" & e.Ota_Name
        cmdToExecute.Parameters.Add(prmOTA_Name)

        Dim prmOTA_Name_Gen As New SqlParameter("@OTA_Name_Gen", SqlDbType.NVarChar, 50)
        prmOTA_Name_Gen.Value = "" & e.Ota_Name_Gen
        cmdToExecute.Parameters.Add(prmOTA_Name_Gen)

        Dim prmOTA_Nomarxia As New SqlParameter("@OTA_Nomarxia", SqlDbType.NVarChar, 50)
        prmOTA_Nomarxia.Value = "" & e.Ota_Nomarxia
        cmdToExecute.Parameters.Add(prmOTA_Nomarxia)

        Dim prmOTA_Perifereia As New SqlParameter("@OTA_Perifereia", SqlDbType.NVarChar, 50)
        prmOTA_Perifereia.Value = "" & e.Ota_Perifereia
        cmdToExecute.Parameters.Add(prmOTA_Perifereia)

        Dim prmOta_DD_ID As New SqlParameter("@Ota_DD_ID", SqlDbType.Decimal)
        ' Ota_DD_ID and Ota_ID are optional: Nothing writes NULL into those columns across the
        ' table.
        If (e.Ota_DD_ID Is Nothing) Then
            prmOta_DD_ID.Value = DBNull.Value
        Else
            prmOta_DD_ID.Value = e.Ota_DD_ID
        End If
        cmdToExecute.Parameters.Add(prmOta_DD_ID)

        Dim prmOTA_ID As New SqlParameter("@Ota_ID", SqlDbType.Decimal)
        If (e.Ota_ID Is Nothing) Then
            prmOTA_ID.Value = DBNull.Value
        Else
            prmOTA_ID.Value = e.Ota_ID
        End If
        cmdToExecute.Parameters.Add(prmOTA_ID)

        Try
            cmdToExecute.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

    End Sub


#End Region

#Region "Reports"
    ''' <summary>
    ''' Inserts a report definition and returns the key read back by LastIdentity. Tag_Name is not
    ''' taken from e but computed by MaxReport_TagName, and Changed is always written as True.
    ''' </summary>
    Public Shared Function AddSqlReport(ByVal e As Report) As Long
        Dim newID As Long = -1

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "INSERT INTO Torlafen_Reports (ReportTitle, SQLQuery, ReportType, Sequence, ReportFileName, ReportCategory, Tag_Name, Changed) VALUES (@ReportTitle, @SQLQuery, @ReportType, @Sequence, @ReportFileName, @ReportCategory, @Tag_Name, @Changed)"

        Dim prmReportTitle As New SqlParameter("@ReportTitle", SqlDbType.NVarChar, 100)
        prmReportTitle.Value = "" & e.ReportTitle
        cmdToExecute.Parameters.Add(prmReportTitle)

        ' No size is given for @SQLQuery, so SqlClient sizes the parameter from the length of the
        ' value it carries.
        Dim prmSQLQuery As New SqlParameter("@SQLQuery", SqlDbType.NVarChar)
        prmSQLQuery.Value = "" & e.SQLQuery
        cmdToExecute.Parameters.Add(prmSQLQuery)

        Dim prmReportType As New SqlParameter("@ReportType", SqlDbType.NVarChar, 50)
        prmReportType.Value = "" & e.ReportType
        cmdToExecute.Parameters.Add(prmReportType)

        Dim prmSequence As New SqlParameter("@Sequence", SqlDbType.Decimal)
        prmSequence.Value = e.Sequence
        cmdToExecute.Parameters.Add(prmSequence)

        Dim prmReportFileName As New SqlParameter("@ReportFileName", SqlDbType.NVarChar, 50)
        prmReportFileName.Value = "" & e.ReportFileName
        cmdToExecute.Parameters.Add(prmReportFileName)

        Dim prmReportCategory As New SqlParameter("@ReportCategory", SqlDbType.NVarChar, 50)
        prmReportCategory.Value = "" & e.ReportCategory
        cmdToExecute.Parameters.Add(prmReportCategory)

        Dim prmTag_Name As New SqlParameter("@Tag_Name", SqlDbType.NVarChar, 50)
        ' Tag_Name is set only here and is absent from the UPDATE statement, so it stays fixed for
        ' the life of the row.
        prmTag_Name.Value = MaxReport_TagName()
        cmdToExecute.Parameters.Add(prmTag_Name)

        Dim prmChanged As New SqlParameter("@Changed", SqlDbType.Bit)
        ' Changed is set True on every insert and every update; no method in this class sets it
        ' back to False.
        prmChanged.Value = True
        cmdToExecute.Parameters.Add(prmChanged)

        Try
            cmdToExecute.ExecuteNonQuery()

            newID = LastIdentity(strConn)

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

        Return newID

    End Function
    ''' <summary>
    ''' Rewrites every column except Tag_Name for the row matching e.ReportID and marks it Changed
    ''' again.
    ''' </summary>
    Public Shared Sub UpdateSqlReport(ByVal e As Report)

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "UPDATE Torlafen_Reports SET ReportTitle=@ReportTitle, SQLQuery=@SQLQuery, ReportType=@ReportType, Sequence=@Sequence, ReportFileName=@ReportFileName, ReportCategory=@ReportCategory, Changed=@Changed WHERE ReportID=@ReportID"

        Dim prmReportTitle As New SqlParameter("@ReportTitle", SqlDbType.NVarChar, 100)
        prmReportTitle.Value = "" & e.ReportTitle
        cmdToExecute.Parameters.Add(prmReportTitle)

        Dim prmSQLQuery As New SqlParameter("@SQLQuery", SqlDbType.NVarChar)
        prmSQLQuery.Value = "" & e.SQLQuery
        cmdToExecute.Parameters.Add(prmSQLQuery)

        Dim prmReportType As New SqlParameter("@ReportType", SqlDbType.NVarChar, 100)
        prmReportType.Value = "" & e.ReportType
        cmdToExecute.Parameters.Add(prmReportType)

        Dim prmSequence As New SqlParameter("@Sequence", SqlDbType.Decimal)
        prmSequence.Value = e.Sequence
        cmdToExecute.Parameters.Add(prmSequence)

        Dim prmReportFileName As New SqlParameter("@ReportFileName", SqlDbType.NVarChar, 50)
        prmReportFileName.Value = "" & e.ReportFileName
        cmdToExecute.Parameters.Add(prmReportFileName)

        Dim prmReportCategory As New SqlParameter("@ReportCategory", SqlDbType.NVarChar, 50)
        prmReportCategory.Value = "" & e.ReportCategory
        cmdToExecute.Parameters.Add(prmReportCategory)

        Dim prmReportID As New SqlParameter("@ReportID", SqlDbType.Decimal)
        prmReportID.Value = e.ReportID
        cmdToExecute.Parameters.Add(prmReportID)

        Dim prmChanged As New SqlParameter("@Changed", SqlDbType.Bit)
        prmChanged.Value = True
        cmdToExecute.Parameters.Add(prmChanged)

        Try
            cmdToExecute.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Deletes the report's parameters, then the report, on one command. With pTrans both
    ''' statements join the caller's transaction; without it each commits on its own, so a failure
    ''' on the second leaves the parameters already gone.
    ''' </summary>
    Public Shared Sub DeleteSqlReport(ByVal ReportID As String, Optional ByVal pCN As SqlConnection = Nothing, Optional ByVal pTrans As SqlTransaction = Nothing)

        Dim strConn As SqlConnection
        If (pCN Is Nothing) Then
            strConn = GetNewConnection("TalroTia")
        Else
            strConn = pCN
        End If

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn
        If (Not pTrans Is Nothing) Then
            cmdToExecute.Transaction = pTrans
        End If

        Try
            ' The list is still empty on the first pass. Clearing it before each statement keeps a
            ' single @ReportID in the collection.
            cmdToExecute.Parameters.Clear()
            cmdToExecute.CommandText = " DELETE FROM Torlafen_Report_Parameters WHERE ReportID=@ReportID"

            Dim prmReportID As New SqlParameter("@ReportID", SqlDbType.Decimal)
            prmReportID.Value = ReportID
            cmdToExecute.Parameters.Add(prmReportID)
            cmdToExecute.ExecuteNonQuery()

            cmdToExecute.Parameters.Clear()
            cmdToExecute.CommandText = " DELETE FROM Torlafen_Reports WHERE ReportID=@ReportID"

            prmReportID = New SqlParameter("@ReportID", SqlDbType.Decimal)
            prmReportID.Value = ReportID
            cmdToExecute.Parameters.Add(prmReportID)
            cmdToExecute.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            If (pCN Is Nothing) Then
                strConn.Close()
                strConn.Dispose()
            End If
        End Try

    End Sub


#End Region

#Region "ReportParameter"
    ''' <summary>
    ''' Attaches a parameter row to e.ReportID. The new row's key is not read back, so the method
    ''' returns nothing.
    ''' </summary>
    Public Shared Sub AddSqlReportParameter(ByVal e As ReportParameter)

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "INSERT INTO Torlafen_Report_Parameters (ReportID, Caption, Name, ParameterType, SQLQuery, Sequence) VALUES (@ReportID, @Caption, @Name, @ParameterType, @SQLQuery, @Sequence)"

        Dim prmReportID As New SqlParameter("@ReportID", SqlDbType.Decimal)
        prmReportID.Value = e.ReportID
        cmdToExecute.Parameters.Add(prmReportID)

        Dim prmCaption As New SqlParameter("@Caption", SqlDbType.NVarChar, 100)
        prmCaption.Value = "" & e.Caption
        cmdToExecute.Parameters.Add(prmCaption)

        Dim prmName As New SqlParameter("@Name", SqlDbType.NVarChar, 100)
        prmName.Value = "" & e.Name
        cmdToExecute.Parameters.Add(prmName)

        Dim prmParameterType As New SqlParameter("@ParameterType", SqlDbType.NVarChar, 100)
        prmParameterType.Value = "" & e.ParameterType
        cmdToExecute.Parameters.Add(prmParameterType)

        ' SQLQuery has no declared size here either, so it is sized from the text supplied.
        Dim prmSQLQuery As New SqlParameter("@SQLQuery", SqlDbType.NVarChar)
        prmSQLQuery.Value = "" & e.SQLQuery
        cmdToExecute.Parameters.Add(prmSQLQuery)

        Dim prmSequence As New SqlParameter("@Sequence", SqlDbType.Decimal)
        prmSequence.Value = e.Sequence
        cmdToExecute.Parameters.Add(prmSequence)

        Try
            cmdToExecute.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Keyed by e.ParameterID. ReportID is in the SET list, so a parameter row can be moved to a
    ''' different report by changing e.ReportID.
    ''' </summary>
    Public Shared Sub UpdateSqlReportParameter(ByVal e As ReportParameter)

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "UPDATE Torlafen_Report_Parameters SET ReportID=@ReportID, Caption=@Caption, Name=@Name, ParameterType=@ParameterType, SQLQuery=@SQLQuery, Sequence=@Sequence WHERE ParameterID=@ParameterID"

        Dim prmReportID As New SqlParameter("@ReportID", SqlDbType.Decimal)
        prmReportID.Value = e.ReportID
        cmdToExecute.Parameters.Add(prmReportID)

        Dim prmCaption As New SqlParameter("@Caption", SqlDbType.NVarChar, 100)
        prmCaption.Value = "" & e.Caption
        cmdToExecute.Parameters.Add(prmCaption)

        Dim prmName As New SqlParameter("@Name", SqlDbType.NVarChar, 100)
        prmName.Value = "" & e.Name
        cmdToExecute.Parameters.Add(prmName)

        Dim prmParameterType As New SqlParameter("@ParameterType", SqlDbType.NVarChar, 100)
        prmParameterType.Value = "" & e.ParameterType
        cmdToExecute.Parameters.Add(prmParameterType)

        Dim prmSQLQuery As New SqlParameter("@SQLQuery", SqlDbType.NVarChar)
        prmSQLQuery.Value = "" & e.SQLQuery
        cmdToExecute.Parameters.Add(prmSQLQuery)

        Dim prmSequence As New SqlParameter("@Sequence", SqlDbType.Decimal)
        prmSequence.Value = e.Sequence
        cmdToExecute.Parameters.Add(prmSequence)

        Dim prmParameterID As New SqlParameter("@ParameterID", SqlDbType.Decimal)
        prmParameterID.Value = e.ParameterID
        cmdToExecute.Parameters.Add(prmParameterID)


        Try
            cmdToExecute.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Removes one parameter row by its own key, leaving the report and its other parameters in
    ''' place.
    ''' </summary>
    Public Shared Sub DeleteSqlReportParameter(ByVal ParameterID As String)

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "DELETE FROM Torlafen_Report_Parameters WHERE ParameterID=@ParameterID"

        Dim prmParameterID As New SqlParameter("@ParameterID", SqlDbType.Decimal)
        prmParameterID.Value = ParameterID
        cmdToExecute.Parameters.Add(prmParameterID)


        Try
            cmdToExecute.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Runs the same statement as the first step of DeleteSqlReport, but on its own connection with
    ''' no transaction, and leaves the Torlafen_Reports row in place.
    ''' </summary>
    Public Shared Sub DeleteSqlReportParametersForReport(ByVal ReportID As String)

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "DELETE FROM Torlafen_Report_Parameters WHERE ReportID=@ReportID"

        Dim prmReportID As New SqlParameter("@ReportID", SqlDbType.Decimal)
        prmReportID.Value = ReportID
        cmdToExecute.Parameters.Add(prmReportID)


        Try
            cmdToExecute.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

    End Sub
#End Region

#Region "DefaultValues"
    ''' <summary>
    ''' Inserts a named default value and returns the key read back by LastIdentity. AppID is
    ''' optional, and Nothing stores NULL in that column.
    ''' </summary>
    Public Shared Function AddSqlDefaultValue(ByVal e As DefaultValue) As Long

        Dim newID As Long = -1

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "INSERT INTO Torlafen_DefaultValues (  AppID , DefValueName , DefValue ) VALUES (@AppID ,@DefValueName ,@DefValue )"

        Dim prmAppID As New SqlParameter("@AppID", SqlDbType.Decimal)
        If (e.AppID Is Nothing) Then
            prmAppID.Value = DBNull.Value
        Else
            prmAppID.Value = e.AppID
        End If
        cmdToExecute.Parameters.Add(prmAppID)

        Dim prmDefValueName As New SqlParameter("@DefValueName", SqlDbType.NVarChar, 255)
        prmDefValueName.Value = "" & e.DefValueName
        cmdToExecute.Parameters.Add(prmDefValueName)

        Dim prmDefValue As New SqlParameter("@DefValue", SqlDbType.NVarChar, 255)
        prmDefValue.Value = "" & e.DefValue
        cmdToExecute.Parameters.Add(prmDefValue)


        Try
            cmdToExecute.ExecuteNonQuery()

            newID = LastIdentity(strConn)

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

        Return newID

    End Function
    ''' <summary>
    ''' Rewrites application, name and value of the row matching e.DefValID; the name can change
    ''' here, unlike in UpdateSqlDefaultValue_ByValName.
    ''' </summary>
    Public Shared Sub UpdateSqlDefaultValue(ByVal e As DefaultValue)

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "UPDATE Torlafen_DefaultValues SET AppID=@AppID, DefValueName=@DefValueName, DefValue=@DefValue WHERE DefValID=@DefValID"

        Dim prmAppID As New SqlParameter("@AppID", SqlDbType.Decimal)
        If (e.AppID Is Nothing) Then
            prmAppID.Value = DBNull.Value
        Else
            prmAppID.Value = e.AppID
        End If
        cmdToExecute.Parameters.Add(prmAppID)

        Dim prmDefValueName As New SqlParameter("@DefValueName", SqlDbType.NVarChar, 255)
        prmDefValueName.Value = "" & e.DefValueName
        cmdToExecute.Parameters.Add(prmDefValueName)

        Dim prmDefValue As New SqlParameter("@DefValue", SqlDbType.NVarChar, 255)
        prmDefValue.Value = "" & e.DefValue
        cmdToExecute.Parameters.Add(prmDefValue)

        Dim prmDefValID As New SqlParameter("@DefValID", SqlDbType.Decimal)
        prmDefValID.Value = e.DefValID
        cmdToExecute.Parameters.Add(prmDefValID)


        Try
            cmdToExecute.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Matches on DefValueName alone, so every row with that name gets the new value, whatever its
    ''' AppID; e.AppID and e.DefValID are not used. With two rows named alike under AppID 1 and
    ''' AppID 2, both change.
    ''' </summary>
    Public Shared Sub UpdateSqlDefaultValue_ByValName(ByVal e As DefaultValue)

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "UPDATE Torlafen_DefaultValues SET DefValue=@DefValue WHERE DefValueName=@DefValueName"


        Dim prmDefValueName As New SqlParameter("@DefValueName", SqlDbType.NVarChar, 255)
        prmDefValueName.Value = "" & e.DefValueName
        cmdToExecute.Parameters.Add(prmDefValueName)

        Dim prmDefValue As New SqlParameter("@DefValue", SqlDbType.NVarChar, 255)
        prmDefValue.Value = "" & e.DefValue
        cmdToExecute.Parameters.Add(prmDefValue)


        Try
            cmdToExecute.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Removes one default value by key; other rows sharing its DefValueName stay.
    ''' </summary>
    Public Shared Sub DeleteSqlDefaultValue(ByVal DefValID As String)

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "DELETE FROM Torlafen_DefaultValues WHERE DefValID=@DefValID"

        Dim prmDefValID As New SqlParameter("@DefValID", SqlDbType.Decimal)
        prmDefValID.Value = DefValID
        cmdToExecute.Parameters.Add(prmDefValID)


        Try
            cmdToExecute.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

    End Sub

#End Region

#Region "Trace"

    ''' <summary>
    ''' Appends one row to Trace_Activity and returns nothing. This class has no update or delete
    ''' for these rows.
    ''' </summary>
    Public Shared Sub AddSqlTrace(ByVal e As TalroTia.Objects.Trace)

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "INSERT INTO Trace_Activity (Trace_DateTime, Trace_App_ID, Trace_UserID, Trace_RecID, Trace_Procedure, Trace_Column_Name, Trace_Old_Value, Trace_New_Value) VALUES (@Trace_DateTime, @Trace_App_ID, @Trace_UserID, @Trace_RecID, @Trace_Procedure, @Trace_Column_Name, @Trace_Old_Value, @Trace_New_Value)"

        Dim prmTrace_DateTime As New SqlParameter("@Trace_DateTime", SqlDbType.DateTime)
        ' The timestamp comes from DateTime.Now on the machine running this code, in its local
        ' time, at the moment the parameter is built.
        prmTrace_DateTime.Value = DateTime.Now
        cmdToExecute.Parameters.Add(prmTrace_DateTime)

        Dim prmTrace_App_ID As New SqlParameter("@Trace_App_ID", SqlDbType.Decimal)
        ' The application, user and record IDs are each optional and stored as NULL when Nothing;
        ' the text fields below become empty text instead.
        If (e.Trace_App_ID Is Nothing) Then
            prmTrace_App_ID.Value = DBNull.Value
        Else
            prmTrace_App_ID.Value = e.Trace_App_ID
        End If
        cmdToExecute.Parameters.Add(prmTrace_App_ID)

        Dim prmTrace_UserID As New SqlParameter("@Trace_UserID", SqlDbType.Decimal)
        If (e.Trace_UserID Is Nothing) Then
            prmTrace_UserID.Value = DBNull.Value
        Else
            prmTrace_UserID.Value = e.Trace_UserID
        End If
        cmdToExecute.Parameters.Add(prmTrace_UserID)

        Dim prmTrace_RecID As New SqlParameter("@Trace_RecID", SqlDbType.Decimal)
        If (e.Trace_RecID Is Nothing) Then
            prmTrace_RecID.Value = DBNull.Value
        Else
            prmTrace_RecID.Value = e.Trace_RecID
        End If
        cmdToExecute.Parameters.Add(prmTrace_RecID)

        Dim prmTrace_Procedure As New SqlParameter("@Trace_Procedure", SqlDbType.NVarChar, 50)
        prmTrace_Procedure.Value = "" & e.Trace_Procedure
        cmdToExecute.Parameters.Add(prmTrace_Procedure)

        Dim prmTrace_Column_Name As New SqlParameter("@Trace_Column_Name", SqlDbType.NVarChar, 50)
        prmTrace_Column_Name.Value = "" & e.Trace_Column_Name
        cmdToExecute.Parameters.Add(prmTrace_Column_Name)

        Dim prmTrace_Old_Value As New SqlParameter("@Trace_Old_Value", SqlDbType.NVarChar, 100)
        prmTrace_Old_Value.Value = "" & e.Trace_Old_Value
        cmdToExecute.Parameters.Add(prmTrace_Old_Value)

        Dim prmTrace_New_Value As New SqlParameter("@Trace_New_Value", SqlDbType.NVarChar, 100)
        prmTrace_New_Value.Value = "" & e.Trace_New_Value
        cmdToExecute.Parameters.Add(prmTrace_New_Value)

        Try
            cmdToExecute.ExecuteNonQuery()
        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

    End Sub

#End Region

#Region "Signatures"
    ''' <summary>
    ''' Inserts a signature and returns the key read back by LastIdentity. S_Def is written as
    ''' given, and no statement clears it on other rows, so several signatures can carry the flag.
    ''' </summary>
    Public Shared Function AddSqlTorlafen_Signatures(ByVal e As Torlafen_Signatures) As Long

        Dim newID As Long = -1

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "INSERT INTO Torlafen_Signatures (S_Title, S_Text, S_Def) VALUES (@S_Title, @S_Text, @S_Def)"

        Dim prmS_Title As New SqlParameter("@S_Title", SqlDbType.NVarChar, 50)
        prmS_Title.Value = "" & e.S_Title
        cmdToExecute.Parameters.Add(prmS_Title)

        ' S_Text is sent as NText with no size, unlike the 50-character title, so long signature
        ' text passes without a fixed limit.
        Dim prmS_Text As New SqlParameter("@S_Text", SqlDbType.NText)
        prmS_Text.Value = "" & e.S_Text
        cmdToExecute.Parameters.Add(prmS_Text)

        Dim prmS_Def As New SqlParameter("@S_Def", SqlDbType.Bit)
        prmS_Def.Value = IIf(e.S_Def, 1, 0)
        cmdToExecute.Parameters.Add(prmS_Def)

        Try
            cmdToExecute.ExecuteNonQuery()

            newID = LastIdentity(strConn)

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

        Return newID

    End Function
    ''' <summary>
    ''' Rewrites title, text and flag of the row matching e.S_ID; other rows keep their S_Def
    ''' unchanged.
    ''' </summary>
    Public Shared Sub UpdateSqlTorlafen_Signatures(ByVal e As Torlafen_Signatures)

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand

        cmdToExecute.Connection = strConn

        cmdToExecute.CommandText = "UPDATE Torlafen_Signatures SET S_Title=@S_Title, S_Text=@S_Text, S_Def=@S_Def WHERE S_ID=@S_ID"

        Dim prmS_Title As New SqlParameter("@S_Title", SqlDbType.NVarChar, 50)
        prmS_Title.Value = "" & e.S_Title
        cmdToExecute.Parameters.Add(prmS_Title)

        Dim prmS_Text As New SqlParameter("@S_Text", SqlDbType.NText)
        prmS_Text.Value = "" & e.S_Text
        cmdToExecute.Parameters.Add(prmS_Text)

        Dim prmS_Def As New SqlParameter("@S_Def", SqlDbType.Bit)
        prmS_Def.Value = IIf(e.S_Def, 1, 0)
        cmdToExecute.Parameters.Add(prmS_Def)

        Dim prmS_ID As New SqlParameter("@S_ID", SqlDbType.Decimal)
        prmS_ID.Value = e.S_ID
        cmdToExecute.Parameters.Add(prmS_ID)


        Try
            cmdToExecute.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Unlike the other single-row deletes, this one wraps its single statement in a local
    ''' transaction that commits right after ExecuteNonQuery.
    ''' </summary>
    Public Shared Sub DeleteSqlTorlafen_Signatures(ByVal S_ID As String)

        Dim strConn As SqlConnection = GetNewConnection("TalroTia")

        Dim cmdToExecute As SqlCommand = New SqlCommand
        cmdToExecute.Connection = strConn

        Dim strTrans As SqlTransaction = strConn.BeginTransaction()
        ' The command must carry the transaction, since SqlClient rejects commands without it on a
        ' connection that has one open.
        cmdToExecute.Transaction = strTrans

        cmdToExecute.CommandText = "DELETE FROM Torlafen_Signatures WHERE S_ID=@S_ID"

        Dim prmS_ID As New SqlParameter("@S_ID", SqlDbType.Decimal)
        prmS_ID.Value = S_ID
        cmdToExecute.Parameters.Add(prmS_ID)


        Try
            cmdToExecute.ExecuteNonQuery()
            strTrans.Commit()

        Catch ex As Exception
            ' An exception from Rollback is caught and dropped, so the exception from the delete
            ' is the one the caller receives.
            Try
                strTrans.Rollback()
            Catch exRoll As Exception
            End Try
            Throw ex
        Finally
            strConn.Close()
            strConn.Dispose()
            ' The transaction is disposed after the connection is closed; by then it has been
            ' either committed or rolled back.
            strTrans.Dispose()
        End Try

    End Sub
#End Region

End Class
