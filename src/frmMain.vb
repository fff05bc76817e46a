''' <summary>
''' Main menu opened by the login screen, keeping the logged-in care manager's record and passing it
''' on to the care-plan screen. Each button opens one screen owned by the menu and hides the menu;
''' when the menu itself closes, it shows its owner again.
''' </summary>
Public Class frmMain

    'ログインしている人の情報
    Private loginInfo As SYSTEM_INFO.CareManeMaster

    Public Sub New(ByVal per1 As SYSTEM_INFO.CareManeMaster)

        ' この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        loginInfo = per1

    End Sub

    ''' <summary>
    ''' 呼び出し元（ログイン画面）を表示する
    ''' </summary>
    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Needs the menu to have been opened with an owner, as frmLogin's Show(Me) does; otherwise
        ' Owner is Nothing.
        Me.Owner.Show()

    End Sub

    ''' <summary>
    ''' 各画面はメニューを親として開き、閉じるとメニューを表示する（Owner.Show）
    ''' </summary>
    Private Sub ShowChild(ByVal frm As Form)

        frm.Show(Me)
        Me.Hide()

    End Sub

    Private Sub btnCareManager_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCareManager.Click
        ShowChild(New frmCareManager)
    End Sub

    Private Sub btnCarePlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCarePlan.Click
        ShowChild(New frmCarePlanCreate(loginInfo))
    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        ShowChild(New frmImport)
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        ShowChild(New frmExport)
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

End Class
