<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectOffice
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
        Me.cmbServiceType = New System.Windows.Forms.ComboBox
        Me.lvOffice = New System.Windows.Forms.ListView
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSelectCode = New System.Windows.Forms.TextBox
        Me.txtSelectName = New System.Windows.Forms.TextBox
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
        Me.Label1.Text = "サービス種別"
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Size = New System.Drawing.Size(140, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Controls.Add(Me.Label1)
        '
        'cmbServiceType
        '
        Me.cmbServiceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbServiceType.Location = New System.Drawing.Point(160, 10)
        Me.cmbServiceType.Size = New System.Drawing.Size(300, 24)
        Me.cmbServiceType.Name = "cmbServiceType"
        Me.cmbServiceType.TabIndex = 1
        Me.Controls.Add(Me.cmbServiceType)
        '
        'lvOffice
        '
        Me.lvOffice.FullRowSelect = True
        Me.lvOffice.GridLines = True
        Me.lvOffice.HideSelection = False
        Me.lvOffice.MultiSelect = False
        Me.lvOffice.View = System.Windows.Forms.View.Details
        Me.lvOffice.Location = New System.Drawing.Point(10, 44)
        Me.lvOffice.Size = New System.Drawing.Size(450, 200)
        Me.lvOffice.Name = "lvOffice"
        Me.lvOffice.TabIndex = 2
        Me.Controls.Add(Me.lvOffice)
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.RoyalBlue
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label2.Text = "提供事業者"
        Me.Label2.Location = New System.Drawing.Point(10, 254)
        Me.Label2.Size = New System.Drawing.Size(140, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 3
        Me.Controls.Add(Me.Label2)
        '
        'txtSelectCode
        '
        Me.txtSelectCode.ReadOnly = True
        Me.txtSelectCode.TabStop = False
        Me.txtSelectCode.Location = New System.Drawing.Point(160, 254)
        Me.txtSelectCode.Size = New System.Drawing.Size(60, 24)
        Me.txtSelectCode.Name = "txtSelectCode"
        Me.txtSelectCode.TabIndex = 4
        Me.Controls.Add(Me.txtSelectCode)
        '
        'txtSelectName
        '
        Me.txtSelectName.ReadOnly = True
        Me.txtSelectName.TabStop = False
        Me.txtSelectName.Location = New System.Drawing.Point(225, 254)
        Me.txtSelectName.Size = New System.Drawing.Size(235, 24)
        Me.txtSelectName.Name = "txtSelectName"
        Me.txtSelectName.TabIndex = 5
        Me.Controls.Add(Me.txtSelectName)
        '
        'btnOK
        '
        Me.btnOK.Text = "決定"
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(10, 292)
        Me.btnOK.Size = New System.Drawing.Size(110, 32)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.TabIndex = 6
        Me.Controls.Add(Me.btnOK)
        '
        'btnClear
        '
        Me.btnClear.Text = "クリア"
        Me.btnClear.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.btnClear.Location = New System.Drawing.Point(180, 292)
        Me.btnClear.Size = New System.Drawing.Size(110, 32)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.TabIndex = 7
        Me.Controls.Add(Me.btnClear)
        '
        'btnCancel
        '
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(350, 292)
        Me.btnCancel.Size = New System.Drawing.Size(110, 32)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.TabIndex = 8
        Me.Controls.Add(Me.btnCancel)
        '
        'frmSelectOffice
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(470, 336)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectOffice"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "サービス提供事業者選択"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbServiceType As System.Windows.Forms.ComboBox
    Friend WithEvents lvOffice As System.Windows.Forms.ListView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSelectCode As System.Windows.Forms.TextBox
    Friend WithEvents txtSelectName As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
