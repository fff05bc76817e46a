''' <summary>
''' Validates text from the application's input controls; every function is Shared, independent and
''' keeps no state. The string checks return an empty string on a pass and a Japanese error message
''' on a failure, so a caller can show whatever is non-empty. They run their tests in order and
''' report only the first failure. Each string check wraps its tests in a Try with an empty Catch,
''' so an exception there yields the empty, passing result. The Boolean checks return True when the
''' text passes and False when it is empty or fails.
''' </summary>
Public Class InputCheck

    ' ログインユーザーIDのチェック
    Public Shared Function UserIDCheck(ByVal value As String) As String
        Try
            ' Shift_JIS counts a full-width character as two bytes: "12" is 2 bytes and fails the
            ' length test, while full-width "１２" is 4 bytes, passes it, and is then rejected by
            ' the ASCII-only [0-9] pattern.
            Dim sjisEnc As Text.Encoding = Text.Encoding.GetEncoding("Shift_JIS")
            If String.IsNullOrEmpty(value) Then
                Return "ユーザーIDを入力して下さい。"
            ElseIf sjisEnc.GetByteCount(value) < 4 Then
                Return "ユーザーIDは4桁で入力して下さい。"
            ElseIf Text.RegularExpressions.Regex.IsMatch(value, "^[0-9]+$") = False Then
                ' Length is tested only as a minimum, so an all-ASCII five-digit value such as
                ' "12345" passes all three tests.
                Return "ユーザーIDは４桁の数値を入力してください。"
            End If
        Catch ex As Exception

        End Try
        Return String.Empty
    End Function

    ' ログインパスワードのチェック
    Public Shared Function PasswordCheck(ByVal value As String) As String
        Try
            ' Only emptiness and a minimum of 3 Shift_JIS bytes are tested: one full-width
            ' character is 2 bytes and fails, while two are 4 bytes and pass.
            Dim sjisEnc As Text.Encoding = Text.Encoding.GetEncoding("Shift_JIS")
            If String.IsNullOrEmpty(value) Then
                Return "パスワードを入力して下さい。"
            ElseIf sjisEnc.GetByteCount(value) < 3 Then
                Return "パスワードは３文字以上です。"
            End If
        Catch ex As Exception

        End Try
        Return String.Empty
    End Function

    ' 処理年のチェック
    Public Shared Function YearCheck(ByVal value As String) As String
        Try
            ' Digits are tested before length here, the reverse of UserIDCheck: full-width digits
            ' fail as non-numeric, while "202" passes the pattern but, at 3 bytes, gets the
            ' Western-year message.
            Dim sjisEnc As Text.Encoding = Text.Encoding.GetEncoding("Shift_JIS")
            If String.IsNullOrEmpty(value) Then
                Return "処理年を入力してください。"
            ElseIf Text.RegularExpressions.Regex.IsMatch(value, "^[0-9]+$") = False Then
                Return "処理年は数値を入力してください。"
            ElseIf sjisEnc.GetByteCount(value) < 4 Then
                Return "処理年は西暦で入力してください。"
            End If
        Catch ex As Exception

        End Try
        Return String.Empty
    End Function

    ' 処理月のチェック
    Public Shared Function MonthCheck(ByVal value As String) As String
        Try
            ' Only presence and ASCII digits are checked, so "13" passes here; range is judged by
            ' YearMonthCheck or YearMonthDayCheck.
            If String.IsNullOrEmpty(value) Then
                Return "処理月を入力してください。"
            ElseIf Text.RegularExpressions.Regex.IsMatch(value, "^[0-9]+$") = False Then
                Return "処理月は数値を入力してください。"
            End If
        Catch ex As Exception

        End Try
        Return String.Empty
    End Function

    ' 処理日のチェック
    Public Shared Function DayCheck(ByVal value As String) As String
        Try
            ' As with MonthCheck, "32" passes here and is rejected only by YearMonthDayCheck.
            If String.IsNullOrEmpty(value) Then
                Return "処理日を入力してください。"
            ElseIf Text.RegularExpressions.Regex.IsMatch(value, "^[0-9]+$") = False Then
                Return "処理日は数値を入力してください。"
            End If
        Catch ex As Exception

        End Try
        Return String.Empty
    End Function

    ' 処理年月日のチェック
    Public Shared Function YearMonthDayCheck(ByVal CYear As String, ByVal CMonth As String, ByVal CDay As String) As String
        Try
            ' Joins the parts with slashes and lets IsDate judge the result, so month range, day
            ' counts and leap years are all enforced; the 29th of February passes only in a leap
            ' year.
            If IsDate(CYear + "/" + CMonth + "/" + CDay) = False Then
                Return "処理年月日の入力に誤りがあります。"
            End If
        Catch ex As Exception

        End Try
        Return String.Empty
    End Function

    ' 年月のチェック
    Public Shared Function YearMonthCheck(ByVal CYear As String, ByVal CMonth As String) As String
        Try
            ' The day is fixed at 01, so only the year and month are judged; a month of 0 or 13
            ' makes the string invalid.
            If IsDate(CYear + "/" + CMonth + "/01") = False Then
                Return "処理年月の入力に誤りがあります。"
            End If
        Catch ex As Exception

        End Try
        Return String.Empty
    End Function

    ' コンボボックスで選択された項目が無「空白」の場合
    Public Shared Function SelectCombo(ByVal CCombo As ComboBox) As String
        Try
            ' Index -1 (nothing selected) and index 0 both fail, so the list's first entry is
            ' treated as the blank choice. The message begins with the particle を, leaving the
            ' caller to put the item's name in front. A null combo throws, and the empty Catch
            ' turns that into a pass.
            If CCombo.SelectedIndex < 1 Then
                Return "を選択してください。"
            End If
        Catch ex As Exception

        End Try
        Return String.Empty
    End Function

    ' 数値チェック
    Public Shared Function NumberCheck(ByVal value As String) As String
        Try
            ' Empty input passes, so the field is optional; by VB string comparison a Nothing
            ' value also equals String.Empty and passes.
            If value <> String.Empty AndAlso Text.RegularExpressions.Regex.IsMatch(value, "^[0-9]+$") = False Then
                Return "枚数は数値を入力してください。"
            End If
        Catch ex As Exception

        End Try
        Return String.Empty
    End Function

    ' 合計枚数チェック
    Public Shared Function TotalCheck(ByVal NewN As String, ByVal OldN As String, ByVal TotalN As String) As String
        Try
            Dim IntNew As Integer = 0
            Dim IntOld As Integer = 0
            Dim IntTotal As Integer = 0
            ' TryParse leaves 0 when parsing fails, so blank or non-numeric counts are treated as
            ' zero: "3", "" and "3" match, while "3", "2" and "4" give the mismatch message.
            Integer.TryParse(NewN, IntNew)
            Integer.TryParse(OldN, IntOld)
            Integer.TryParse(TotalN, IntTotal)
            If (IntNew + IntOld) <> IntTotal Then
                Return "合計枚数と一致していません。"
            End If
        Catch ex As Exception

        End Try
        Return String.Empty
    End Function

    ' スペースを含んでいないかチェックする
    Public Shared Function CheckSpace(ByVal strTarget As String) As Boolean
        ' Returns True only for non-empty text with neither a half-width nor a full-width space;
        ' blRet is never changed, so reaching the end means a pass.
        Dim blRet As Boolean = True '返り値

        ' Empty text, and Nothing by VB string comparison, fails here before any search, so
        ' IndexOf never runs on Nothing.
        If strTarget = String.Empty Then
            Return False
        End If

        Try

            '半角スペースを含んでいればFalse
            If strTarget.IndexOf(" ") <> -1 Then
                Return False
            End If

            '全角スペースを含んでいればFalse
            If strTarget.IndexOf("　") <> -1 Then
                Return False
            End If

        Catch ex As Exception

        End Try

        Return blRet

    End Function

    ' 禁則文字指定かをチェックする
    Public Shared Function CheckInterdiction(ByVal strTarget As String) As Boolean
        ' Returns True only for non-empty text that holds none of the 13 characters searched
        ' below: > < , % ? ~ \ ' " & [ ] *. The first one found returns False at once.
        Dim blRet As Boolean = True '返り値

        If strTarget = String.Empty Then
            Return False
        End If

        Try

            '禁則文字を含んでいればFalse
            If strTarget.IndexOf(">") <> -1 Then
                Return False
            End If

            '禁則文字を含んでいればFalse
            If strTarget.IndexOf("<") <> -1 Then
                Return False
            End If

            '禁則文字を含んでいればFalse
            If strTarget.IndexOf(",") <> -1 Then
                Return False
            End If

            '禁則文字を含んでいればFalse
            If strTarget.IndexOf("%") <> -1 Then
                Return False
            End If

            '禁則文字を含んでいればFalse
            If strTarget.IndexOf("?") <> -1 Then
                Return False
            End If

            '禁則文字を含んでいればFalse
            If strTarget.IndexOf("~") <> -1 Then
                Return False
            End If

            '禁則文字を含んでいればFalse
            If strTarget.IndexOf("\") <> -1 Then
                Return False
            End If

            '禁則文字を含んでいればFalse
            If strTarget.IndexOf("'") <> -1 Then
                Return False
            End If

            '禁則文字を含んでいればFalse
            If strTarget.IndexOf(Chr(34)) <> -1 Then
                ' Reached when the text holds a double quote, written as Chr(34) because a bare
                ' quote would end the string literal.
                Return False
            End If

            '禁則文字を含んでいればFalse
            If strTarget.IndexOf("&") <> -1 Then
                Return False
            End If

            '禁則文字を含んでいればFalse
            If strTarget.IndexOf("[") <> -1 Then
                Return False
            End If

            '禁則文字を含んでいればFalse
            If strTarget.IndexOf("]") <> -1 Then
                Return False
            End If

            '禁則文字を含んでいればFalse
            If strTarget.IndexOf("*") <> -1 Then
                Return False
            End If

        Catch ex As Exception

        End Try

        Return blRet

    End Function

    ' カタカナの全角のみを許容するかチェックする
    Public Shared Function CheckKanaZenkaku(ByVal strTarget As String) As Boolean
        ' Each character must appear in the allowed set c: full-width katakana with the voiced,
        ' semi-voiced and listed small forms, plus ー, － and ・. Half-width kana, hiragana and
        ' spaces all fail.
        Dim blRet As Boolean = True '返り値
        Dim i As Integer = 0

        If strTarget = String.Empty Then
            Return False
        End If

        '文字列を配列に格納
        Dim strValueArray() As Char = strTarget.ToCharArray()

        '許容する文字列
        Dim c As String = "アイウエオカキクケコサシスセソタチツテトナニヌネノハヒフヘホマミムメモヤユヨラリルレロワヲンァィゥェォッャュョヴガギグゲゴザジズゼゾダヂヅデドバビブベボパピプペポー－・"
        Try

            ' Scanning stops at the first disallowed character, so "カナa" fails on the a.
            For i = 0 To strValueArray.Length - 1
                If c.IndexOf(strValueArray(i)) = -1 Then
                    '許容する文字列の中に一つでも無ければFalse
                    blRet = False
                    ' Exit Function leaves with the function's own default value, False, which
                    ' matches the False just given to blRet.
                    Exit Function
                End If
            Next

        Catch ex As Exception

        End Try

        Return blRet

    End Function

End Class
