Imports System.Reflection
Imports System.Threading

''' <summary>Runs the program's forms on an STA thread, answers their modal windows, and resets
''' the data folder that the program writes.</summary>
Friend Module Ui

    Public ReadOnly ExeFolder As String = Path.GetDirectoryName(GetType(clsMain).Assembly.Location)
    Public ReadOnly DataFolder As String = Path.Combine(ExeFolder, "DataBase")
    Public ReadOnly ReportsFolder As String = Path.Combine(ExeFolder, "Reports")
    Private ReadOnly OriginalData As String = Path.Combine(ExeFolder, "DataBase.orig")

    ''' <summary>Puts back the shipped DataBase files (copied beside the tests as DataBase.orig) and removes the PDFs.</summary>
    Public Sub ResetData()
        ' xdg-open hands each printed PDF to $BROWSER, here a viewer that shows nothing: the tests read the PDFs.
        Environment.SetEnvironmentVariable("BROWSER", "true")
        Directory.Delete(DataFolder, True)
        CommonUtil.CopyDirectory(OriginalData, DataFolder)
        If Directory.Exists(ReportsFolder) Then Directory.Delete(ReportsFolder, True)
    End Sub

    ''' <summary>Runs body on an STA thread; fails after two minutes, when a window was left open.</summary>
    Public Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim worker As New Thread(Sub()
                                     Try
                                         body()
                                     Catch ex As Exception
                                         failure = ex
                                     Finally
                                         For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                             f.Dispose()
                                         Next
                                     End Try
                                 End Sub)
        worker.IsBackground = True
        worker.SetApartmentState(ApartmentState.STA)
        worker.Start()
        If Not worker.Join(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("a modal window stayed open: " & String.Join(", ", Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).Select(Function(f) f.GetType().Name & " " & CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(f)))))
        If failure IsNot Nothing Then Throw New Exception(failure.ToString(), failure)
    End Sub

    ''' <summary>Runs action; each modal window it opens goes to answer, whose result closes it.
    ''' Returns the texts of the message boxes in the order they came.</summary>
    Public Function Answering(ByVal answer As Func(Of Form, DialogResult), ByVal action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Dim done As New HashSet(Of Form)
        Using timer As New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           If Not f.Visible OrElse Not f.Modal OrElse done.Contains(f) Then Continue For
                                           done.Add(f)
                                           Dim field As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                           If field IsNot Nothing Then texts.Add(CStr(field.GetValue(f)))
                                           f.DialogResult = answer(f)
                                       Next
                                   End Sub
            timer.Start()
            action()
        End Using
        Return texts
    End Function

    ''' <summary>Runs action, answering its message boxes with results in turn (then OK).</summary>
    Public Function Messages(ByVal action As Action, ByVal ParamArray results As DialogResult()) As List(Of String)
        Dim queue As New Queue(Of DialogResult)(results)
        Return Answering(Function(f) If(queue.Count > 0, queue.Dequeue(), DialogResult.OK), action)
    End Function

    ''' <summary>Shows form the way the menu does, owned by a stand-in for the menu.</summary>
    Public Function ShowOwned(Of T As Form)(ByVal form As T) As T
        Dim owner As New Form
        owner.Show()
        form.Show(owner)
        Return form
    End Function

    ''' <summary>Calls a control's protected On... method, as the user's click or key does.</summary>
    Public Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    ''' <summary>A private member of a form, such as a control or a flag.</summary>
    Public Function Member(ByVal target As Object, ByVal name As String) As Object
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance
        Dim field As FieldInfo = target.GetType().GetField(name, flags)
        If field IsNot Nothing Then Return field.GetValue(target)
        Return target.GetType().GetProperty(name, flags).GetValue(target)
    End Function

    ''' <summary>The CSV file's rows, read as the program reads them.</summary>
    Public Function Csv(ByVal fileName As String) As List(Of String())
        Return CommonUtil.ReadCsvData(fileName)
    End Function

    ''' <summary>The text of a PDF, through poppler's pdftotext, with no white space (lines break inside boxes).</summary>
    Public Function PdfText(ByVal fileName As String) As String
        Dim info As New ProcessStartInfo("pdftotext", "-raw """ & fileName & """ -") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8}
        Using p As Process = Process.Start(info)
            Dim output As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return Text.RegularExpressions.Regex.Replace(output, "\s", "")
        End Using
    End Function

End Module
