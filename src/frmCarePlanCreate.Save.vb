' Saves the care plan screen's current page to disk, prints it as a report, and tells whether the
' screen has unsaved changes. A click on Save or Print runs btnPdf_Click, which first calls
' CommonInputCheck. It then builds one record of field values for the selected page, writes the
' grid of plan 2 or plan 3 to an XML file, and prints unless btnPdf.Tag is 1. Next it merges the
' record into the hidden list listHidden by user ID, and subSaveListView writes that list back to
' the page's CSV file. For plan 1, GetControlModified compares getDiffDisplay's output with the
' snapshot strPreRiyosyaInfo; for the other pages it returns bolModifyFlag.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Text

Partial Public Class frmCarePlanCreate
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when the displayed page has changes that have not been saved. Plan 1 is judged
    ''' by content and the other pages by a flag that edit events set.
    ''' </summary>
    Private Function GetControlModified() As Boolean
        Dim strDiffRiyosyaInfo As String = String.Empty
        ' When pnlPlan.Tag equals btnPlan1.Tag, the plan 1 fields are rebuilt into a string for
        ' comparison. For any other tag, the result is bolModifyFlag, which the spdPlan3 edit and
        ' paste handlers set and a completed save clears.
        Select Case pnlPlan.Tag
            Case btnPlan1.Tag
                'データの相違を調べる
                Call getDiffDisplay(strDiffRiyosyaInfo)
            Case Else
                Return bolModifyFlag
        End Select

        ' Any field whose text or checked state differs from the snapshot makes the strings
        ' differ; for example, ticking chkSingle turns a "False" into "True". Undoing an edit by
        ' hand restores an equal string, so the page counts as unmodified again.
        If strDiffRiyosyaInfo <> strPreRiyosyaInfo Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Builds a single string from every plan 1 input, in a fixed order: dates as displayed text,
    ''' radio buttons and check boxes as "True"/"False", and memo texts as typed. The same routine
    ''' produces both the snapshot and the current value, so the two stay comparable only while both
    ''' go through it.
    ''' </summary>
    Private Sub getDiffDisplay(ByRef strDiffRiyosyaInfo As String)
       
        ' The ByRef argument is cleared first, so whatever the caller passes in is discarded
        ' rather than appended to.
        strDiffRiyosyaInfo = String.Empty

        ' The field order here must stay identical between the snapshot call and the comparison
        ' call; adding a control to only one of them is not possible because both use this
        ' routine.
        strDiffRiyosyaInfo = strDiffRiyosyaInfo & dtpMakeDate1.Text
        strDiffRiyosyaInfo = strDiffRiyosyaInfo & rdoFirst.Checked.ToString
        strDiffRiyosyaInfo = strDiffRiyosyaInfo & rdoRefer.Checked.ToString
        strDiffRiyosyaInfo = strDiffRiyosyaInfo & rdoContinue.Checked.ToString
        strDiffRiyosyaInfo = strDiffRiyosyaInfo & rdoAlready.Checked.ToString
        strDiffRiyosyaInfo = strDiffRiyosyaInfo & rdoDoing.Checked.ToString
        strDiffRiyosyaInfo = strDiffRiyosyaInfo & dtpChangeDate.Text
        strDiffRiyosyaInfo = strDiffRiyosyaInfo & dtpFirstDate.Text
        strDiffRiyosyaInfo = strDiffRiyosyaInfo & txtRiyosyaMemo.Text
        strDiffRiyosyaInfo = strDiffRiyosyaInfo & txtFamilyMemo.Text
        strDiffRiyosyaInfo = strDiffRiyosyaInfo & txtOpinion.Text
        strDiffRiyosyaInfo = strDiffRiyosyaInfo & txtPolicy.Text
        strDiffRiyosyaInfo = strDiffRiyosyaInfo & chkSingle.Checked.ToString
        strDiffRiyosyaInfo = strDiffRiyosyaInfo & chkDisease.Checked.ToString
        strDiffRiyosyaInfo = strDiffRiyosyaInfo & chkOther.Checked.ToString
        strDiffRiyosyaInfo = strDiffRiyosyaInfo & txtOther.Text

    End Sub

    ''' <summary>
    ''' 帳票出力ボタンが押された（保存と帳票出力）
    ''' </summary>
    Private Sub btnPdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPdf.Click

        ' If the user list is enabled but has no selection, the item whose index is stored in
        ' lvSearchItem.Tag is selected again, so that SelectedItems(0) below has an item to read.
        If lvSearchItem.Enabled And lvSearchItem.SelectedItems.Count = 0 Then
            lvSearchItem.Items.Item(lvSearchItem.Tag).Selected = True
        End If

        ' The ID column of the selected list item must match strSelectedKey, the key whose data is
        ' on screen; otherwise the save stops so that one user's input is never stored under
        ' another user's ID.
        If lvSearchItem.SelectedItems(0).SubItems(LIST_VIEW_COM_ID).Text <> strSelectedKey Then
            MessageBox.Show("利用者が正常に選択されていません。再度、クリックしてください。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        '入力チェック
        If CommonInputCheck() = False Then
            ' CommonInputCheck shows its own message and focuses the offending control, so this
            ' path only stops.
            Exit Sub
        End If

        ' The outer Try reports any exception from the save as a message. The inner Try/Finally
        ' re-enables the form on every exit, including the Exit Sub paths after a failed print or
        ' write.
        Try
            Try
                ' The form is disabled for the whole save so that a second click or an edit cannot
                ' change the fields while the record is being built and written.
                Me.Enabled = False

                Dim strFileName As String = String.Empty
                Dim strArray() As String

                ' Exactly one page is handled per click: plan 1 if its button is checked,
                ' otherwise plan 2, otherwise plan 3 by default. Each branch sets the CSV file
                ' name and the record layout for that page.
                If btnPlan1.Checked Then
                    '計画書１
                    strFileName = "Plan1Data.csv"
                    ' ReDim (13) gives 14 elements, indexes 0 to 13. The element count also sets
                    ' how many hidden columns listHidden gets, and so how many fields each line of
                    ' Plan1Data.csv has.
                    ReDim strArray(13)
                    strArray(0) = strSelectedKey     'ID
                    strArray(1) = txtRiyosyaMemo.Text
                    strArray(2) = txtFamilyMemo.Text
                    strArray(3) = txtOpinion.Text
                    strArray(4) = txtPolicy.Text
                    ' Each check box is stored as "1" when checked and "0" when not.
                    If chkSingle.Checked = True Then
                        strArray(5) = "1"
                    Else
                        strArray(5) = "0"
                    End If
                    If chkDisease.Checked = True Then
                        strArray(6) = "1"
                    Else
                        strArray(6) = "0"
                    End If
                    If chkOther.Checked = True Then
                        strArray(7) = "1"
                    Else
                        strArray(7) = "0"
                    End If
                    strArray(8) = txtOther.Text
                    ' Dates are formatted with the "yyyy/MM/dd" pattern, for example 2024/04/01,
                    ' rather than the control's display text.
                    strArray(9) = dtpMakeDate1.Value.ToString("yyyy/MM/dd")         '作成日付
                    ' The Tag values of pnlContinue and pnlApply are stored as they are; whatever
                    ' sets those Tags decides the values written to the file.
                    strArray(10) = pnlContinue.Tag  '変更欄
                    strArray(11) = pnlApply.Tag  '初回紹介欄
                    strArray(12) = dtpChangeDate.Value.ToString("yyyy/MM/dd")
                    strArray(13) = dtpFirstDate.Value.ToString("yyyy/MM/dd")    '同意日付


                    '不用な情報があれば、ここに設定する。
                    If btnPdf.Tag = 0 Then
                        ' The print runs before the CSV is written, so a failed print leaves the
                        ' CSV unchanged for this save.
                        If printPlan1() = False Then
                            MessageBox.Show(Me, "計画書①の帳票の出力に失敗しました。", "帳票出力")
                            Exit Sub
                        End If
                    End If
                ElseIf btnPlan2.Checked Then
                    '計画書２
                    strFileName = "Plan2Data.csv"
                    ' Plan 2 keeps only the ID and its creation date in the CSV; the grid contents
                    ' go to a separate XML file for each user.
                    ReDim strArray(1)
                    strArray(0) = strSelectedKey     'ID
                    strArray(1) = dtpMakeDate2.Value.ToString("yyyy/MM/dd")

                    ' The path is plain concatenation: the executable's folder, then the
                    ' DataBaseCurFolder app setting, then "Plan2_" plus the user key plus ".xml".
                    ' The setting therefore has to supply the path separators itself. The grid is
                    ' saved before printing, so the XML is written even if the print fails.
                    spdPlan2.Save(System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) & System.Configuration.ConfigurationManager.AppSettings("DataBaseCurFolder") & "Plan2_" & strSelectedKey & ".xml", False)

                    '不用な情報があれば、ここに設定する。
                    If btnPdf.Tag = 0 Then
                        ' The print is skipped when btnPdf.Tag is not 0, which is how
                        ' btnSave_Click turns this handler into a save-only action.
                        If printPlan2() = False Then
                            MessageBox.Show(Me, "計画書②の帳票の出力に失敗しました。", "帳票出力")
                            Exit Sub
                        End If
                    End If
                Else
                    '計画表
                    strFileName = "Plan3Data.csv"
                    ' Plan 3 stores four values: the ID, the creation date and the two service
                    ' memo texts. Its grid goes to a separate "Plan3_" XML file.
                    ReDim strArray(3)
                    strArray(0) = strSelectedKey     'ID
                    strArray(1) = dtpMakeDate3.Value.ToString("yyyy/MM/dd")
                    strArray(2) = txtServiceMemo1.Text
                    strArray(3) = txtServiceMemo2.Text

                    ' Built the same way as the plan 2 path, so it depends on the same
                    ' DataBaseCurFolder setting.
                    spdPlan3.Save(System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) & System.Configuration.ConfigurationManager.AppSettings("DataBaseCurFolder") & "Plan3_" & strSelectedKey & ".xml", False)
                    '不用な情報があれば、ここに設定する。
                    If btnPdf.Tag = 0 Then
                        If printPlan3() = False Then
                            MessageBox.Show(Me, "計画表の帳票の出力に失敗しました。", "帳票出力")
                            Exit Sub
                        End If
                    End If
                End If

                '計画書データはListViewコントロールにて行っている。
                With listHidden
                    Dim idx As Integer
                    ' listHidden is a working table and is never seen; Details view gives it
                    ' columns, and zero-width columns keep them hidden.
                    .View = View.Details
                    ' Columns are rebuilt for each save, because the three pages write records of
                    ' different lengths (14, 2 or 4 fields).
                    .Columns.Clear()

                    ' One column per record field, named "0", "1", and so on; subSaveListView
                    ' later writes exactly this many fields per row.
                    For idx = 0 To strArray.Length - 1
                        .Columns.Add(idx.ToString, 0, HorizontalAlignment.Left)
                    Next
                End With

                ' The lookup below scans whatever rows listHidden holds after this call, comparing
                ' their first column with the current key.
                Call subReadCsvData(strFileName)

                '同一条件に合致する行指標を取得する
                Dim intSaveRowIndx As Integer
                ' A value of -1 means that no row for this user exists yet.
                intSaveRowIndx = -1
                ' Only the first row whose first column equals strSelectedKey is used; the loop
                ' stops at the first match.
                For i As Integer = 0 To listHidden.Items.Count - 1
                    If listHidden.Items(i).SubItems(0).Text = strSelectedKey Then
                        intSaveRowIndx = i
                        Exit For
                    End If
                Next

                ' A new user is appended as a new row at the end. An existing user's row is
                ' replaced in place, so the other users' rows keep their order in the file.
                If intSaveRowIndx = -1 Then
                    listHidden.Items.Add(New System.Windows.Forms.ListViewItem(strArray))
                Else
                    listHidden.Items.Item(intSaveRowIndx) = New System.Windows.Forms.ListViewItem(strArray)
                End If

                ' The whole list, including rows for every other user, is written back to the CSV
                ' file, so the file ends up as the previous content plus this one change.
                If subSaveListView(strFileName) = False Then
                    MessageBox.Show(Me, "データの保存に失敗しました。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

            Finally
                ' Runs on every exit from the inner block, including Exit Sub and exceptions, so
                ' the form can never stay disabled.
                Me.Enabled = True
            End Try
            ' The snapshot is retaken only after a completed save, so GetControlModified returns
            ' False until the plan 1 fields change again. An exception, a failed print or a failed
            ' write skips this, and the screen still counts as modified.
            Call getDiffDisplay(strPreRiyosyaInfo)
            ' Clears the flag that GetControlModified uses for plans 2 and 3 after a completed
            ' save.
            bolModifyFlag = False
        Catch ex As Exception
            ' Exceptions from any step, including opening the CSV for writing, end here, and the
            ' message text of the exception is shown to the user.
            MessageBox.Show(Me, "データの保存に失敗しました。" & vbCrLf & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' 保存ボタンが押された
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Tag 1 tells btnPdf_Click to skip printing, so the save runs through exactly the same
        ' path as a print.
        btnPdf.Tag = 1
        ' btnPdf_Click handles its own exceptions in its outer Catch, so control returns here and
        ' the Tag is put back to 0 below.
        btnPdf_Click(btnPdf, New System.EventArgs())
        ' Restores the default so that a later Print click prints again.
        btnPdf.Tag = 0
    End Sub

    ''' <summary>
    ''' Writes every row of listHidden to the named CSV file in the data folder, overwriting the
    ''' file. It returns False if writing a row throws, and True otherwise.
    ''' </summary>
    Private Function subSaveListView(ByVal csvFileName As String) As Boolean

        Dim strDataDir As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) & System.Configuration.ConfigurationManager.AppSettings("DataBaseCurFolder")
        ' Same folder rule as the XML paths: the executable folder plus the DataBaseCurFolder
        ' setting, directly followed by the file name.
        Dim strExecuteDir As String = strDataDir & csvFileName

        'CSVファイル書き込み用のファイルを開く
        Dim sw As New StreamWriter(strExecuteDir, False, System.Text.Encoding.GetEncoding("shift_jis"))
        ' The StreamWriter is created before this Try with append set to False, so an error while
        ' opening the file is not caught here and reaches the caller's handler.
        Try
            Dim rowIndex As Integer
            Dim colIndex As Integer
            Dim strLine As String
            ' Each row becomes one line, with fields in column order and separated by commas,
            ' encoded as Shift_JIS.
            For rowIndex = 0 To listHidden.Items.Count - 1
                strLine = String.Empty
                ' The field count per line comes from listHidden.Columns, which btnPdf_Click set
                ' to the length of the current record.
                For colIndex = 0 To listHidden.Columns.Count - 1
                    ' Line breaks (CR LF, or LF alone) become "|" so that each record stays on one line of the file.
                    strLine = strLine & listHidden.Items.Item(rowIndex).SubItems(colIndex).Text.Replace(vbCrLf, "|").Replace(vbLf, "|") & ","
                Next
                ' Drops the comma added after the last field; for example, "A,B," becomes "A,B".
                strLine = strLine.Remove(strLine.Length - 1, 1)
                sw.WriteLine(strLine)
            Next

        Catch ex As Exception
            ' The Finally block still closes the writer before False is returned, although the
            ' lines written before the error stay in the file.
            Return False
        Finally
            '閉じる
            sw.Close()
        End Try

        ' Reached only when every row was written without an exception.
        Return True
    End Function

    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    Private Function CommonInputCheck() As Boolean

        ' Lengths are measured in Shift_JIS bytes, where a full-width character takes 2 bytes.
        ' Every limit is shown to the user as MaxLength / 2 characters; for example, a MaxLength
        ' of 400 is shown as 200 characters.
        Dim encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")

        ' The three page checks are separate If blocks, so only the block for the checked page
        ' button applies.
        If btnPlan1.Checked Then
            ' At least one of the three radio buttons in this group must be selected; the same
            ' rule applies to the two-button group below.
            If rdoFirst.Checked = False And rdoRefer.Checked = False And rdoContinue.Checked = False Then
                MessageBox.Show("該当する「初回」「紹介」「継続」を選択してください。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            If rdoAlready.Checked = False And rdoDoing.Checked = False Then
                MessageBox.Show("該当する「認定済」「申請中」を選択してください。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            ' An empty memo skips all three checks. Otherwise the checks run in this order: line
            ' count, InputCheck.CheckInterdiction, then byte length.
            If txtRiyosyaMemo.TextLength > 0 Then
                 ' The allowed line count is derived from MaxLength divided by 100; for example, a
                 ' MaxLength of 400 allows 4 lines, and a fifth line is rejected.
                 If txtRiyosyaMemo.Lines.Length > txtRiyosyaMemo.MaxLength / 100 Then
                     MessageBox.Show(lblRiyosyaMemo.Text.Replace(vbCrLf, "") & "は、" & CStr(txtRiyosyaMemo.MaxLength / 100) & "行以内で入力してください。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtRiyosyaMemo.Focus()
                    Return False
                End If

                ' If InputCheck.CheckInterdiction returns False for the text, the field is treated
                ' as an input error.
                If InputCheck.CheckInterdiction(txtRiyosyaMemo.Text) = False Then
                    MessageBox.Show(lblRiyosyaMemo.Text.Replace(vbCrLf, "") & "の入力に誤りがあります。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtRiyosyaMemo.Focus()
                    Return False
                End If
                ' A text can pass the line check and still fail here; for example, 201 full-width
                ' characters are 402 bytes, which is over a MaxLength of 400.
                If encoding.GetByteCount(txtRiyosyaMemo.Text) > txtRiyosyaMemo.MaxLength Then
                    MessageBox.Show(lblRiyosyaMemo.Text.Replace(vbCrLf, "") & "は、" & CStr(txtRiyosyaMemo.MaxLength / 2) & "文字以内で入力してください。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtRiyosyaMemo.Focus()
                    Return False
                End If
            End If

            ' The family memo, opinion and policy fields below use the same three checks as the
            ' user memo, each with the limits of its own text box.
            If txtFamilyMemo.TextLength > 0 Then
            If txtFamilyMemo.Lines.Length > txtFamilyMemo.MaxLength / 100 Then
                MessageBox.Show(lblFamilyMemo.Text.Replace(vbCrLf, "") & "は、" & CStr(txtFamilyMemo.MaxLength / 100) & "行以内で入力してください。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtFamilyMemo.Focus()
                Return False
            End If

            If InputCheck.CheckInterdiction(txtFamilyMemo.Text) = False Then
                MessageBox.Show(lblFamilyMemo.Text.Replace(vbCrLf, "") & "の入力に誤りがあります。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtFamilyMemo.Focus()
                Return False
            End If
            If encoding.GetByteCount(txtFamilyMemo.Text) > txtFamilyMemo.MaxLength Then
                MessageBox.Show(lblFamilyMemo.Text.Replace(vbCrLf, "") & "は、" & CStr(txtFamilyMemo.MaxLength / 2) & "文字以内で入力してください。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtFamilyMemo.Focus()
                Return False
            End If
            End If

            If txtOpinion.TextLength > 0 Then
            If txtOpinion.Lines.Length > txtOpinion.MaxLength / 100 Then
                MessageBox.Show(lblOpinion.Text.Replace(vbCrLf, "") & "は、" & CStr(txtOpinion.MaxLength / 100) & "行以内で入力してください。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtOpinion.Focus()
                Return False
            End If

            If InputCheck.CheckInterdiction(txtOpinion.Text) = False Then
                MessageBox.Show(lblOpinion.Text.Replace(vbCrLf, "") & "の入力に誤りがあります。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtOpinion.Focus()
                Return False
            End If
            If encoding.GetByteCount(txtOpinion.Text) > txtOpinion.MaxLength Then
                MessageBox.Show(lblOpinion.Text.Replace(vbCrLf, "") & "は、" & CStr(txtOpinion.MaxLength / 2) & "文字以内で入力してください。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtOpinion.Focus()
                Return False
            End If
            End If

            If txtPolicy.TextLength > 0 Then
            If txtPolicy.Lines.Length > txtPolicy.MaxLength / 100 Then
                MessageBox.Show(lblPolicy.Text.Replace(vbCrLf, "") & "は、" & CStr(txtPolicy.MaxLength / 100) & "行以内で入力してください。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtPolicy.Focus()
                Return False
            End If

            If InputCheck.CheckInterdiction(txtPolicy.Text) = False Then
                MessageBox.Show(lblPolicy.Text.Replace(vbCrLf, "") & "の入力に誤りがあります。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtPolicy.Focus()
                Return False
            End If
            If encoding.GetByteCount(txtPolicy.Text) > txtPolicy.MaxLength Then
                MessageBox.Show(lblPolicy.Text.Replace(vbCrLf, "") & "は、" & CStr(txtPolicy.MaxLength / 2) & "文字以内で入力してください。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtPolicy.Focus()
                Return False
            End If
            End If

            ' Ticking chkOther makes txtOther required; when it is unticked, txtOther is still
            ' checked below if it has any text.
            If chkOther.Checked And txtOther.TextLength = 0 Then
                MessageBox.Show(chkOther.Text & "を入力してください。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtOther.Focus()
                Return False
            End If

            ' txtOther has no line limit; only the CheckInterdiction and byte-length checks apply.
            If txtOther.TextLength > 0 Then
            If InputCheck.CheckInterdiction(txtOther.Text) = False Then
                MessageBox.Show(chkOther.Text & "の入力に誤りがあります。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtOther.Focus()
                Return False
            End If
            If encoding.GetByteCount(txtOther.Text) > txtOther.MaxLength Then
                MessageBox.Show(chkOther.Text & "は、" & CStr(txtOther.MaxLength / 2) & "文字以内で入力してください。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtOther.Focus()
                Return False
            End If
            End If

        End If

        ' For plan 2, the grid must contain at least one non-blank cell. Every checked cell must
        ' pass the CheckInterdiction and byte-length checks, and each row with needs text must
        ' also have service content.
        If btnPlan2.Checked Then
            'サービス利用者支援計画５領域のアセスメント情報
            '必須チェック（初期表示のセルに変更があるかどうか）
            Dim bolChanged As Boolean = False
            Dim strTempValue As String
            Dim strLabel As String
            Dim intInputMaxLen As Integer
            'チェック時の対象と背景色は同じでよい
            '背景色がデフォルト色(白)、値が空の場合は対象外
            For i As Integer = 0 To spdPlan2.ActiveSheet.RowCount - 1
                ' Every cell of the active sheet is copied into spdPlan2_Sheet1 as its displayed
                ' text, together with its background colour, before anything is checked.
                For j As Integer = 0 To spdPlan2.ActiveSheet.ColumnCount - 1
                    spdPlan2_Sheet1.Cells(i, j).Value = spdPlan2.ActiveSheet.Cells(i, j).Text
                    spdPlan2_Sheet1.Cells(i, j).BackColor = spdPlan2.ActiveSheet.Cells(i, j).BackColor
                Next
            Next

            ' In the check loop, "Continue For" in the Select moves on to the next column.
            For i As Integer = 0 To spdPlan2.ActiveSheet.RowCount - 1
                For j As Integer = 0 To spdPlan2.ActiveSheet.ColumnCount - 1
                    ' Cells in the SPRED_INDEX_C_RECFG and SPRED_INDEX_C_KYUHU columns are never
                    ' checked and do not count as input.
                    If j <> SPRED_INDEX_C_RECFG And j <> SPRED_INDEX_C_KYUHU Then
                        ' Line breaks are removed before the blank test, so a cell that holds only
                        ' CR LF pairs counts as empty.
                        If spdPlan2_Sheet1.Cells(i, j).Text.Replace(vbCrLf, "") <> String.Empty Then
                            bolChanged = True
                            strTempValue = spdPlan2_Sheet1.Cells(i, j).Text
                            strLabel = String.Empty
                            intInputMaxLen = 0
                            ' Only the five listed columns have a label and a length limit. Any
                            ' other non-blank column still sets bolChanged but skips the content
                            ' checks through Case Else.
                            Select Case j
                                Case SPRED_INDEX_C_NEEDS
                                    strLabel = "ニーズ"
                                    intInputMaxLen = SPRED_MAX_LENGTH_C_NEEDS
                                Case SPRED_INDEX_C_STROG
                                    strLabel = "長期目標"
                                    intInputMaxLen = SPRED_MAX_LENGTH_C_STROG
                                Case SPRED_INDEX_C_SHORT
                                    strLabel = "短期目標"
                                    intInputMaxLen = SPRED_MAX_LENGTH_C_SHORT
                                Case SPRED_INDEX_C_SERVI
                                    strLabel = "サービス内容"
                                    intInputMaxLen = SPRED_MAX_LENGTH_C_SERVI
                                Case SPRED_INDEX_C_USENM
                                    strLabel = "頻度"
                                    intInputMaxLen = SPRED_MAX_LENGTH_C_USENM
                                Case Else
                                    Continue For
                            End Select

                            If InputCheck.CheckInterdiction(strTempValue) = False Then
                                MessageBox.Show(strLabel & "の入力に誤りがあります。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                spdPlan2_Sheet1.ActiveRowIndex = i
                                spdPlan2_Sheet1.ActiveColumnIndex = j
                                spdPlan2.Select()
                                Return False
                            End If
                            If encoding.GetByteCount(strTempValue) > intInputMaxLen Then
                                MessageBox.Show(strLabel & "は、" & CStr(intInputMaxLen / 2) & "文字以内で入力してください。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                spdPlan2_Sheet1.ActiveRowIndex = i
                                spdPlan2_Sheet1.ActiveColumnIndex = j
                                spdPlan2.Select()
                                Return False
                            End If
                        End If
                    End If
                Next
                ' This row-level rule runs after all the columns of row i; for example, a row with
                ' text in the needs column and a blank service content column fails here.
                If spdPlan2_Sheet1.Cells(i, SPRED_INDEX_C_NEEDS).Text.Replace(vbCrLf, "") <> String.Empty And _
                    spdPlan2_Sheet1.Cells(i, SPRED_INDEX_C_SERVI).Text.Replace(vbCrLf, "") = String.Empty Then
                    MessageBox.Show("サービス内容を入力してください。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    spdPlan2_Sheet1.ActiveRowIndex = i
                    spdPlan2_Sheet1.ActiveColumnIndex = SPRED_INDEX_C_SERVI
                    spdPlan2.Select()
                    Return False
                End If
            Next

            ' A grid with no non-blank cells in the counted columns is rejected, so an empty plan
            ' 2 cannot be saved.
            If bolChanged = False Then
                MessageBox.Show("変更されたセルが見つかりませんでした。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                spdPlan2.Focus()
                Return False
            End If

        End If

        ' For plan 3, every non-blank cell of any column gets the same checks with a fixed limit
        ' of 40 bytes, and at least one cell must be filled.
        If btnPlan3.Checked Then
            'サービス計画表
            '必須チェック（初期表示のセルに変更があるかどうか）
            Dim bolChanged As Boolean = False
            Dim strTempValue As String
            Dim intInputMaxLen As Integer
            'チェック時の対象と背景色は同じでよい
            '背景色がデフォルト色(白)、値が空の場合は対象外
            For i As Integer = 0 To spdPlan3.ActiveSheet.RowCount - 1
                For j As Integer = 0 To spdPlan3.ActiveSheet.ColumnCount - 1
                    spdPlan3_Sheet1.Cells(i, j).Value = spdPlan3.ActiveSheet.Cells(i, j).Text
                    spdPlan3_Sheet1.Cells(i, j).BackColor = spdPlan3.ActiveSheet.Cells(i, j).BackColor
                Next
            Next

            ' As with plan 2, a cell that holds only line breaks counts as empty and is not
            ' checked.
            For i As Integer = 0 To spdPlan3.ActiveSheet.RowCount - 1
                For j As Integer = 0 To spdPlan3.ActiveSheet.ColumnCount - 1
                    If spdPlan3_Sheet1.Cells(i, j).Text.Replace(vbCrLf, "") <> String.Empty Then
                        bolChanged = True
                        strTempValue = spdPlan3_Sheet1.Cells(i, j).Text
                        ' 40 Shift_JIS bytes are 20 full-width characters, which is the number the
                        ' message shows.
                        intInputMaxLen = 40
                        If InputCheck.CheckInterdiction(strTempValue) = False Then
                            MessageBox.Show("入力に誤りがあります。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            spdPlan3_Sheet1.ActiveRowIndex = i
                            spdPlan3_Sheet1.ActiveColumnIndex = j
                            spdPlan3.Select()
                            Return False
                        End If
                        If encoding.GetByteCount(strTempValue) > intInputMaxLen Then
                            MessageBox.Show(CStr(intInputMaxLen / 2) & "文字以内で入力してください。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            spdPlan3_Sheet1.ActiveRowIndex = i
                            spdPlan3_Sheet1.ActiveColumnIndex = j
                            spdPlan3.Select()
                            Return False
                        End If
                    End If
                Next
            Next
            ' The grid check runs before the memo checks, so an empty grid is reported even when
            ' the memos also have errors.
            If bolChanged = False Then
                MessageBox.Show("変更されたセルが見つかりませんでした。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                spdPlan3.Focus()
                Return False
            End If

            ' Each service memo is optional; when filled, it gets the CheckInterdiction check and
            ' the byte-length check against its own MaxLength.
            If txtServiceMemo1.TextLength > 0 Then
                If InputCheck.CheckInterdiction(txtServiceMemo1.Text) = False Then
                    MessageBox.Show("サービスメモ欄１の入力に誤りがあります。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtServiceMemo1.Focus()
                    Return False
                End If
                If encoding.GetByteCount(txtServiceMemo1.Text) > txtServiceMemo1.MaxLength Then
                    MessageBox.Show("サービスメモ欄１は、" & CStr(txtServiceMemo1.MaxLength / 2) & "文字以内で入力してください。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtServiceMemo1.Focus()
                    Return False
                End If
            End If
            If txtServiceMemo2.TextLength > 0 Then
                If InputCheck.CheckInterdiction(txtServiceMemo2.Text) = False Then
                    MessageBox.Show("サービスメモ欄２の入力に誤りがあります。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtServiceMemo2.Focus()
                    Return False
                End If
                If encoding.GetByteCount(txtServiceMemo2.Text) > txtServiceMemo2.MaxLength Then
                    MessageBox.Show("サービスメモ欄２は、" & CStr(txtServiceMemo2.MaxLength / 2) & "文字以内で入力してください。", "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtServiceMemo2.Focus()
                    Return False
                End If
            End If
        End If
        ' Reached only when every check for the selected page has passed.
        Return True
    End Function

    ''' <summary>
    ''' Any edit in the plan 3 grid marks the screen as modified; GetControlModified reports this
    ''' flag for pages other than plan 1.
    ''' </summary>
    Private Sub spdPlan3_EditChange(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles spdPlan3.EditChange
        bolModifyFlag = True
    End Sub

    ''' <summary>
    ''' A paste does not raise EditChange, so it sets the modified flag separately.
    ''' </summary>
    Private Sub spdPlan3_ClipboardPasted(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ClipboardPastedEventArgs) Handles spdPlan3.ClipboardPasted
        bolModifyFlag = True
    End Sub

    ''' <summary>
    ''' The KeyDown handler is attached to the editing control only while a cell is in edit mode.
    ''' </summary>
    Private Sub spdPlan3_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) Handles spdPlan3.EditModeOn
        AddHandler spdPlan3.EditingControl.KeyDown, AddressOf spdPlan3_KeyDown
    End Sub
    ''' <summary>
    ''' Removing the handler when editing ends keeps the next EditModeOn from attaching it a second
    ''' time, which would make spdPlan3_KeyDown run twice for each key.
    ''' </summary>
    Private Sub spdPlan3_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs) Handles spdPlan3.EditModeOff
        RemoveHandler spdPlan3.EditingControl.KeyDown, AddressOf spdPlan3_KeyDown
    End Sub

End Class
