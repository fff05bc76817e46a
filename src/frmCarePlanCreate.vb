' Declares the designer half of a Windows form for building a care plan, along with fixed layout
' values its logic depends on. The Dispose override releases the designer's component container
' before handing off to the base form. The control fields include FarPoint spread grids for plan
' pages two and three and for emergency contacts, zoom buttons and labels, memo text boxes, a
' hidden list view, and copy and save buttons. The constants give column positions, column counts
' and length limits for those grids and list views. Three SYSTEM_INFO records and a string are
' kept as form-wide state but are not assigned in this part.
Imports Hos.CnDraw
Imports System.Data.OleDb
Imports FarPoint.Win.Spread
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCarePlanCreate
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure MyBase.Dispose still runs when releasing the components throws,
        ' so the base form is always torn down.
        Try
            ' Components are released only on an explicit Dispose call (disposing True), and only
            ' when the designer actually created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods elsewhere in the class bind to these controls through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents btnZoomIn2 As System.Windows.Forms.Button
    Friend WithEvents lblZoomPlan2 As System.Windows.Forms.Label
    Friend WithEvents btnZoomOut2 As System.Windows.Forms.Button
    Friend WithEvents btnPlan3 As System.Windows.Forms.RadioButton
    Friend WithEvents pnlPlan3 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents dtpMakeDate3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtServiceMemo2 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtServiceMemo1 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtRiyosyaName3 As System.Windows.Forms.TextBox
    Friend WithEvents lblZoomPlan3 As System.Windows.Forms.Label
    Friend WithEvents btnZoomOut3 As System.Windows.Forms.Button
    Friend WithEvents btnZoomIn3 As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtRiyosyaName2 As System.Windows.Forms.TextBox
    Friend WithEvents grpEmergency As System.Windows.Forms.GroupBox
    Friend WithEvents btnClearColor As System.Windows.Forms.Button
    Friend WithEvents btnSetColor As System.Windows.Forms.Button
    Friend WithEvents spdEmergency As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spdEmergency_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents spdPlan2 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spdPlan2_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents spdPlan3 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spdPlan3_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblFamilyMemo As System.Windows.Forms.Label
    Friend WithEvents lblRiyosyaMemo As System.Windows.Forms.Label
    Friend WithEvents txtFamilyMemo As System.Windows.Forms.TextBox
    Friend WithEvents listHidden As System.Windows.Forms.ListView
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button

    ''' <summary>
    ''' Form-wide SYSTEM_INFO records shared by the form's methods; nothing in this part assigns
    ''' them.
    ''' </summary>
    Dim loginInfo As SYSTEM_INFO.CareManeMaster
    Dim officeInfo As SYSTEM_INFO.CareOfiiceMaster
    Dim userInfo As SYSTEM_INFO.UserMaster

    Dim strPreRiyosyaInfo As String

    ''' <summary>
    ''' Two distinct constants that both hold 5, so changing one leaves the other untouched.
    ''' </summary>
    Const AUTO_NEEDS_COUNT As Short = 5
    Const SEARCH_NEEDS_COUNT As Short = 5
    ''***************
    '   リストビューのカラムヘッダーのインデックス
    ''***************

    ''***************
    '   リスト名称
    ''***************
    Const LIST_VIEW1_MEM1 As Short = 2
    ''' <summary>
    ''' The LIST_VIEW1 indices start at 2, so columns 0 and 1 of that list have no named constant
    ''' here.
    ''' </summary>
    Const LIST_VIEW1_MEM2 As Short = 3
    Const LIST_VIEW1_MEM3 As Short = 4
    Const LIST_VIEW1_MEM4 As Short = 5

    Const LIST_VIEW2_MKDT As Short = 0
    Const LIST_VIEW2_HONO As Short = 1

    ''' <summary>
    ''' Column indices 0 to 4 that several list views share.
    ''' </summary>
    Const LIST_VIEW_COM_CODE As Short = 0
    Const LIST_VIEW_COM_NEES As Short = 1
    Const LIST_VIEW_COM_LONG As Short = 2
    Const LIST_VIEW_COM_SHOT As Short = 3
    Const LIST_VIEW_COM_SERV As Short = 4

    ''***************
    '   スプレッド欄幅
    ''***************
    Const SPRED_EMERGENCY_MAX_COL As Short = 4

    ''' <summary>
    ''' Emergency grid indices 0 to 3 match SPRED_EMERGENCY_MAX_COL of 4, so the last index is the
    ''' count minus one.
    ''' </summary>
    Const SPRED_INDEX_EMERGENCY_NAM As Short = 0
    Const SPRED_INDEX_EMERGENCY_COT As Short = 1
    Const SPRED_INDEX_EMERGENCY_ADD As Short = 2
    Const SPRED_INDEX_EMERGENCY_TEL As Short = 3

    Const SPRED2_DEF_ROW_HEIGHT As Integer = 26

    Const SPRED_CELL_BASE_WIDTH As Single = 16.8F
    Const SPRED_CELL_DEFAULT_SPAN As Integer = 5

    ''' <summary>
    ''' Twelve plan columns, indexed 0 to 11 below; adding a column means raising this count and
    ''' adding index 12.
    ''' </summary>
    Const SPRED_PLAN_MAX_COL As Short = 12

    Const SPRED_INDEX_C_RECFG As Short = 0
    Const SPRED_INDEX_C_NEEDS As Short = 1
    Const SPRED_INDEX_C_STROG As Short = 2
    Const SPRED_INDEX_C_STRBT As Short = 3
    Const SPRED_INDEX_C_SHORT As Short = 4
    Const SPRED_INDEX_C_SHOBT As Short = 5
    Const SPRED_INDEX_C_SERVI As Short = 6
    Const SPRED_INDEX_C_KYUHU As Short = 7
    Const SPRED_INDEX_C_SKIND As Short = 8
    Const SPRED_INDEX_C_SJIGY As Short = 9
    Const SPRED_INDEX_C_USENM As Short = 10
    Const SPRED_INDEX_C_SERBT As Short = 11

    ''' <summary>
    ''' Only five of the twelve plan columns have a limit, matched by suffix. SERVI allows the most
    ''' at 400 and USENM the least at 20.
    ''' </summary>
    Const SPRED_MAX_LENGTH_C_NEEDS As Short = 200
    Const SPRED_MAX_LENGTH_C_STROG As Short = 100
    Const SPRED_MAX_LENGTH_C_SHORT As Short = 100
    Const SPRED_MAX_LENGTH_C_SERVI As Short = 400
    Const SPRED_MAX_LENGTH_C_USENM As Short = 20


    ''' <summary>
    ''' The eight week columns are seven day columns, MON at 0 through SUN at 6, followed by REM at
    ''' 7.
    ''' </summary>
    Const SPRED_WEEK_MAX_COL As Short = 8

    Const SPRED_INDEX_W_MON As Short = 0
    Const SPRED_INDEX_W_TUE As Short = 1
    Const SPRED_INDEX_W_WED As Short = 2
    Const SPRED_INDEX_W_THU As Short = 3
    Const SPRED_INDEX_W_FRI As Short = 4
    Const SPRED_INDEX_W_SAT As Short = 5
    Const SPRED_INDEX_W_SUN As Short = 6
    Const SPRED_INDEX_W_REM As Short = 7

End Class
