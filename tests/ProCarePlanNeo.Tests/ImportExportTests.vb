Imports System.Reflection

Public Class ImportExportTests

    ''' <summary>
    ''' A fresh temp folder is made for each test instance, and each test deletes it after Run
    ''' returns.
    ''' </summary>
    Private ReadOnly target As String = Path.Combine(Path.GetTempPath(), "ProCarePlanNeo.Tests." & Guid.NewGuid().ToString("N"))

    Public Sub New()
        ResetData()
    End Sub

    ''' <summary>Picks folder in the folder dialog and answers Yes to the confirmation.</summary>
    Private Shared Function PickFolder(ByVal folder As String) As Func(Of Form, DialogResult)
        ' This reads the dialog's private owner field. When that field holds a
        ' FolderBrowserDialog, the path is set and OK is returned; every other modal window, such
        ' as a message box, gets Yes.
        Return Function(f)
                   Dim dialog As Object = f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(f)
                   If TypeOf dialog Is FolderBrowserDialog Then CType(dialog, FolderBrowserDialog).SelectedPath = folder
                   Return If(TypeOf dialog Is FolderBrowserDialog, DialogResult.OK, DialogResult.Yes)
               End Function
    End Function

    <Fact>
    Public Sub ExportThenImport_CopiesTheDataBaseFolder()
        Run(Sub()
                Dim export As frmExport = ShowOwned(New frmExport)
                ' CSV export must copy DataBase file for file, and the names are sorted so order
                ' does not matter.
                export.rdoCsv.Checked = True
                Answering(PickFolder(target), Sub() export.btnExecute.PerformClick())
                Dim exported As String = Path.Combine(target, "DataBase")
                Assert.Equal(Directory.GetFiles(DataFolder).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n),
                             Directory.GetFiles(exported).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n))

                ' The row is written in shift_jis, and after import it must be the second row of
                ' the program's CareManager.csv.
                File.AppendAllText(Path.Combine(exported, "CareManager.csv"), "00001,abcde,87654321,移行　一郎,0002" & vbCrLf,
                                   Text.Encoding.GetEncoding("shift_jis"))
                Dim import As frmImport = ShowOwned(New frmImport)
                Dim texts As List(Of String) = Answering(PickFolder(exported), Sub() import.btnExecute.PerformClick())
                ' Only the last box text is checked, and it is the completion message.
                Assert.Equal("正常に、データインポートが完了しました。", texts.Last())
                Assert.Equal("移行　一郎", Csv("CareManager.csv")(1)(3))
            End Sub)
        Directory.Delete(target, True)
    End Sub

    <Fact>
    Public Sub Import_RefusesAFolderThatIsNotTheDataBaseFolder()
        ' This is an existing but empty folder that is not named DataBase, which import refuses.
        Directory.CreateDirectory(target)
        Run(Sub()
                Dim import As frmImport = ShowOwned(New frmImport)
                Dim texts As List(Of String) = Answering(PickFolder(target), Sub() import.btnExecute.PerformClick())
                Assert.Equal("DataBaseフォルダを指定してください。", texts.Last())
            End Sub)
        Directory.Delete(target, True)
    End Sub

    <Fact>
    Public Sub ExportAll_CopiesBothFoldersEvenBeforeAnyPdf()
        Run(Sub()
                Dim export As frmExport = ShowOwned(New frmExport)
                ' rdoCsv is left as the form starts, and Reports must appear even though ResetData
                ' removed it and no PDF was printed.
                Dim texts As List(Of String) = Answering(PickFolder(target), Sub() export.btnExecute.PerformClick())
                Assert.Equal("正常に、エクスポートが完了しました。", texts.Last())
                Assert.True(File.Exists(Path.Combine(target, "DataBase", "UserMaster.csv")))
                Assert.True(Directory.Exists(Path.Combine(target, "Reports")))
            End Sub)
        Directory.Delete(target, True)
    End Sub

End Class
