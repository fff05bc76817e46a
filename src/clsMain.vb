''' <summary>
''' Entry point that refuses to start when another running copy holds the named mutex, then shows a
''' splash screen. It picks the first form from license values in the current user's registry: the
''' license form, the login form, or, during a trial, the login form after checking the days left
''' against a web server's clock. Each branch restores the cursor and closes the splash before
''' Application.Run starts that form's message loop.
''' </summary>
Public Class clsMain
    <STAThread()> _
    Public Shared Sub Main()

        Dim createdNew As Boolean
        ' Asking for initial ownership of a named mutex reports through createdNew whether another
        ' process already created it, which is the single-instance test.
        Dim mutx As New System.Threading.Mutex(True, "ProCarePlanNeo", _
                    createdNew)


        If createdNew = False Then
            MessageBox.Show("多重起動はできません。")
            Return
        Else
            ' Ownership is released at once, since the test depends on the named mutex existing,
            ' not on holding it.
            mutx.ReleaseMutex()
        End If

        'スプラッシュ画面表示
        Dim sp As New frmSplash
        sp.Show()
        sp.lblMessage.Text = "只今、アプリケーションを起動中です...しばらくお待ちください。"
        ' Update paints the splash right away, because no message loop runs until Application.Run.
        sp.Update()

        'カーソルを待機カーソルにする
        Cursor.Current = Cursors.WaitCursor
        Dim strDate As String
        ' The license subkey is opened read-only; when it is absent, no license or trial has been
        ' recorded and the license form opens.
        Dim reg As Microsoft.Win32.RegistryKey = _
            Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Miradex\ProCarePlanNeo\License", False)
        If reg Is Nothing Then
            'カーソルを元に戻す
            Cursor.Current = Cursors.Default
            'スプラッシュ画面閉じる
            sp.Close()
            Application.Run(New frmLicense)
        Else
            ' GetValue returns the fallback "default" when the value is missing, which is why both
            ' "default" and the empty string are tested.
            strDate = DirectCast(reg.GetValue("Date", "default"), String)
            ' With no trial Date recorded, a non-empty Key sends the user to login, and otherwise
            ' the license form opens.
            If strDate = "default" Or strDate = String.Empty Then
                'レジストリに登録されたキーを取得する
                Dim strKey As String
                strKey = DirectCast(reg.GetValue("Key", "default"), String)
                If strKey = "default" Or strKey = String.Empty Then
                    'カーソルを元に戻す
                    Cursor.Current = Cursors.Default
                    'スプラッシュ画面閉じる
                    sp.Close()
                    Application.Run(New frmLicense)
                Else
                    'カーソルを元に戻す
                    Cursor.Current = Cursors.Default
                    'スプラッシュ画面閉じる
                    sp.Close()
                    Application.Run(New frmLogin)
                End If

            Else

                'ネットワークに接続されているか
                If Not System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable() Then
                    'カーソルを元に戻す
                    Cursor.Current = Cursors.Default
                    'スプラッシュ画面閉じる
                    sp.Close()
                    MessageBox.Show("ネットワークに接続できません。接続状況を確認してください。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                End If

                Dim dtPDate As Date
                Dim strDiff As Integer
                Dim dtNowDate As Date
                ' Today's date is taken from the Date header of a web server's response, converted
                ' to local time, so the trial does not depend on the PC clock.
                Dim req As System.Net.WebRequest = System.Net.WebRequest.Create("http://trial-server.example/")
                Dim res As System.Net.WebResponse = req.GetResponse()

                '応答ヘッダから日付データを取り出す
                dtNowDate = Date.Parse(res.Headers("Date")).ToLocalTime()
                dtPDate = Date.Parse(strDate)
                dtPDate = dtPDate.AddDays(10)
                ' Both dates are cut to day strings before DateDiff, so time of day is ignored.
                ' With a stored day D the limit is D+10: a server day of D+7 gives 3 days left,
                ' while D+10 or later gives 0 or less and ends the trial.
                strDiff = DateDiff("d", dtNowDate.ToString("yyyy/MM/dd"), dtPDate.ToString("yyyy/MM/dd"))

                Dim license As frmLicense
                If strDiff <= 0 Then
                    'カーソルを元に戻す
                    Cursor.Current = Cursors.Default
                    'スプラッシュ画面閉じる
                    sp.Close()
                    MessageBox.Show("試用期間が経過しました。ライセンスを取得してください。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    license = New frmLicense
                    ' After the trial ends, the license form opens with btnSample disabled.
                    license.btnSample.Enabled = False
                    Application.Run(license)
                Else
                    'カーソルを元に戻す
                    Cursor.Current = Cursors.Default
                    'スプラッシュ画面閉じる
                    sp.Close()
                    MessageBox.Show("あと、試用期間は" & strDiff.ToString & "日間です。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Application.Run(New frmLogin)
                End If

            End If

        End If
        ' Keeps the named mutex open until the program ends, so a second start still finds it.
        GC.KeepAlive(mutx)
    End Sub
End Class
