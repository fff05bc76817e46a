<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectPeriod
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtpStart = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpEnd = New System.Windows.Forms.DateTimePicker
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnClear = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.Text = "開始日"
        Me.Label1.Location = New System.Drawing.Point(20, 20)
        Me.Label1.Size = New System.Drawing.Size(100, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Controls.Add(Me.Label1)
        '
        'dtpStart
        '
        Me.dtpStart.Format = System.Windows.Forms.DateTimePickerFormat.Long
        Me.dtpStart.Location = New System.Drawing.Point(130, 20)
        Me.dtpStart.Size = New System.Drawing.Size(340, 24)
        Me.dtpStart.Name = "dtpStart"
        Me.dtpStart.TabIndex = 1
        Me.Controls.Add(Me.dtpStart)
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label2.Text = "終了日"
        Me.Label2.Location = New System.Drawing.Point(20, 56)
        Me.Label2.Size = New System.Drawing.Size(100, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        Me.Controls.Add(Me.Label2)
        '
        'dtpEnd
        '
        Me.dtpEnd.Format = System.Windows.Forms.DateTimePickerFormat.Long
        Me.dtpEnd.Location = New System.Drawing.Point(130, 56)
        Me.dtpEnd.Size = New System.Drawing.Size(340, 24)
        Me.dtpEnd.Name = "dtpEnd"
        Me.dtpEnd.TabIndex = 3
        Me.Controls.Add(Me.dtpEnd)
        '
        'btnOK
        '
        Me.btnOK.Text = "決定"
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(10, 100)
        Me.btnOK.Size = New System.Drawing.Size(110, 32)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.TabIndex = 4
        Me.Controls.Add(Me.btnOK)
        '
        'btnClear
        '
        Me.btnClear.Text = "クリア"
        Me.btnClear.DialogResult = System.Windows.Forms.DialogResult.Retry
        Me.btnClear.Location = New System.Drawing.Point(187, 100)
        Me.btnClear.Size = New System.Drawing.Size(110, 32)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.TabIndex = 5
        Me.Controls.Add(Me.btnClear)
        '
        'btnCancel
        '
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(365, 100)
        Me.btnCancel.Size = New System.Drawing.Size(110, 32)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 6
        Me.Controls.Add(Me.btnCancel)
        '
        'frmSelectPeriod
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(485, 145)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectPeriod"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "期間選択"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
