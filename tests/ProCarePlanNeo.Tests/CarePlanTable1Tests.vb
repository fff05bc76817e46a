Public Class CarePlanTable1Tests

    Public Sub New()
        ResetData()
    End Sub

    ''' <summary>
    ''' Gives all four memo boxes the same base text with different suffixes. An assert can then
    ''' tell which box a value came from, as "（方針）" in the PDF text does for the policy box.
    ''' </summary>
    Private Shared Sub WriteMemos(ByVal frm As frmCarePlanCreate, ByVal memo As String)
        frm.txtRiyosyaMemo.Text = memo & "（本人）"
        frm.txtFamilyMemo.Text = memo & "（家族）"
        frm.txtOpinion.Text = memo & "（意見）"
        frm.txtPolicy.Text = memo & "（方針）"
    End Sub

    <Fact>
    Public Sub Table1_ShowsTheUserSavesAndPrintsThePdf()
        Run(Sub()
                ' The screen opens on table 1 with the first user
                Dim frm As frmCarePlanCreate = ShowOwned(New frmCarePlanCreate(LoginInfo()))
                Assert.True(frm.btnPlan1.Checked)
                Assert.True(frm.pnlPlan1.Visible)
                Assert.False(frm.pnlPlan3.Visible)
                Assert.Equal("山田　太郎", frm.txtRiyosyaName1.Text)
                Assert.Equal("要介護１", frm.cmbCareType.Text)
                Assert.Equal("さくら居宅介護支援事業所", frm.txtOfficeName.Text)
                Assert.Equal("山田　一郎", frm.spdEmergency_Sheet1.Cells(0, 0).Text)
                Assert.Equal("045-333-4444", frm.spdEmergency_Sheet1.Cells(1, 3).Text)

                Assert.True(frm.dtpNinteiDate.Checked)

                ' A memo with a Return (a Mono TextBox inserts LF alone) stays one record of the file
                WriteMemos(frm, "自宅で暮らしたい")
                frm.txtFamilyMemo.Text = "長男と同居" & vbLf & "日中は独居"
                frm.chkSingle.Checked = True
                frm.rdoRefer.PerformClick()
                frm.rdoDoing.PerformClick()
                frm.btnSave.PerformClick()
                Dim row As String() = Csv("Plan1Data.csv").Single()
                ' Field 0 is the user ID and field 1 the user's memo. Field 2 is the family memo,
                ' with its line feed stored as "|", e.g. "長男と同居" LF "日中は独居" becomes "長男と同居|日中は独居".
                Assert.Equal({"00001", "自宅で暮らしたい（本人）", "長男と同居|日中は独居"}, row.Take(3))
                ' Fields 5 to 7 are expected as 1, 0, 0 after only chkSingle was ticked among the
                ' boxes this test touches.
                Assert.Equal({"1", "0", "0"}, row.Skip(5).Take(3))
                Assert.Equal({"1", "1"}, row.Skip(10).Take(2))
                ' Saving alone must not create the PDF that btnPdf writes next.
                Assert.False(File.Exists(TodaysPdf(1, "00001")))

                frm.btnPdf.PerformClick()
                Dim text As String = PdfText(TodaysPdf(1, "00001"))
                For Each expected As String In {"居宅サービス計画書（１）", "山田太郎", "日中は独居", "自宅で暮らしたい（方針）", "紹介", "申請中", "■一人暮らし",
                                                 "令和6年3月15日", "介護花子", "さくら居宅介護支援事業所", "山田一郎", "長男", "045-333-4444"}
                    Assert.Contains(expected, text)
                Next

                ' Reopened, the plan keeps its lines and choices through a second save
                frm.Close()
                frm = OpenPlan(0, "btnPlan1")
                ' The "|" stored in the file comes back as CR LF, not the LF alone that was typed.
                Assert.Equal("長男と同居" & vbCrLf & "日中は独居", frm.txtFamilyMemo.Text)
                Assert.True(frm.chkSingle.Checked)
                Assert.True(frm.rdoRefer.Checked)
                Assert.True(frm.rdoDoing.Checked)
                frm.txtPolicy.Text = "見直し"
                frm.btnSave.PerformClick()
                ' The second save replaces the one row instead of adding one, and the two radio
                ' choices are still stored as 1.
                Assert.Equal({"1", "1"}, Csv("Plan1Data.csv").Single().Skip(10).Take(2))
            End Sub)
    End Sub

    <Fact>
    Public Sub Table1_RefusesForbiddenCharactersAndAnEmptyOtherReason()
        Run(Sub()
                Dim frm As frmCarePlanCreate = OpenPlan(0, "btnPlan1")
                frm.txtPolicy.Text = "50%"
                Assert.Equal({"総合的な援助の方針の入力に誤りがあります。"}, Messages(Sub() frm.btnSave.PerformClick()))
                ' Nine lines joined by CR LF, one over the limit of 8.
                frm.txtPolicy.Text = String.Join(vbCrLf, Enumerable.Repeat("行", 9))
                Assert.Equal({"総合的な援助の方針は、8行以内で入力してください。"}, Messages(Sub() frm.btnSave.PerformClick()))
                frm.txtPolicy.Clear()
                frm.chkOther.Checked = True
                Assert.Equal({"その他を入力してください。"}, Messages(Sub() frm.btnSave.PerformClick()))
                ' None of the refused saves wrote a row.
                Assert.Empty(Csv("Plan1Data.csv"))
                ' Input is still pending, so closing asks first; Yes lets the form close.
                Messages(Sub() frm.Close(), DialogResult.Yes)
            End Sub)
    End Sub

    <Fact>
    Public Sub PlanCopy_TakesTheMemosOfAnotherUsersSavedPlan()
        Run(Sub()
                Dim frm As frmCarePlanCreate = OpenPlan(0, "btnPlan1")
                WriteMemos(frm, "元の計画")
                frm.btnSave.PerformClick()
                ClickUser(frm, 1)
                ' User 1 has no saved plan, so the memo starts empty.
                Assert.Equal("", frm.txtRiyosyaMemo.Text)
                Answering(Function(f)
                              Dim dlg As frmSelectPlan1 = CType(f, frmSelectPlan1)
                              ' Item 0 is taken to be user 0's plan saved above. The copy brings
                              ' over its memos but keeps user 1's name.
                              dlg.lvSearchItem.Items(0).Selected = True
                              dlg.btnOK.PerformClick()
                              Return dlg.DialogResult
                          End Function, Sub() frm.btnCopy.PerformClick())
                Assert.Equal("佐藤　花子", frm.txtRiyosyaName1.Text)
                Assert.Equal("元の計画（本人）", frm.txtRiyosyaMemo.Text)
                Assert.Equal("元の計画（方針）", frm.txtPolicy.Text)
                ' This time the form shown returns Yes without a row being chosen. The test
                ' expects the policy text copied above to be emptied.
                Answering(Function(f) DialogResult.Yes, Sub() frm.btnCopy.PerformClick())
                Assert.Equal("", frm.txtPolicy.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub UnsavedTable1_AsksBeforeSwitchingUserTableOrClosing()
        Run(Sub()
                Dim frm As frmCarePlanCreate = OpenPlan(0, "btnPlan1")
                frm.txtRiyosyaMemo.Text = "書きかけ"
                ' A save that can't write its file says so, and the edit stays unsaved
                Directory.CreateDirectory(Path.Combine(DataFolder, "Plan1Data.csv"))
                Assert.StartsWith("データの保存に失敗しました。", Messages(Sub() frm.btnSave.PerformClick()).Single())
                ' Removed so that the rest of the test, and later saves, can write the file again.
                Directory.Delete(Path.Combine(DataFolder, "Plan1Data.csv"))
                ' Answering No keeps user 0 and the unsaved memo on screen.
                Assert.Equal({"処理中のデータが破棄されます。よろしいですか？"}, Messages(Sub() ClickUser(frm, 1), DialogResult.No))
                Assert.Equal("山田　太郎", frm.txtRiyosyaName1.Text)
                Assert.Equal("書きかけ", frm.txtRiyosyaMemo.Text)
                Messages(Sub() frm.btnPlan2.PerformClick(), DialogResult.No)
                Assert.True(frm.btnPlan1.Checked)
                Messages(Sub() frm.Close(), DialogResult.No)
                Assert.True(frm.Visible)
                ' Yes switches to user 1 and drops the edit, so the close below is expected to
                ' show no message at all.
                Messages(Sub() ClickUser(frm, 1), DialogResult.Yes)
                Assert.Equal("佐藤　花子", frm.txtRiyosyaName1.Text)
                Assert.Empty(Messages(Sub() frm.Close()))
                Assert.False(frm.Visible)
            End Sub)
    End Sub

End Class
