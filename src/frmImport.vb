' Copies a user-chosen folder into one of two data folders beside the running executable, with the
' target picked by two radio buttons. On load the CSV button is checked, and the checked-change
' handler restyles whichever button changes. The Execute button asks for a folder and a
' confirmation, checks that the folder's name matches the configured folder, and then copies it
' with CommonUtil.CopyDirectory. Closing the form shows its owner again, so the form has to be
' opened with an owner set.
Imports System.IO
Public Class frmImport

#Region "フォームイベント"

    Private Sub Set_ComRisetColor(ByVal sender As Object, ByVal e As System.EventArgs)
        sender.BackColor = System.Drawing.Color.Empty
    End Sub

    ''' <summary>
    ''' Highlights the control that gains focus, and for a text box also selects its whole text so
    ''' typing replaces it.
    ''' </summary>
    Private Sub Set_ComSelectColor(ByVal sender As Object, ByVal e As System.EventArgs)
        sender.BackColor = System.Drawing.Color.LemonChiffon
        If TypeOf sender Is TextBox Then
            sender.SelectAll()
        End If
    End Sub

    Private Sub Set_ComKeyDownCancel(ByVal sender As System.Object, _
                        ByVal e As System.Windows.Forms.KeyEventArgs)

        e.Handled = True

    End Sub

    Private Sub Set_ComKeyPressCancel(ByVal sender As System.Object, _
                                    ByVal e As System.Windows.Forms.KeyPressEventArgs)

        e.Handled = True

    End Sub

    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles Me.KeyDown

        ' Enter moves focus forward and Shift+Enter backward, Escape always moves backward, and
        ' any Ctrl combination is left alone; the last three arguments keep to tab stops, enter
        ' nested containers and wrap around at the ends.
        If e.KeyCode = Keys.Enter Then
            If Not e.Control Then
                Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            If Not e.Control Then
                Me.SelectNextControl(Me.ActiveControl, False, True, True, True)
            End If
        End If

    End Sub

    Private Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles Me.KeyPress
        ' The carriage-return and escape characters are swallowed, because the KeyDown handler has
        ' already used these keys to move focus.
        If e.KeyChar = vbCr Then
            e.Handled = True
        ElseIf e.KeyChar = Chr(27) Then
            e.Handled = True
        End If
    End Sub


#End Region

#Region "画面終了"

    ''' <summary>
    ''' 親画面を表示する
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) _
        Handles MyBase.FormClosed

        ' Owner is used without a null check, so closing a form shown without an owner throws
        ' here.
        Me.Owner.Show()

    End Sub

    Private Sub Set_PlanRadioSetColor(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles rdoCsv.CheckedChanged, _
                rdoPdf.CheckedChanged

        Dim fntOld As System.Drawing.Font = sender.Font
        If sender.Checked = False Then
            sender.BackColor = System.Drawing.Color.Empty
            sender.ForeColor = System.Drawing.Color.Empty
            sender.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25, System.Drawing.FontStyle.Regular)
        Else
            sender.BackColor = System.Drawing.Color.LemonChiffon
            sender.ForeColor = System.Drawing.Color.Black
            sender.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25, System.Drawing.FontStyle.Bold)
        End If
        ' The replaced font is released unless it is the group box's, which the button uses
        ' until its first change.
        If fntOld IsNot sender.Parent.Font Then fntOld.Dispose()

    End Sub

#End Region

#Region "フォームロード"

    ''' <summary>
    ''' 画面ロード処理を行う
    ''' </summary>
    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles Me.Load

        ' Setting Checked raises CheckedChanged, which gives the CSV button its bold highlighted
        ' style before the form first appears.
        rdoCsv.Checked = True
        Me.ActiveControl = rdoCsv

    End Sub

#End Region

#Region "実行処理"

    ''' <summary>
    ''' データインポート処理を行う
    ''' </summary>
    Private Sub btnExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles btnExecute.Click

        ' The configured folder settings are joined to the executable's directory by plain string
        ' concatenation, so each one has to start with a backslash: a directory of C:\App and a
        ' setting of \DataBase\ give C:\App\DataBase\.
        Dim strBasePath As String = Path.GetDirectoryName( _
                                System.Reflection.Assembly.GetExecutingAssembly().Location)

        Dim strImportDatabasePath As String = strBasePath + _
                System.Configuration.ConfigurationManager.AppSettings("DataBaseCurFolder")

        Dim strImportReportsPath As String = strBasePath + _
                System.Configuration.ConfigurationManager.AppSettings("ReportsCurFolder")

        Dim fdlg As FolderBrowserDialog = New FolderBrowserDialog
        fdlg.Description = "インポートするフォルダを指定してください。"
        fdlg.RootFolder = Environment.SpecialFolder.Desktop
        fdlg.ShowNewFolderButton = True

        ' The wait cursor is set before the dialog opens, and the Finally block puts it back on
        ' every exit, including the Exit Sub paths and any exception from the copy.
        Me.Cursor = Cursors.WaitCursor

        Try
            If fdlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                If MessageBox.Show("データインポートします。よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

                'マスタ関連の登録データのみインポートする場合
                If rdoCsv.Checked Then
                    '選択したフォルダが指定フォルダであるかどうか
                    If fdlg.SelectedPath.EndsWith(System.Configuration.ConfigurationManager.AppSettings("DataBaseCurFolder").Replace("\", "")) = False Then
                        ' The chosen path has to end with the setting stripped of backslashes, so
                        ' with \DataBase\ the path D:\backup\DataBase passes; the check is
                        ' case-sensitive and also accepts a name such as MyDataBase.
                        MessageBox.Show("DataBaseフォルダを指定してください。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    Else
                        CommonUtil.CopyDirectory(fdlg.SelectedPath, strImportDatabasePath)
                    End If

                    'PDF発行(作成)データのみインポートする場合
                ElseIf rdoPdf.Checked Then
                    '選択したフォルダが指定フォルダであるかどうか
                    If fdlg.SelectedPath.EndsWith(System.Configuration.ConfigurationManager.AppSettings("ReportsCurFolder").Replace("\", "")) = False Then
                        MessageBox.Show("Reportsフォルダを指定してください。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    Else
                        CommonUtil.CopyDirectory(fdlg.SelectedPath, strImportReportsPath)
                    End If
                End If

                ' The success message is reached only when neither folder check has exited early
                ' and no copy has thrown.
                MessageBox.Show("正常に、データインポートが完了しました。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
        Finally
            Me.Cursor = System.Windows.Forms.Cursors.Default
            fdlg.Dispose()
        End Try

    End Sub

#End Region

#Region "画面遷移"

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnCancel.Click
        ' Closing raises FormClosed, which brings the owner form back into view.
        Me.Close()
    End Sub

#End Region


End Class
