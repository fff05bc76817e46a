''' <summary>
''' Drives the care-manager master screen through its buttons, then checks two things: the message
''' texts it raises and the rows it leaves in CareManager.csv. xUnit builds a new instance for each
''' test, so ResetData in the constructor runs before every test. Judging by the asserts, the reset
''' file holds a single row with ID 00000, and the screen refuses to delete that row. Add, change
''' and delete all finish with the same btnSaveAs click, which raises a confirmation; the tests
''' answer it through Messages.
''' </summary>
Public Class CareManagerTests

    Public Sub New()
        ResetData()
    End Sub

    ''' <summary>
    ''' Sets only the three text boxes that saving checks. The office combo is left alone so each
    ''' test can pick an office or leave it unset.
    ''' </summary>
    Private Shared Sub Fill(ByVal frm As frmCareManager, ByVal password As String, ByVal recNo As String, ByVal name As String)
        frm.txtPassword.Text = password
        frm.txtRecNo.Text = recNo
        frm.txtName.Text = name
    End Sub

    <Fact>
    Public Sub AddUpdateAndDelete_RoundTripThroughCareManagerCsv()
        Run(Sub()
                Dim frm As frmCareManager = ShowOwned(New frmCareManager)
                frm.btnAddNew.PerformClick()
                ' With only 00000 on file, Add New is expected to propose 00001.
                Assert.Equal("00001", frm.txtID.Text)
                Fill(frm, "abcde", "87654321", "新規　次郎")
                Assert.True(frm.cmbOfficeNum.Enabled)
                frm.cmbOfficeNum.SelectedIndex = 1
                ' Combo index 1 is expected to be stored as office number 0002, as the next assert
                ' shows.
                Assert.Equal({"登録実行します。よろしいですか？"}, Messages(Sub() frm.btnSaveAs.PerformClick(), DialogResult.Yes))
                ' Row 1 is the new row after the reset's 00000. Its fields are ID, password,
                ' registration number, name and office number.
                Assert.Equal({"00001", "abcde", "87654321", "新規　次郎", "0002"}, Csv("CareManager.csv")(1))

                frm.btnChange.PerformClick()
                frm.lvSearchItem.Items(1).Selected = True
                ' Setting Selected does not raise the list's Click event in WinForms, so the test
                ' raises OnClick itself to load the row into the fields.
                Raise(frm.lvSearchItem, "OnClick", EventArgs.Empty)
                frm.txtName.Text = "変更　次郎"
                Messages(Sub() frm.btnSaveAs.PerformClick(), DialogResult.Yes)
                Assert.Equal("変更　次郎", Csv("CareManager.csv")(1)(3))
                ' The change must rewrite row 1 in place rather than append, so the row count
                ' stays at two.
                Assert.Equal(2, Csv("CareManager.csv").Count)

                frm.btnDelete.PerformClick()
                frm.lvSearchItem.Items(1).Selected = True
                Raise(frm.lvSearchItem, "OnClick", EventArgs.Empty)
                Messages(Sub() frm.btnSaveAs.PerformClick(), DialogResult.Yes)
                Assert.Equal({"00000"}, Csv("CareManager.csv").Select(Function(r) r(0)))
                ' Only the initial row is left at this point. The first message, answered Yes, is
                ' skipped; only the refusal that follows is checked.
                Assert.Equal({"初期データの為、これ以上、削除できません。"},
                             Messages(Sub() frm.btnSaveAs.PerformClick(), DialogResult.Yes).Skip(1))
                Assert.Single(Csv("CareManager.csv"))
            End Sub)
    End Sub

    <Fact>
    Public Sub AddNew_AfterAnEarlierRowWasDeleted_TakesAnUnusedID()
        ' Appended before the screen opens, so the list holds 00000, 00001 and 00002. List item 1
        ' is then deleted.
        File.AppendAllLines(Path.Combine(DataFolder, "CareManager.csv"), {"00001,aaaaa,11111111,一郎,0001", "00002,bbbbb,22222222,二郎,0002"}, Text.Encoding.GetEncoding("shift_jis"))
        Run(Sub()
                Dim frm As frmCareManager = ShowOwned(New frmCareManager)
                frm.btnDelete.PerformClick()
                frm.lvSearchItem.Items(1).Selected = True
                Raise(frm.lvSearchItem, "OnClick", EventArgs.Empty)
                Messages(Sub() frm.btnSaveAs.PerformClick(), DialogResult.Yes)
                frm.btnAddNew.PerformClick()
                ' With 00000 and 00002 left, the expected ID is neither the freed 00001 nor the
                ' 00002 still in use.
                Assert.Equal("00003", frm.txtID.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Save_RefusesWrongLengthsForbiddenCharactersAndNoOffice()
        Run(Sub()
                Dim frm As frmCareManager = ShowOwned(New frmCareManager)
                frm.btnAddNew.PerformClick()
                Fill(frm, "abc", "87654321", "新規　次郎")
                ' Each Fill fixes the previous fault, so the expected messages fix the order of
                ' checks. That order is password of 5 characters, registration number of 8, name
                ' present, no forbidden characters, name of at most 10, then an office chosen.
                Assert.Equal({"パスワードを５桁で入力してください。"}, Messages(Sub() frm.btnSaveAs.PerformClick()))
                Fill(frm, "abcde", "8765", "新規　次郎")
                Assert.Equal({"専門員登録番号を８桁で入力してください。"}, Messages(Sub() frm.btnSaveAs.PerformClick()))
                Fill(frm, "abcde", "87654321", "")
                Assert.Equal({"ケアマネ氏名を入力してください。"}, Messages(Sub() frm.btnSaveAs.PerformClick()))
                Fill(frm, "abcde", "87654321", "新規<次郎>")
                Assert.Equal({"入力に誤りがあります。禁則文字は設定できません。"}, Messages(Sub() frm.btnSaveAs.PerformClick()))
                Fill(frm, "abcde", "87654321", "とても長い名前の介護支援専門員")
                ' This name has 15 characters, over the limit of 10.
                Assert.Equal({"10文字以内で入力してください。"}, Messages(Sub() frm.btnSaveAs.PerformClick()))
                Fill(frm, "abcde", "87654321", "新規　次郎")
                Assert.Equal({"居宅事業所名称を選択してください。"}, Messages(Sub() frm.btnSaveAs.PerformClick()))
                ' None of the refused saves may have written a row.
                Assert.Single(Csv("CareManager.csv"))
            End Sub)
    End Sub

    <Fact>
    Public Sub UnsavedEdit_AsksBeforeItIsDiscarded()
        Run(Sub()
                Dim frm As frmCareManager = ShowOwned(New frmCareManager)
                frm.btnChange.PerformClick()
                ' Each editable field counts: registration number, office, then name
                frm.txtRecNo.Text = "99999999"
                Assert.Equal({"処理中のデータが破棄されます。よろしいですか？"}, Messages(Sub() Raise(frm.lvSearchItem, "OnClick", EventArgs.Empty), DialogResult.Yes))
                ' Answering Yes throws the edit away and reloads the selected record, whose number
                ' is 12345678.
                Assert.Equal("12345678", frm.txtRecNo.Text)
                frm.cmbOfficeNum.SelectedIndex = 1
                ' Answering No cancels the close; the form is checked as still visible further
                ' down.
                Assert.Equal({"処理中のデータが破棄されます。よろしいですか？"}, Messages(Sub() frm.Close(), DialogResult.No))
                ' Discards the office change, so the name is the only pending edit in the next
                ' check.
                Messages(Sub() Raise(frm.lvSearchItem, "OnClick", EventArgs.Empty), DialogResult.Yes)
                frm.txtName.Text = "変更中"
                Assert.Equal({"処理中のデータが破棄されます。よろしいですか？"}, Messages(Sub() frm.Close(), DialogResult.No))
                Assert.True(frm.Visible)
                Messages(Sub() frm.Close(), DialogResult.Yes)
                Assert.False(frm.Visible)
            End Sub)
    End Sub

End Class
