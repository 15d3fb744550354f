Imports TalroTia.Objects

Public Class DalTests

    <Fact>
    Public Sub Role_Removed_With_Its_Rights_And_User_Roles()
        TestDb.Ready()
        TestDb.Exec("TalroTia", "INSERT INTO Torlafen_Role (RoleDescr, AppID) VALUES ('DAL ρόλος', 101)")
        ' The role is inserted with a generated ID, so it is read back by its description.
        Dim roleID As Integer = CInt(TestDb.Scalar("TalroTia", "SELECT RoleID FROM Torlafen_Role WHERE RoleDescr = 'DAL ρόλος'"))
        TestDb.Exec("TalroTia", "INSERT INTO Torlafen_UserRight (RoleID, ActionID) VALUES (@p0, 1)", roleID)
        TestDb.Exec("TalroTia", "INSERT INTO Torlafen_UserRight (RoleID, ActionID) VALUES (@p0, 2)", roleID)
        TestDb.Exec("TalroTia", "INSERT INTO Torlafen_UserRole (UserID, RoleID) VALUES (1, @p0)", roleID)

        ' DeleteSqlRoleTrans takes the ID as a string and removes the role together with its
        ' rights and the user roles that point to it.
        Provide_Data.DeleteSqlRoleTrans(CStr(roleID))

        Assert.Equal(0, CInt(TestDb.Scalar("TalroTia", "SELECT COUNT(*) FROM Torlafen_Role WHERE RoleID = @p0", roleID)))
        Assert.Equal(0, CInt(TestDb.Scalar("TalroTia", "SELECT COUNT(*) FROM Torlafen_UserRight WHERE RoleID = @p0", roleID)))
        Assert.Equal(0, CInt(TestDb.Scalar("TalroTia", "SELECT COUNT(*) FROM Torlafen_UserRole WHERE RoleID = @p0", roleID)))
        ' The administrators' role keeps its rights.
        Assert.Equal(3, CInt(TestDb.Scalar("TalroTia", "SELECT COUNT(*) FROM Torlafen_UserRight WHERE RoleID = 1")))
    End Sub

    <Fact>
    Public Sub Application_Removed_With_Its_Roles_Their_Rights_And_User_Roles()
        TestDb.Ready()
        TestDb.Exec("TalroTia", "INSERT INTO Torlafen_App (AppID, AppName) VALUES (931, 'DAL εφαρμογή')")
        TestDb.Exec("TalroTia", "INSERT INTO Torlafen_Role (RoleDescr, AppID) VALUES ('DAL ρόλος εφαρμογής', 931)")
        ' The lookup by AppID works because application 931 has only this one role.
        Dim roleID As Integer = CInt(TestDb.Scalar("TalroTia", "SELECT RoleID FROM Torlafen_Role WHERE AppID = 931"))
        TestDb.Exec("TalroTia", "INSERT INTO Torlafen_UserRight (RoleID, ActionID) VALUES (@p0, 1)", roleID)
        TestDb.Exec("TalroTia", "INSERT INTO Torlafen_UserRole (UserID, RoleID) VALUES (1, @p0)", roleID)

        ' DeleteSqlApplicationTrans takes the numeric ID and removes the application, its roles,
        ' their rights and their user roles.
        Provide_Data.DeleteSqlApplicationTrans(931)

        Assert.Equal(0, CInt(TestDb.Scalar("TalroTia", "SELECT COUNT(*) FROM Torlafen_App WHERE AppID = 931")))
        Assert.Equal(0, CInt(TestDb.Scalar("TalroTia", "SELECT COUNT(*) FROM Torlafen_Role WHERE AppID = 931")))
        Assert.Equal(0, CInt(TestDb.Scalar("TalroTia", "SELECT COUNT(*) FROM Torlafen_UserRight WHERE RoleID = @p0", roleID)))
        Assert.Equal(0, CInt(TestDb.Scalar("TalroTia", "SELECT COUNT(*) FROM Torlafen_UserRole WHERE RoleID = @p0", roleID)))
        ' Role 1's three rights come from the data TestDb.Ready lays down and must be untouched by
        ' the delete.
        Assert.Equal(3, CInt(TestDb.Scalar("TalroTia", "SELECT COUNT(*) FROM Torlafen_UserRight WHERE RoleID = 1")))
    End Sub

End Class
