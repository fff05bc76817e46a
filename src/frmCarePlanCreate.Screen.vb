' Prepares and drives the care-plan entry screen: it resets the common input fields, sets up two
' Spread grids for the emergency contacts and the second table, and switches which of three table
' panels is visible. Each table switch goes through Chk_PlanModified, which asks before discarding
' edits and, on refusal, re-checks the radio button recorded in pnlPlan.Tag, so that Tag must only
' be updated after the check passes. The field bolModifyFlag is cleared both by setControlInit and
' when edits are discarded. Every listed date picker shares one ValueChanged path that rebuilds
' its display format in the Japanese era calendar, and closing the form shows its Owner again.
Partial Public Class frmCarePlanCreate
    Inherits System.Windows.Forms.Form

    ''定数
    Private Const SPRED3_DEF_ROW_HEIGHT As Integer = 12        '共通項目部(Spread3)の規定行の高さ

#Region "初期表示関連"
    ''' <summary>
    ''' 入力項目を初期表示状態に設定します
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setControlInit()

        '○各共通項目設定
        dtpMakeDate1.Value = Now                               '作成日付
        ' The two option groups are reset to their first choices, the first-time option and the
        ' already-applied option, with the other buttons of each group cleared explicitly.
        rdoFirst.Checked = True
        rdoRefer.Checked = False
        rdoContinue.Checked = False
        rdoAlready.Checked = True
        rdoDoing.Checked = False
        ' Each panel's Tag is set to the Tag of its checked radio button, so the panel Tag mirrors
        ' the current choice and can be read without scanning the buttons.
        pnlContinue.Tag = rdoFirst.Tag
        pnlApply.Tag = rdoAlready.Tag
        ' User-specific fields are cleared or set to today; the date pickers take Now because a
        ' picker cannot hold an empty value.
        txtRiyosyaName1.Clear()
        dtpBirthday.Value = Now
        ' An index of -1 leaves the care-type combo with no selection rather than its first item.
        cmbCareType.SelectedIndex = -1
        txtAddress.Clear()
        ' The care manager and office fields are not cleared but filled from loginInfo and
        ' officeInfo, so a fresh screen already shows who is creating the plan.
        txtCareMane.Text = loginInfo.NAME
        txtOfficeName.Text = officeInfo.NAME
        txtOfficeAddress.Text = officeInfo.ADDRESS
        dtpChangeDate.Value = Now
        dtpFirstDate.Value = Now
        dtpNinteiDate.Value = Now
        ' The certification date is set to today and then unchecked, so the picker reads as not
        ' entered even though Value holds a date.
        dtpNinteiDate.Checked = False
        dtpNinteiS.Value = Now
        dtpNinteiE.Value = Now

        '○緊急連絡先(Spread2)初期表示設定

        For ii As Integer = 0 To spdEmergency_Sheet1.RowCount - 1
            For jj As Integer = 0 To spdEmergency_Sheet1.ColumnCount - 1
                spdEmergency_Sheet1.Cells(ii, jj).Text = String.Empty
            Next
        Next


        '○利用者の状況等
        txtRiyosyaMemo.Clear()

        '○家族の状況
        txtFamilyMemo.Clear()

        '○現在利用中の介護以外の保険サービス
        txtOpinion.Clear()

        '●援助の方針
        txtPolicy.Clear()
        ' The three situation check boxes and the free text for the other case are reset together,
        ' so the other-text never survives with its box unchecked.
        chkSingle.Checked = False                              ' 単身
        chkDisease.Checked = False                             ' 認知症
        chkOther.Checked = False                                '　その他
        txtOther.Clear()


        '○各変数初期化
        bolModifyFlag = False

    End Sub
#End Region
#Region "画面操作関連"
    ''' <summary>
    ''' MainFormへ戻る処理のイベントです。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        '○終了前処理(フォーム解放)
        Me.Close()

    End Sub
    ''' <summary>
    ''' 呼び出し元の画面を表示状態にします
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmCarePlanCreate_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        'MainFormへ戻る

        '親画面を前面に表示
        Me.Owner.Show()

    End Sub
    ''' <summary>
    ''' コンボボックス、リストビューのキーイベントを無効にします
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Set_ComKeyDownCancel(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles cmbCareType.KeyDown, lvSearchItem.KeyDown, _
    dtpBirthday.KeyDown, dtpNinteiDate.KeyDown, dtpNinteiS.KeyDown, dtpNinteiE.KeyDown
        ' Marking the key handled keeps it from reaching the control's own processing, so the
        ' combo, list view and date pickers are changed with the mouse rather than by keys.
        e.Handled = True
    End Sub
    ''' <summary>
    ''' コンボボックス、リストビューのキープレスイベントを無効にします
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Set_ComKeyPressCancel(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles cmbCareType.KeyPress, lvSearchItem.KeyPress, _
    dtpBirthday.KeyPress, dtpNinteiDate.KeyPress, dtpNinteiS.KeyPress, dtpNinteiE.KeyPress
        ' KeyPress is cancelled as well as KeyDown, because typed characters arrive through
        ' KeyPress and would otherwise still select combo items or edit picker fields.
        e.Handled = True
    End Sub
    ''' <summary>
    ''' 特定キーが押されたときに反応するイベントです。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmCarePlanCreate_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

    End Sub
    ''' <summary>
    ''' RadioButtonが選択されたときにBackColorを設定します。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Set_PlanRadioSetColor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlan1.CheckedChanged, btnPlan2.CheckedChanged, btnPlan3.CheckedChanged
        ' The current font is held before it is replaced, because after the assignment the button
        ' no longer refers to it.
        Dim fntOld As Font = sender.Font
        If sender.Checked = False Then
            sender.BackColor = Color.Empty
            ' Both states use the same face and size and differ only in weight and back color, so
            ' the plan buttons keep their layout when the selection moves between them.
            sender.Font = New Font("ＭＳ ゴシック", 16, FontStyle.Regular)
        Else
            sender.BackColor = Color.LightCyan
            sender.Font = New Font("ＭＳ ゴシック", 16, FontStyle.Bold)
        End If
        ' The replaced font is the button's own, so it is released here.
        fntOld.Dispose()
    End Sub
    ''' <summary>
    ''' RadioButtonが選択されたときにBackColorを設定します。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Set_ModeRadioSetColor(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Same highlighting pattern as the plan buttons but with a 14-point font and a yellow back
        ' color for the checked state.
        If sender.Checked = False Then
            sender.BackColor = Color.Empty
            sender.Font = New Font("ＭＳ ゴシック", 14, FontStyle.Regular)
        Else
            sender.BackColor = Color.Yellow
            sender.Font = New Font("ＭＳ ゴシック", 14, FontStyle.Bold)
        End If
    End Sub

    ''' <summary>
    ''' All nine date pickers share this one handler, so each of them gets its era-based display
    ''' text rebuilt whenever its value changes.
    ''' </summary>
    Private Sub CommonDateTimePicker_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles dtpFirstDate.ValueChanged, dtpChangeDate.ValueChanged, dtpMakeDate1.ValueChanged, _
        dtpBirthday.ValueChanged, dtpNinteiDate.ValueChanged, dtpNinteiS.ValueChanged, dtpNinteiE.ValueChanged, _
        dtpMakeDate2.ValueChanged, dtpMakeDate3.ValueChanged
        ComDtp_ValueChanged(sender)
    End Sub
    ''' <summary>
    ''' DateTimePickerのカレンダーの表示を和暦に設定します。
    ''' </summary>
    ''' <param name="dtpControl"></param>
    ''' <remarks></remarks>
    Private Sub ComDtp_ValueChanged(ByRef dtpControl As DateTimePicker)

        ' A fresh ja-JP culture is given the Japanese calendar, so the gg specifier yields the era
        ' name and y yields the year within that era instead of the Gregorian year.
        Dim jpCal As New System.Globalization.JapaneseCalendar
        Dim cultureInfo As New System.Globalization.CultureInfo("ja-JP")
        cultureInfo.DateTimeFormat.Calendar = jpCal

        With dtpControl

            ' Only the era and year are turned into fixed text here; for example, a value in era
            ' year 5 gives the era name followed by "5" plus the literal pattern 年M月d日, so the
            ' picker itself fills in month and day, while the era and year stay as captured text
            ' until the next ValueChanged rebuilds them.
            .CustomFormat = .Value.ToString("gg y", cultureInfo) & "年M月d日"

        End With

    End Sub

    ''' <summary>
    ''' モードが変更される前のキー入力データが有る場合は確認を行います
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Chk_PlanModified()

        ' The prompt appears only when the form's Tag equals 1 and GetControlModified reports
        ' changes; otherwise the function falls through and returns True at once.
        If Me.Tag = 1 AndAlso GetControlModified() Then
            Dim intRtn As DialogResult
            intRtn = MessageBox.Show("処理中のデータが破棄されます。よろしいですか？", "確認", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If intRtn = DialogResult.No Then
                ' pnlPlan.Tag still holds the table shown before this click, because the click
                ' handlers update it only after this check passes, so matching it against each
                ' button's Tag restores the previous selection.
                Select Case pnlPlan.Tag
                    Case btnPlan1.Tag
                        ' Re-checking the old button also raises CheckedChanged, so
                        ' Set_PlanRadioSetColor moves the highlight back to it.
                        btnPlan1.Checked = True
                    Case btnPlan2.Tag
                        btnPlan2.Checked = True
                    Case btnPlan3.Tag
                        btnPlan3.Checked = True
                End Select
                ' False makes the calling click handler exit before any panel is shown or hidden.
                Return False
            Else
                ' On discard the flag is cleared and getDiffDisplay is called with
                ' strPreRiyosyaInfo before the caller switches panels.
                bolModifyFlag = False
                getDiffDisplay(strPreRiyosyaInfo)

            End If
        End If
        Return True

    End Function


    ''' <summary>
    ''' 画面表示モードを[第1表]に変更します。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnPlan1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlan1.Click

        ' The confirmation runs before anything changes, so a refusal leaves the current panel and
        ' pnlPlan.Tag untouched.
        If Chk_PlanModified() = False Then Exit Sub

        pnlPlan1.Visible = True
        pnlPlan2.Visible = False
        pnlPlan3.Visible = False

        ' Copy is enabled only while the first table is shown; the other two table handlers turn
        ' it off.
        btnCopy.Enabled = True                                  'コピーボタン有効
        ' The new mode is recorded only after the panels are switched; Chk_PlanModified relies on
        ' this to revert a refused change.
        pnlPlan.Tag = btnPlan1.Tag
        ' The list-view click handler is called directly with empty event args so the item
        ' selected in lvSearchItem is handled again for the newly shown table.
        lvSearchItem_Click(lvSearchItem, New EventArgs)
        lvSearchItem.Focus()

    End Sub
    ''' <summary>
    ''' 画面表示モードを[第2表]に変更します。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnPlan2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlan2.Click

        ' Same sequence as the first table: confirm, show only panel 2, disable copy, record the
        ' mode, then rerun the list click.
        If Chk_PlanModified() = False Then Exit Sub

        pnlPlan1.Visible = False
        pnlPlan2.Visible = True
        pnlPlan3.Visible = False

        btnCopy.Enabled = False                                 'コピーボタン無効
        pnlPlan.Tag = btnPlan2.Tag
        lvSearchItem_Click(lvSearchItem, New EventArgs)
        lvSearchItem.Focus()

    End Sub
    ''' <summary>
    ''' 画面表示モードを[第3表]に変更します。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnPlan3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlan3.Click

        ' Same sequence again for the third table, which also leaves copy disabled.
        If Chk_PlanModified() = False Then Exit Sub

        pnlPlan1.Visible = False
        pnlPlan2.Visible = False
        pnlPlan3.Visible = True

        btnCopy.Enabled = False                                 'コピーボタン無効
        pnlPlan.Tag = btnPlan3.Tag
        lvSearchItem_Click(lvSearchItem, New EventArgs)
        lvSearchItem.Focus()

    End Sub
#End Region
#Region "spread関連初期化処理"
    ''' <summary>
    ''' 第4表の、[2.緊急連絡先]の初期設定用メソッドです。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_InitEmergencySpred()

        Dim bldFont As Font                                 'Spread表示用フォント
        Dim objStyle As FarPoint.Win.Spread.CellType.TextCellType
        Dim objCell As FarPoint.Win.Spread.Cell
        Dim objInputMap As FarPoint.Win.Spread.InputMap

        Dim w As Short, i As Short, j As Short

        ' Layout is suspended while cells, widths and headers are set and resumed at the end of
        ' the method, so the grid redraws once.
        spdEmergency.SuspendLayout()

        '=========================================================================================================
        '   ○ 初期設定（続き）
        '=========================================================================================================

        'ヘッダーセルが凹まない
        spdEmergency.ActiveSheet.ColumnHeader.DefaultStyle.Renderer = New MyEnhancedColumnHeaderRenderer()
        ' The custom header renderers keep header cells from being drawn as pressed.
        spdEmergency.ActiveSheet.RowHeader.DefaultStyle.Renderer = New MyEnhancedRowHeaderRenderer()

        ' Selection works on whole rows, and the sheet's ReadOnly operation mode together with the
        ' locked read-only cells below keeps the contacts from being edited in the grid.
        spdEmergency.ActiveSheet.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.Both
        spdEmergency.ActiveSheet.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        spdEmergency.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        spdEmergency.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never  ' 画面分割しない
        spdEmergency.ActiveSheet.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly


        ' Both scroll bars are hidden, so the two rows and the set column widths must fit inside
        ' the control.
        spdEmergency.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never                                        'V容量スクロールバー非表示
        spdEmergency.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never                                      'H容量スクロールバー非表示
        spdEmergency.RetainSelectionBlock = False

        '◎行・列サイズ変更を無効にします。
        For i = 0 To spdEmergency_Sheet1.RowCount - 1
            spdEmergency_Sheet1.Rows(i).Resizable = False
        Next i
        For j = 0 To spdEmergency_Sheet1.ColumnCount - 1
            spdEmergency_Sheet1.ColumnHeader.Columns(j).Resizable = False
        Next j

        '========================================================================================================
        '   表のFORMATを取得する
        '========================================================================================================

        bldFont = New Font("ＭＳ ゴシック", 11)

        With spdEmergency.ActiveSheet
            ' The sheet is fixed at two contact rows, with columns up to SPRED_EMERGENCY_MAX_COL.
            .RowCount = 2
            .ColumnCount = SPRED_EMERGENCY_MAX_COL
            '=====================================================================================================
            '列項目定義
            '=====================================================================================================
            For w = 0 To .ColumnCount - 1
                For i = 0 To .RowCount - 1
                    ' A new text cell type is made for each cell, and its MaxLength is set after
                    ' it is assigned to the cell.
                    objStyle = New FarPoint.Win.Spread.CellType.TextCellType

                    '読み込み専用の設定
                    objStyle.ReadOnly = True

                    objCell = .Cells(i, w)
                    objCell.Font = bldFont
                    objCell.CellType = objStyle
                    objCell.Locked = True
                    objCell.CanFocus = True
                    objCell.TabStop = True
                    ' 電話番号のImeModeは入力モードOFF
                    If w = SPRED_INDEX_EMERGENCY_TEL Then
                        objCell.ImeMode = Windows.Forms.ImeMode.Disable
                    Else
                        objCell.ImeMode = Windows.Forms.ImeMode.On
                    End If
                    Select Case w
                        ' Name and relationship allow 20 characters and the phone number 13; the
                        ' remaining columns, such as the address, allow 80.
                        Case SPRED_INDEX_EMERGENCY_NAM, SPRED_INDEX_EMERGENCY_COT
                            objStyle.MaxLength = 20
                        Case SPRED_INDEX_EMERGENCY_TEL
                            objStyle.MaxLength = 13
                        Case Else
                            objStyle.MaxLength = 80
                    End Select
                    objCell.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                    objCell.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                    objCell.Text = String.Empty
                Next i
                Select Case w
                    ' Name and relationship are 180 wide, the address 380, and any other column
                    ' such as the phone 175.
                    Case SPRED_INDEX_EMERGENCY_NAM, SPRED_INDEX_EMERGENCY_COT
                        .Columns(w).Width = 180
                    Case SPRED_INDEX_EMERGENCY_ADD
                        .Columns(w).Width = 380
                    Case Else
                        .Columns(w).Width = 175
                End Select
            Next w
            ' 緊急連絡先先行表示
            .ColumnHeader.Cells(0, SPRED_INDEX_EMERGENCY_NAM).Value = "氏　名"
            .ColumnHeader.Cells(0, SPRED_INDEX_EMERGENCY_COT).Value = "続　柄"
            .ColumnHeader.Cells(0, SPRED_INDEX_EMERGENCY_ADD).Value = "住　所"
            .ColumnHeader.Cells(0, SPRED_INDEX_EMERGENCY_TEL).Value = "連絡先"

        End With


        'SpreadキーによるCopy&Paste禁止処理
        'Deletキー(Clear)及びCopy&Paste禁止処理
        objInputMap = spdEmergency.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused)
        ' F2 to F4 are mapped to no action while focus is anywhere inside this grid, so they do
        ' not start their default Spread actions.
        objInputMap.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.None)
        objInputMap.Put(New FarPoint.Win.Spread.Keystroke(Keys.F3, Keys.None), FarPoint.Win.Spread.SpreadActions.None)
        objInputMap.Put(New FarPoint.Win.Spread.Keystroke(Keys.F4, Keys.None), FarPoint.Win.Spread.SpreadActions.None)
        spdEmergency.ResumeLayout(True)

    End Sub
    ''' <summary>
    ''' spredの初期設定用メソッド(第2表)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_InitPlan2Spred()

        'spread3を初期化
        spdPlan2.SuspendLayout()
        'ヘッダーセルが凹まない
        spdPlan2.ActiveSheet.ColumnHeader.DefaultStyle.Renderer = New MyEnhancedColumnHeaderRenderer()
        ' The custom header renderers are applied here too, so headers are not drawn as pressed.
        spdPlan2.ActiveSheet.RowHeader.DefaultStyle.Renderer = New MyEnhancedRowHeaderRenderer()
        spdPlan2.RetainSelectionBlock = False
        ' With EditModeReplace on, typing into a cell replaces its content instead of appending to
        ' it.
        spdPlan2.EditModeReplace = True
        spdPlan2.ActiveSheet.Columns.Default.Resizable = False
        spdPlan2.ActiveSheet.Rows.Default.Resizable = False

        ''Spreadキーによる複写、ロック解除対策
        Dim objInputMap As FarPoint.Win.Spread.InputMap

        ' Each master gets a pair of lists: display text for the combo items and matching codes
        ' for ItemData, kept in the same order so index N of one matches index N of the other.
        Dim typeComList As New ArrayList
        Dim typeComListData As New ArrayList
        Dim helpComList As New ArrayList
        Dim helpComListData As New ArrayList
        Dim sericeComList As New ArrayList
        Dim sericeComListData As New ArrayList

        '種別マスタをコンボボックスにセット
        subReadCsvData("ServiceMaster.csv")
        For cnt As Integer = 0 To listHidden.Items.Count - 1
            ' Sub item 0 supplies the code and sub item 1 the display text, so a loaded row with a
            ' code and a name shows the name in the combo and stores the code as its item data.
            typeComListData.Add(listHidden.Items.Item(cnt).SubItems(0).Text)
            typeComList.Add(listHidden.Items.Item(cnt).SubItems(1).Text)
        Next cnt
        '事業所マスタをコンボボックスにセット
        '（コード：事業所名）
        subReadCsvData("CareOfficeMaster.csv")
        For cnt As Integer = 0 To listHidden.Items.Count - 1
            helpComListData.Add(listHidden.Items.Item(cnt).SubItems(0).Text)
            helpComList.Add(listHidden.Items.Item(cnt).SubItems(1).Text)
        Next cnt
        '頻度マスタをコンボボックスにセット
        subReadCsvData("HelpNumsMaster.csv")
        For cnt As Integer = 0 To listHidden.Items.Count - 1
            sericeComListData.Add(listHidden.Items.Item(cnt).SubItems(0).Text)
            sericeComList.Add(listHidden.Items.Item(cnt).SubItems(1).Text)
        Next cnt


        With spdPlan2.ActiveSheet
            ' The sheet gets 25 rows, which the merge loop below groups in blocks of
            ' SPRED_CELL_DEFAULT_SPAN rows starting at row 0.
            .RowCount = 5 * 5
            .ColumnCount = SPRED_PLAN_MAX_COL
            ' Two header rows hold the grouped headings in row 0 and the column headings in row 1.
            .ColumnHeader.RowCount = 2

            For ii As Integer = 0 To .RowCount - 1
                .Rows(ii).Height = SPRED2_DEF_ROW_HEIGHT
                For jj As Integer = 0 To .ColumnCount - 1

                    ' The record column is hidden; it is still given a check box cell type below,
                    ' so its values exist without being shown.
                    If jj = SPRED_INDEX_C_RECFG Then
                        .Columns(jj).Visible = False
                    Else
                        .Columns(jj).Visible = True
                    End If

                    Select Case jj
                        ' Period cells are multiline, locked, with the IME off and a grey
                        ' background, so they are not typed into directly.
                        Case SPRED_INDEX_C_STRBT, SPRED_INDEX_C_SHOBT, SPRED_INDEX_C_SERBT   '長期目標(期間)または、短期目標(期間)
                            Dim typeMultiText As New FarPoint.Win.Spread.CellType.TextCellType()
                            typeMultiText.Multiline = True
                            typeMultiText.WordWrap = True
                            .Cells(ii, jj).ImeMode = Windows.Forms.ImeMode.Disable
                            .Cells(ii, jj).Locked = True
                            .Cells(ii, jj).CellType = typeMultiText
                            .Cells(ii, jj).BackColor = SystemColors.Control
                            .Cells(ii, jj).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                            .Cells(ii, jj).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
                        ' The record and benefit columns are check boxes, centered in their cells.
                        Case SPRED_INDEX_C_RECFG, SPRED_INDEX_C_KYUHU  '給付または、提供終了
                            Dim typeCheck As New FarPoint.Win.Spread.CellType.CheckBoxCellType()
                            .Cells(ii, jj).ImeMode = Windows.Forms.ImeMode.Disable
                            .Cells(ii, jj).CellType = typeCheck
                            .Cells(ii, jj).BackColor = SystemColors.Control
                            .Cells(ii, jj).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                            .Cells(ii, jj).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                        ' These combos are not editable and report ItemData as their value, so the
                        ' cell holds the code from sub item 0 rather than the displayed name.
                        Case SPRED_INDEX_C_SKIND, SPRED_INDEX_C_SJIGY  'サービス種別または、提供事業所(ID)
                            Dim typeCombo As New FarPoint.Win.Spread.CellType.ComboBoxCellType
                            ' The service-kind column takes the lists from the first file and the
                            ' provider column the lists from the second; both show up to 20 items
                            ' at once.
                            If jj = SPRED_INDEX_C_SKIND Then
                                typeCombo.Items = typeComList.ToArray(GetType(String))
                                typeCombo.ItemData = typeComListData.ToArray(GetType(String))
                            Else
                                typeCombo.Items = helpComList.ToArray(GetType(String))
                                typeCombo.ItemData = helpComListData.ToArray(GetType(String))
                            End If
                            typeCombo.Editable = False
                            typeCombo.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.ItemData
                            typeCombo.MaxDrop = 20
                            .Cells(ii, jj).ImeMode = Windows.Forms.ImeMode.Disable
                            .Cells(ii, jj).CellType = typeCombo
                            .Cells(ii, jj).BackColor = SystemColors.Control
                            .Cells(ii, jj).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                            .Cells(ii, jj).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
                        ' The frequency combo is editable and has no ItemData, so the cell keeps
                        ' whatever text is chosen or typed, with the IME on for Japanese input.
                        Case SPRED_INDEX_C_USENM    '頻度
                            Dim typeCombo As New FarPoint.Win.Spread.CellType.ComboBoxCellType
                            typeCombo.Editable = True
                            typeCombo.Items = sericeComList.ToArray(GetType(String))
                            typeCombo.MaxDrop = 20
                            .Cells(ii, jj).ImeMode = Windows.Forms.ImeMode.On
                            .Cells(ii, jj).CellType = typeCombo
                            .Cells(ii, jj).BackColor = SystemColors.Control
                            .Cells(ii, jj).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                            .Cells(ii, jj).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
                        ' Any other column is a multiline wrapping text cell with the IME on and
                        ' no lock.
                        Case Else
                            Dim typeMultiText As New FarPoint.Win.Spread.CellType.TextCellType()
                            typeMultiText.Multiline = True
                            typeMultiText.WordWrap = True
                            .Cells(ii, jj).ImeMode = Windows.Forms.ImeMode.On
                            .Cells(ii, jj).CellType = typeMultiText
                            .Cells(ii, jj).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                            .Cells(ii, jj).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
                    End Select
                Next
            Next

            ' Widths are set per column; columns that fall into Case Else keep the sheet's default
            ' width.
            For jj As Integer = 0 To .ColumnCount - 1
                Select Case jj
                    Case SPRED_INDEX_C_NEEDS
                        .Columns(jj).Width = 134.4
                    Case SPRED_INDEX_C_STROG, SPRED_INDEX_C_SHORT
                        .Columns(jj).Width = 100.8
                    Case SPRED_INDEX_C_SKIND
                        .Columns(jj).Width = 117.6
                    Case SPRED_INDEX_C_STRBT, SPRED_INDEX_C_SHOBT, SPRED_INDEX_C_USENM, SPRED_INDEX_C_SERBT
                        .Columns(jj).Width = 75.6
                    Case SPRED_INDEX_C_SERVI
                        .Columns(jj).Width = 201.6
                    Case SPRED_INDEX_C_SJIGY
                        .Columns(jj).Width = 176.4
                    Case SPRED_INDEX_C_RECFG, SPRED_INDEX_C_KYUHU
                        .Columns(jj).Width = 33.6
                    Case Else
                End Select
            Next

            ' Record and needs headings span both header rows, while the goal and support headings
            ' in row 0 span 4 and 6 columns; this needs the four goal columns to sit side by side
            ' from SPRED_INDEX_C_STROG and the six support columns from SPRED_INDEX_C_SERVI.
            .ColumnHeader.Cells(0, SPRED_INDEX_C_RECFG).Value = "記録"
            .ColumnHeader.Cells(0, SPRED_INDEX_C_RECFG).RowSpan = 2
            .ColumnHeader.Cells(0, SPRED_INDEX_C_NEEDS).Value = "生活全般の解決す" & vbCrLf & "べき課題(ニーズ)"
            .ColumnHeader.Cells(0, SPRED_INDEX_C_NEEDS).RowSpan = 2
            .ColumnHeader.Cells(0, SPRED_INDEX_C_STROG).Value = "目標"
            .ColumnHeader.Cells(0, SPRED_INDEX_C_STROG).ColumnSpan = 4
            .ColumnHeader.Cells(1, SPRED_INDEX_C_STROG).Value = "長期目標"
            .ColumnHeader.Cells(1, SPRED_INDEX_C_STRBT).Value = "(期間)"
            .ColumnHeader.Cells(1, SPRED_INDEX_C_SHORT).Value = "短期目標"
            .ColumnHeader.Cells(1, SPRED_INDEX_C_SHOBT).Value = "(期間)"
            .ColumnHeader.Cells(0, SPRED_INDEX_C_SERVI).Value = "援助内容"
            .ColumnHeader.Cells(0, SPRED_INDEX_C_SERVI).ColumnSpan = 6
            .ColumnHeader.Cells(1, SPRED_INDEX_C_SERVI).Value = "サービス内容"
            .ColumnHeader.Cells(1, SPRED_INDEX_C_KYUHU).Value = "給付"
            .ColumnHeader.Cells(1, SPRED_INDEX_C_SKIND).Value = "サービス種別"
            .ColumnHeader.Cells(1, SPRED_INDEX_C_SJIGY).Value = "サービス提供事業者"
            .ColumnHeader.Cells(1, SPRED_INDEX_C_USENM).Value = "頻度"
            .ColumnHeader.Cells(1, SPRED_INDEX_C_SERBT).Value = "期間"

            ''行のセルを結合
            For ii As Integer = 0 To .RowCount - 1 Step SPRED_CELL_DEFAULT_SPAN
                ''列項目定義
                .Cells(ii, SPRED_INDEX_C_RECFG).RowSpan = SPRED_CELL_DEFAULT_SPAN
                ' For each block of rows, the record, needs, goal, period and service-content
                ' cells are merged, so each of these appears once per block, while benefit, kind,
                ' provider, frequency and period stay one per row.
                .Cells(ii, SPRED_INDEX_C_NEEDS).RowSpan = SPRED_CELL_DEFAULT_SPAN
                .Cells(ii, SPRED_INDEX_C_STROG).RowSpan = SPRED_CELL_DEFAULT_SPAN
                .Cells(ii, SPRED_INDEX_C_STRBT).RowSpan = SPRED_CELL_DEFAULT_SPAN
                .Cells(ii, SPRED_INDEX_C_SHORT).RowSpan = SPRED_CELL_DEFAULT_SPAN
                .Cells(ii, SPRED_INDEX_C_SHOBT).RowSpan = SPRED_CELL_DEFAULT_SPAN
                .Cells(ii, SPRED_INDEX_C_SERVI).RowSpan = SPRED_CELL_DEFAULT_SPAN
            Next

        End With


        '複写、ロック解除対策
        'Deletキー及びCopy&Paste禁止処理
        ' While the grid has focus, Ctrl+V is bound to pasting values only and Delete clears the
        ' cell, so the cell types set above stay in place.
        objInputMap = spdPlan2.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        objInputMap.Put(New FarPoint.Win.Spread.Keystroke(Keys.V, Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardPasteValues)
        objInputMap.Put(New FarPoint.Win.Spread.Keystroke(Keys.Delete, Keys.None), FarPoint.Win.Spread.SpreadActions.ClearCell)

        'Deletキー(Clear)及びCopy&Paste禁止処理
        ' F2 to F4 do nothing while focus is anywhere inside the grid.
        objInputMap = spdPlan2.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused)
        objInputMap.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.None)
        objInputMap.Put(New FarPoint.Win.Spread.Keystroke(Keys.F3, Keys.None), FarPoint.Win.Spread.SpreadActions.None)
        objInputMap.Put(New FarPoint.Win.Spread.Keystroke(Keys.F4, Keys.None), FarPoint.Win.Spread.SpreadActions.None)

        ' Layout resumes only after the cell types, spans and key maps are all in place, so the
        ' grid is drawn once in its final state.
        spdPlan2.ResumeLayout(True)

    End Sub
#End Region

End Class
