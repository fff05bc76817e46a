''' <summary>
''' 計画書１のコピー元選択画面（決定：OK、クリア：Yes、キャンセル：Cancel）
''' </summary>
''' <remarks>SubItems(1)～(4)に、選択した計画書の４つの記入欄を持つ。</remarks>
Public Class frmSelectPlan1

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        With lvSearchItem
            .Columns.Add("ユーザーID", 80, HorizontalAlignment.Left)
            .Columns.Add("本人", 150, HorizontalAlignment.Left)
            .Columns.Add("家族", 150, HorizontalAlignment.Left)
            .Columns.Add("介護認定審査会の意見", 150, HorizontalAlignment.Left)
            .Columns.Add("総合的な援助の方針", 150, HorizontalAlignment.Left)
        End With

        'Plan1Data.csvの場合、データ中の改行は置換「｜」になっているので戻す
        For Each strData As String() In CommonUtil.ReadCsvData("Plan1Data.csv")
            For i As Integer = 0 To strData.Length - 1
                ' Every field of the row, the first column included, has each | turned into CR LF
                ' before the row becomes a list item.
                strData(i) = strData(i).Replace("|", ControlChars.CrLf)
            Next
            lvSearchItem.Items.Add(New ListViewItem(strData))
        Next

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' Leaving DialogResult unset keeps the dialog open; setting it to OK closes a form shown
        ' with ShowDialog.
        If lvSearchItem.SelectedItems.Count = 0 Then
            MessageBox.Show("コピー元の計画書を選択してください。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

End Class
