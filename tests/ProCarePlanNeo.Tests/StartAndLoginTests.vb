Public Class StartAndLoginTests

    Public Sub New()
        ResetData()
    End Sub

    <Fact>
    Public Sub Login_OpensTheMenuForTheCareManagerInCareManagerCsv()
        Run(Sub()
                Dim login As New frmLogin
                login.Show()
                login.txtUserID.Text = "00000"
                login.txtPassword.Text = "admin"
                login.btnLogin.PerformClick()
                Dim menu As frmMain = Application.OpenForms.OfType(Of frmMain).Single()
                Assert.Same(login, menu.Owner)
                Assert.True(menu.Visible)
                Assert.False(login.Visible)
                Assert.Contains("介護　花子", menu.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Login_RefusesAnEmptyIDAndAWrongPassword()
        Run(Sub()
                Dim login As New frmLogin
                login.Show()
                login.txtPassword.Text = "admin"
                Assert.Equal({"ユーザーIDを入力して下さい。"}, Messages(Sub() login.btnLogin.PerformClick()))
                login.txtUserID.Text = "00000"
                login.txtPassword.Text = "wrong"
                Assert.Equal({"ユーザーIDまたはパスワードが違います。"}, Messages(Sub() login.btnLogin.PerformClick()))
                login.txtPassword.Text = "ad"
                Assert.Equal({"パスワードは３文字以上です。"}, Messages(Sub() login.btnLogin.PerformClick()))
                Assert.Empty(Application.OpenForms.OfType(Of frmMain))
            End Sub)
    End Sub

End Class
