''' <summary>Opens the care plan screen and works its grids as the user does.</summary>
Friend Module PlanUi

    ''' <summary>The login record of the shipped care manager.</summary>
    Public Function LoginInfo() As SYSTEM_INFO.CareManeMaster
        Dim info As New SYSTEM_INFO.CareManeMaster
        info.setCareManeMaster("00000", "admin", "12345678", "介護　花子", "0001")
        Return info
    End Function

    ''' <summary>The care plan screen for the user in row userIndex, on the table that planButton shows.</summary>
    Public Function OpenPlan(ByVal userIndex As Integer, ByVal planButton As String) As frmCarePlanCreate
        Dim frm As frmCarePlanCreate = ShowOwned(New frmCarePlanCreate(LoginInfo()))
        CType(Member(frm, planButton), RadioButton).PerformClick()
        ClickUser(frm, userIndex)
        Return frm
    End Function

    ''' <summary>Clicks a row of the user list.</summary>
    Public Sub ClickUser(ByVal frm As frmCarePlanCreate, ByVal userIndex As Integer)
        frm.lvSearchItem.Items(userIndex).Selected = True
        Raise(frm.lvSearchItem, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>The DataGridView through which a grid shows its sheet.</summary>
    Public Function GridOf(ByVal spread As FarPoint.Win.Spread.FpSpread) As DataGridView
        Return spread.Controls.OfType(Of DataGridView)().Single()
    End Function

    ''' <summary>Types text into a grid cell: edit, type, leave.</summary>
    Public Sub TypeInto(ByVal grid As DataGridView, ByVal row As Integer, ByVal column As Integer, ByVal text As String)
        grid.CurrentCell = grid(column, row)
        grid.BeginEdit(True)
        grid.EditingControl.Text = text
        grid.EndEdit()
    End Sub

    ''' <summary>Picks an entry of a combo cell or ticks a check box cell.</summary>
    Public Sub PickIn(ByVal grid As DataGridView, ByVal row As Integer, ByVal column As Integer, ByVal value As Object)
        grid.CurrentCell = grid(column, row)
        grid(column, row).Value = value
    End Sub

    ''' <summary>Selects a block of grid cells, as a drag does.</summary>
    Public Sub SelectCells(ByVal grid As DataGridView, ByVal row As Integer, ByVal column As Integer, ByVal rowCount As Integer, ByVal columnCount As Integer)
        grid.CurrentCell = grid(column, row)
        grid.ClearSelection()
        For r As Integer = row To row + rowCount - 1
            For c As Integer = column To column + columnCount - 1
                grid(c, r).Selected = True
            Next
        Next
    End Sub

    ''' <summary>The PDF that a table's print wrote today for the user.</summary>
    Public Function TodaysPdf(ByVal table As Integer, ByVal userID As String) As String
        Return Path.Combine(ReportsFolder, "Plan" & table & "_" & userID & "_" & Date.Today.ToString("yyyyMMdd") & ".pdf")
    End Function

End Module
