''' <summary>
''' Calls InputCheck's shared validators directly, with no form, expecting an empty string on
''' acceptance and a specific message otherwise, or a Boolean for the three Check functions. A
''' five-digit user ID "00000" passes while "123" is refused for length, and a password of two
''' full-width characters passes. 2023-02-29 is refused and 2024-02-29 accepted, a two-digit year is
''' refused, and month 13 fails. An empty number is accepted, and TotalCheck accepts only when the
''' first two values add up to the third. Empty strings fail every Check, as do half- or full-width
''' spaces, each listed forbidden character and half-width katakana.
''' </summary>
Public Class InputCheckTests

    <Fact>
    Public Sub UserIDCheck_NeedsFourOrMoreDigits()
        Assert.Equal("ユーザーIDは4桁で入力して下さい。", InputCheck.UserIDCheck("123"))
        Assert.Equal("ユーザーIDは４桁の数値を入力してください。", InputCheck.UserIDCheck("12a4"))
        Assert.Equal("", InputCheck.UserIDCheck("00000"))
    End Sub

    <Fact>
    Public Sub PasswordCheck_NeedsThreeOrMoreBytes()
        Assert.Equal("パスワードを入力して下さい。", InputCheck.PasswordCheck(Nothing))
        Assert.Equal("", InputCheck.PasswordCheck("あい"))
    End Sub

    <Fact>
    Public Sub DateChecks_NeedNumbersAndARealDate()
        Assert.Equal("処理年を入力してください。", InputCheck.YearCheck(""))
        Assert.Equal("処理年は数値を入力してください。", InputCheck.YearCheck("R6"))
        Assert.Equal("処理年は西暦で入力してください。", InputCheck.YearCheck("24"))
        Assert.Equal("", InputCheck.YearCheck("2024"))
        Assert.Equal("処理月を入力してください。", InputCheck.MonthCheck(""))
        Assert.Equal("処理月は数値を入力してください。", InputCheck.MonthCheck("四"))
        Assert.Equal("処理日を入力してください。", InputCheck.DayCheck(""))
        Assert.Equal("処理日は数値を入力してください。", InputCheck.DayCheck("1日"))
        Assert.Equal("処理年月日の入力に誤りがあります。", InputCheck.YearMonthDayCheck("2023", "2", "29"))
        Assert.Equal("", InputCheck.YearMonthDayCheck("2024", "2", "29"))
        Assert.Equal("処理年月の入力に誤りがあります。", InputCheck.YearMonthCheck("2024", "13"))
        Assert.Equal("", InputCheck.YearMonthCheck("2024", "12"))
    End Sub

    <Fact>
    Public Sub SelectCombo_RefusesTheBlankFirstEntry()
        Dim combo As New ComboBox
        combo.Items.AddRange({"", "要介護１"})
        combo.SelectedIndex = 0
        Assert.Equal("を選択してください。", InputCheck.SelectCombo(combo))
        combo.SelectedIndex = 1
        Assert.Equal("", InputCheck.SelectCombo(combo))
    End Sub

    <Fact>
    Public Sub NumberAndTotalChecks()
        Assert.Equal("", InputCheck.NumberCheck(""))
        Assert.Equal("枚数は数値を入力してください。", InputCheck.NumberCheck("1枚"))
        Assert.Equal("", InputCheck.TotalCheck("2", "3", "5"))
        Assert.Equal("合計枚数と一致していません。", InputCheck.TotalCheck("2", "3", "6"))
    End Sub

    <Fact>
    Public Sub CheckSpace_RefusesEmptyAndBothSpaces()
        Assert.False(InputCheck.CheckSpace(""))
        Assert.False(InputCheck.CheckSpace("山田 太郎"))
        Assert.False(InputCheck.CheckSpace("山田　太郎"))
        Assert.True(InputCheck.CheckSpace("山田太郎"))
    End Sub

    <Fact>
    Public Sub CheckInterdiction_RefusesEachForbiddenCharacter()
        Assert.False(InputCheck.CheckInterdiction(""))
        For Each c As String In {">", "<", ",", "%", "?", "~", "\", "'", """", "&", "[", "]", "*"}
            Assert.False(InputCheck.CheckInterdiction("ab" & c), c)
        Next
        Assert.True(InputCheck.CheckInterdiction("通所介護（週２回）"))
    End Sub

    <Fact>
    Public Sub CheckKanaZenkaku_AllowsFullWidthKatakanaOnly()
        Assert.False(InputCheck.CheckKanaZenkaku(""))
        Assert.True(InputCheck.CheckKanaZenkaku("ヤマダタロウ"))
        Assert.False(InputCheck.CheckKanaZenkaku("ﾔﾏﾀﾞ"))
    End Sub

End Class
