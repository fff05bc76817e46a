' Handles the care plan form's table 3 grid editing and turns its three plan screens into PDF
' files that are then opened in a viewer. The Delete key and the two colour buttons share one rule
' for picking a range: use the grid selection if there is one, otherwise the active cell. The
' LightGray colour that btnSetColor applies is the same value printPlan3 checks to shade a printed
' cell. Each printPlan method opens a template, starts a PDF job, clears and fills the Data layer,
' prints, and ends the job. Only after the draw object is disposed does it call Disp_ExecPdf.
Imports System.IO
Imports System.Reflection
Imports Hos.CnDraw
Imports Hos.CnDraw.Document
Imports Hos.CnDraw.Object
Imports Hos.CnDraw.Constants


Partial Public Class frmCarePlanCreate
    Inherits System.Windows.Forms.Form

#Region "コントロールイベント"

    '   Comment :   キー入力イベント_表(表3)
    Private Sub spdPlan3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles spdPlan3.KeyDown
        ' Only the Delete key is handled. It blanks every cell in the chosen range and marks the
        ' form as changed, so the user does not have to clear cells one at a time.
        If e.KeyCode = Keys.Delete Then
            ' 削除の範囲
            Dim intRowBgn As Integer
            Dim intRowEd As Integer
            Dim intColBgn As Integer
            Dim intColEd As Integer

            ' 削除の範囲選択
            intRowBgn = spdPlan3.ActiveSheet.ActiveRowIndex
            intRowEd = spdPlan3.ActiveSheet.ActiveRowIndex + 1
            intColBgn = spdPlan3.ActiveSheet.ActiveColumnIndex
            intColEd = spdPlan3.ActiveSheet.ActiveColumnIndex + 1


            ' The active cell is the default range. The first selection, if present, replaces it,
            ' and any -1 in it means "the whole row or column span" and is widened below.
            Dim r As FarPoint.Win.Spread.Model.CellRange = spdPlan3.ActiveSheet.GetSelection(0)
            If r IsNot Nothing Then
                ' A selection with both Row and Column at -1 covers the whole sheet. It is refused
                ' with a warning and nothing is cleared.
                If (r.Row = -1) And (r.Column = -1) Then
                    MessageBox.Show("全選択は無効です。範囲選択をやり直してください。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                ' A Column of -1 means whole rows were picked, so the range starts at column 0
                ' and, with ColumnCount also -1, covers every column.
                If (r.Column = -1) Then
                    r.Column = 0
                End If
                If (r.ColumnCount = -1) Then
                    r.ColumnCount = spdPlan3.ActiveSheet.ColumnCount
                End If
                ' A Row of -1 means whole columns were picked, so the range is widened to every row.
                If (r.Row = -1) Then
                    r.Row = 0
                End If
                If (r.RowCount = -1) Then
                    r.RowCount = spdPlan3.ActiveSheet.RowCount
                End If

                ' The end values are exclusive. For example, Column 2 with ColumnCount 3 gives
                ' intColEd 5, and the loop below clears columns 2 to 4.
                intRowBgn = r.Row
                intRowEd = r.Row + r.RowCount
                intColBgn = r.Column
                intColEd = r.Column + r.ColumnCount
            Else
                ' With no selection while a cell editor is open, the handler leaves the key to the
                ' editor. Without that, the active cell would be blanked under the text being
                ' typed.
                If (spdPlan3.EditMode) Then
                    Exit Sub
                End If
            End If

            ' For a selection of Row -1, RowCount -1, Column 2 and ColumnCount 1 on a 20-row
            ' sheet, rows 0 to 19 of column 2 are set to an empty string.
            For row As Integer = intRowBgn To intRowEd - 1
                For col As Integer = intColBgn To intColEd - 1
                    spdPlan3.ActiveSheet.Cells(row, col).Value = String.Empty
                Next
            Next

            spdPlan3.Select()
            ' Setting bolModifyFlag records that the plan has unsaved edits.
            bolModifyFlag = True

        End If
    End Sub

    ''' <summary>
    ''' Shades the selected table 3 cells LightGray, using the same range rules as the Delete
    ''' handler. Unlike that handler, it has no edit-mode check, so without a selection the active
    ''' cell is always shaded.
    ''' </summary>
    Private Sub btnSetColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetColor.Click

        ' 色指定の範囲
        Dim intRowBgn As Integer
        Dim intRowEd As Integer
        Dim intColBgn As Integer
        Dim intColEd As Integer

        ' 色指定の範囲選択
        intRowBgn = spdPlan3.ActiveSheet.ActiveRowIndex
        intRowEd = spdPlan3.ActiveSheet.ActiveRowIndex + 1
        intColBgn = spdPlan3.ActiveSheet.ActiveColumnIndex
        intColEd = spdPlan3.ActiveSheet.ActiveColumnIndex + 1

        Dim r As FarPoint.Win.Spread.Model.CellRange = spdPlan3.ActiveSheet.GetSelection(0)

        If r IsNot Nothing Then
            If (r.Row = -1) And (r.Column = -1) Then
                MessageBox.Show("全選択は無効です。範囲選択をやり直してください。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If (r.Column = -1) Then
                r.Column = 0
            End If
            If (r.ColumnCount = -1) Then
                r.ColumnCount = spdPlan3.ActiveSheet.ColumnCount
            End If
            If (r.Row = -1) Then
                r.Row = 0
            End If
            If (r.RowCount = -1) Then
                r.RowCount = spdPlan3.ActiveSheet.RowCount
            End If

            intRowBgn = r.Row
            intRowEd = r.Row + r.RowCount
            intColBgn = r.Column
            intColEd = r.Column + r.ColumnCount
        End If

        ' 選択されているセルに色を設定
        For row As Integer = intRowBgn To intRowEd - 1
            For col As Integer = intColBgn To intColEd - 1
                ' LightGray is the exact colour printPlan3 compares against. Using any other
                ' colour here would leave the cell unshaded in the PDF.
                spdPlan3.ActiveSheet.Cells(row, col).BackColor = Color.LightGray
            Next
        Next

        ' 変更ありにする
        bolModifyFlag = True

    End Sub

    ''' <summary>
    ''' Resets the selected cells to White, with the same range rules as btnSetColor_Click.
    ''' printPlan3 treats any colour other than LightGray as unshaded.
    ''' </summary>
    Private Sub btnClearColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearColor.Click


        ' 色指定の範囲
        Dim intRowBgn As Integer
        Dim intRowEd As Integer
        Dim intColBgn As Integer
        Dim intColEd As Integer

        ' 色指定の範囲選択
        intRowBgn = spdPlan3.ActiveSheet.ActiveRowIndex
        intRowEd = spdPlan3.ActiveSheet.ActiveRowIndex + 1
        intColBgn = spdPlan3.ActiveSheet.ActiveColumnIndex
        intColEd = spdPlan3.ActiveSheet.ActiveColumnIndex + 1

        Dim r As FarPoint.Win.Spread.Model.CellRange = spdPlan3.ActiveSheet.GetSelection(0)

        If r IsNot Nothing Then
            If (r.Row = -1) And (r.Column = -1) Then
                MessageBox.Show("全選択は無効です。範囲選択をやり直してください。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If (r.Column = -1) Then
                r.Column = 0
            End If
            If (r.ColumnCount = -1) Then
                r.ColumnCount = spdPlan3.ActiveSheet.ColumnCount
            End If
            If (r.Row = -1) Then
                r.Row = 0
            End If
            If (r.RowCount = -1) Then
                r.RowCount = spdPlan3.ActiveSheet.RowCount
            End If

            intRowBgn = r.Row
            intRowEd = r.Row + r.RowCount
            intColBgn = r.Column
            intColEd = r.Column + r.ColumnCount
        End If

        ' 選択されているセルに色を設定
        For row As Integer = intRowBgn To intRowEd - 1
            For col As Integer = intColBgn To intColEd - 1
                ' White does not match the LightGray test in printPlan3, so these cells print
                ' without shading.
                spdPlan3.ActiveSheet.Cells(row, col).BackColor = Color.White
            Next
        Next

        ' 変更ありにする
        bolModifyFlag = True

    End Sub

    ''' <summary>
    ''' Empties every field on the template's Data layer and makes the layer print. Values set
    ''' afterwards are then the only data on the page.
    ''' </summary>
    Private Function setPlan1LayersClear(ByVal cnForm As Hos.CnDraw.CnForm) As Boolean
        Try
            ' オブジェクト初期化(Data)
            cnForm.CnLayers.Items("Data").ClearAllFields()
            ' 印刷対象画面
            cnForm.CnLayers.Items("Data").VisibleAtPrint = True
            Return True
        Catch ex As Exception
            ' Any exception, such as the template having no "Data" layer, is turned into False.
            ' printPlan1 then stops before filling anything.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills the CarePlan template from the table 1 screen, writes it to PDF in the PDF folder, then
    ''' opens the file. It follows the same job order and return rules as printPlan2.
    ''' </summary>
    Private Function printPlan1() As Boolean
        Try
            Dim strPrtPath As String
            Dim strPrnName As String
            Dim strFileName As String
            Dim cndrw As CnDraw
            Dim cnfrm As CnForm
            Dim bolJobStarted As Boolean
            Dim cnJob As CnFileOutJob
            Dim lst_emergency As CnListField

            ' The template folder and the PDF folder are both built from the directory of the
            ' running assembly.
            strPrtPath = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
            strFileName = String.Empty
            cndrw = New Hos.CnDraw.CnDraw
            cnfrm = Nothing
            bolJobStarted = False
            strPrnName = strPrtPath & strPdfCurFolder

            ' The PDF folder is created on first use so that the job has a place to write.
            ' Directory.CreateDirectory also creates any missing parent folders.
            If (System.IO.Directory.Exists(strPrnName) = False) Then
                System.IO.Directory.CreateDirectory(strPrnName)
            End If

            Try
                ' 帳票の印刷
                cndrw.Initialize()
                ' FormPath is the folder OpenForm searches for "CarePlan.rse". DocumentPath is the
                ' output folder, and Disp_ExecPdf later opens strPrnName joined to strFileName.
                cndrw.FormPath = strPrtPath + "\Coreports\"
                cndrw.DocumentPath = strPrnName
                cnfrm = cndrw.OpenForm("CarePlan.rse")

                ' PDFの出力
                strFileName = "Plan1_" + strSelectedKey + dtpMakeDate1.Value.ToString("_yyyyMMdd") + ".pdf"
                ' The job gets only the bare file name. The folder comes from DocumentPath set
                ' above.
                cnJob = New CnFileOutJob(ConFileType.TYPE_PDFDOCUMENT, strFileName)
                cnJob.Document.Compress = True

                ' The inner Finally always ends the job and closes the form, even when a Return
                ' False below leaves early. The outer Finally then disposes cndrw.
                Try
                    ' 印刷のJobを開始
                    cndrw.StartJob(cnJob)

                    '用紙サイズ設定
                    cndrw.ActiveJobs(0).CnPrinter.SetFormSize(cnfrm)

                    ' StartJob has to come before this, because the paper size is set on
                    ' ActiveJobs(0), the job just started. The layer clear must also run before
                    ' any field is filled, or ClearAllFields would erase the values.
                    If (setPlan1LayersClear(cnfrm) = False) Then
                        Return False
                    End If

                    ' 項目を印字（日付は画面の表示のまま、未入力の認定日は空欄）
                    With cnfrm.CnObjects
                        ' Dates are printed as the picker's display text, so the printed format
                        ' follows the control's format, not a fixed pattern.
                        CType(.Items("datMakeDate"), CnText).Text = dtpMakeDate1.Text
                        CType(.Items("datRiyosyaName"), CnText).Text = txtRiyosyaName1.Text
                        CType(.Items("datBirthday"), CnText).Text = dtpBirthday.Text
                        CType(.Items("datAddress"), CnText).Text = txtAddress.Text
                        CType(.Items("datCareType"), CnText).Text = cmbCareType.Text
                        ' An unchecked certification date prints as a blank field instead of the
                        ' picker's leftover value.
                        CType(.Items("datNinteiDate"), CnText).Text = If(dtpNinteiDate.Checked, dtpNinteiDate.Text, String.Empty)
                        CType(.Items("datNinteiPeriod"), CnText).Text = dtpNinteiS.Text & " ～ " & dtpNinteiE.Text
                        CType(.Items("datCareMane"), CnText).Text = txtCareMane.Text
                        CType(.Items("datOffice"), CnText).Text = txtOfficeName.Text & "　" & txtOfficeAddress.Text
                        ' rdoFirst wins, then rdoRefer. If neither is checked, rdoContinue's
                        ' caption is printed whether or not it is checked.
                        CType(.Items("datContinue"), CnText).Text = If(rdoFirst.Checked, rdoFirst.Text, If(rdoRefer.Checked, rdoRefer.Text, rdoContinue.Text))
                        ' The same fallback applies here: anything other than rdoAlready prints
                        ' rdoDoing's caption.
                        CType(.Items("datApply"), CnText).Text = If(rdoAlready.Checked, rdoAlready.Text, rdoDoing.Text)
                        CType(.Items("datChangeDate"), CnText).Text = dtpChangeDate.Text
                        CType(.Items("datFirstDate"), CnText).Text = dtpFirstDate.Text
                        CType(.Items("datRiyosyaMemo"), CnText).Text = txtRiyosyaMemo.Text
                        CType(.Items("datFamilyMemo"), CnText).Text = txtFamilyMemo.Text
                        CType(.Items("datOpinion"), CnText).Text = txtOpinion.Text
                        CType(.Items("datPolicy"), CnText).Text = txtPolicy.Text
                        ' Each reason becomes a filled or empty box followed by its caption. For
                        ' example, with only chkSingle checked the text reads ■, the single
                        ' caption, then □ before the other two, with txtOther's text inside the
                        ' full-width brackets.
                        CType(.Items("datReason"), CnText).Text = _
                            If(chkSingle.Checked, "■", "□") & chkSingle.Text & "　" & _
                            If(chkDisease.Checked, "■", "□") & chkDisease.Text & "　" & _
                            If(chkOther.Checked, "■", "□") & chkOther.Text & "（" & txtOther.Text & "）"
                        ' The emergency contact list is fetched inside the With block and filled
                        ' in the loop below.
                        lst_emergency = CType(.Items("listEmergency"), CnListField)
                    End With

                    ' 緊急連絡先（２名：氏名、続柄、住所、連絡先）
                    For row As Integer = 0 To 1
                        ' Two contacts, rows 0 and 1 of the grid, are copied column by column.
                        ' ListText takes the column index first and the row second.
                        For col As Integer = 0 To SPRED_EMERGENCY_MAX_COL - 1
                            lst_emergency.ListText(col, row, spdEmergency_Sheet1.Cells(row, col).Text)
                        Next
                    Next

                    ' 帳票の印刷
                    cnfrm.PrintOut()
                    ' The flag is set only after PrintOut returns. This flag decides both whether
                    ' the PDF is opened and what the method returns.
                    bolJobStarted = True

                Catch ex As Exception
                    ' A failure while filling or printing returns False. The Finally block still
                    ' ends the job and closes the form.
                    Return False
                Finally
                    ' 印刷Jobを終了
                    cndrw.EndJob()

                    ' 画面を閉じる
                    cnfrm.Close()

                End Try

            Catch ex As Exception

                Return False
            Finally
                ' Dispose runs on every path through the outer Try, including early returns.
                cndrw.Dispose()

            End Try

            If (bolJobStarted) Then
                ' The viewer starts only after cndrw has been disposed, so the job has been fully
                ' ended before the file is opened. The path is a plain concatenation with no
                ' separator added.
                Call Disp_ExecPdf(strPrnName + strFileName)
            End If

            ' The return value is True only when PrintOut completed, even if the viewer itself
            ' failed to launch.
            Return bolJobStarted
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds the table 2 PDF from the CarePlanDetail template. It uses the same job, cleanup and
    ''' viewer order as printPlan1, but fills a header and then eleven list fields from the table 2
    ''' grid.
    ''' </summary>
    Private Function printPlan2() As Boolean
        Try
            Dim strPrtPath As String
            Dim strFmtPath As String
            Dim strFmtName As String
            Dim strPrnName As String
            Dim strFileName As String
            Dim cndrw As CnDraw
            Dim cnfrm As CnForm
            Dim bolJobStarted As Boolean
            Dim cnJob As CnFileOutJob
            Dim lst_need As CnListField
            Dim lst_long_memo As CnListField
            Dim lst_long_period As CnListField
            Dim lst_short_memo As CnListField
            Dim lst_short_period As CnListField
            Dim lst_service_memo As CnListField
            Dim lst_payment_flag As CnListField
            Dim lst_service_name As CnListField
            Dim lst_jigyosho As CnListField
            Dim lst_assist_name As CnListField
            Dim lst_service_period As CnListField

            Dim i As Integer

            strPrtPath = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
            strFileName = String.Empty
            strFmtName = "CarePlanDetail.rse"
            cndrw = New Hos.CnDraw.CnDraw
            cnfrm = Nothing
            bolJobStarted = False
            strFmtPath = strPrtPath + "\Coreports\"
            ' The output folder rule is the same as in printPlan1, so all three plans share one
            ' PDF folder.
            strPrnName = strPrtPath & strPdfCurFolder

            If (System.IO.Directory.Exists(strPrnName) = False) Then
                System.IO.Directory.CreateDirectory(strPrnName)
            End If


            Try
                ' 帳票の印刷 ︱︱︱︱︱︱︱︱︱︱――
                cndrw.Initialize()
                cndrw.FormPath = strFmtPath
                cndrw.DocumentPath = strPrnName
                cnfrm = cndrw.OpenForm(strFmtName)

                ' PDFの出力
                strFileName = "Plan2_" + strSelectedKey + dtpMakeDate2.Value.ToString("_yyyyMMdd") + ".pdf"
                cnJob = New CnFileOutJob(ConFileType.TYPE_PDFDOCUMENT, strFileName)
                cnJob.Document.Compress = True

                Try
                    ' 印刷のJobを開始
                    cndrw.StartJob(cnJob)

                    '用紙サイズ設定
                    cndrw.ActiveJobs(0).CnPrinter.SetFormSize(cnfrm)

                    ' A False from the layer clear or the header stops the method here. The inner
                    ' Finally still ends the job.
                    If (setPlan2LayersClear(cnfrm) = False) Then
                        Return False
                    End If

                    ' The header holds only the creation date and the user name from the table 2
                    ' screen.
                    If (setPlan2Header(cnfrm) = False) Then
                        Return False
                    End If

                    ' Each list field is looked up once by its template name before the grid loop
                    ' writes into it.
                    With cnfrm
                        lst_need = CType(.CnObjects.Items("listNeeds"), CnListField)
                        lst_long_memo = CType(.CnObjects.Items("listLongMemo"), CnListField)
                        lst_long_period = CType(.CnObjects.Items("listLongPeriod"), CnListField)
                        lst_short_memo = CType(.CnObjects.Items("listShortMemo"), CnListField)
                        lst_short_period = CType(.CnObjects.Items("listShortPeriod"), CnListField)
                        lst_service_memo = CType(.CnObjects.Items("listServiceMemo"), CnListField)
                        lst_payment_flag = CType(.CnObjects.Items("listPaymentFlag"), CnListField)
                        lst_service_name = CType(.CnObjects.Items("listServiceName"), CnListField)
                        lst_jigyosho = CType(.CnObjects.Items("listJigyosho"), CnListField)
                        lst_assist_name = CType(.CnObjects.Items("listAssistName"), CnListField)
                        lst_service_period = CType(.CnObjects.Items("listServicePeriod"), CnListField)
                    End With

                    With spdPlan2_Sheet1
                        ' 行数分ループ(項目名設定)
                        For row As Integer = 0 To .RowCount - 1
                            For col As Integer = 0 To .ColumnCount - 1
                                ' Cells that are empty once CRLF is removed are skipped, so those
                                ' list slots keep the blank state left by the layer clear.
                                If .Cells(row, col).Text.Replace(vbCrLf, "") <> String.Empty Then
                                    ' i groups sheet rows into blocks of SPRED_CELL_DEFAULT_SPAN
                                    ' rows. With a span of 4, for example, sheet row 9 gives 2.25,
                                    ' which truncates to list row 2. Within a block, the last
                                    ' non-empty cell written wins that slot.
                                    i = CType(Math.Truncate(row / SPRED_CELL_DEFAULT_SPAN), Integer)
                                    ' 項目を印字
                                    Select Case col
                                        ' The count column is skipped, and the next six columns
                                        ' write to list row i. The columns after those write to
                                        ' list row equal to the sheet row itself.
                                        Case SPRED_INDEX_C_RECFG
                                            '' 回数は飛ばします。
                                        Case SPRED_INDEX_C_NEEDS
                                            lst_need.ListText(0, i, .Cells(row, col).Text)
                                        Case SPRED_INDEX_C_STROG
                                            lst_long_memo.ListText(0, i, .Cells(row, col).Text)
                                        Case SPRED_INDEX_C_STRBT
                                            lst_long_period.ListText(0, i, .Cells(row, col).Text)
                                        Case SPRED_INDEX_C_SHORT
                                            lst_short_memo.ListText(0, i, .Cells(row, col).Text)
                                        Case SPRED_INDEX_C_SHOBT
                                            lst_short_period.ListText(0, i, .Cells(row, col).Text)
                                        Case SPRED_INDEX_C_SERVI
                                            lst_service_memo.ListText(0, i, .Cells(row, col).Text)
                                        Case SPRED_INDEX_C_KYUHU
                                            ' The payment column is read as a Boolean value. True
                                            ' prints ○ and anything else prints an empty string.
                                            If .Cells(row, col).Value = True Then
                                                ' This column uses the sheet row, not the block
                                                ' index i, as its list position.
                                                lst_payment_flag.ListText(0, row, "○")
                                            Else
                                                lst_payment_flag.ListText(0, row, String.Empty)
                                            End If
                                        Case SPRED_INDEX_C_SKIND
                                            lst_service_name.ListText(0, row, .Cells(row, col).Text)
                                        Case SPRED_INDEX_C_SJIGY
                                            lst_jigyosho.ListText(0, row, .Cells(row, col).Text)
                                        Case SPRED_INDEX_C_USENM
                                            lst_assist_name.ListText(0, row, .Cells(row, col).Text)
                                        Case SPRED_INDEX_C_SERBT
                                            lst_service_period.ListText(0, row, .Cells(row, col).Text)
                                    End Select
                                End If
                            Next
                        Next
                    End With


                    ' 帳票の印刷
                    cnfrm.PrintOut()
                    ' The success flag is set only once PrintOut has returned. The PDF is opened
                    ' and True returned only in that case.
                    bolJobStarted = True

                Catch ex As Exception
                    Return False
                Finally
                    ' 印刷Jobを終了
                    cndrw.EndJob()

                    ' 画面を閉じる
                    cnfrm.Close()

                End Try

            Catch ex As Exception

                Return False
            Finally
                cndrw.Dispose()

            End Try

            If (bolJobStarted) Then
                Call Disp_ExecPdf(strPrnName + strFileName)
            End If

            Return bolJobStarted
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Clears the Data layer and marks it printable for the table 2 template. Any exception returns
    ''' False.
    ''' </summary>
    Private Function setPlan2LayersClear(ByVal cnForm As Hos.CnDraw.CnForm) As Boolean
        Try
            ' オブジェクト初期化(Data)
            cnForm.CnLayers.Items("Data").ClearAllFields()
            ' 印刷対象画面
            cnForm.CnLayers.Items("Data").VisibleAtPrint = True
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Copies the table 2 creation date and user name into the template's header fields. Any
    ''' exception while setting them yields False, so printPlan2 stops.
    ''' </summary>
    Private Function setPlan2Header(ByVal cnForm As Hos.CnDraw.CnForm) As Boolean
        Try

            ' 作成年月日
            CType(cnForm.CnObjects.Items("datMakeDate"), CnText).Text = dtpMakeDate2.Text

            ' 利用者名
            CType(cnForm.CnObjects.Items("datRiyosyaName"), CnText).Text = txtRiyosyaName2.Text

            ' True tells printPlan2 that both header fields were set.
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds the table 3 PDF from the CarePlanWeek template. Every grid cell is copied into a
    ''' template text object named after its column and row, and LightGray cells are shaded on the
    ''' page.
    ''' </summary>
    Private Function printPlan3() As Boolean
        Try
            Dim strPrtPath As String
            Dim strFmtPath As String
            Dim strFmtName As String
            Dim strPrnName As String
            Dim strFileName As String
            Dim cndrw As CnDraw
            Dim cnfrm As CnForm
            Dim bolJobStarted As Boolean
            Dim cnJob As CnFileOutJob

            strPrtPath = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
            strFileName = String.Empty
            strFmtName = "CarePlanWeek.rse"
            cndrw = New Hos.CnDraw.CnDraw
            cnfrm = Nothing
            bolJobStarted = False
            strFmtPath = strPrtPath + "\Coreports\"
            strPrnName = strPrtPath & strPdfCurFolder

            If (System.IO.Directory.Exists(strPrnName) = False) Then
                System.IO.Directory.CreateDirectory(strPrnName)
            End If


            Try
                ' 帳票の印刷 ︱︱︱︱︱︱︱︱︱︱――
                cndrw.Initialize()
                cndrw.FormPath = strFmtPath
                cndrw.DocumentPath = strPrnName
                cnfrm = cndrw.OpenForm(strFmtName)

                ' PDFの出力
                strFileName = "Plan3_" + strSelectedKey + dtpMakeDate3.Value.ToString("_yyyyMMdd") + ".pdf"
                cnJob = New CnFileOutJob(ConFileType.TYPE_PDFDOCUMENT, strFileName)
                cnJob.Document.Compress = True

                Try
                    ' 印刷のJobを開始
                    cndrw.StartJob(cnJob)

                    '用紙サイズ設定
                    cndrw.ActiveJobs(0).CnPrinter.SetFormSize(cnfrm)

                    If (setPlan3LayersClear(cnfrm) = False) Then
                        Return False
                    End If

                    If (setPlan3Header(cnfrm) = False) Then
                        Return False
                    End If

                    With spdPlan3_Sheet1
                        ' 行数分ループ(項目名設定)
                        For row As Integer = 0 To .RowCount - 1
                            ' 項目数分ループ
                            For col As Integer = 0 To .ColumnCount - 1
                                ' 値がある場合のみ処理
                                If .Cells(row, col).Text.Replace(vbCrLf, "") <> String.Empty Then
                                    ' The object name is "Data", then the column with at least one
                                    ' digit, then the row with at least two digits. For example,
                                    ' column 2, row 5 becomes Data205, and column 12, row 3
                                    ' becomes Data1203.
                                    CType(cnfrm.CnObjects.Items("Data" & col.ToString("#0") & row.ToString("#00")), CnText).Text = .Cells(row, col).Text
                                End If
                                '色制御
                                If .Cells(row, col).BackColor = Color.LightGray Then
                                    ' Only cells whose background is exactly LightGray, as set by
                                    ' btnSetColor_Click, give the printed object a LightGray
                                    ' background. Empty cells can still be shaded this way.
                                    CType(cnfrm.CnObjects.Items("Data" & col.ToString("#0") & row.ToString("#00")), CnObject).BackColor = Color.LightGray
                                End If
                            Next
                        Next
                    End With


                    ' 帳票の印刷
                    cnfrm.PrintOut()
                    bolJobStarted = True

                Catch ex As Exception
                    Return False
                Finally
                    ' 印刷Jobを終了
                    cndrw.EndJob()

                    ' 画面を閉じる
                    cnfrm.Close()

                End Try

            Catch ex As Exception

                Return False
            Finally
                cndrw.Dispose()

            End Try

            If (bolJobStarted) Then
                Call Disp_ExecPdf(strPrnName + strFileName)
            End If

            Return bolJobStarted
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Clears the Data layer and marks it printable for the table 3 template. Any exception returns
    ''' False.
    ''' </summary>
    Private Function setPlan3LayersClear(ByVal cnForm As Hos.CnDraw.CnForm) As Boolean
        Try
            ' オブジェクト初期化(Data)
            cnForm.CnLayers.Items("Data").ClearAllFields()
            ' 印刷対象画面
            cnForm.CnLayers.Items("Data").VisibleAtPrint = True
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills the four table 3 header fields: date, user name and two service memos. Any exception
    ''' while setting them returns False.
    ''' </summary>
    Private Function setPlan3Header(ByVal cnForm As Hos.CnDraw.CnForm) As Boolean
        Try

            ' 作成年月日
            CType(cnForm.CnObjects.Items("datMakeDate"), CnText).Text = dtpMakeDate3.Text

            ' 利用者名
            CType(cnForm.CnObjects.Items("datRiyosyaName"), CnText).Text = txtRiyosyaName3.Text

            ' サービスメモ1
            CType(cnForm.CnObjects.Items("datServiceMemo1"), CnText).Text = txtServiceMemo1.Text

            ' サービスメモ2
            CType(cnForm.CnObjects.Items("datServiceMemo2"), CnText).Text = txtServiceMemo2.Text

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region

#Region "印刷イベント"
    '' PDF の起動
    Private Function Disp_ExecPdf(ByVal strToFile As String) As Boolean
        ' Opens the finished PDF in a viewer. It returns True when a process was started, and
        ' False after showing a message when Start returns False or throws
        ' InvalidOperationException. Other exception types are not caught here and reach the
        ' printPlan caller's outer Catch.
        Dim ProcInfo As New ProcessStartInfo
        Dim NewProc As New Process
        Try
            With ProcInfo
                ' On Windows the replacement changes nothing. On Unix every backslash becomes a
                ' forward slash, so the concatenated path is usable.
                .FileName = strToFile.Replace("\"c, IO.Path.DirectorySeparatorChar)   ' PDF のフルパス（区切り文字はOSに合わせる）
                .CreateNoWindow = False             ' ウィンドウは明示的に作成
                .WindowStyle = ProcessWindowStyle.Maximized    ' 最大化で起動
                ' Mono（Linux）の関連付け起動は失敗するため、xdg-open で既定のビューアを起動する
                If Environment.OSVersion.Platform = PlatformID.Unix Then
                    ' The path is wrapped in quotes so xdg-open receives it as one argument even
                    ' when it contains spaces.
                    .Arguments = """" & .FileName & """"
                    .FileName = "xdg-open"
                    ' Shell execute is turned off so that xdg-open runs directly as a program. On
                    ' other platforms the default start info is kept and the PDF is opened by its
                    ' file association.
                    .UseShellExecute = False
                End If
            End With
            With NewProc
                .StartInfo = ProcInfo
                ' Start returns False when no new process was started, and this is reported as a
                ' failure.
                If .Start() = False Then

                    MessageBox.Show("PDFファイルの起動に失敗しました。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Disp_ExecPdf = False
                    Exit Function
                End If
            End With
        Catch ExpErr As InvalidOperationException

            ' The exception's own message is shown before returning False.
            MessageBox.Show(ExpErr.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Disp_ExecPdf = False
            Exit Function
        End Try
        ' Reaching this point means the viewer process was started.
        Disp_ExecPdf = True

    End Function

#End Region

    ''' <summary>
    ''' Copies wording from another plan into the four table 1 text boxes, and acts only while
    ''' btnPlan1 is checked. OK copies subitems 1 to 4 of the first selected row, Yes clears the
    ''' four boxes, and any other result changes nothing.
    ''' </summary>
    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click

        '' 項目１の選択時
        If btnPlan1.Checked = True Then
            Dim frmSelectPlan1 As New frmSelectPlan1
            Dim buttonDialog As DialogResult = frmSelectPlan1.ShowDialog()

            If (buttonDialog = Windows.Forms.DialogResult.OK) Then
                ' With OK, at least one row must be selected in the dialog's list, because
                ' SelectedItems(0) is read directly.
                txtRiyosyaMemo.Text = frmSelectPlan1.lvSearchItem.SelectedItems(0).SubItems(1).Text
                txtFamilyMemo.Text = frmSelectPlan1.lvSearchItem.SelectedItems(0).SubItems(2).Text
                txtOpinion.Text = frmSelectPlan1.lvSearchItem.SelectedItems(0).SubItems(3).Text
                txtPolicy.Text = frmSelectPlan1.lvSearchItem.SelectedItems(0).SubItems(4).Text
                bolModifyFlag = True
            ElseIf (buttonDialog = Windows.Forms.DialogResult.Yes) Then
                ' A Yes result empties the same four boxes that OK fills and still marks the form
                ' as changed.
                txtRiyosyaMemo.Clear()
                txtFamilyMemo.Clear()
                txtOpinion.Clear()
                txtPolicy.Clear()
                bolModifyFlag = True
            End If
        End If


    End Sub

    ''' <summary>
    ''' The clicked option's Tag is stored on its panel, so pnlContinue.Tag always holds the Tag of
    ''' the last option clicked. printPlan1 reads the captions instead.
    ''' </summary>
    Private Sub rdoContinue_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoContinue.Click, rdoRefer.Click, rdoFirst.Click
        ' sender is typed as Object, so Tag is resolved at run time.
        pnlContinue.Tag = sender.Tag
    End Sub

    ''' <summary>
    ''' Like rdoContinue_Click, this keeps the Tag of the last clicked application option on
    ''' pnlApply.
    ''' </summary>
    Private Sub rdoApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoDoing.Click, rdoAlready.Click
        pnlApply.Tag = sender.Tag
    End Sub

    ''' <summary>
    ''' Column header renderer that paints headers as if no selection were inside them. Headers of
    ''' selected columns are therefore not highlighted.
    ''' </summary>
    Public Class MyEnhancedColumnHeaderRenderer
        Inherits FarPoint.Win.Spread.CellType.EnhancedColumnHeaderRenderer

        Public Overrides Sub PaintCell(ByVal g As System.Drawing.Graphics, ByVal r As System.Drawing.Rectangle, ByVal appearance As FarPoint.Win.Spread.Appearance, ByVal value As Object, ByVal isSelected As Boolean, ByVal isLocked As Boolean, ByVal zoomFactor As Single)
            ' ContainsSelection is cleared on the appearance before the base class paints, which
            ' is what suppresses the highlight.
            appearance.ContainsSelection = False
            MyBase.PaintCell(g, r, appearance, value, isSelected, isLocked, zoomFactor)

        End Sub

    End Class

    ''' <summary>
    ''' Row header counterpart of MyEnhancedColumnHeaderRenderer. It clears ContainsSelection the
    ''' same way before delegating to the base painter.
    ''' </summary>
    Public Class MyEnhancedRowHeaderRenderer
        Inherits FarPoint.Win.Spread.CellType.EnhancedRowHeaderRenderer

        Public Overrides Sub PaintCell(ByVal g As System.Drawing.Graphics, ByVal r As System.Drawing.Rectangle, ByVal appearance As FarPoint.Win.Spread.Appearance, ByVal value As Object, ByVal isSelected As Boolean, ByVal isLocked As Boolean, ByVal zoomFactor As Single)
            appearance.ContainsSelection = False
            MyBase.PaintCell(g, r, appearance, value, isSelected, isLocked, zoomFactor)
        End Sub

    End Class

End Class
