' Sets up and handles the care-plan grids on this form. It lays out the weekly timetable sheet
' spdPlan3, handles editing, pasting, deleting and date-period entry on spdPlan2, and changes the
' zoom of both sheets. Period cells in spdPlan2 hold short era dates written by Set_WarekiDate and
' read back through Set_JapaneseDate, with frmSelectPeriod used to pick the range. Edits to the
' service-kind column look up rows in listHidden and may open frmSelectOffice to fill the office
' column. Every handler that changes grid content sets the shared bolModifyFlag.
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports FarPoint.CalcEngine
Imports System.Globalization

Partial Public Class frmCarePlanCreate
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds spdPlan3 as a week timetable: 48 rows with each hour label spanning two rows, one
    ''' column per weekday plus a wider remarks column, and its own key map. Layout is suspended
    ''' while the cells are built and resumed once at the end.
    ''' </summary>
    Private Sub Set_InitPlan3Spred()

        spdPlan3.SuspendLayout()

        spdPlan3.ActiveSheet.ColumnHeader.DefaultStyle.Renderer = New MyEnhancedColumnHeaderRenderer()
        spdPlan3.ActiveSheet.RowHeader.DefaultStyle.Renderer = New MyEnhancedRowHeaderRenderer()



        Dim headFont As New Font("ＭＳ ゴシック", 10)

        With spdPlan3
            .RetainSelectionBlock = False
            .EditModeReplace = False
            .ActiveSheet.Columns.Default.Resizable = False
            .ActiveSheet.Rows.Default.Resizable = False
        End With

        ' スプレッドのInputMap(キー定義)を取得しカスタマイズする
        Dim im1 As InputMap
        Dim im2 As InputMap

        Dim r, c As Integer
        With spdPlan3.ActiveSheet

            'アクティブシートの色
            .SelectionBackColor = Color.LemonChiffon

            ' 48 rows give two rows to each of the 24 hour labels written further down.
            .RowCount = 48
            .ColumnCount = SPRED_WEEK_MAX_COL

            For c = 0 To .ColumnCount - 1
                .Columns(c).Visible = True
            Next c

            Dim typeText As TextCellType
            Dim myBorder As ComplexBorder
            ' Each cell gets its own TextCellType, single-line but word-wrapped, left aligned and
            ' vertically centred, with the IME on for Japanese input.
            For r = 0 To .RowCount - 1
                .Rows(r).Height = SPRED3_DEF_ROW_HEIGHT
                For c = 0 To .ColumnCount - 1
                    typeText = New TextCellType
                    typeText.Multiline = False
                    typeText.WordWrap = True
                    .Cells(r, c).CellType = typeText
                    .Cells(r, c).HorizontalAlignment = CellHorizontalAlignment.Left
                    .Cells(r, c).VerticalAlignment = CellVerticalAlignment.Center
                    .Cells(r, c).ImeMode = ImeMode.[On]
                Next c
                ' Rows come in pairs. The even row's header cell spans it and the odd row below
                ' it. The two rows differ only in the last side passed to ComplexBorder: Hair on
                ' the even row and Dotted on the odd row.
                If (r Mod 2) = 0 Then
                    .RowHeader.Cells(r, 0).RowSpan = 2
                    myBorder = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.Hair), _
                    New ComplexBorderSide(ComplexBorderSideStyle.Hair), _
                    New ComplexBorderSide(ComplexBorderSideStyle.Dotted), _
                    New ComplexBorderSide(ComplexBorderSideStyle.Hair))
                    .Rows(r).Border = myBorder
                Else
                    myBorder = New ComplexBorder(New ComplexBorderSide(ComplexBorderSideStyle.Hair), _
                    New ComplexBorderSide(ComplexBorderSideStyle.Hair), _
                    New ComplexBorderSide(ComplexBorderSideStyle.Dotted), _
                    New ComplexBorderSide(ComplexBorderSideStyle.Dotted))
                    .Rows(r).Border = myBorder
                End If
            Next r

            For c = 0 To .ColumnCount - 1
                .ColumnHeader.Columns(c).Font = headFont
                .ColumnHeader.Columns(c).HorizontalAlignment = CellHorizontalAlignment.Center
                If c = SPRED_INDEX_W_REM Then
                    .ColumnHeader.Columns(c).Width = 180
                Else
                    .ColumnHeader.Columns(c).Width = 125
                End If
            Next c

            .ColumnHeader.Cells(0, SPRED_INDEX_W_MON).Text = "月"
            .ColumnHeader.Cells(0, SPRED_INDEX_W_TUE).Text = "火"
            .ColumnHeader.Cells(0, SPRED_INDEX_W_WED).Text = "水"
            .ColumnHeader.Cells(0, SPRED_INDEX_W_THU).Text = "木"
            .ColumnHeader.Cells(0, SPRED_INDEX_W_FRI).Text = "金"
            .ColumnHeader.Cells(0, SPRED_INDEX_W_SAT).Text = "土"
            .ColumnHeader.Cells(0, SPRED_INDEX_W_SUN).Text = "日"
            .ColumnHeader.Cells(0, SPRED_INDEX_W_REM).Text = "主な日常生活上の活動"
            .RowHeader.Columns(0).Font = headFont
            .RowHeader.Columns(0).Width = 50
            .RowHeader.Columns(0).HorizontalAlignment = CellHorizontalAlignment.Right
            ' Labels go on every second row. i = 4 to 24 fills rows 0 to 40, so "24:00" sits on
            ' row 40. The second loop writes 1:00 to 3:00 on rows 42 to 46, the last pair of the
            ' 48 rows.
            r = 0
            For i As Integer = 4 To 24
                .RowHeader.Cells(r, 0).Text = i.ToString + ":00"
                r += 2
            Next
            For i As Integer = 1 To 3
                .RowHeader.Cells(r, 0).Text = i.ToString + ":00"
                r += 2
            Next
        End With

        ' スプレッドのInputMap(キー定義)を取得しカスタマイズする
        im1 = spdPlan3.GetInputMap(InputMapMode.WhenFocused)

        ' In the WhenFocused map, Ctrl+V pastes values only and Delete clears the cell.
        im1.Put(New Keystroke(Keys.V, Keys.Control), SpreadActions.ClipboardPasteValues)
        im1.Put(New Keystroke(Keys.Delete, Keys.None), SpreadActions.ClearCell)

        im2 = spdPlan3.GetInputMap(InputMapMode.WhenAncestorOfFocused)
        ' F2, F3 and F4 are bound to no action in the WhenAncestorOfFocused map, so they do
        ' nothing while a child control of the grid, such as a cell editor, has focus.
        im2.Put(New Keystroke(Keys.F2, Keys.None), SpreadActions.None)
        im2.Put(New Keystroke(Keys.F3, Keys.None), SpreadActions.None)
        im2.Put(New Keystroke(Keys.F4, Keys.None), SpreadActions.None)
        spdPlan3.ResumeLayout(True)

    End Sub


    ''' <summary>
    ''' Double-clicking a period column (STRBT, SHOBT or SERBT) opens frmSelectPeriod, preloaded
    ''' with any range already in the cell. The chosen range is then written back, or the cell is
    ''' cleared.
    ''' </summary>
    Private Sub spdPlan2_CellDoubleClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spdPlan2.CellDoubleClick
        Dim selectFlag As Boolean = False
        Dim strStartDate, strEndDate As String
        strStartDate = String.Empty
        strEndDate = String.Empty

        If e.Column = SPRED_INDEX_C_STRBT Or e.Column = SPRED_INDEX_C_SHOBT Or e.Column = SPRED_INDEX_C_SERBT Then
            Dim strDateWareki As String
            ' Stored text has the form start + "～" + line break + end, both in Set_WarekiDate's
            ' short form, e.g. "R02.4.1～" CrLf "R03.3.31".
            strDateWareki = spdPlan2.ActiveSheet.Cells(e.Row, e.Column).Text
            If strDateWareki.Length > 0 Then
                ' The one-letter era codes are widened back to full era names so the "gg" pattern
                ' in Set_JapaneseDate can parse them; "R02.4.1" becomes "令和02.4.1".
                strDateWareki = strDateWareki.Replace("H", "平成").Replace("R", "令和")
                strStartDate = Set_JapaneseDate(strDateWareki.Substring(0, strDateWareki.IndexOf("～")))
                ' Everything up to and including "～" is removed, and Trim drops the line break,
                ' leaving just the end date.
                strDateWareki = strDateWareki.Remove(0, strDateWareki.IndexOf("～") + 1)
                strEndDate = Set_JapaneseDate(strDateWareki.Trim)

                selectFlag = True
            End If
            ' selectFlag tells the dialog whether a range already exists; for an empty cell the
            ' date pickers are not preloaded here.
            Dim frmPeriod As New frmSelectPeriod(selectFlag)
            If selectFlag Then
                frmPeriod.dtpStart.Value = CDate(strStartDate)
                frmPeriod.dtpEnd.Value = CDate(strEndDate)
            End If
            Dim dr As DialogResult
            dr = frmPeriod.ShowDialog

            If dr = Windows.Forms.DialogResult.OK Then
                ' Set_WarekiDate returns an empty string for unparseable input, and the length
                ' check then leaves the cell unchanged.
                strStartDate = Set_WarekiDate(CStr(frmPeriod.dtpStart.Value))
                strEndDate = Set_WarekiDate(CStr(frmPeriod.dtpEnd.Value))
                If strStartDate.Length > 0 And strEndDate.Length > 0 Then
                    spdPlan2.ActiveSheet.Cells(e.Row, e.Column).Text = strStartDate + "～" & vbCrLf & strEndDate
                    If e.Column = SPRED_INDEX_C_STRBT Then
                        ' A start period is copied to every SPRED_CELL_DEFAULT_SPAN-th row below,
                        ' down to the last row. With a span of 2 and a click on row 4, rows 6, 8,
                        ' 10 and so on get the same text.
                        For r As Integer = e.Row + SPRED_CELL_DEFAULT_SPAN To spdPlan2.ActiveSheet.RowCount - 1 Step SPRED_CELL_DEFAULT_SPAN
                            spdPlan2.ActiveSheet.Cells(r, e.Column).Text = spdPlan2.ActiveSheet.Cells(e.Row, e.Column).Text
                        Next
                    End If
                    ' A SHOBT range is also copied into the SERBT cell of the same row.
                    If e.Column = SPRED_INDEX_C_SHOBT Then
                        spdPlan2.ActiveSheet.Cells(e.Row, SPRED_INDEX_C_SERBT).Text = spdPlan2.ActiveSheet.Cells(e.Row, e.Column).Text
                    End If
                    bolModifyFlag = True
                End If
            ElseIf dr = Windows.Forms.DialogResult.Retry Then
                spdPlan2.ActiveSheet.Cells(e.Row, e.Column).Text = String.Empty
                bolModifyFlag = True
            End If
            frmPeriod.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Every edit marks the form modified. In the service-kind column, an edit either clears the
    ''' row's service fields or looks up the kind to set the KYUHU checkbox and the office column.
    ''' </summary>
    Private Sub spdPlan2_EditChange(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles spdPlan2.EditChange
        bolModifyFlag = True
        If e.Column = SPRED_INDEX_C_SKIND Then
            If spdPlan2.ActiveSheet.Cells(e.Row, SPRED_INDEX_C_SKIND).Text = String.Empty Then
                spdPlan2.ActiveSheet.Cells(e.Row, SPRED_INDEX_C_KYUHU).Value = False
                spdPlan2.ActiveSheet.Cells(e.Row, SPRED_INDEX_C_SKIND).Value = 0
                spdPlan2.ActiveSheet.Cells(e.Row, SPRED_INDEX_C_SKIND).Text = String.Empty
                spdPlan2.ActiveSheet.Cells(e.Row, SPRED_INDEX_C_SJIGY).Value = 0
                spdPlan2.ActiveSheet.Cells(e.Row, SPRED_INDEX_C_SJIGY).Text = String.Empty
            Else
                Dim isSel As Boolean = False
                Dim isNeedDetail As Boolean = False
                ' After subReadCsvData runs for ServiceMaster.csv, listHidden rows whose first
                ' subitem equals the cell value are matched. Subitem 2 gives the KYUHU flag and
                ' subitem 3 says whether an office must be picked. The loop never exits early, so
                ' with duplicate keys the last match wins; with no match both flags stay False.
                subReadCsvData("ServiceMaster.csv")
                For i As Integer = 0 To listHidden.Items.Count - 1
                    If spdPlan2.ActiveSheet.Cells(e.Row, SPRED_INDEX_C_SKIND).Value = listHidden.Items(i).SubItems(0).Text Then
                        isSel = CBool(listHidden.Items(i).SubItems(2).Text)
                        isNeedDetail = CBool(listHidden.Items(i).SubItems(3).Text)
                    End If
                Next
                ' The office column is cleared before any dialog opens, so a cancelled dialog
                ' leaves the new KYUHU flag and no office.
                spdPlan2.ActiveSheet.Cells(e.Row, SPRED_INDEX_C_KYUHU).Value = isSel
                spdPlan2.ActiveSheet.Cells(e.Row, SPRED_INDEX_C_SJIGY).Value = 0
                spdPlan2.ActiveSheet.Cells(e.Row, SPRED_INDEX_C_SJIGY).Text = String.Empty
                If isNeedDetail Then
                    ' The dialog opens with the active cell's text as the search name. OK writes
                    ' the service type into SKIND, and puts the office code as the value and the
                    ' name as the text of SJIGY.
                    Dim dlg As New frmSelectOffice
                    dlg.txtSelectName.Text = spdPlan2.ActiveSheet.ActiveCell.Text
                    Dim dr As DialogResult = dlg.ShowDialog
                    If dr = Windows.Forms.DialogResult.OK Then
                        spdPlan2.ActiveSheet.Cells(e.Row, SPRED_INDEX_C_KYUHU).Value = isSel
                        spdPlan2.ActiveSheet.Cells(e.Row, SPRED_INDEX_C_SKIND).Value = dlg.cmbServiceType.SelectedValue
                        spdPlan2.ActiveSheet.Cells(e.Row, SPRED_INDEX_C_SJIGY).Value = dlg.txtSelectCode.Text
                        spdPlan2.ActiveSheet.Cells(e.Row, SPRED_INDEX_C_SJIGY).Text = dlg.txtSelectName.Text
                    ElseIf dr = Windows.Forms.DialogResult.Yes Then
                        ' A Yes result clears the row's kind and office fields, just as an emptied
                        ' kind does.
                        spdPlan2.ActiveSheet.Cells(e.Row, SPRED_INDEX_C_KYUHU).Value = False
                        spdPlan2.ActiveSheet.Cells(e.Row, SPRED_INDEX_C_SKIND).Value = 0
                        spdPlan2.ActiveSheet.Cells(e.Row, SPRED_INDEX_C_SKIND).Text = String.Empty
                        spdPlan2.ActiveSheet.Cells(e.Row, SPRED_INDEX_C_SJIGY).Value = 0
                        spdPlan2.ActiveSheet.Cells(e.Row, SPRED_INDEX_C_SJIGY).Text = String.Empty
                    End If
                    dlg.Dispose()
                Else
                    spdPlan2.ActiveSheet.Cells(e.Row, SPRED_INDEX_C_KYUHU).Value = isSel
                    spdPlan2.ActiveSheet.Cells(e.Row, SPRED_INDEX_C_SJIGY).Value = 0
                    spdPlan2.ActiveSheet.Cells(e.Row, SPRED_INDEX_C_SJIGY).Text = String.Empty
                End If
            End If
        End If
    End Sub
    Private Sub spdPlan2_ClipboardPasted(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.ClipboardPastedEventArgs) Handles spdPlan2.ClipboardPasted
        bolModifyFlag = True
    End Sub
    ''' <summary>
    ''' spdPlan2_KeyDown is attached to the editing control while a cell is edited, so Delete is
    ''' caught there too. It is detached in spdPlan2_EditModeOff so the next edit does not subscribe
    ''' twice.
    ''' </summary>
    Private Sub spdPlan2_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) Handles spdPlan2.EditModeOn
        AddHandler spdPlan2.EditingControl.KeyDown, AddressOf spdPlan2_KeyDown
    End Sub
    Private Sub spdPlan2_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs) Handles spdPlan2.EditModeOff
        RemoveHandler spdPlan2.EditingControl.KeyDown, AddressOf spdPlan2_KeyDown
    End Sub
    ''' <summary>
    ''' Handles Delete for the grid and its editor by clearing the selected block. With no selection
    ''' it clears only the active cell; in edit mode it returns and leaves the key to the editor.
    ''' </summary>
    Private Sub spdPlan2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles spdPlan2.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' The default range is the active cell alone; end indexes are exclusive, one past the
            ' start.
            Dim StartRowIndex As Integer = spdPlan2.ActiveSheet.ActiveRowIndex
            Dim EndRowIndex As Integer = spdPlan2.ActiveSheet.ActiveRowIndex + 1
            Dim StartColIndex As Integer = spdPlan2.ActiveSheet.ActiveColumnIndex
            Dim EndColIndex As Integer = spdPlan2.ActiveSheet.ActiveColumnIndex + 1

            Dim selRange As Model.CellRange = spdPlan2.ActiveSheet.GetSelection(0)
            If Not selRange Is Nothing Then
                ' Row and Column both -1 means the whole sheet is selected. That is refused with a
                ' warning and nothing is cleared.
                If selRange.Row = -1 And selRange.Column = -1 Then
                    MessageBox.Show("全選択は無効です。範囲選択をやり直してください。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return
                End If

                ' A Column of -1 means whole rows are selected, so the range is widened to every
                ' column. Counts of -1 mean "to the last column/row".
                If selRange.Column = -1 Then
                    selRange.Column = 0
                End If

                If selRange.ColumnCount = -1 Then
                    selRange.ColumnCount = spdPlan2.ActiveSheet.ColumnCount
                End If

                ' A Row of -1 means whole columns are selected, so the range is widened to every
                ' row.
                If selRange.Row = -1 Then
                    selRange.Row = 0
                End If

                If selRange.RowCount = -1 Then
                    selRange.RowCount = spdPlan2.ActiveSheet.RowCount
                End If

                ' For example, a selection at row 3 with RowCount 2 clears rows 3 and 4, because
                ' EndRowIndex = 5 is exclusive.
                StartRowIndex = selRange.Row
                EndRowIndex = selRange.Row + selRange.RowCount
                StartColIndex = selRange.Column
                EndColIndex = selRange.Column + selRange.ColumnCount
            ElseIf (spdPlan2.EditMode) Then
                Return
            End If

            For rIndex As Integer = StartRowIndex To EndRowIndex - 1
                For colindex As Integer = StartColIndex To EndColIndex - 1
                    spdPlan2.ActiveSheet.Cells(rIndex, colindex).Text = String.Empty
                    ' The RECFG and KYUHU columns hold Boolean values, so their Value is reset to
                    ' False as well as their text being cleared.
                    If colindex = SPRED_INDEX_C_RECFG Or colindex = SPRED_INDEX_C_KYUHU Then
                        spdPlan2.ActiveSheet.Cells(rIndex, colindex).Value = False
                    End If
                Next
            Next
            ' Focus goes back to the grid, so a Delete pressed inside the editor ends with the
            ' spread focused.
            spdPlan2.Select()

            bolModifyFlag = True
        End If
    End Sub

    ''' <summary>
    ''' Converts a date string to the "ggyy.M.d" era form with the era name cut to H or R;
    ''' 2020-04-01 becomes "R02.4.1". Text that DateTime.TryParse rejects gives an empty string.
    ''' </summary>
    Private Function Set_WarekiDate(ByVal inDate As String) As String
        Dim strQueryDate As DateTime
        Dim rtnDate As String = String.Empty
        If DateTime.TryParse(inDate, strQueryDate) Then
            Dim culture As New CultureInfo("ja-JP")
            culture.DateTimeFormat.Calendar = New JapaneseCalendar()
            rtnDate = strQueryDate.ToString("ggyy.M.d", culture).Replace("平成", "H").Replace("令和", "R")
        End If
        Return rtnDate
    End Function
    ''' <summary>
    ''' Reverses Set_WarekiDate once the era name has been restored: "令和02.4.1" parses to 2020-04-01
    ''' and is returned via CStr, and the caller turns it back into a date with CDate. ParseExact
    ''' throws FormatException on text that does not match the pattern.
    ''' </summary>
    Public Function Set_JapaneseDate(ByVal inDate As String) As String
        Dim culture As New CultureInfo("ja-JP", True)
        culture.DateTimeFormat.Calendar = New JapaneseCalendar()
        Dim rtnDate As DateTime = DateTime.ParseExact(inDate, "ggyy.M.d", culture)
        Return CStr(rtnDate)
    End Function
    ''' <summary>
    ''' lblZoomPlan2.Tag holds the zoom as a whole percentage. Each click adds 0.05 while it is
    ''' below 140, so from 100 it goes 105, 110 and so on up to 140. Rounding before truncating
    ''' keeps a float sum like 104.9999 from showing as 104.
    ''' </summary>
    Private Sub btnZoomIn2_Click(sender As System.Object, e As System.EventArgs) Handles btnZoomIn2.Click
        If lblZoomPlan2.Tag < 140 Then
            spdPlan2.ZoomFactor += 0.05
            lblZoomPlan2.Tag = Math.Truncate(Math.Round(spdPlan2.ZoomFactor * 100))
            lblZoomPlan2.Text = lblZoomPlan2.Tag.ToString + "％"
        Else
            MessageBox.Show(Me, "これ以上の拡大は出来ません。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    ''' <summary>
    ''' Mirrors zoom-in: a step is taken only while the percentage is above 70, so it stops at 70.
    ''' </summary>
    Private Sub btnZoomOut2_Click(sender As System.Object, e As System.EventArgs) Handles btnZoomOut2.Click
        If lblZoomPlan2.Tag > 70 Then
            spdPlan2.ZoomFactor -= 0.05
            lblZoomPlan2.Tag = Math.Truncate(Math.Round(spdPlan2.ZoomFactor * 100))
            lblZoomPlan2.Text = lblZoomPlan2.Tag.ToString + "％"
        Else
            MessageBox.Show(Me, "これ以上の縮小は出来ません。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    ''' <summary>
    ''' Same zoom-in logic and 140 limit for spdPlan3 and lblZoomPlan3.
    ''' </summary>
    Private Sub btnZoomIn3_Click(sender As System.Object, e As System.EventArgs) Handles btnZoomIn3.Click
        If lblZoomPlan3.Tag < 140 Then
            spdPlan3.ZoomFactor += 0.05
            lblZoomPlan3.Tag = Math.Truncate(Math.Round(spdPlan3.ZoomFactor * 100))
            lblZoomPlan3.Text = lblZoomPlan3.Tag.ToString + "％"
        Else
            MessageBox.Show(Me, "これ以上の拡大は出来ません。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    ''' <summary>
    ''' Same zoom-out logic and 70 limit for spdPlan3.
    ''' </summary>
    Private Sub btnZoomOut3_Click(sender As System.Object, e As System.EventArgs) Handles btnZoomOut3.Click
        If lblZoomPlan3.Tag > 70 Then
            spdPlan3.ZoomFactor -= 0.05
            lblZoomPlan3.Tag = Math.Truncate(Math.Round(spdPlan3.ZoomFactor * 100))
            lblZoomPlan3.Text = lblZoomPlan3.Tag.ToString + "％"
        Else
            MessageBox.Show(Me, "これ以上の縮小は出来ません。", "ガイドメッセージ", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    ''' <summary>
    ''' When the list gains focus with items but no selection, the first item is selected and
    ''' lvSearchItem_Click is called directly, so entering by keyboard runs the same handling as a
    ''' click.
    ''' </summary>
    Private Sub lvSearchItem_Enter(sender As System.Object, e As System.EventArgs) Handles lvSearchItem.Enter
        If (lvSearchItem.Items.Count > 0 AndAlso lvSearchItem.SelectedItems.Count = 0) Then
            lvSearchItem.Items(0).Selected = True
            Me.lvSearchItem_Click(lvSearchItem, New EventArgs)
        End If
    End Sub

End Class
