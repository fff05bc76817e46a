' Loads the user picked in the search list into the care-plan form. If the form's Tag is 1 and
' controls report changes, it first asks before discarding edits. It then fills userInfo from the
' row's sub-items and populates whichever plan page button is checked. Plan 1 takes fields from
' userInfo plus a CSV row matched by user ID through listHidden. Plans 2 and 3 read a date (and
' memos) from their CSV and open a per-user spreadsheet XML, or a blank template. lvSearchItem.Tag
' keeps the index of the loaded row so a cancelled switch can restore it.
Option Strict Off
Option Explicit On

Imports System.IO
Imports FarPoint.Win.Spread

Partial Public Class frmCarePlanCreate
	Inherits System.Windows.Forms.Form
	
	Private Sub lvSearchItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvSearchItem.Click
        ' With nothing selected, SelectedItems(0) below would throw, so the click is ignored.
        If lvSearchItem.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        'レコード移動前に変更などがあった場合には、ダイアログを表示する
        Dim DlgResult As System.Windows.Forms.DialogResult
        Dim i As Integer
        ' The discard prompt appears only when the form's Tag equals 1 and GetControlModified
        ' reports changes; otherwise the clicked row loads without asking.
        If Me.Tag = 1 Then
            If Me.GetControlModified Then
                DlgResult = MessageBox.Show("処理中のデータが破棄されます。よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If DlgResult = System.Windows.Forms.DialogResult.No Then
                    ' Answering No puts the selection back on the row recorded in
                    ' lvSearchItem.Tag, the one still being edited, and leaves its data untouched.
                    lvSearchItem.Items.Item(lvSearchItem.Tag).Selected = True
                    lvSearchItem.Items.Item(lvSearchItem.Tag).Focused = True
                    lvSearchItem.Select()
                    Exit Sub
                End If
            End If
        End If
        '最終利用者ＩＤを取得
        strSelectedKey = lvSearchItem.SelectedItems(0).SubItems(LIST_VIEW_COM_ID).Text

        ' The index is stored before loading, and every read below goes through this Tag rather
        ' than SelectedItems, so the prompt above can return to this row next time.
        lvSearchItem.Tag = lvSearchItem.SelectedItems(0).Index '現在選択されているレコードを記憶

        ' Controls are reset first; the steps below then write the new user's values over the
        ' reset state.
        setControlInit()
        With userInfo
            ' Twenty-two sub-item texts are passed positionally, so their order must match the
            ' parameter order of setUserMaster.
            .setUserMaster(lvSearchItem.Items.Item(lvSearchItem.Tag).SubItems(LIST_VIEW_COM_ID).Text, _
                            lvSearchItem.Items.Item(lvSearchItem.Tag).SubItems(LIST_VIEW_COM_HI_NO).Text, _
                            lvSearchItem.Items.Item(lvSearchItem.Tag).SubItems(LIST_VIEW_COM_HO_NO).Text, _
                            lvSearchItem.Items.Item(lvSearchItem.Tag).SubItems(LIST_VIEW_COM_USER).Text, _
                            lvSearchItem.Items.Item(lvSearchItem.Tag).SubItems(LIST_VIEW_COM_KANA).Text, _
                            lvSearchItem.Items.Item(lvSearchItem.Tag).SubItems(LIST_VIEW_COM_SEX).Text, _
                            lvSearchItem.Items.Item(lvSearchItem.Tag).SubItems(LIST_VIEW_COM_BDATE).Text, _
                            lvSearchItem.Items.Item(lvSearchItem.Tag).SubItems(LIST_VIEW_COM_ADDRESS).Text, _
                            lvSearchItem.Items.Item(lvSearchItem.Tag).SubItems(LIST_VIEW_COM_CARE).Text, _
                            lvSearchItem.Items.Item(lvSearchItem.Tag).SubItems(LIST_VIEW_COM_NDATE).Text, _
                            lvSearchItem.Items.Item(lvSearchItem.Tag).SubItems(LIST_VIEW_COM_TDATE).Text, _
                            lvSearchItem.Items.Item(lvSearchItem.Tag).SubItems(LIST_VIEW_COM_SDATE).Text, _
                            lvSearchItem.Items.Item(lvSearchItem.Tag).SubItems(LIST_VIEW_COM_EDATE).Text, _
                            lvSearchItem.Items.Item(lvSearchItem.Tag).SubItems(LIST_VIEW_COM_REMARKS).Text, _
                            lvSearchItem.Items.Item(lvSearchItem.Tag).SubItems(LIST_VIEW_COM_NAME1).Text, _
                            lvSearchItem.Items.Item(lvSearchItem.Tag).SubItems(LIST_VIEW_COM_REL1).Text, _
                            lvSearchItem.Items.Item(lvSearchItem.Tag).SubItems(LIST_VIEW_COM_ADD1).Text, _
                            lvSearchItem.Items.Item(lvSearchItem.Tag).SubItems(LIST_VIEW_COM_TEL1).Text, _
                            lvSearchItem.Items.Item(lvSearchItem.Tag).SubItems(LIST_VIEW_COM_NAME2).Text, _
                            lvSearchItem.Items.Item(lvSearchItem.Tag).SubItems(LIST_VIEW_COM_REL2).Text, _
                            lvSearchItem.Items.Item(lvSearchItem.Tag).SubItems(LIST_VIEW_COM_ADD2).Text, _
                            lvSearchItem.Items.Item(lvSearchItem.Tag).SubItems(LIST_VIEW_COM_TEL2).Text)
        End With
        If btnPlan1.Checked = True Then
            txtRiyosyaName1.Text = userInfo.USER 'user
            ' Dates arrive as text; only text that IsDate accepts is assigned, and empty or
            ' invalid text leaves the picker unchecked rather than raising a conversion error.
            If IsDate(userInfo.BDATE) Then 'bdate
                dtpBirthday.Value = userInfo.BDATE
            Else
                dtpBirthday.Checked = False
            End If
            cmbCareType.Text = userInfo.CARE
            If IsDate(userInfo.SDATE) Then 'sdate
                dtpNinteiS.Value = userInfo.SDATE
            Else
                dtpNinteiS.Checked = False
            End If
            If IsDate(userInfo.EDATE) Then 'edate
                dtpNinteiE.Value = userInfo.EDATE
            Else
                dtpNinteiE.Checked = False
            End If

            ' Unlike the other date pickers here, this one is also explicitly re-checked when a
            ' valid date exists.
            If IsDate(userInfo.NDATE) Then 'ndate
                dtpNinteiDate.Value = userInfo.NDATE
                dtpNinteiDate.Checked = True
            Else
                dtpNinteiDate.Checked = False
            End If

            txtAddress.Text = userInfo.ADDRESS 'address
            ' Row 0 of the emergency sheet holds the first contact and row 1 the second.
            spdEmergency_Sheet1.Cells(0, SPRED_INDEX_EMERGENCY_NAM).Value = userInfo.NAME1
            spdEmergency_Sheet1.Cells(0, SPRED_INDEX_EMERGENCY_COT).Value = userInfo.REL1
            spdEmergency_Sheet1.Cells(0, SPRED_INDEX_EMERGENCY_ADD).Value = userInfo.ADD1
            spdEmergency_Sheet1.Cells(0, SPRED_INDEX_EMERGENCY_TEL).Value = userInfo.TEL1
            spdEmergency_Sheet1.Cells(1, SPRED_INDEX_EMERGENCY_NAM).Value = userInfo.NAME2
            spdEmergency_Sheet1.Cells(1, SPRED_INDEX_EMERGENCY_COT).Value = userInfo.REL2
            spdEmergency_Sheet1.Cells(1, SPRED_INDEX_EMERGENCY_ADD).Value = userInfo.ADD2
            spdEmergency_Sheet1.Cells(1, SPRED_INDEX_EMERGENCY_TEL).Value = userInfo.TEL2

            ' The loop below expects listHidden to hold the CSV's rows, with the user ID in column
            ' 0.
            subReadCsvData("Plan1Data.csv")

            ' The first row whose ID equals strSelectedKey wins. With no match, these memo and
            ' option fields keep whatever setControlInit left.
            For i = 0 To listHidden.Items.Count - 1
                If listHidden.Items.Item(i).SubItems(0).Text = strSelectedKey Then
                    txtRiyosyaMemo.Text = listHidden.Items.Item(i).SubItems(1).Text
                    txtFamilyMemo.Text = listHidden.Items.Item(i).SubItems(2).Text
                    txtOpinion.Text = listHidden.Items.Item(i).SubItems(3).Text
                    txtPolicy.Text = listHidden.Items.Item(i).SubItems(4).Text
                    ' With Option Strict Off, the stored text is converted late-bound, to Boolean
                    ' here and to Date for the pickers below.
                    chkSingle.Checked = listHidden.Items.Item(i).SubItems(5).Text
                    chkDisease.Checked = listHidden.Items.Item(i).SubItems(6).Text
                    chkOther.Checked = listHidden.Items.Item(i).SubItems(7).Text
                    txtOther.Text = listHidden.Items.Item(i).SubItems(8).Text
                    dtpMakeDate1.Value = listHidden.Items.Item(i).SubItems(9).Text
                    ' Column 10 is compared numerically: "0" selects rdoFirst, "1" selects
                    ' rdoRefer, and any other number, such as "2", selects rdoContinue.
                    If listHidden.Items.Item(i).SubItems(10).Text = 0 Then
                        rdoFirst.Checked = True
                    ElseIf listHidden.Items.Item(i).SubItems(10).Text = 1 Then
                        rdoRefer.Checked = True
                    Else
                        rdoContinue.Checked = True
                    End If

                    ' Column 11 works the same way: "0" selects rdoAlready and any other value
                    ' selects rdoDoing.
                    If listHidden.Items.Item(i).SubItems(11).Text = 0 Then
                        rdoAlready.Checked = True
                    Else
                        rdoDoing.Checked = True
                    End If
                    ' The raw codes from columns 10 and 11 are also kept in the panels' Tag
                    ' properties, beside the radio button state.
                    pnlContinue.Tag = listHidden.Items.Item(i).SubItems(10).Text
                    pnlApply.Tag = listHidden.Items.Item(i).SubItems(11).Text

                    dtpChangeDate.Value = listHidden.Items.Item(i).SubItems(12).Text
                    dtpFirstDate.Value = listHidden.Items.Item(i).SubItems(13).Text

                    Exit For
                End If
            Next i
        End If
        If btnPlan2.Checked = True Then
            ' The Finally block restores the normal cursor even if reading the CSV or opening the
            ' sheet throws.
            Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                Dim strPlan2File As String
                ' Now is the default, overwritten only when Plan2Data.csv has a row for this user.
                dtpMakeDate2.Value = Now
                subReadCsvData("Plan2Data.csv")
                For i = 0 To listHidden.Items.Count - 1
                    If listHidden.Items.Item(i).SubItems(0).Text = strSelectedKey Then
                        dtpMakeDate2.Value = listHidden.Items.Item(i).SubItems(1).Text
                        Exit For
                    End If
                Next

                txtRiyosyaName2.Text = userInfo.USER 'user
                'spread初期化ここで
                strPlan2File = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) _
                        & Configuration.ConfigurationManager.AppSettings("DataBaseCurFolder") _
                        & "Plan2_" & strSelectedKey & ".xml"
                ' A user with a saved sheet gets it back; anyone else starts from the blank
                ' Plan2_Form.xml template.
                If File.Exists(strPlan2File) Then
                    spdPlan2.Open(strPlan2File)
                Else
                    spdPlan2.Open(Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) _
                        & Configuration.ConfigurationManager.AppSettings("DataBaseCurFolder") _
                        & "Plan2_Form.xml")
                End If

                ' This runs after Open, so it applies to whichever sheet was just loaded.
                Set_InitPlan2Spred()
            Finally
                Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If
        If btnPlan3.Checked = True Then
            Cursor = System.Windows.Forms.Cursors.WaitCursor
            Try
                Dim strPlan3File As String
                dtpMakeDate3.Value = Now
                ' The memos are cleared before the lookup so that a user without a Plan3Data.csv
                ' row shows empty memos rather than the previous user's text.
                txtServiceMemo1.Clear()
                txtServiceMemo2.Clear()
                subReadCsvData("Plan3Data.csv")
                For i = 0 To listHidden.Items.Count - 1
                    If listHidden.Items.Item(i).SubItems(0).Text = strSelectedKey Then
                        dtpMakeDate3.Value = listHidden.Items.Item(i).SubItems(1).Text
                        txtServiceMemo1.Text = listHidden.Items.Item(i).SubItems(2).Text
                        txtServiceMemo2.Text = listHidden.Items.Item(i).SubItems(3).Text
                        Exit For
                    End If
                Next

                txtRiyosyaName3.Text = userInfo.USER 'user

                'spread初期化ここで
                strPlan3File = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) _
                        & Configuration.ConfigurationManager.AppSettings("DataBaseCurFolder") _
                        & "Plan3_" & strSelectedKey & ".xml"
                ' As with plan 2, the per-user Plan3_ file is used when present, otherwise the
                ' Plan3_Form.xml template.
                If File.Exists(strPlan3File) Then
                    spdPlan3.Open(strPlan3File)
                Else
                    spdPlan3.Open(Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) _
                        & Configuration.ConfigurationManager.AppSettings("DataBaseCurFolder") _
                        & "Plan3_Form.xml")
                End If

                Set_InitPlan3Spred()
            Finally
                Cursor = System.Windows.Forms.Cursors.Default
            End Try
        End If

        ' The modified flag is cleared last, after every field is filled, so the loading done
        ' above is not counted as a user edit.
        getDiffDisplay(strPreRiyosyaInfo)
        bolModifyFlag = False

    End Sub
End Class
