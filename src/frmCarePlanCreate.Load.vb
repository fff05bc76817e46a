' Sets up the care-plan editing form: Load builds the user list's columns, reads the user and
' care-office master CSVs, copies the login's office record into officeInfo, and clears and sizes
' the plan 2 and plan 3 spreadsheets with their zoom labels. Me.Tag stays 0 while Load runs and is
' set to 1 once setup finishes. After Load, Shown opens the first plan view by calling its click
' handler. FormClosing asks for confirmation when GetControlModified reports edits. subReadCsvData
' fills either lvSearchItem or listHidden from a Shift_JIS CSV.
Imports System.IO
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class frmCarePlanCreate
    Inherits System.Windows.Forms.Form

#Region "変数宣言"
    '利用者マスタ 変数
    Private bolModifyFlag As Boolean = False '変更ありフラグ
    Private strSelectedKey As String = String.Empty '変更処理対象(選択されたもの）のKey
    ''' <summary>
    ''' Load sets this from the ReportsCurFolder application setting.
    ''' </summary>
    Private strPdfCurFolder As String = String.Empty '前回実行したPDFFileの格納パス

    ''' <summary>
    ''' Zero-based column indexes into lvSearchItem, in the order Load adds the columns. For
    ''' example, 特記事項 is index 13, while the trailing comment beside it in Load shows 14, a
    ''' one-based position.
    ''' </summary>
    Dim LIST_VIEW_COM_ID As Integer = 0
    Dim LIST_VIEW_COM_HI_NO As Integer = 1
    Dim LIST_VIEW_COM_HO_NO As Integer = 2
    Dim LIST_VIEW_COM_USER As Integer = 3
    Dim LIST_VIEW_COM_KANA As Integer = 4
    Dim LIST_VIEW_COM_SEX As Integer = 5
    Dim LIST_VIEW_COM_BDATE As Integer = 6
    Dim LIST_VIEW_COM_ADDRESS As Integer = 7
    Dim LIST_VIEW_COM_CARE As Integer = 8
    Dim LIST_VIEW_COM_NDATE As Integer = 9
    Dim LIST_VIEW_COM_TDATE As Integer = 10
    Dim LIST_VIEW_COM_SDATE As Integer = 11
    Dim LIST_VIEW_COM_EDATE As Integer = 12
    Dim LIST_VIEW_COM_REMARKS As Integer = 13
    Dim LIST_VIEW_COM_NAME1 As Integer = 14
    Dim LIST_VIEW_COM_REL1 As Integer = 15
    Dim LIST_VIEW_COM_ADD1 As Integer = 16
    Dim LIST_VIEW_COM_TEL1 As Integer = 17
    Dim LIST_VIEW_COM_NAME2 As Integer = 18
    Dim LIST_VIEW_COM_REL2 As Integer = 19
    Dim LIST_VIEW_COM_ADD2 As Integer = 20
    Dim LIST_VIEW_COM_TEL2 As Integer = 21

#End Region

    ''' <summary>
    ''' Load reads loginInfo.NAME for the title and loginInfo.OFFICE for the office lookup, and this
    ''' constructor is where that value is supplied.
    ''' </summary>
    Public Sub New(ByVal per1 As SYSTEM_INFO.CareManeMaster)

        ' この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        loginInfo = per1

    End Sub

    Private Sub frmCarePlanCreate_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim wResult As DialogResult

        If GetControlModified() Then
            ' 状態が「変更あり」の場合
            ' 確認メッセージを表示する
            wResult = MessageBox.Show( _
                                "処理中のデータが破棄されます。よろしいですか？", _
                                "確認", _
                                MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Question, _
                                MessageBoxDefaultButton.Button1)

            ' Answering No cancels the close so the edits stay on screen. Answering Yes, or having
            ' no changes, lets the form close.
            If wResult = DialogResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' 初回表示時は[第1表]を選択し、先頭の利用者を表示します。
    ''' </summary>
    Private Sub frmCarePlanCreate_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Setting Checked does not raise Click, so the handler is called directly to run the same
        ' code as a user click.
        btnPlan1.Checked = True
        btnPlan1_Click(btnPlan1, New System.EventArgs())
    End Sub

    Private Sub frmCarePlanCreate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
          Handles MyBase.Load
        Dim i, j, k, l As Integer

        '初期化中
        Me.Tag = 0

        'タイトルへ職員名
        Me.Text = Me.Text & "〔ログイン：" & loginInfo.NAME & "〕"

        ' A column width of 0 hides the column, so only the insured number and user name are
        ' visible. Every column still holds data, because each CSV record fills the subitems by
        ' position.
        With lvSearchItem
            .View = View.Details
            .Columns.Clear()
            .Columns.Add("ユーザーID", 0, HorizontalAlignment.Left)
            .Columns.Add("被保険者番号", 110, HorizontalAlignment.Left)
            .Columns.Add("保険者番号", 0, HorizontalAlignment.Left)
            .Columns.Add("利用者名", 120, HorizontalAlignment.Left)
            .Columns.Add("フリガナ", 0, HorizontalAlignment.Left)
            .Columns.Add("性別", 0, HorizontalAlignment.Left)
            .Columns.Add("生年月日", 0, HorizontalAlignment.Left)
            .Columns.Add("住所", 0, HorizontalAlignment.Left)
            .Columns.Add("介護度", 0, HorizontalAlignment.Left)
            .Columns.Add("認定日", 0, HorizontalAlignment.Left)
            .Columns.Add("依頼届出日", 0, HorizontalAlignment.Left)
            .Columns.Add("限度額適用開始日", 0, HorizontalAlignment.Left)
            .Columns.Add("限度額適用終了日", 0, HorizontalAlignment.Left)
            .Columns.Add("特記事項", 0, HorizontalAlignment.Left)           '14
            .Columns.Add("氏名１", 0, HorizontalAlignment.Left)             '15
            .Columns.Add("続柄１", 0, HorizontalAlignment.Left)             '16
            .Columns.Add("住所１", 0, HorizontalAlignment.Left)             '17
            .Columns.Add("連絡先１", 0, HorizontalAlignment.Left)           '18
            .Columns.Add("氏名２", 0, HorizontalAlignment.Left)             '19
            .Columns.Add("続柄２", 0, HorizontalAlignment.Left)             '20
            .Columns.Add("住所２", 0, HorizontalAlignment.Left)             '21
            .Columns.Add("連絡先２", 0, HorizontalAlignment.Left)           '22

        End With

        '前回の情報保持（利用者マスタから）
        Call subReadCsvData("UserMaster.csv")
        ' Any file name other than UserMaster.csv goes to listHidden and replaces its contents.
        ' Here listHidden ends up holding the care-office rows that the loop below searches.
        Call subReadCsvData("CareOfficeMaster.csv")

        '前回の情報保持（保険者マスタから）
        For i = 0 To listHidden.Items.Count - 1
            ' Only the first row whose first field equals the login's office is used, and Exit For
            ' stops the search there. If no row matches, officeInfo is left unchanged.
            If listHidden.Items(i).SubItems(0).Text = loginInfo.OFFICE Then
                officeInfo.setCareOfiiceMaster(listHidden.Items(i).SubItems(0).Text, _
                                                listHidden.Items(i).SubItems(1).Text, _
                                                listHidden.Items(i).SubItems(2).Text)
                Exit For
            End If
        Next i

        '初期化
        Call setControlInit()

        'スプレッド初期化
        txtRiyosyaName2.Clear()
        dtpMakeDate2.Value = Now
        With spdPlan2_Sheet1
            For i = 0 To .RowCount - 1
                .Rows(i).Height = SPRED2_DEF_ROW_HEIGHT

                For j = 0 To .ColumnCount - 1
                    .Cells(i, j).Text = String.Empty
                    ' These two columns are given the Boolean False after their text is cleared.
                    If j = SPRED_INDEX_C_RECFG Or j = SPRED_INDEX_C_KYUHU Then
                        .Cells(i, j).Value = False
                    End If
                Next j
            Next i
        End With

        'スプレッド初期化
        txtRiyosyaName3.Clear()
        dtpMakeDate3.Value = Now

        txtServiceMemo1.Clear()
        txtServiceMemo2.Clear()

        With spdPlan3_Sheet1
            For k = 0 To .RowCount - 1
                .Rows(k).Height = SPRED3_DEF_ROW_HEIGHT
                For l = 0 To .ColumnCount - 1
                    .Cells(k, l).Text = String.Empty
                    .Cells(k, l).BackColor = Color.White
                Next
            Next
        End With

        '_利用者データ変更比較用
        Call getDiffDisplay(strPreRiyosyaInfo)

        'PDF出力時アプリケーション
        strPdfCurFolder = System.Configuration.ConfigurationManager.AppSettings("ReportsCurFolder")

        '緊急時用初期化
        Call Set_InitEmergencySpred()

        '計画書２初期化
        Call Set_InitPlan2Spred()
        spdPlan2.ZoomFactor = 0.8
        ' The label shows the zoom as a whole percent. For example, 0.8 × 100 rounds to 80 and
        ' displays as "80％".
        lblZoomPlan2.Tag = Math.Truncate(Math.Round(spdPlan2.ZoomFactor * 100))
        lblZoomPlan2.Text = lblZoomPlan2.Tag.ToString & "％"

        '計画書３－１（個人用）
        Call Set_InitPlan3Spred()
        spdPlan3.ZoomFactor = 0.85
        ' Multiplying 0.85 × 100 in floating point can give slightly more than 85, so Round is
        ' applied before Truncate to make the Tag and label read 85.
        lblZoomPlan3.Tag = Math.Truncate(Math.Round(spdPlan3.ZoomFactor * 100))
        lblZoomPlan3.Text = lblZoomPlan3.Tag.ToString & "％"

        '初期完了
        Me.Tag = 1

    End Sub

    ' 【処理名】外部ＣＳＶファイルを引数に渡して、listviewへの取り込みを行う。
    ' 【機能説明】csvデータを、１レコードずつ読み込んでListViewに設定する。
    ' 【備考】カレントディレクトリ配下のCSVDATAフォルダから読み込む。
    Private Sub subReadCsvData(ByVal csvFileName As String)
        ' CSVファイル(ファイル名称引数より取得)
        Dim dirName As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
        ' The path is built by plain string concatenation, so the DataBaseCurFolder setting must
        ' supply the separators itself. For example, a setting of "\CSVDATA\" gives the
        ' executable's folder followed by \CSVDATA\UserMaster.csv.
        Dim cDataDir As String = dirName & System.Configuration.ConfigurationManager.AppSettings("DataBaseCurFolder")
        Dim csvPath As String = cDataDir & csvFileName

        Dim arrData As String()
        Dim itemsList As System.Windows.Forms.ListViewItem
        Dim i As Integer

        ' 存在しない場合、終了
        If System.IO.File.Exists(csvPath) = False Then
            ' A missing file always clears listHidden, even when UserMaster.csv was requested. In
            ' that case lvSearchItem keeps whatever items it already had.
            listHidden.Items.Clear()
            Exit Sub
        End If

        ' ファイルが存在する場合、ListViewに読み込む。
        ' CSV用のTextFieldParserオブジェクトを作成
        Dim MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(csvPath, System.Text.Encoding.GetEncoding("shift_jis"))

        ' The Finally block closes the reader even when ReadFields throws on a malformed line.
        ' That exception then passes on to the caller.
        Try
            ' 読み込み
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            ' 区切り文字はコンマ
            MyReader.Delimiters = New String() {","}
            ' Fields in quotes may contain commas, and TrimWhiteSpace strips the spaces around
            ' each field.
            MyReader.HasFieldsEnclosedInQuotes = True
            'フィールドを読み取る際に、フィールド前後のスペースを削除する
            MyReader.TrimWhiteSpace = True

            If csvFileName = "UserMaster.csv" Then
                ' The user list is cleared first, so each call replaces its contents rather than
                ' adding to them.
                lvSearchItem.Items.Clear()

                'フィールドが終端に達するまで読み込む
                While MyReader.EndOfData = False
                    'フィールドの読取り（戻り値：String型()）
                    arrData = MyReader.ReadFields()
                    ' The fields become the item text and its subitems in order. A record with
                    ' fewer fields than there are columns leaves the later columns empty.
                    itemsList = New System.Windows.Forms.ListViewItem(arrData)
                    lvSearchItem.Items.Add(itemsList)

                End While

            Else
                listHidden.Items.Clear()

                'フィールドが終端に達するまで読み込む
                While MyReader.EndOfData = False
                    'フィールドの読取り（戻り値：String型()）
                    arrData = MyReader.ReadFields()

                    ' Plan1Data.csv stores line breaks as "|". Every "|" in every field of each
                    ' record is turned back into CRLF before the row is added.
                    If csvFileName = "Plan1Data.csv" Then
                        'Plan1Data.csvの場合、データ中の改行は置換「｜」になっているので戻す
                        For i = 0 To arrData.Length - 1
                            arrData(i) = arrData(i).Replace("|", ControlChars.CrLf)
                        Next
                    End If

                    itemsList = New System.Windows.Forms.ListViewItem(arrData)
                    listHidden.Items.Add(itemsList)

                End While

            End If
        Finally
            ' 閉じる
            MyReader.Close()
        End Try

    End Sub

End Class
