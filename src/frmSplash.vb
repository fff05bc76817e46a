''' <summary>
''' 起動中・確認中のメッセージを表示するスプラッシュ画面（lblMessageに呼出し元が書き込む）
''' </summary>
Public Class frmSplash

End Class
