Imports Microsoft.Win32
Imports System.IO
Imports System.Net
Imports System.Text

''' <summary>
''' Gates the rest of the program behind a license key kept in the current user's registry. The
''' execute button downloads the expected key text from a server and compares it with the typed key.
''' On a match it saves the key, deletes any stored trial date, then opens the login form and hides
''' this one. The sample button instead stores the server's current date under the same registry key
''' before opening the login form, and the license button opens a web page in a browser. Both
''' network actions show a splash form during the request, and the execute button's Tag counts
''' completed downloads across clicks.
''' </summary>
Public Class frmLicense

    Private Sub frm_FormClosed(ByVal sender As Object, _
                        ByVal e As System.Windows.Forms.FormClosedEventArgs) _
                    Handles Me.FormClosed

        ' Ends the whole application rather than just this form, so the exit button and the
        ' window's close box both terminate the program.
        Application.Exit()

    End Sub

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load 'ロード

        Me.Text = Me.Text & "【居宅サービス計画書作成ツール Ver-" & Application.ProductVersion & "】"
        Me.ActiveControl = Me.txtLicense
        ' Tag must start at 0 because btnExecute_Click compares and increments it as a number.
        btnExecute.Tag = 0

    End Sub

    Private Sub frm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        Me.Refresh()

    End Sub

    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        'EnterキーでTabと同じ動作する（修飾キーのないEnterのみ）
        If e.KeyCode = Keys.Enter Then
            If Not e.Control Then
                ' Plain Enter moves forward and Shift+Enter backward, over tab stops only,
                ' including nested controls, wrapping at the ends.
                Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
            End If
            'ESCキーでShift+Tabと同じ動作する（修飾キーのないESCのみ）
        ElseIf e.KeyCode = Keys.Escape Then
            If Not e.Control Then
                ' Escape always moves backward, whether or not Shift is held.
                Me.SelectNextControl(Me.ActiveControl, False, True, True, True)
            End If
        End If

    End Sub

    Private Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        ' Marking the character handled after KeyDown has moved focus keeps the same keystroke
        ' from reaching the newly focused control.
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True                                       'Enter

        ElseIf e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True                                       'ESC

        End If

    End Sub

    ''' <summary>
    ''' sender is used late-bound, so the control must expose TabStop and BackColor; Color.Empty
    ''' returns it to its default colour.
    ''' </summary>
    Private Sub Set_ComTextRisetColor(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLicense.Leave

        'フォーカス喪失時における操作の色変更用処理

        'TABSTOP判定
        If sender.TabStop = False Then Exit Sub

        'フォーカス喪失直後の色イベント
        sender.BackColor = System.Drawing.Color.Empty

    End Sub

    Private Sub Set_ComTextSelectColor(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLicense.Enter

        'フォーカスを取得時における操作の色変更用処理

        'TABSTOP判定
        If sender.TabStop = False Then Exit Sub

        sender.BackColor = System.Drawing.Color.LemonChiffon

        'コンボボックスは全選択しない！！
        If TypeOf sender Is TextBox Then
            ' Selecting all text on entry lets a newly typed key replace the old one.
            sender.SelectAll()
        End If

    End Sub

    Private Sub Set_ComButtonRisetColor(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSample.Leave, btnExecute.Leave, btnExit.Leave, btnLicense.Leave

        'フォーカス喪失時における操作の色変更用処理
        'フォーカス喪失直後の色イベント
        sender.BackColor = System.Drawing.Color.Empty

    End Sub

    Private Sub Set_ComButtonSelectColor(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSample.Enter, btnExecute.Enter, btnExit.Enter, btnLicense.Enter

        'フォーカスを取得時における操作の色変更用処理
        sender.BackColor = System.Drawing.Color.LemonChiffon

    End Sub

    Private Sub btnSample_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSample.Click

        'ネットワークに接続されている事が前提
        Dim frm3 As New frmSplash
        frm3.Show()
        frm3.lblMessage.Text = "只今、ネットワーク状況を確認しています...しばらくお待ちください。"
        ' Update paints the splash and its message now, because the request below blocks the UI
        ' thread until it returns.
        frm3.Update()
        Cursor.Current = Cursors.WaitCursor
        ' The Finally restores the cursor and closes the splash on every way out of the Try,
        ' including the Exit Sub below and any exception from the request.
        Try
            'ネットワーク接続チェック
            If System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable() = False Then
                MessageBox.Show("ネットワークに接続できません。接続状況を確認してください。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' Leaving here skips the login form, so the user stays on this form.
                Exit Sub
            End If

            'サーバーにアクセスし、サーバーの時刻を取得する
            Dim req As WebRequest = WebRequest.Create("http://license-server.example/")
            'レスポンスを取得
            Dim res As WebResponse = req.GetResponse()

            'DateフィールドのDateオブジェクトを取得
            Dim resDate As DateTime = DateTime.Parse(res.Headers("Date"))
            ' The date comes from the server's Date response header, not the PC clock, and only
            ' its local calendar day is kept below.
            Dim dateLocal As DateTime = resDate.ToLocalTime()

            'レジストリ設定
            Dim reg1 As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Miradex\ProCarePlanNeo\License")
            ' Formatted with the yyyy/MM/dd pattern, where / is the current culture's date
            ' separator; CreateSubKey opens the key or creates it if absent.
            reg1.SetValue("Date", dateLocal.ToString("yyyy/MM/dd"))
        Finally
            Cursor.Current = Cursors.Default
            frm3.Close()
        End Try
        ' Reached only when the Try ran to its end, so the login form opens only after the date
        ' was written.
        Dim frm As New frmLogin
        frm.Show(Me)
        Me.Hide()

    End Sub

    Private Sub btnLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLicense.Click

        'ネットワークチェック処理
        If System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable() = False Then
            '接続出来なかった場合
            MessageBox.Show("ネットワークに接続できません。接続状況を確認してください。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' Mono（Linux）の関連付け起動は失敗するため、xdg-open で既定のブラウザを起動する
            Process.Start(New ProcessStartInfo("xdg-open", "http://license-server.example/index.html") With {.UseShellExecute = False})
        Else
            ' On other platforms the URL is handed to the shell, which opens it in the default
            ' browser.
            Process.Start("http://license-server.example/index.html")
        End If

    End Sub

    Private Sub btnExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExecute.Click

        'ネットワークに接続されている事が前提
        Dim frm3 As New frmSplash
        frm3.Show()
        frm3.lblMessage.Text = "只今、ネットワーク状況を確認しています...しばらくお待ちください。"
        frm3.Update()
        Cursor.Current = Cursors.WaitCursor

        ' Starts empty so it is always assigned when the comparison after the Try runs.
        Dim logoStr As String = String.Empty

        Try

            '入力項目チェック
            If txtLicense.TextLength = 0 Then
                MessageBox.Show("ライセンス番号を入力してください。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtLicense.Focus()
                ' Exit Sub here still runs the Finally, and the attempt count is left unchanged.
                Exit Sub
            End If

            'ネットワーク接続チェック
            If System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable() = False Then
                MessageBox.Show("ネットワークに接続できません。接続状況を確認してください。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            '試行回数３回オーバーの場合、強制終了
            If btnExecute.Tag >= 3 Then
                ' Tag reaches 3 only after three completed downloads: with Tag at 0, 1 and 2 the
                ' download goes ahead, and on the fourth click 3 >= 3 ends the program here.
                MessageBox.Show("ライセンス認証に３回失敗した為、強制終了します。", "警告メッセージ", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Application.Exit()
                Exit Sub
            End If

            'インターネットにアクセスする  
            Dim req As HttpWebRequest = DirectCast( _
            WebRequest.Create("http://license-server.example/license/ProCarePlanNeo.key"), HttpWebRequest)
            Dim res As HttpWebResponse = DirectCast(req.GetResponse(), HttpWebResponse)

            Dim resSt As Stream = res.GetResponseStream()
            ' The body is decoded as Shift_JIS, and the whole of it, line breaks included, becomes
            ' the expected key.
            Dim srResSt As New StreamReader(resSt, Encoding.GetEncoding("Shift_JIS"))
            logoStr = srResSt.ReadToEnd()
            srResSt.Close()
            resSt.Close()
            res.Close()

            ' Counted only after the response was fully read; a request that throws does not
            ' count.
            btnExecute.Tag += 1

        Finally
            Cursor.Current = Cursors.Default
            frm3.Close()
        End Try

        'ライセンスキー認証
        If txtLicense.Text = logoStr Then

            'レジストリ設定の保存
            Dim reg2 As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Miradex\ProCarePlanNeo\License")
            ' Reached only when the typed text equals the downloaded text exactly.
            reg2.SetValue("Key", txtLicense.Text)

            Dim reg1 As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Miradex\ProCarePlanNeo\License", True)
            ' OpenSubKey with True opens the key writable, which DeleteValue needs; passing False
            ' means no error when the sample date was never stored.
            reg1.DeleteValue("Date", False)

            MessageBox.Show("正常にライセンス認証が完了しました。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Dim frm As New frmLogin
            frm.Show(Me)
            Me.Hide()
        Else
            MessageBox.Show("ライセンス認証に失敗しました。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' On a mismatch the form stays open, and this attempt has already been counted.
            Exit Sub
        End If

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        ' Closing raises FormClosed, whose handler exits the application.
        Me.Close()

    End Sub

End Class
