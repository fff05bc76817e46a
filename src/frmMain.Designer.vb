<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCareManager = New System.Windows.Forms.Button
        Me.btnCarePlan = New System.Windows.Forms.Button
        Me.btnImport = New System.Windows.Forms.Button
        Me.btnExport = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnCareManager
        '
        Me.btnCareManager.Image = My.Resources.Resources.action
        Me.btnCareManager.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCareManager.Location = New System.Drawing.Point(30, 20)
        Me.btnCareManager.Name = "btnCareManager"
        Me.btnCareManager.Size = New System.Drawing.Size(300, 40)
        Me.btnCareManager.TabIndex = 0
        Me.btnCareManager.Text = "ケアマネ情報管理"
        Me.Controls.Add(Me.btnCareManager)
        '
        'btnCarePlan
        '
        Me.btnCarePlan.Image = My.Resources.Resources.action
        Me.btnCarePlan.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCarePlan.Location = New System.Drawing.Point(30, 70)
        Me.btnCarePlan.Name = "btnCarePlan"
        Me.btnCarePlan.Size = New System.Drawing.Size(300, 40)
        Me.btnCarePlan.TabIndex = 1
        Me.btnCarePlan.Text = "居宅サービス計画書作成"
        Me.Controls.Add(Me.btnCarePlan)
        '
        'btnImport
        '
        Me.btnImport.Image = My.Resources.Resources.action
        Me.btnImport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImport.Location = New System.Drawing.Point(30, 120)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(300, 40)
        Me.btnImport.TabIndex = 2
        Me.btnImport.Text = "データインポート"
        Me.Controls.Add(Me.btnImport)
        '
        'btnExport
        '
        Me.btnExport.Image = My.Resources.Resources.action
        Me.btnExport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExport.Location = New System.Drawing.Point(30, 170)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(300, 40)
        Me.btnExport.TabIndex = 3
        Me.btnExport.Text = "データエクスポート"
        Me.Controls.Add(Me.btnExport)
        '
        'btnExit
        '
        Me.btnExit.Image = My.Resources.Resources.back
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(30, 220)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(300, 40)
        Me.btnExit.TabIndex = 4
        Me.btnExit.Text = "終了"
        Me.Controls.Add(Me.btnExit)
        '
        'frmMain
        '
        Me.ClientSize = New System.Drawing.Size(360, 270)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "メインメニュー"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCareManager As System.Windows.Forms.Button
    Friend WithEvents btnCarePlan As System.Windows.Forms.Button
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
End Class
