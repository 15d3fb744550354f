Imports TalroTia.Objects

Public Class DalTests

    <Fact>
    Public Sub Signature_Written_Read_Changed_And_Deleted()
        TestDb.Ready()
        Dim s As New Torlafen_Signatures
        s.S_Title = "DAL υπογραφή"
        s.S_Text = "Ο Δήμαρχος"
        s.S_Def = False
        Dim id As Long = Provide_Data.AddSqlTorlafen_Signatures(s)
        Assert.True(id > 0)

        Dim read() As Torlafen_Signatures = Load_Data.LoadAllTorlafen_SignaturesFromDb(CStr(id), "", -1).ToArray
        Assert.Equal(1, read.Length)
        Assert.Equal("Ο Δήμαρχος", read(0).S_Text)

        read(0).S_Text = "Ο Αντιδήμαρχος"
        read(0).S_Def = True
        Provide_Data.UpdateSqlTorlafen_Signatures(read(0))
        read = Load_Data.LoadAllTorlafen_SignaturesFromDb("", "DAL υπογ", -1).ToArray
        Assert.Equal(1, read.Length)
        Assert.Equal("Ο Αντιδήμαρχος", read(0).S_Text)
        Assert.True(read(0).S_Def)

        Provide_Data.DeleteSqlTorlafen_Signatures(CStr(id))
        Assert.Equal(0, Load_Data.LoadAllTorlafen_SignaturesFromDb(CStr(id), "", -1).Count)
    End Sub

    <Fact>
    Public Sub User_Found_By_Name_With_The_Right_Password_Only()
        TestDb.Ready()
        TestDb.Exec("TalroTia", "INSERT INTO Torlafen_User (UserPass, UserName, UserFullName, UserPassNT, UserNameNT) VALUES (@p0, 'daluser', 'DAL User', '', '')", Globals.EncryptText("pw1"))

        Dim u As AppUser = Load_Data.LoadAppUserFromDbWithUserName("pw1", "daluser")
        Assert.NotNull(u)
        Assert.Equal("DAL User", u.UserFullName)
        Assert.Equal("pw1", u.UserPass)
        Assert.Null(Load_Data.LoadAppUserFromDbWithUserName("pw2", "daluser"))
    End Sub

    <Fact>
    Public Sub Role_Removed_With_Its_Rights_And_User_Roles()
        TestDb.Ready()
        TestDb.Exec("TalroTia", "INSERT INTO Torlafen_Role (RoleDescr, AppID) VALUES ('DAL ρόλος', 101)")
        Dim roleID As Integer = CInt(TestDb.Scalar("TalroTia", "SELECT RoleID FROM Torlafen_Role WHERE RoleDescr = 'DAL ρόλος'"))
        TestDb.Exec("TalroTia", "INSERT INTO Torlafen_UserRight (RoleID, ActionID) VALUES (@p0, 1)", roleID)
        TestDb.Exec("TalroTia", "INSERT INTO Torlafen_UserRight (RoleID, ActionID) VALUES (@p0, 2)", roleID)
        TestDb.Exec("TalroTia", "INSERT INTO Torlafen_UserRole (UserID, RoleID) VALUES (1, @p0)", roleID)

        Provide_Data.DeleteSqlRoleTrans(CStr(roleID))

        Assert.Equal(0, CInt(TestDb.Scalar("TalroTia", "SELECT COUNT(*) FROM Torlafen_Role WHERE RoleID = @p0", roleID)))
        Assert.Equal(0, CInt(TestDb.Scalar("TalroTia", "SELECT COUNT(*) FROM Torlafen_UserRight WHERE RoleID = @p0", roleID)))
        Assert.Equal(0, CInt(TestDb.Scalar("TalroTia", "SELECT COUNT(*) FROM Torlafen_UserRole WHERE RoleID = @p0", roleID)))
        ' The administrators' role keeps its rights.
        Assert.Equal(3, CInt(TestDb.Scalar("TalroTia", "SELECT COUNT(*) FROM Torlafen_UserRight WHERE RoleID = 1")))
    End Sub

End Class
