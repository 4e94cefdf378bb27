' Log in through the Lib as the login form does, and through the login form's own button.
Public Class SessionTests

    <Fact>
    Public Sub SeededUserLogsInAndWrongPasswordIsRefused()
        Assert.True(User.Exists("admin", "admin123"))
        Assert.False(User.Exists("admin", "salah123"))
        Dim criteria As User.CriteriaInfo = User.CriteriaInfo.NewCriteriaInfo
        criteria.Pengguna = "admin"
        criteria.Katakunci = "admin123"
        Dim found As User = User.GetUser(criteria)
        Assert.Equal("Administrator", found.Nama)
        Assert.Equal(1L, CLng(found.IdKelompokUser))
    End Sub

    <Fact>
    Public Sub LoginFormLogsTheSeededUserIn()
        Dim form As New Global.Realestate.frmLogin
        Ui.Control(form, "txtUsername").Text = "admin"
        Ui.Control(form, "txtPassword").Text = "admin123"
        Ui.Invoke(form, "btnLogin_Click", Nothing, EventArgs.Empty)
        Assert.Equal(1, form.GLOBAL_USERID)
    End Sub

End Class
