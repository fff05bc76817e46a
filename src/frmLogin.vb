''' <summary>
''' Checks the typed user ID and password in turn, then scans the rows of CareManager.csv for one
''' whose first two fields equal them exactly. On a match it loads that row into a CareManeMaster,
''' opens frmMain as this form's owned child and hides itself. frmMain shows its owner again when it
''' closes, so this form stays alive for the whole session.
''' </summary>
Public Class frmLogin

    Private Sub frm_FormClosed(ByVal sender As Object, _
                        ByVal e As System.Windows.Forms.FormClosedEventArgs) _
                    Handles Me.FormClosed

        ' Closing this form by any route ends the application, since it is the form that lives
        ' behind the menu.
        Application.Exit()

    End Sub

    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click

        Dim strMessage As String

        '入力項目チェック
        strMessage = InputCheck.UserIDCheck(txtUserID.Text)
        ' A non-empty result is taken as the error text; checking stops at the first bad field and
        ' puts the focus there.
        If strMessage <> String.Empty Then
            MessageBox.Show(strMessage, "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtUserID.Focus()
            Exit Sub
        End If

        strMessage = InputCheck.PasswordCheck(txtPassword.Text)
        If strMessage <> String.Empty Then
            MessageBox.Show(strMessage, "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtPassword.Focus()
            Exit Sub
        End If

        'ケアマネ情報（ID,PASS,RECNO,NAME,OFFICE）から、IDとパスワードの組を探す
        For Each strData As String() In CommonUtil.ReadCsvData("CareManager.csv")
            If strData(0) = txtUserID.Text AndAlso strData(1) = txtPassword.Text Then
                Dim loginInfo As New SYSTEM_INFO.CareManeMaster
                loginInfo.setCareManeMaster(strData(0), strData(1), strData(2), strData(3), strData(4))
                ' The password box is emptied before the menu opens, so it is blank when this form
                ' reappears after the menu closes.
                txtPassword.Clear()
                Dim frm As New frmMain(loginInfo)
                ' Show(Me) makes this form the menu's Owner, which frmMain calls Show on when it
                ' closes.
                frm.Show(Me)
                Me.Hide()
                Exit Sub
            End If
        Next

        MessageBox.Show("ユーザーIDまたはパスワードが違います。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        txtPassword.Focus()

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        Me.Close()

    End Sub

End Class
