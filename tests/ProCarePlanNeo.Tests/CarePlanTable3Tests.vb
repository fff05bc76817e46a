Imports System.Drawing
Imports FarPoint.Win.Spread

''' <summary>
''' Drives the third care plan table by typing into the DataGridView inside spdPlan3 and asserting
''' on its SheetView, so the edits must reach the sheet.
''' </summary>
Public Class CarePlanTable3Tests

    Public Sub New()
        ' xUnit builds one instance per test, so each test starts from the shipped data with no
        ' PDFs.
        ResetData()
    End Sub

    <Fact>
    Public Sub Table3_TypeShadeUnshadeDeleteAndZoom()
        Run(Sub()
                Dim frm As frmCarePlanCreate = OpenPlan(0, "btnPlan3")
                Dim grid As DataGridView = GridOf(frm.spdPlan3)
                Dim sheet As SheetView = frm.spdPlan3.ActiveSheet
                TypeInto(grid, 0, 0, "起床")
                TypeInto(grid, 1, 0, "朝食")
                Assert.Equal("起床", sheet.Cells(0, 0).Text)

                ' Rows 4 and 5 of columns 1 and 2 are selected, so (5, 2) is the block's
                ' bottom-right corner.
                SelectCells(grid, 4, 1, 2, 2)
                frm.btnSetColor.PerformClick()
                Assert.Equal(Color.LightGray, sheet.Cells(5, 2).BackColor)
                SelectCells(grid, 5, 2, 1, 1)
                frm.btnClearColor.PerformClick()
                Assert.Equal(Color.White, sheet.Cells(5, 2).BackColor)
                ' (4, 1) stays gray because clearing touches only the selected cell.
                Assert.Equal(Color.LightGray, sheet.Cells(4, 1).BackColor)

                SelectCells(grid, 0, 0, 2, 1)
                Raise(grid, "OnKeyDown", New KeyEventArgs(Keys.Delete))
                Assert.Equal("", sheet.Cells(0, 0).Text)
                Assert.Equal("", sheet.Cells(1, 0).Text)

                ' A 48 by 8 block from the origin counts as a full selection and is refused.
                SelectCells(grid, 0, 0, 48, 8)
                Assert.Equal({"全選択は無効です。範囲選択をやり直してください。"}, Messages(Sub() frm.btnSetColor.PerformClick()))

                frm.btnZoomOut3.PerformClick()
                frm.btnZoomOut3.PerformClick()
                Assert.Equal("75％", frm.lblZoomPlan3.Text)
                ' The first of these clicks goes from 75 to 70 with no box, and only the second is
                ' refused, so 70 is the floor.
                Assert.Equal({"これ以上の縮小は出来ません。"}, Messages(Sub()
                                                                     frm.btnZoomOut3.PerformClick()
                                                                     frm.btnZoomOut3.PerformClick()
                                                                 End Sub))
                Assert.Equal("70％", frm.lblZoomPlan3.Text)
                ' The base height of 12 times 0.7 is 8.4, which CInt rounds to 8.
                Assert.Equal(CInt(12 * 0.7), grid.Rows(0).Height)
                ' Closing with unsaved edits may raise a box, and any box it raises is answered
                ' Yes.
                Messages(Sub() frm.Close(), DialogResult.Yes)
            End Sub)
    End Sub

    <Fact>
    Public Sub Table3_SaveReopensAsSavedAndPrintPdfHoldsTheWeek()
        Run(Sub()
                Dim frm As frmCarePlanCreate = OpenPlan(0, "btnPlan3")
                Dim grid As DataGridView = GridOf(frm.spdPlan3)
                TypeInto(grid, 0, 0, "起床")
                TypeInto(grid, 6, 7, "昼食")
                SelectCells(grid, 10, 2, 2, 1)
                frm.btnSetColor.PerformClick()
                frm.txtServiceMemo1.Text = "月１回の受診"
                frm.btnSave.PerformClick()
                ' The single row holds the user ID, today's date as yyyy/MM/dd, the memo and an
                ' empty fourth field.
                Assert.Equal({"00001", Date.Today.ToString("yyyy/MM/dd"), "月１回の受診", ""}, Csv("Plan3Data.csv").Single())
                ' Close is not wrapped here because after saving it must raise no box, or Run
                ' would time out.
                frm.Close()
                Assert.False(frm.Visible)

                frm = OpenPlan(0, "btnPlan3")
                Dim sheet As SheetView = frm.spdPlan3.ActiveSheet
                Assert.Equal("起床", sheet.Cells(0, 0).Text)
                Assert.Equal("昼食", sheet.Cells(6, 7).Text)
                ' Row 11 is the second row of the block shaded before saving.
                Assert.Equal(Color.LightGray, sheet.Cells(11, 2).BackColor)
                Assert.Equal("月１回の受診", frm.txtServiceMemo1.Text)

                frm.btnPdf.PerformClick()
                ' PdfText strips all white space, so the expected strings carry none.
                Dim text As String = PdfText(TodaysPdf(3, "00001"))
                For Each expected As String In {"週間サービス計画表", "山田太郎", "起床", "昼食", "月１回の受診"}
                    Assert.Contains(expected, text)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub Table3_RefusesAnEmptySheetAndTooLongCells()
        Run(Sub()
                Dim frm As frmCarePlanCreate = OpenPlan(0, "btnPlan3")
                Assert.Equal({"変更されたセルが見つかりませんでした。"}, Messages(Sub() frm.btnSave.PerformClick()))
                TypeInto(GridOf(frm.spdPlan3), 3, 3, "とても長い予定の説明を二十文字より多く書いた")
                ' The text is longer than 20 characters, so saving is refused and the CSV stays
                ' empty.
                Assert.Equal({"20文字以内で入力してください。"}, Messages(Sub() frm.btnSave.PerformClick()))
                Assert.Empty(Csv("Plan3Data.csv"))
                Messages(Sub() frm.Close(), DialogResult.Yes)
            End Sub)
    End Sub

End Class
