''' <summary>
''' Checks two helpers of Globals by their results. EncryptText turns a string into a different one
''' ending in "#" that DecryptText turns back, while a plain connection string goes through
''' DecryptText and Decrypt_Constring unchanged. AFM_IsValid accepts 090000045 but rejects a changed
''' last digit, eight digits, or a full-width final digit.
''' </summary>
Public Class GlobalsTests

    <Fact>
    Public Sub EncryptText_RoundTrips_And_DecryptText_Leaves_Plain_Text()
        Dim enc As String = Globals.EncryptText("Admin_1")
        Assert.NotEqual("Admin_1", enc)
        Assert.EndsWith("#", enc)
        Assert.Equal("Admin_1", Globals.DecryptText(enc))
        Dim plain As String = "Server=127.0.0.1,14330;Database=TalroTia;User ID=sa;Password=x"
        Assert.Equal(plain, Globals.DecryptText(plain))
        Assert.Equal(plain, Globals.Decrypt_Constring(plain))
    End Sub

    <Fact>
    Public Sub AFM_IsValid_Checks_The_Check_Digit()
        Assert.True(Globals.AFM_IsValid("090000045"))
        Assert.False(Globals.AFM_IsValid("090000046"))
        Assert.False(Globals.AFM_IsValid("09000004"))
        ' A digit of another script (here full-width) is no digit of a tax number.
        Assert.False(Globals.AFM_IsValid("09000004" & ChrW(&HFF15)))
    End Sub

End Class
