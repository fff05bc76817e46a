''' <summary>
''' Drives the program's start, login, licence and menu screens as a user would, and checks which
''' forms open, hide or close and which message box texts appear. The constructor resets the data
''' folder, and because xUnit builds a new instance for each Fact, every test starts from the
''' shipped DataBase files with no PDFs left over. Each test body goes through Run, so its forms
''' live on one STA thread and any still open afterwards are disposed. Messages answers every modal
''' box with OK and returns the box texts in the order they appeared, which is what the assertions
''' compare.
''' </summary>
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
                ' Single fails if the click opened no menu or more than one.
                Dim menu As frmMain = Application.OpenForms.OfType(Of frmMain).Single()
                Assert.Same(login, menu.Owner)
                Assert.True(menu.Visible)
                ' The login form is only hidden, so it stays the menu's owner and can be shown
                ' again when the menu exits.
                Assert.False(login.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub Login_RefusesAnEmptyIDAndAWrongPassword()
        Run(Sub()
                Dim login As New frmLogin
                login.Show()
                ' The password is filled in first so that only the empty ID can cause the first
                ' message.
                login.txtPassword.Text = "admin"
                Assert.Equal({"ユーザーIDを入力して下さい。"}, Messages(Sub() login.btnLogin.PerformClick()))
                login.txtUserID.Text = "00000"
                login.txtPassword.Text = "wrong"
                Assert.Equal({"ユーザーIDまたはパスワードが違います。"}, Messages(Sub() login.btnLogin.PerformClick()))
                ' "ad" has two characters, so it fails the minimum length of three that the
                ' message states.
                login.txtPassword.Text = "ad"
                Assert.Equal({"パスワードは３文字以上です。"}, Messages(Sub() login.btnLogin.PerformClick()))
                ' None of the three refused attempts may leave a menu open.
                Assert.Empty(Application.OpenForms.OfType(Of frmMain))
            End Sub)
    End Sub

    <Fact>
    Public Sub Start_OpensTheLicenceScreenWhenNoLicenceIsRegistered()
        ' This is declared outside Run so the check after Run can tell whether the timer ever
        ' found the licence form; if it never appeared, the variable stays Nothing.
        Dim licence As frmLicense = Nothing
        Run(Sub()
                ' A Forms timer ticks on the thread whose message loop clsMain.Main runs, so it
                ' polls every 100 ms while Main is still showing its windows.
                Using timer As New System.Windows.Forms.Timer With {.Interval = 100}
                    AddHandler timer.Tick, Sub()
                                               licence = Application.OpenForms.OfType(Of frmLicense).FirstOrDefault()
                                               If licence Is Nothing OrElse Not licence.Visible Then Return
                                               ' The timer is stopped before the asserts so a form
                                               ' that is found runs them only once.
                                               timer.Stop()
                                               Assert.NotNull(licence.btnExecute.Image)
                                               Assert.Empty(Application.OpenForms.OfType(Of frmSplash))
                                               licence.Close()
                                           End Sub
                    timer.Start()
                    clsMain.Main()
                End Using
            End Sub)
        Assert.NotNull(licence)
    End Sub

    <Fact>
    Public Sub Licence_RefusesAnEmptyKeyAndEveryKeyTheLicenceServerRefuses()
        ' The program's requests go to the licence server stand-in, as http_proxy sends them.
        Dim server As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(ExeFolder, "LicenseServer.exe") & """") With {
                                              .UseShellExecute = False, .RedirectStandardOutput = True})
        Try
            ' Waits for the server's first console line, which it prints after its listener
            ' starts, so the port is open before the first request.
            server.StandardOutput.ReadLine()
            Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:18080")
            Run(Sub()
                    Dim licence As New frmLicense
                    licence.Show()
                    Assert.Equal({"ライセンス番号を入力してください。"}, Messages(Sub() licence.btnExecute.PerformClick()))
                    licence.txtLicense.Text = "ABCDE-12345-FGHIJ"
                    ' The first three clicks with a refused key each report a failure, and the
                    ' fourth gives the forced-exit message.
                    For i As Integer = 1 To 3
                        Assert.Equal({"ライセンス認証に失敗しました。"}, Messages(Sub() licence.btnExecute.PerformClick()))
                    Next
                    Assert.Equal({"ライセンス認証に３回失敗した為、強制終了します。"}, Messages(Sub() licence.btnExecute.PerformClick()))
                    Assert.Empty(Application.OpenForms.OfType(Of frmLogin))
                End Sub)
        Finally
            ' The server loops forever, so it is killed even when an assert fails.
            server.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub Menu_OpensEachFormAndShowsAgainWhenItCloses()
        Run(Sub()
                Dim menu As frmMain = ShowOwned(New frmMain(LoginInfo()))
                For Each button As Button In {menu.btnCareManager, menu.btnCarePlan, menu.btnImport, menu.btnExport}
                    button.PerformClick()
                    ' Single means each child must be closed before the next button, or two owned
                    ' forms would be found.
                    Dim child As Form = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Owner Is menu)
                    Assert.True(child.Visible)
                    Assert.False(menu.Visible)
                    child.Close()
                    Assert.True(menu.Visible)
                Next
                ' This owner is the plain Form that ShowOwned created; it is hidden so the last
                ' assert proves that exiting shows it again.
                Dim login As Form = menu.Owner
                login.Hide()
                menu.btnExit.PerformClick()
                Assert.True(login.Visible)
            End Sub)
    End Sub

End Class
