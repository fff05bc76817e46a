<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectPlan1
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
        Me.lvSearchItem = New System.Windows.Forms.ListView
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnClear = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lvSearchItem
        '
        Me.lvSearchItem.FullRowSelect = True
        Me.lvSearchItem.GridLines = True
        Me.lvSearchItem.HideSelection = False
        Me.lvSearchItem.MultiSelect = False
        Me.lvSearchItem.View = System.Windows.Forms.View.Details
        Me.lvSearchItem.Location = New System.Drawing.Point(10, 10)
        Me.lvSearchItem.Size = New System.Drawing.Size(700, 260)
        Me.lvSearchItem.Name = "lvSearchItem"
        Me.lvSearchItem.TabIndex = 0
        Me.Controls.Add(Me.lvSearchItem)
        '
        'btnOK
        '
        Me.btnOK.Text = "決定"
        Me.btnOK.Location = New System.Drawing.Point(10, 280)
        Me.btnOK.Size = New System.Drawing.Size(110, 32)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.TabIndex = 1
        Me.Controls.Add(Me.btnOK)
        '
        'btnClear
        '
        Me.btnClear.Text = "クリア"
        Me.btnClear.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.btnClear.Location = New System.Drawing.Point(305, 280)
        Me.btnClear.Size = New System.Drawing.Size(110, 32)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.TabIndex = 2
        Me.Controls.Add(Me.btnClear)
        '
        'btnCancel
        '
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(600, 280)
        Me.btnCancel.Size = New System.Drawing.Size(110, 32)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 3
        Me.Controls.Add(Me.btnCancel)
        '
        'frmSelectPlan1
        '
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(720, 322)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectPlan1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "計画書コピー元選択"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvSearchItem As System.Windows.Forms.ListView
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
