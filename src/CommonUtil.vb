Imports System.IO

Public Class CommonUtil

    ''' <summary>
    ''' フォルダを、ファイルとサブフォルダごとコピーする（同名のファイルは上書き）
    ''' </summary>
    ''' <remarks>コピー元が無い場合は、コピー先のフォルダのみ作成する。</remarks>
    Public Shared Sub CopyDirectory(ByVal sourceDirName As String, ByVal destDirName As String)

        ' The destination is created before the source check, so a missing source still leaves an
        ' empty destination folder.
        Directory.CreateDirectory(destDirName)
        If Not Directory.Exists(sourceDirName) Then Exit Sub

        For Each strFile As String In Directory.GetFiles(sourceDirName)
            ' Same-named files are overwritten, but files found only in the destination are kept.
            File.Copy(strFile, Path.Combine(destDirName, Path.GetFileName(strFile)), True)
        Next
        For Each strDir As String In Directory.GetDirectories(sourceDirName)
            ' The recursion copies each subfolder into a folder of the same name, mirroring the
            ' whole tree.
            CopyDirectory(strDir, Path.Combine(destDirName, Path.GetFileName(strDir)))
        Next

    End Sub

    ''' <summary>
    ''' DataBaseフォルダのcsvファイルを、１行ずつ項目の配列で読み込む
    ''' </summary>
    Public Shared Function ReadCsvData(ByVal csvFileName As String) As List(Of String())

        ' The parts are joined without separators, so the DataBaseCurFolder setting must begin and
        ' end with a backslash.
        Dim hString As String = Path.GetDirectoryName( _
            System.Reflection.Assembly.GetExecutingAssembly.Location) _
            + System.Configuration.ConfigurationManager.AppSettings("DataBaseCurFolder") + csvFileName
        Dim lstData As New List(Of String())

        ' A missing file gives an empty list rather than an error.
        If File.Exists(hString) = False Then Return lstData

        Using hReader As New Microsoft.VisualBasic.FileIO.TextFieldParser( _
            hString, System.Text.Encoding.GetEncoding("shift_jis"))

            hReader.TextFieldType = FileIO.FieldType.Delimited
            hReader.Delimiters = New String() {","}
            hReader.HasFieldsEnclosedInQuotes = True
            hReader.TrimWhiteSpace = True

            Do Until hReader.EndOfData
                ' Each record becomes one array, so rows may differ in length.
                lstData.Add(hReader.ReadFields())
            Loop

        End Using

        Return lstData

    End Function

End Class
