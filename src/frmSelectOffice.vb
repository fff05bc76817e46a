''' <summary>
''' サービス種別と提供事業者の選択画面（決定：OK、クリア：Yes、キャンセル：Cancel）
''' </summary>
''' <remarks>呼出し元がtxtSelectNameに設定したサービス名を、初期選択とする。</remarks>
Public Class frmSelectOffice

    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'サービス種別（コード：名称）
        Dim buf As New Collections.ArrayList
        For Each strData As String() In CommonUtil.ReadCsvData("ServiceMaster.csv")
            ' DictionaryEntry exposes Key and Value properties, which ValueMember and
            ' DisplayMember below name.
            buf.Add(New DictionaryEntry(strData(0), strData(1)))
        Next
        cmbServiceType.DataSource = buf
        cmbServiceType.ValueMember = "Key"
        cmbServiceType.DisplayMember = "Value"
        ' At this point txtSelectName still holds the caller's service name, so its exact match
        ' becomes the first selection; FindStringExact gives -1 when nothing matches, leaving no
        ' item selected. This has to run before the text boxes are cleared below.
        cmbServiceType.SelectedIndex = cmbServiceType.FindStringExact(txtSelectName.Text)

        '提供事業者（事業所マスタ）
        With lvOffice
            .Columns.Add("事業所ID", 80, HorizontalAlignment.Left)
            .Columns.Add("事業所名称", 180, HorizontalAlignment.Left)
            .Columns.Add("住所", 180, HorizontalAlignment.Left)
        End With
        For Each strData As String() In CommonUtil.ReadCsvData("CareOfficeMaster.csv")
            ' Every field of a row becomes a subitem, so SubItems(0) and SubItems(1) in the
            ' selection handler are the first two CSV columns.
            lvOffice.Items.Add(New ListViewItem(strData))
        Next

        txtSelectCode.Clear()
        txtSelectName.Clear()

    End Sub

    Private Sub lvOffice_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvOffice.SelectedIndexChanged

        ' SelectedIndexChanged also fires when the old item is deselected, before the new one is
        ' selected.
        If lvOffice.SelectedItems.Count = 0 Then Exit Sub
        txtSelectCode.Text = lvOffice.SelectedItems(0).SubItems(0).Text
        txtSelectName.Text = lvOffice.SelectedItems(0).SubItems(1).Text

    End Sub

End Class
