' Maintains a list of care-manager records kept in a Shift_JIS CSV file, and lets the user browse,
' add, change or delete them. The file sits in the executable's folder joined with the
' DataBaseCurFolder app setting. On load the office combo is filled from CareOfficeMaster.csv, the
' records are read into the list view, and the first row is shown in the edit fields. The add,
' change and delete buttons store a mode in the save button's Tag; saving validates the fields,
' applies that mode to the list view and rewrites the whole CSV from it. Shared state lives in the
' form's Tag (0 while loading, 1 after), the list view's Tag (index of the row last shown) and
' bolModifyFlag, which each action consults before discarding an edit.
Option Explicit On
Imports System.IO

Public Class frmCareManager

    ''' <summary>
    ''' Set by field changes once loading is done; checked before any action that would discard the
    ''' edit.
    ''' </summary>
    Private bolModifyFlag As Boolean = False

    ''' <summary>
    ''' Edit fields in the order of the CSV columns and list subitems: 0 ID, 1 password, 2
    ''' registration number, 3 name. Column 4, the office, goes to cmbOfficeNum instead, so loops
    ''' that run to Length treat index 4 as the combo.
    ''' </summary>
    Private txtArrayControl() As TextBox

    '----- 登録モード定数 -----
    Const intRecModeReadon = 0      '参照モード
    ''' <summary>
    ''' These mode values are stored in btnSaveAs.Tag to tell the save handler which operation to
    ''' carry out, and the row display whether fields are locked.
    ''' </summary>
    Const intRecModeAddnew = 1      '新規追加モード
    Const intRecModeUpdate = 2    '更新モード
    Const intRecModeDelete = 3        '削除モード


    ''' <summary>
    ''' Clears the highlight when a field loses focus; fields with TabStop off, which the mode
    ''' handlers set on locked fields, are left alone.
    ''' </summary>
    Private Sub Set_ComRisetColor(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtName.Leave, cmbOfficeNum.Leave, txtPassword.Leave

        If sender.TabStop = False Then Exit Sub

        sender.BackColor = Color.Empty

    End Sub

    ''' <summary>
    ''' Highlights the field gaining focus and selects all of a text box's text so typing replaces
    ''' it; locked fields (TabStop off) are skipped.
    ''' </summary>
    Private Sub Set_ComSelectColor(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtName.Enter, cmbOfficeNum.Enter, txtPassword.Enter

        If sender.TabStop = False Then Exit Sub

        sender.BackColor = Color.LemonChiffon

        If TypeOf sender Is TextBox Then
            sender.SelectAll()
        End If

    End Sub

    ''' <summary>
    ''' "ケアマネ情報管理画面"
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmCareManager_FormClosing(ByVal sender As Object, _
                                       ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                                       Handles Me.FormClosing

        ' Closing while bolModifyFlag is set asks for confirmation; answering No cancels the close
        ' and keeps the edit.
        Dim dlgResult As DialogResult

        If bolModifyFlag Then

            dlgResult = MessageBox.Show("処理中のデータが破棄されます。よろしいですか？", "確認", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

            If dlgResult = Windows.Forms.DialogResult.No Then
                e.Cancel = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' "ケアマネ情報管理"　初期表示　ロード処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmCareManager_Load(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) Handles _
                                       MyBase.Load

        ' Tag 0 marks loading, so the TextChanged handler does not set bolModifyFlag and
        ' lvSearchItem_Click does not prompt while the fields are filled.
        Me.Tag = 0

        txtArrayControl = {txtID, _
                           txtPassword, _
                           txtRecNo, _
                           txtName}

        For intLoopCnt As Integer = 0 To txtArrayControl.Length - 1
            txtArrayControl(intLoopCnt).Clear()
        Next

        'コンボ選択肢
        Call Set_ComboEntry("CareOfficeMaster.csv")

        'ケアマネ情報専門員を読み込む
        subReadCsvData()

        bolModifyFlag = False

        ' The form starts in view mode with saving disabled until add, change or delete is chosen.
        btnSaveAs.Tag = intRecModeReadon
        btnSaveAs.Enabled = False

        ' Uses Items(0) directly, so CareManager.csv must hold at least one row; the delete path
        ' refuses to remove the last row to keep this true. Selecting in code does not raise
        ' Click, hence the direct call.
        lvSearchItem.Items(0).Selected = True
        Call lvSearchItem_Click(lvSearchItem, New System.EventArgs())

        ' From here on field changes mark the record modified and switching rows prompts before
        ' discarding.
        Me.Tag = 1

    End Sub

    ''' <summary>
    ''' csvファイルからコンボの選択肢を読み込み
    ''' </summary>
    ''' <param name="csvFileName">csvファイル名</param>
    ''' <remarks></remarks>
    Private Sub Set_ComboEntry(ByVal csvFileName As String)

        'csvファイル名
        Dim hDirectory As String = IO.Path.GetDirectoryName( _
            System.Reflection.Assembly.GetExecutingAssembly.Location) _
            + System.Configuration.ConfigurationManager.AppSettings("DataBaseCurFolder")

        ' The setting is appended straight to the executable's folder and the file name straight
        ' to that, so the setting must supply its own leading and trailing separators.
        Dim hString As String = hDirectory + csvFileName

        Using hReader As New Microsoft.VisualBasic.FileIO.TextFieldParser( _
            hString, System.Text.Encoding.GetEncoding("shift_jis"))

            hReader.TextFieldType = FileIO.FieldType.Delimited
            hReader.Delimiters = New String() {","}
            hReader.HasFieldsEnclosedInQuotes = True
            hReader.TrimWhiteSpace = True

            Dim buf As Collections.ArrayList = New Collections.ArrayList
            Dim arrData() As String

            Do Until hReader.EndOfData

                'csvファイルからデータを読込む

                arrData = hReader.ReadFields()

                ' Each row needs at least two fields: the first becomes the combo Key, the value
                ' kept in a record's office column, and the second the Value shown to the user;
                ' later fields are ignored.
                buf.Add(New DictionaryEntry(arrData(0), arrData(1)))

            Loop

            cmbOfficeNum.Items.Clear()
            cmbOfficeNum.DropDownStyle = ComboBoxStyle.DropDownList

            ' Binding the ArrayList of DictionaryEntry lets SelectedValue be set and read by the
            ' first CSV field, which is how lvSearchItem_Click selects the office and
            ' btnSaveAs_Click writes it back.
            cmbOfficeNum.DataSource = buf
            cmbOfficeNum.ValueMember = "Key"
            cmbOfficeNum.DisplayMember = "Value"

            ' No office is chosen at first; btnSaveAs_Click refuses to save while SelectedIndex is
            ' below zero.
            cmbOfficeNum.SelectedIndex = -1

        End Using

    End Sub

    ''' <summary>
    ''' キー入力によるフォーカス移動処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmCareManager_KeyDown(ByVal sender As System.Object, _
                                    ByVal e As System.Windows.Forms.KeyEventArgs) _
                                    Handles Me.KeyDown

        ' Enter moves focus forward, Shift+Enter and Escape move it backward, and with Ctrl held
        ' neither key moves focus. The remaining arguments keep to tab stops, include nested
        ' controls and wrap around.
        Select Case e.KeyCode

            Case Keys.Enter

                'Controlキーが押されているか調べる
                If Not e.Control Then

                    '次のコントロールにフォーカスを移動する
                    Me.SelectNextControl(Me.ActiveControl, _
                        Not e.Shift, True, True, True)

                End If

            Case Keys.Escape

                'Controlキーが押されているか調べる
                If Not e.Control Then

                    '前のコントロールにフォーカスを移動する
                    Me.SelectNextControl(Me.ActiveControl, _
                        False, True, True, True)

                End If

        End Select

    End Sub

    ''' <summary>
    ''' Enter・Escキー入力を処理済みにする
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmCareManager_KeyPress(ByVal sender As System.Object, _
                                    ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                                    Handles Me.KeyPress

        ' Marks Enter and Escape as handled so the focused control does not also act on the
        ' character after KeyDown has already moved focus.
        Select Case e.KeyChar

            Case ChrW(Keys.Enter)
                e.Handled = True
            Case ChrW(Keys.Escape)
                e.Handled = True

        End Select

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles btnExit.Click

        ' Closing goes through FormClosing, so unsaved edits still prompt.
        Close()

    End Sub

    ''' <summary>
    ''' "ケアマネ情報管理"　[戻る]終了処理　処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmCareManager_FormClosed(ByVal sender As Object, _
                                             ByVal e As System.Windows.Forms.FormClosedEventArgs) _
                                        Handles Me.FormClosed
        ' Shows the owner form again after this one closes; the form must have been opened with an
        ' Owner set.
        Me.Owner.Show()

    End Sub

    Private Sub lvSearchItem_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
                                    Handles lvSearchItem.Enter

        ' When the list gains focus with nothing selected, the first row is selected and shown,
        ' since selecting in code does not raise Click.
        If lvSearchItem.Items.Count > 0 Then

            If lvSearchItem.SelectedItems.Count = 0 Then

                lvSearchItem.Items(0).Selected = True

                Call lvSearchItem_Click(lvSearchItem, New System.EventArgs())


            End If

        End If

    End Sub

    ''' <summary>
    ''' 登録したデータをどのコントロールそれぞれに入れる 
    ''' </summary>
    ''' <param name="sender">呼出先オブジェクト</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    Private Sub lvSearchItem_Click(ByVal sender As Object, _
                                   ByVal e As System.EventArgs) Handles lvSearchItem.Click

        Dim dlgResult As DialogResult

        ' A click on empty space leaves SelectedItems empty, and nothing is loaded then.
        If lvSearchItem.SelectedItems.Count = 0 Then
            Return
        End If

        ' The discard prompt applies only after loading; during load Me.Tag is 0.
        If Me.Tag = 1 Then

            If bolModifyFlag Then

                dlgResult = MessageBox.Show("処理中のデータが破棄されます。よろしいですか？", "確認", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                If dlgResult = Windows.Forms.DialogResult.No Then
                    ' On No, the row shown before, whose index lvSearchItem.Tag holds, is selected
                    ' again so the list matches the fields being kept.
                    lvSearchItem.Items.Item(lvSearchItem.Tag).Selected = True
                    lvSearchItem.Items.Item(lvSearchItem.Tag).Focused = True
                    lvSearchItem.Select()

                    Return

                End If

                bolModifyFlag = False

            End If

        End If


        ' Remembers this row so a refused switch, or a save with nothing selected, can return to
        ' it.
        lvSearchItem.Tag = lvSearchItem.SelectedItems(0).Index

        '指定された  オブジェクト要素のSubItems(i)  



        For i As Integer = 0 To txtArrayControl.Length
            ' Index 4 is the office column, which has no text box; the combo is set by Key, the
            ' first field of CareOfficeMaster.csv.
            If i = 4 Then
                cmbOfficeNum.SelectedValue = lvSearchItem.Items(lvSearchItem.SelectedItems(0).Index).SubItems(i).Text

                ' The view and delete modes show the row locked; add and update make it editable.
                If btnSaveAs.Tag = intRecModeReadon Or btnSaveAs.Tag = intRecModeDelete Then
                    cmbOfficeNum.Enabled = False
                    cmbOfficeNum.TabStop = False
                Else
                    cmbOfficeNum.Enabled = True
                    cmbOfficeNum.TabStop = True
                End If
            Else
                txtArrayControl(i).Text = lvSearchItem.Items(lvSearchItem.SelectedItems(0).Index).SubItems(i).Text
                ' Index 0, the ID, is never switched editable here; the other fields follow the
                ' mode.
                If i > 0 Then
                    If btnSaveAs.Tag = intRecModeReadon Or btnSaveAs.Tag = intRecModeDelete Then
                        txtArrayControl(i).ReadOnly = True
                        txtArrayControl(i).TabStop = False
                    Else
                        txtArrayControl(i).ReadOnly = False
                        txtArrayControl(i).TabStop = True
                    End If
                End If
            End If
        Next i

        ' In view and delete modes focus goes back to the list so another row can be picked;
        ' otherwise editing starts at the password.
        If btnSaveAs.Tag = intRecModeReadon Or btnSaveAs.Tag = intRecModeDelete Then
            Call lvSearchItem.Focus()
        Else
            Call txtPassword.Focus()
        End If

        ' Filling the fields raised TextChanged and set bolModifyFlag, so it is cleared to mark
        ' the loaded row as unchanged.
        bolModifyFlag = False

    End Sub

    ''' <summary>
    ''' ケアマネ情報 を保存する処理  
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnSaveAs_Click(ByVal sender As Object, _
                                ByVal e As System.EventArgs) Handles btnSaveAs.Click

        Dim strWrite() As String
        Dim dlgResult As DialogResult

        ' subCheckTextBox signals failure through GroupBox2.Tag rather than its return value,
        ' because failures found in nested containers reach the caller only that way.
        Me.GroupBox2.Tag = 0 'チェックエラー

        Call subCheckTextBox(Me)

        If Me.GroupBox2.Tag <> 0 Then Exit Sub

        ' The password and registration number must fill MaxLength exactly; the messages speak of
        ' five and eight digits.
        If Me.txtPassword.Text.Length <> Me.txtPassword.MaxLength Then
            MessageBox.Show("パスワードを５桁で入力してください。", _
                "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.txtPassword.Focus()
            Exit Sub
        End If

        If Me.txtRecNo.Text.Length <> Me.txtRecNo.MaxLength Then
            MessageBox.Show("専門員登録番号を８桁で入力してください。", _
                "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.txtRecNo.Focus()
            Exit Sub
        End If

        If Me.txtName.Text.Length = 0 Then
            MessageBox.Show("ケアマネ氏名を入力してください。", _
                "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.txtName.Focus()
            Exit Sub
        End If

        If Me.cmbOfficeNum.SelectedIndex < 0 Then
            MessageBox.Show("居宅事業所名称を選択してください。", _
                "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.cmbOfficeNum.Focus()
            Exit Sub
        End If


        ' If the selection was lost, the row last shown is reselected from lvSearchItem.Tag so the
        ' update and delete steps below find a selected item.
        If lvSearchItem.SelectedItems.Count = 0 Then
            lvSearchItem.Items.Item(lvSearchItem.Tag).Selected = True
            lvSearchItem.Items.Item(lvSearchItem.Tag).Focused = True
            lvSearchItem.Select()
        End If


        ' The caption set by the mode handler forms the question, e.g. 更新実行 gives 更新実行します。よろしいですか？
        dlgResult = MessageBox.Show(btnSaveAs.Text + _
            "します。よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)

        If dlgResult = Windows.Forms.DialogResult.Yes Then

            ' ReDim with Length 4 gives five elements, indices 0 to 4, matching the five list
            ' columns; slot 4 takes the combo's Key, not its shown text.
            ReDim strWrite(txtArrayControl.Length)
            For i As Integer = 0 To txtArrayControl.Length - 1
                strWrite(i) = txtArrayControl(i).Text
            Next i
            strWrite(4) = CType(cmbOfficeNum.SelectedValue, String)

            If btnSaveAs.Tag = intRecModeAddnew Then
                Call lvSearchItem.Items.Add(New ListViewItem(strWrite))
            End If

            If btnSaveAs.Tag = intRecModeUpdate Then
                ' The row is replaced by a new item, which starts unselected, so btnChange_Click,
                ' called after saving, falls back to the first row.
                lvSearchItem.Items.Item(lvSearchItem.SelectedItems(0).Index) = New ListViewItem(strWrite)
            End If

            If btnSaveAs.Tag = intRecModeDelete Then

                ' At least one row must remain, since load and the change and delete handlers
                ' select Items(0) without checking; nothing is saved in this case.
                If lvSearchItem.Items.Count = 1 Then
                    MessageBox.Show("初期データの為、これ以上、削除できません。", _
                            "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                lvSearchItem.Items.RemoveAt(lvSearchItem.SelectedItems(0).Index)
            End If

            ' The whole list is written back to CareManager.csv after each add, update or delete.
            subSaveListView()

            bolModifyFlag = False

            ' Calling the current mode's button handler again resets the fields for another
            ' operation of the same kind, e.g. after an add a fresh ID is computed; bolModifyFlag
            ' was cleared first, so no prompt appears.
            If btnSaveAs.Tag = intRecModeAddnew Then Call btnAddNew_Click(btnAddNew, New System.EventArgs())
            If btnSaveAs.Tag = intRecModeUpdate Then Call btnChange_Click(btnChange, New System.EventArgs())
            If btnSaveAs.Tag = intRecModeDelete Then Call btnDelete_Click(btnDelete, New System.EventArgs())

        End If

    End Sub

    ''' <summary>
    ''' csvファイルを読込む
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subReadCsvData()

        ' The folder is built as in Set_ComboEntry: setting and file name are joined without
        ' adding separators.
        Dim hDirectory As String = IO.Path.GetDirectoryName( _
            System.Reflection.Assembly.GetExecutingAssembly.Location) _
            + System.Configuration.ConfigurationManager.AppSettings("DataBaseCurFolder")

        Dim strFileName As String = "CareManager.csv"

        Dim hString As String = hDirectory + strFileName

        Using hReader As New Microsoft.VisualBasic.FileIO.TextFieldParser( _
            hString, System.Text.Encoding.GetEncoding("shift_jis"))

            hReader.TextFieldType = FileIO.FieldType.Delimited
            hReader.Delimiters = New String() {","}
            hReader.HasFieldsEnclosedInQuotes = True
            hReader.TrimWhiteSpace = True

            Dim arrData() As String

            ' The list is rebuilt from scratch on each call.
            Call lvSearchItem.Items.Clear()

            With lvSearchItem

                .View = View.Details
                Call .Columns.Clear()
                ' Columns follow the CSV field order; password and office get width 0, so they are
                ' hidden in the list but still held as subitems and written back by
                ' subSaveListView.
                Call .Columns.Add("ケアマネID", 100, _
                    HorizontalAlignment.Left)
                Call .Columns.Add("パスワード", 0, _
                    HorizontalAlignment.Left)
                Call .Columns.Add("登録番号", 100, _
                    HorizontalAlignment.Left)
                Call .Columns.Add("ケアマネ氏名", 160, _
                    HorizontalAlignment.Left)
                Call .Columns.Add("居宅事業所名称", 0, _
                    HorizontalAlignment.Left)
            End With


            Do Until hReader.EndOfData

                'csvファイルからデータを読込む

                arrData = hReader.ReadFields()


                ' Each CSV row becomes one item: the first field is the item text (the ID, which
                ' btnAddNew_Click parses as an integer) and the rest are its subitems.
                Call lvSearchItem.Items.Add(New ListViewItem(arrData))

            Loop

        End Using

    End Sub


    ''' <summary>
    ''' テキストボックスの入力チェック処理
    ''' </summary>
    ''' <param name="hParent"></param>
    ''' <returns>True(OK)False(NG)</returns>
    ''' <remarks></remarks>
    Private Function subCheckTextBox(ByVal hParent As Control) As Boolean

        ' Walks the control tree depth first, checking each text box with ComCheck_TextBox; on a
        ' failure it sets GroupBox2.Tag to 1 and stops scanning that level.
        For Each hControl As Control In hParent.Controls
            If hControl.HasChildren Then subCheckTextBox(hControl)
            If TypeOf hControl Is TextBoxBase Then
                If Not ComCheck_TextBox(CType(hControl, TextBox)) Then
                    Me.GroupBox2.Tag = 1
                    Return False
                End If
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' テキスト項目チェック処理
    ''' </summary>
    ''' <returns>True(OK)False(NG)</returns>
    ''' <remarks></remarks>
    Private Function ComCheck_TextBox( _
        ByVal txtControl As TextBox) As Boolean

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")

        ' Empty text passes here; required fields are checked afterwards by btnSaveAs_Click.
        If txtControl.TextLength > 0 Then
            ' Rejects text that InputCheck.CheckInterdiction refuses, focusing the field so the
            ' user can correct it.
            If Not InputCheck.CheckInterdiction(txtControl.Text) Then
                MessageBox.Show("入力に誤りがあります。禁則文字は設定できません。", _
                    "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtControl.Focus()
                Return False
            End If
            ' MaxLength is compared with the Shift_JIS byte count, in which full-width characters
            ' take two bytes. With MaxLength 20, ten full-width characters (20 bytes) pass and
            ' eleven (22 bytes) fail, and the message asks for 20 / 2 = 10 characters.
            If enc.GetByteCount(txtControl.Text) > txtControl.MaxLength Then
                MessageBox.Show(CType(txtControl.MaxLength / 2, String) & _
                    "文字以内で入力してください。", _
                    "入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtControl.Focus()
                Return False
            End If
        End If

        Return True

    End Function

    ''' <summary>
    ''' Overwrites CareManager.csv with one line per list item, fields joined by commas in column
    ''' order; returns False if writing throws.
    ''' </summary>
    Private Function subSaveListView() As Boolean

        'DatabaseのCurrentFolder()
        Dim hDirectory As String = IO.Path.GetDirectoryName( _
            System.Reflection.Assembly.GetExecutingAssembly.Location) _
            + System.Configuration.ConfigurationManager.AppSettings("DataBaseCurFolder")
        Dim hString As String = "CareManager.csv"
        Dim hFile As String = hDirectory + hString

        Using hWriter As New StreamWriter(hFile, False, System.Text.Encoding.GetEncoding("shift_jis"))

            Try

                Dim i, j As Integer
                Dim strWrite As String

                For i = 0 To lvSearchItem.Items.Count - 1

                    strWrite = String.Empty
                    For j = 0 To lvSearchItem.Columns.Count - 1

                        ' Example: subitems 00001, 12345, 12345678, name and K01 build
                        ' 00001,12345,12345678,name,K01, followed by a trailing comma.
                        strWrite = strWrite + lvSearchItem.Items(i).SubItems(j).Text + ","

                    Next j

                    ' Drops the trailing comma added after the last column.
                    strWrite = strWrite.Remove(strWrite.Length - 1, 1)
                    hWriter.WriteLine(strWrite)

                Next i

            Catch ex As Exception

                Return False

            End Try

        End Using

        Return True

    End Function

    ''' <summary>
    ''' テキストチェンジイベントでデータが書き換わったことを判別するフラグ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ComTextChange_Validated(ByVal sender As Object, _
                                        ByVal e As System.EventArgs) Handles _
                                        txtName.TextChanged, txtPassword.TextChanged, _
                                        txtRecNo.TextChanged, cmbOfficeNum.SelectedIndexChanged

        ' Every editable field is wired to this handler: password, registration number, name and
        ' office.
        If Me.Tag = 1 Then
            ' Changes made by code during load, while Me.Tag is 0, are not counted as edits.
            bolModifyFlag = True
        End If

    End Sub

    ''' <summary>
    ''' [新規作成]
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnAddNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddNew.Click


        Dim dlgResult As DialogResult

        ' As in change and delete, a pending edit is dropped only after the user confirms.
        If Me.Tag = 1 Then

            If bolModifyFlag Then

                dlgResult = MessageBox.Show("処理中のデータが破棄されます。よろしいですか？", "確認", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                If dlgResult = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

                bolModifyFlag = False

            End If

        End If

        ' While adding, the list is disabled so no other row can be loaded over the new record;
        ' the change button stays enabled as the way back.
        btnAddNew.Enabled = False
        btnChange.Enabled = True
        btnDelete.Enabled = False
        btnSaveAs.Enabled = True
        lvSearchItem.Enabled = False


        lvSearchItem.SelectedItems.Clear()

        ' The new ID is one more than the highest ID in the list, zero-padded to five digits, so
        ' it stays unique after a row other than the last was deleted.
        Dim intMaxID As Integer = -1
        For Each hItem As ListViewItem In lvSearchItem.Items
            intMaxID = Math.Max(intMaxID, CInt(hItem.Text))
        Next
        ' Example: IDs 00001, 00002 and 00004 give 4 + 1 = 5, shown as 00005; an empty list gives
        ' 00000. CInt needs each item's text to be numeric.
        txtID.Text = (intMaxID + 1).ToString("#00000")

        ' Only fields 1 to 3 are cleared and unlocked; the ID keeps the computed value.
        For i As Integer = 0 To txtArrayControl.Length - 1
            If i > 0 Then
                txtArrayControl(i).Clear()
                txtArrayControl(i).ReadOnly = False
                txtArrayControl(i).TabStop = True
            End If
        Next

        cmbOfficeNum.SelectedIndex = -1
        cmbOfficeNum.Enabled = True
        cmbOfficeNum.TabStop = True

        btnSaveAs.Tag = intRecModeAddnew
        btnSaveAs.Text = "登録実行"

        txtPassword.Focus()

        ' Clearing the fields raised TextChanged, so the flag is reset to show an untouched new
        ' record.
        bolModifyFlag = False


    End Sub


    ''' <summary>
    ''' [ケアマネ情報変更]
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnChange_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChange.Click

        Dim dlgResult As DialogResult

        If Me.Tag = 1 Then

            If bolModifyFlag Then

                dlgResult = MessageBox.Show("処理中のデータが破棄されます。よろしいですか？", "確認", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                If dlgResult = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

                bolModifyFlag = False

            End If

        End If

        btnChange.Enabled = False
        btnAddNew.Enabled = True
        btnSaveAs.Enabled = True
        btnDelete.Enabled = True
        lvSearchItem.Enabled = True

        ' With no row selected the first one is taken, which needs a non-empty list.
        If lvSearchItem.SelectedItems.Count = 0 Then
            lvSearchItem.Items(0).Selected = True
        Else
            lvSearchItem.Select()
        End If


        For i As Integer = 0 To txtArrayControl.Length - 1
            If i > 0 Then
                txtArrayControl(i).ReadOnly = False
                txtArrayControl(i).TabStop = True
            End If
        Next

        btnSaveAs.Tag = intRecModeUpdate
        btnSaveAs.Text = "更新実行"

        ' Reloads the selected row with update-mode locks; bolModifyFlag is already false, so no
        ' prompt appears.
        lvSearchItem_Click(lvSearchItem, New System.EventArgs())

        txtPassword.Focus()

        bolModifyFlag = False


    End Sub

    ''' <summary>
    ''' [ケアマネ情報削除]
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        Dim dlgResult As DialogResult

        If Me.Tag = 1 Then

            If bolModifyFlag Then

                dlgResult = MessageBox.Show("処理中のデータが破棄されます。よろしいですか？", "確認", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                If dlgResult = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

                bolModifyFlag = False

            End If

        End If

        btnDelete.Enabled = False
        btnChange.Enabled = True
        btnAddNew.Enabled = True
        btnSaveAs.Enabled = True
        lvSearchItem.Enabled = True

        If lvSearchItem.SelectedItems.Count = 0 Then
            lvSearchItem.Items(0).Selected = True
        Else
            lvSearchItem.Select()
        End If

        ' Delete mode locks fields 1 to 3 so the row is shown exactly as it will be removed.
        For i As Integer = 0 To txtArrayControl.Length - 1
            If i > 0 Then
                txtArrayControl(i).ReadOnly = True
                txtArrayControl(i).TabStop = False
            End If
        Next

        btnSaveAs.Tag = intRecModeDelete
        btnSaveAs.Text = "削除実行"

        ' Reloading the row in delete mode also sends focus to the list, and the Focus call that
        ' follows keeps it there.
        lvSearchItem_Click(lvSearchItem, New System.EventArgs())
        lvSearchItem.Focus()

        bolModifyFlag = False

    End Sub

    ''' <summary>
    ''' Clears ContainsSelection before handing the cell to the base Spread renderer, so column
    ''' headers paint as though no selection touched them.
    ''' </summary>
    Public Class MyEnhancedColumnHeaderRenderer
        Inherits FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer

        Public Overrides Sub PaintCell(ByVal g As System.Drawing.Graphics, _
                                       ByVal r As System.Drawing.Rectangle, _
                                       ByVal appearance As FarPoint.Win.Spread.Appearance, _
                                       ByVal value As Object, _
                                       ByVal isSelected As Boolean, _
                                       ByVal isLocked As Boolean, _
                                       ByVal zoomFactor As Single)
            appearance.ContainsSelection = False
            MyBase.PaintCell(g, r, appearance, value, isSelected, isLocked, zoomFactor)
        End Sub

    End Class

    ''' <summary>
    ''' Same as the column header renderer, applied to row headers.
    ''' </summary>
    Public Class MyEnhancedRowHeaderRenderer
        Inherits FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer
        Public Overrides Sub PaintCell(ByVal g As System.Drawing.Graphics, _
                                       ByVal r As System.Drawing.Rectangle, _
                                       ByVal appearance As FarPoint.Win.Spread.Appearance, _
                                       ByVal value As Object, _
                                       ByVal isSelected As Boolean, _
                                       ByVal isLocked As Boolean, _
                                       ByVal zoomFactor As Single)
            appearance.ContainsSelection = False
            MyBase.PaintCell(g, r, appearance, value, isSelected, isLocked, zoomFactor)
        End Sub
    End Class

End Class
