''' <summary>
''' Checks the typed name and password against the database; a miss shows a message and clears only
''' the password, while a match stores the user's name, ID and allowed actions in DAL.Globals and
''' API and returns OK.
''' </summary>
Public Class frm_Login

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub bt_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_OK.Click
        Dim oUser As Objects.AppUser = DAL.Load_Data.LoadAppUserFromDbWithUserName(txt_UserPass.Text, txt_UserName.Text)
        If oUser Is Nothing Then
            lbl_Message.Text = "Λάθος όνομα χρήστη ή κωδικός πρόσβασης."
            txt_UserPass.Text = ""
            txt_UserPass.Focus()
            Exit Sub
        End If
        DAL.Globals.UserName = oUser.UserName
        DAL.Globals.User_ID = oUser.UserID
        API.UserID = oUser.UserID
        API.UserActions = DAL.Load_Data.LoadActionsForUser(oUser.UserID)
        DAL.Globals.Check_Trace_State()
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
