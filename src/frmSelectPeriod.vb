''' <summary>
''' 期間選択画面（決定：OK、クリア：Retry、キャンセル：Cancel）
''' </summary>
Public Class frmSelectPeriod

    ''' <param name="selectFlag">セルに期間が設定済みの場合True（クリアを有効にする）</param>
    Public Sub New(ByVal selectFlag As Boolean)

        ' この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        btnClear.Enabled = selectFlag

    End Sub

End Class
