' Exports application data by copying the database folder, the reports folder or both into a
' folder the user picks, after a yes/no confirmation. The folders come from two app settings
' joined to the executable's directory. Radio buttons choose what is copied and are highlighted in
' bold while checked. Enter and Escape move focus between controls. Closing the form shows its
' owner again, so the form must be opened with an owner.
Imports System.Configuration
Imports System.Data.OleDb
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms.Form

Public Class frmExport


#Region "初期処理"

#Region "キー押下処理"

    ''' <summary>キー押下制御（共通）</summary>
    ''' <remarks>キー押下時の処理開始</remarks>
    Private Sub Set_ComKeyDownCancel(sender As Object, e As KeyEventArgs) 
        'キー操作を無効にする
        e.Handled = True
    End Sub


    ''' <summary>キー押下制御（共通）</summary>
    ''' <remarks>キー押下時の処理開始</remarks>
    Private Sub Set_ComKeyPressCancel(sender As Object, e As KeyPressEventArgs) 
        'キー操作を無効にする
        e.Handled = True
    End Sub

#End Region

#Region "フォームロードイベント"


#Region "色制御"

    ''' <summary>色制御（共通）</summary>
    ''' <remarks>タブ制御</remarks>
    Private Sub Set_ComRisetColor(sender As Object, e As EventArgs) 
        '色を消去
        sender.BackColor = Color.Empty


    End Sub

    ''' <summary>色制御（共通）</summary>
    ''' <remarks>タブ制御</remarks>
    Private Sub Set_ComSelectColor(sender As Object, e As EventArgs) 
        '色設定
        sender.BackColor = Color.LemonChiffon
        ' Only text boxes have their contents selected on entry; other controls just get the
        ' highlight colour.
        If TypeOf sender Is TextBox Then
            sender.SelectAll()
        End If
    End Sub

#End Region


#End Region

#End Region

#Region "フォームイベント"

#Region "ガード関係"

    ''' <summary>キー押下処理制御</summary>
    ''' <remarks>キー押下時の処理開始</remarks>
    Private Sub frm_KeyDown(sender As Object,e As KeyEventArgs) Handles Me.KeyDown
        'KeyDownイベント

        If e.KeyCode = Keys.Enter Then
            'エンターキー

            If Not e.Control Then
                'エンターキー押下
                Me.SelectNextControl(Me.ActiveControl, Not e.Shift, True, True, True)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            'エスケープキー
            If Not e.Control Then
                ' Escape moves focus backward, the same as Shift+Enter.
                Me.SelectNextControl(Me.ActiveControl, False, True, True, True)
            End If
        End If
    End Sub

    ''' <summary>キー押下リセット</summary>
    ''' <remarks>キー押下時の処理キャンセル</remarks>
    Private Sub frm_KeyPress(sender As Object,e As KeyPressEventArgs) Handles Me.KeyPress
        'KeyPressイベント

        'イベントキャンセル
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Enter and Escape are already handled as focus moves in KeyDown, so the character is
            ' marked handled and not processed further.
            e.Handled = True
        ElseIf e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        End If
    End Sub

#End Region


#Region "共通イベント処理"

#Region "ウィンドウ"

    Private Sub frm_FormClosed(sender As Object,e As FormClosedEventArgs) Handles Me.FormClosed
        ' Owner is dereferenced directly, so closing a form shown without an owner raises an
        ' exception here.
        Owner.Show()
    End Sub


#Region "チェック制御"

    Private Sub Set_PlanRadioSetColor(sender As Object,e As EventArgs) Handles rdoCsv.CheckedChanged,rdoAll.CheckedChanged,rdoPdf.CheckedChanged
        ' The current font is captured before it is replaced so that it can be released at the
        ' end.
        Dim fntOld As Font = sender.Font
        If sender.Checked = False Then
            'チェックONになっていない場合
            sender.BackColor = Color.Empty
            sender.ForeColor = Color.Empty
            sender.Font = New Font("ＭＳ ゴシック", 14.25!, FontStyle.Regular)
        Else
            'チェックONになっている場合

            sender.BackColor = Color.LemonChiffon
            sender.ForeColor = Color.Black
            sender.Font = New Font("ＭＳ ゴシック", 14.25!, FontStyle.Bold)
        End If
        ' The replaced font is released unless it is the group box's, which the button uses
        ' until its first change.
        If fntOld IsNot sender.Parent.Font Then fntOld.Dispose()
    End Sub


#End Region


#End Region


#Region "個別イベント処理"

#Region "初期処理"


#Region "フォームロード"

    Private Sub frm_Load(sender As Object,e As EventArgs) Handles Me.Load

        ' Setting Checked raises CheckedChanged, so the bold highlight is applied to the default
        ' choice on load.
        rdoAll.Checked = True

        'アクティブコントロールを「rdoAll」に設定
        Me.ActiveControl = Me.rdoAll
    End Sub

#End Region

#End Region

#End Region

#End Region

#Region "実行処理"

    Private Sub btnExecute_Click(sender As Object,e As EventArgs) Handles btnExecute.Click

        ' The setting values are joined by plain string concatenation, so each must begin with a
        ' path separator.
        Dim apppath As String = IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location) 'ディレクトリ名（\bin\Debug無し）
        Dim DBfrom As String = apppath & ConfigurationManager.AppSettings("DataBaseCurFolder")
        Dim ReportFrom As String = apppath & ConfigurationManager.AppSettings("ReportsCurFolder")

        '選択ダイアログの設定
        Dim fld As New FolderBrowserDialog()

        '上部に表示する説明テキストを指定
        fld.Description = "出力するフォルダを指定してください。"
        'ルートフォルダの指定
        fld.RootFolder = System.Environment.SpecialFolder.Desktop
        ''ユーザーが新しいフォルダを作成するっことができるか
        fld.ShowNewFolderButton = True

        ' The wait cursor is set before the Try block, so Finally restores it on every exit,
        ' including the early Exit Sub when the user answers No.
        Me.Cursor = Cursors.WaitCursor

        Try
            If fld.ShowDialog(Me) = DialogResult.OK Then


                If MessageBox.Show("エクスポートします。よろしいですか？","確認",MessageBoxButtons.YesNo,MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

                ' The same relative setting is appended to the source and destination paths, so
                ' the copy recreates the application's folder layout under the chosen folder. The
                ' Else branch covers the "all" button.
                If rdoCsv.Checked Then
                    CommonUtil.CopyDirectory(DBfrom, fld.SelectedPath & ConfigurationManager.AppSettings("DataBaseCurFolder"))
                ElseIf rdoPdf.Checked Then
                    CommonUtil.CopyDirectory(ReportFrom, fld.SelectedPath & ConfigurationManager.AppSettings("ReportsCurFolder"))

                Else
                    CommonUtil.CopyDirectory(DBfrom, fld.SelectedPath & ConfigurationManager.AppSettings("DataBaseCurFolder"))
                    CommonUtil.CopyDirectory(ReportFrom, fld.SelectedPath & ConfigurationManager.AppSettings("ReportsCurFolder"))
                End If
                ' This message is reached only if every copy returns normally. An exception from
                ' CopyDirectory skips it and propagates after Finally runs.
                MessageBox.Show("正常に、エクスポートが完了しました。","ガイドメッセージ",MessageBoxButtons.OK,MessageBoxIcon.Information)
            End If
        Finally
            Me.Cursor = Cursors.Default
            fld.Dispose()
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As Object,e As EventArgs) Handles btnCancel.Click
        ' Closing raises FormClosed, which shows the owner form again.
        Me.Close()
    End Sub

#End Region

#End Region

End Class
