Imports FarPoint.Win.Spread

Public Class CarePlanTable2Tests

    Public Sub New()
        ResetData()
    End Sub

    <Fact>
    Public Sub Table2_EditPeriodServiceDeleteAndZoom()
        Run(Sub()
                Dim frm As frmCarePlanCreate = OpenPlan(0, "btnPlan2")
                ' Events are raised on the DataGridView that GridOf gives, while values are read
                ' back through the SheetView. Each assert therefore also checks that the two stay
                ' in step.
                Dim grid As DataGridView = GridOf(frm.spdPlan2)
                Dim sheet As SheetView = frm.spdPlan2.ActiveSheet
                Assert.Equal("山田　太郎", frm.txtRiyosyaName2.Text)

                TypeInto(grid, 0, 1, "歩行が不安定")
                Assert.Equal("歩行が不安定", sheet.Cells(0, 1).Text)

                ' 期間: set from the dialog, copied down column 3, then cleared with クリア
                Answering(Function(f)
                              Dim period As frmSelectPeriod = CType(f, frmSelectPeriod)
                              ' While the period cell is empty, クリア is expected to be disabled.
                              Assert.False(period.btnClear.Enabled)
                              period.dtpStart.Value = #4/1/2024#
                              period.dtpEnd.Value = #3/31/2025#
                              Return DialogResult.OK
                          End Function, Sub() Raise(grid, "OnCellDoubleClick", New DataGridViewCellEventArgs(3, 0)))
                ' 2024-04-01 is written as R06.4.1, i.e. Reiwa 6, and 2025-03-31 as R07.3.31. The
                ' two are joined by "～" and a CR LF.
                Assert.Equal("R06.4.1～" & vbCrLf & "R07.3.31", sheet.Cells(0, 3).Text)
                Assert.Equal(sheet.Cells(0, 3).Text, sheet.Cells(20, 3).Text)
                Answering(Function(f)
                              Dim period As frmSelectPeriod = CType(f, frmSelectPeriod)
                              Assert.True(period.btnClear.Enabled)
                              ' On the second opening the dialog is expected to start from the
                              ' period already in the cell.
                              Assert.Equal(#4/1/2024#, period.dtpStart.Value.Date)
                              Assert.Equal(#3/31/2025#, period.dtpEnd.Value.Date)
                              ' Retry is the result the test returns for クリア, and it must empty
                              ' the cell.
                              Return DialogResult.Retry
                          End Function, Sub() Raise(grid, "OnCellDoubleClick", New DataGridViewCellEventArgs(3, 0)))
                Assert.Equal("", sheet.Cells(0, 3).Text)

                ' サービス種別: one that needs a provider asks for it
                Answering(Function(f)
                              Dim office As frmSelectOffice = CType(f, frmSelectOffice)
                              Assert.Equal("訪問介護", office.cmbServiceType.Text)
                              office.lvOffice.Items(1).Selected = True
                              Return DialogResult.OK
                          End Function, Sub() PickIn(grid, 0, 8, "訪問介護"))
                Assert.Equal(True, sheet.Cells(0, 7).Value)
                ' The service type is stored as code 11 and the provider flag in column 7 is set.
                Assert.Equal("11", sheet.Cells(0, 8).Value)
                Assert.Equal("0002", sheet.Cells(0, 9).Value)
                ' The cell's value is the office number 0002 from list item 1, while its text
                ' shows the office's name.
                Assert.Equal("ひまわり訪問介護センター", sheet.Cells(0, 9).Text)
                ' an edit that ends with the service unchanged keeps the provider
                Answering(Function(f) DialogResult.Cancel, Sub() TypeInto(grid, 0, 8, "訪問介護"))
                Assert.Equal("ひまわり訪問介護センター", sheet.Cells(0, 9).Text)
                ' No Answering wrapper here, since this service is expected to open no provider
                ' dialog. It stores code 90 and a False flag.
                PickIn(grid, 1, 8, "家族の支援")
                Assert.Equal(False, sheet.Cells(1, 7).Value)
                Assert.Equal("90", sheet.Cells(1, 8).Value)

                ' Delete on a range clears it
                SelectCells(grid, 0, 8, 2, 2)
                Raise(grid, "OnKeyDown", New KeyEventArgs(Keys.Delete))
                Assert.Equal("", sheet.Cells(0, 8).Text)
                Assert.Equal("", sheet.Cells(1, 9).Text)
                Assert.Equal("歩行が不安定", sheet.Cells(0, 1).Text)

                frm.btnZoomIn2.PerformClick()
                Assert.Equal("85％", frm.lblZoomPlan2.Text)
                ' 134.4 × 0.85 = 114.24, so column 1 is expected to be 114 pixels wide.
                Assert.Equal(CInt(134.4 * 0.85), grid.Columns(1).Width)
            End Sub)
    End Sub

    <Fact>
    Public Sub Table2_SaveReopensAsSavedAndPrintPdfHoldsTheSheet()
        Run(Sub()
                Dim frm As frmCarePlanCreate = OpenPlan(0, "btnPlan2")
                Dim grid As DataGridView = GridOf(frm.spdPlan2)
                TypeInto(grid, 0, 1, "歩行が不安定")
                TypeInto(grid, 0, 6, "入浴の介助")
                frm.btnSave.PerformClick()
                ' A save is expected to write the sheet to an XML file named after user 00001 and
                ' also to add that user's row to Plan2Data.csv.
                Assert.True(File.Exists(Path.Combine(DataFolder, "Plan2_00001.xml")))
                Assert.Equal("00001", Csv("Plan2Data.csv").Single()(0))
                frm.Close()
                Assert.False(frm.Visible)

                frm = OpenPlan(0, "btnPlan2")
                Dim sheet As FarPoint.Win.Spread.SheetView = frm.spdPlan2.ActiveSheet
                ' Reopening the plan must restore the saved cells from those files.
                Assert.Equal("歩行が不安定", sheet.Cells(0, 1).Text)
                Assert.Equal("入浴の介助", sheet.Cells(0, 6).Text)

                frm.btnPdf.PerformClick()
                Dim text As String = PdfText(TodaysPdf(2, "00001"))
                ' As on table 1, the name is looked for without its full-width space.
                For Each expected As String In {"居宅サービス計画書（２）", "山田太郎", "歩行が不安定", "入浴の介助"}
                    Assert.Contains(expected, text)
                Next
            End Sub)
    End Sub

End Class
