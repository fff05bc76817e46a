Partial Class frmCarePlanCreate
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コードエディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCarePlanCreate))
        Me.btnExit = New System.Windows.Forms.Button
        Me.pnlPlan = New System.Windows.Forms.FlowLayoutPanel
        Me.btnPlan1 = New System.Windows.Forms.RadioButton
        Me.btnPlan2 = New System.Windows.Forms.RadioButton
        Me.btnPlan3 = New System.Windows.Forms.RadioButton
        Me.lvSearchItem = New System.Windows.Forms.ListView
        Me.grpMasterInfo = New System.Windows.Forms.GroupBox
        Me.cmbCareType = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.dtpNinteiE = New System.Windows.Forms.DateTimePicker
        Me.Label9 = New System.Windows.Forms.Label
        Me.dtpNinteiS = New System.Windows.Forms.DateTimePicker
        Me.Label8 = New System.Windows.Forms.Label
        Me.dtpNinteiDate = New System.Windows.Forms.DateTimePicker
        Me.Label7 = New System.Windows.Forms.Label
        Me.dtpMakeDate1 = New System.Windows.Forms.DateTimePicker
        Me.dtpBirthday = New System.Windows.Forms.DateTimePicker
        Me.dtpChangeDate = New System.Windows.Forms.DateTimePicker
        Me.dtpFirstDate = New System.Windows.Forms.DateTimePicker
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtCareMane = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtOfficeAddress = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtOfficeName = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtAddress = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.pnlApply = New System.Windows.Forms.Panel
        Me.rdoDoing = New System.Windows.Forms.RadioButton
        Me.rdoAlready = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.pnlContinue = New System.Windows.Forms.Panel
        Me.rdoContinue = New System.Windows.Forms.RadioButton
        Me.rdoRefer = New System.Windows.Forms.RadioButton
        Me.rdoFirst = New System.Windows.Forms.RadioButton
        Me.txtRiyosyaName1 = New System.Windows.Forms.TextBox
        Me.txtRiyosyaMemo = New System.Windows.Forms.TextBox
        Me.txtOpinion = New System.Windows.Forms.TextBox
        Me.txtPolicy = New System.Windows.Forms.TextBox
        Me.lblPolicy = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkOther = New System.Windows.Forms.CheckBox
        Me.chkDisease = New System.Windows.Forms.CheckBox
        Me.chkSingle = New System.Windows.Forms.CheckBox
        Me.txtOther = New System.Windows.Forms.TextBox
        Me.lblOpinion = New System.Windows.Forms.Label
        Me.lblIntention = New System.Windows.Forms.Label
        Me.pnlPlan1 = New System.Windows.Forms.Panel
        Me.txtFamilyMemo = New System.Windows.Forms.TextBox
        Me.lblFamilyMemo = New System.Windows.Forms.Label
        Me.lblRiyosyaMemo = New System.Windows.Forms.Label
        Me.grpEmergency = New System.Windows.Forms.GroupBox
        Me.spdEmergency = New FarPoint.Win.Spread.FpSpread
        Me.spdEmergency_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.pnlButton = New System.Windows.Forms.Panel
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnCopy = New System.Windows.Forms.Button
        Me.btnPdf = New System.Windows.Forms.Button
        Me.pnlPlan2 = New System.Windows.Forms.Panel
        Me.spdPlan2 = New FarPoint.Win.Spread.FpSpread
        Me.spdPlan2_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.pnlExec = New System.Windows.Forms.Panel
        Me.Label23 = New System.Windows.Forms.Label
        Me.txtRiyosyaName2 = New System.Windows.Forms.TextBox
        Me.lblZoomPlan2 = New System.Windows.Forms.Label
        Me.btnZoomOut2 = New System.Windows.Forms.Button
        Me.btnZoomIn2 = New System.Windows.Forms.Button
        Me.dtpMakeDate2 = New System.Windows.Forms.DateTimePicker
        Me.Label17 = New System.Windows.Forms.Label
        Me.pnlPlan3 = New System.Windows.Forms.Panel
        Me.spdPlan3 = New FarPoint.Win.Spread.FpSpread
        Me.spdPlan3_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.txtServiceMemo2 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtServiceMemo1 = New System.Windows.Forms.TextBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.btnClearColor = New System.Windows.Forms.Button
        Me.btnSetColor = New System.Windows.Forms.Button
        Me.lblZoomPlan3 = New System.Windows.Forms.Label
        Me.btnZoomOut3 = New System.Windows.Forms.Button
        Me.btnZoomIn3 = New System.Windows.Forms.Button
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtRiyosyaName3 = New System.Windows.Forms.TextBox
        Me.dtpMakeDate3 = New System.Windows.Forms.DateTimePicker
        Me.Label19 = New System.Windows.Forms.Label
        Me.listHidden = New System.Windows.Forms.ListView
        Me.pnlPlan.SuspendLayout()
        Me.grpMasterInfo.SuspendLayout()
        Me.pnlApply.SuspendLayout()
        Me.pnlContinue.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnlPlan1.SuspendLayout()
        Me.grpEmergency.SuspendLayout()
        CType(Me.spdEmergency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spdEmergency_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlButton.SuspendLayout()
        Me.pnlPlan2.SuspendLayout()
        CType(Me.spdPlan2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spdPlan2_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlExec.SuspendLayout()
        Me.pnlPlan3.SuspendLayout()
        CType(Me.spdPlan3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spdPlan3_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnExit
        '
        Me.btnExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExit.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnExit.Image = CType(resources.GetObject("btnExit.Image"), System.Drawing.Image)
        Me.btnExit.Location = New System.Drawing.Point(1042, 19)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(160, 32)
        Me.btnExit.TabIndex = 5
        Me.btnExit.Text = "戻る"
        Me.btnExit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'pnlPlan
        '
        Me.pnlPlan.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlPlan.Controls.Add(Me.btnPlan1)
        Me.pnlPlan.Controls.Add(Me.btnPlan2)
        Me.pnlPlan.Controls.Add(Me.btnPlan3)
        Me.pnlPlan.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlPlan.Location = New System.Drawing.Point(8, 9)
        Me.pnlPlan.Name = "pnlPlan"
        Me.pnlPlan.Padding = New System.Windows.Forms.Padding(5)
        Me.pnlPlan.Size = New System.Drawing.Size(512, 51)
        Me.pnlPlan.TabIndex = 0
        '
        'btnPlan1
        '
        Me.btnPlan1.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnPlan1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPlan1.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPlan1.ForeColor = System.Drawing.Color.Navy
        Me.btnPlan1.Location = New System.Drawing.Point(8, 8)
        Me.btnPlan1.Name = "btnPlan1"
        Me.btnPlan1.Size = New System.Drawing.Size(160, 32)
        Me.btnPlan1.TabIndex = 0
        Me.btnPlan1.TabStop = True
        Me.btnPlan1.Tag = "0"
        Me.btnPlan1.Text = "計画書(1)"
        Me.btnPlan1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnPlan1.UseVisualStyleBackColor = True
        '
        'btnPlan2
        '
        Me.btnPlan2.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnPlan2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPlan2.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPlan2.ForeColor = System.Drawing.Color.Navy
        Me.btnPlan2.Location = New System.Drawing.Point(174, 8)
        Me.btnPlan2.Name = "btnPlan2"
        Me.btnPlan2.Size = New System.Drawing.Size(160, 32)
        Me.btnPlan2.TabIndex = 1
        Me.btnPlan2.TabStop = True
        Me.btnPlan2.Tag = "1"
        Me.btnPlan2.Text = "計画書(2)"
        Me.btnPlan2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnPlan2.UseVisualStyleBackColor = True
        '
        'btnPlan3
        '
        Me.btnPlan3.Appearance = System.Windows.Forms.Appearance.Button
        Me.btnPlan3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPlan3.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPlan3.ForeColor = System.Drawing.Color.Navy
        Me.btnPlan3.Location = New System.Drawing.Point(340, 8)
        Me.btnPlan3.Name = "btnPlan3"
        Me.btnPlan3.Size = New System.Drawing.Size(160, 32)
        Me.btnPlan3.TabIndex = 2
        Me.btnPlan3.TabStop = True
        Me.btnPlan3.Tag = "2"
        Me.btnPlan3.Text = "週間計画表"
        Me.btnPlan3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnPlan3.UseVisualStyleBackColor = True
        '
        'lvSearchItem
        '
        Me.lvSearchItem.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lvSearchItem.BackColor = System.Drawing.Color.LightBlue
        Me.lvSearchItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lvSearchItem.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lvSearchItem.FullRowSelect = True
        Me.lvSearchItem.GridLines = True
        Me.lvSearchItem.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvSearchItem.HideSelection = False
        Me.lvSearchItem.Location = New System.Drawing.Point(8, 70)
        Me.lvSearchItem.MultiSelect = False
        Me.lvSearchItem.Name = "lvSearchItem"
        Me.lvSearchItem.Size = New System.Drawing.Size(250, 622)
        Me.lvSearchItem.TabIndex = 2
        Me.lvSearchItem.UseCompatibleStateImageBehavior = False
        Me.lvSearchItem.View = System.Windows.Forms.View.Details
        '
        'grpMasterInfo
        '
        Me.grpMasterInfo.Controls.Add(Me.cmbCareType)
        Me.grpMasterInfo.Controls.Add(Me.Label10)
        Me.grpMasterInfo.Controls.Add(Me.dtpNinteiE)
        Me.grpMasterInfo.Controls.Add(Me.Label9)
        Me.grpMasterInfo.Controls.Add(Me.dtpNinteiS)
        Me.grpMasterInfo.Controls.Add(Me.Label8)
        Me.grpMasterInfo.Controls.Add(Me.dtpNinteiDate)
        Me.grpMasterInfo.Controls.Add(Me.Label7)
        Me.grpMasterInfo.Controls.Add(Me.dtpMakeDate1)
        Me.grpMasterInfo.Controls.Add(Me.dtpBirthday)
        Me.grpMasterInfo.Controls.Add(Me.dtpChangeDate)
        Me.grpMasterInfo.Controls.Add(Me.dtpFirstDate)
        Me.grpMasterInfo.Controls.Add(Me.Label20)
        Me.grpMasterInfo.Controls.Add(Me.Label16)
        Me.grpMasterInfo.Controls.Add(Me.Label6)
        Me.grpMasterInfo.Controls.Add(Me.txtCareMane)
        Me.grpMasterInfo.Controls.Add(Me.Label1)
        Me.grpMasterInfo.Controls.Add(Me.txtOfficeAddress)
        Me.grpMasterInfo.Controls.Add(Me.Label5)
        Me.grpMasterInfo.Controls.Add(Me.txtOfficeName)
        Me.grpMasterInfo.Controls.Add(Me.Label4)
        Me.grpMasterInfo.Controls.Add(Me.txtAddress)
        Me.grpMasterInfo.Controls.Add(Me.Label3)
        Me.grpMasterInfo.Controls.Add(Me.pnlApply)
        Me.grpMasterInfo.Controls.Add(Me.Label2)
        Me.grpMasterInfo.Controls.Add(Me.pnlContinue)
        Me.grpMasterInfo.Controls.Add(Me.txtRiyosyaName1)
        Me.grpMasterInfo.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpMasterInfo.Location = New System.Drawing.Point(6, 3)
        Me.grpMasterInfo.Name = "grpMasterInfo"
        Me.grpMasterInfo.Size = New System.Drawing.Size(938, 233)
        Me.grpMasterInfo.TabIndex = 0
        Me.grpMasterInfo.TabStop = False
        Me.grpMasterInfo.Text = "基本情報"
        '
        'cmbCareType
        '
        Me.cmbCareType.BackColor = System.Drawing.SystemColors.Control
        Me.cmbCareType.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmbCareType.DropDownHeight = 150
        Me.cmbCareType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cmbCareType.DropDownWidth = 100
        Me.cmbCareType.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbCareType.FormattingEnabled = True
        Me.cmbCareType.IntegralHeight = False
        Me.cmbCareType.Items.AddRange(New Object() {"要支援１", "要支援２", "要介護１", "要介護２", "要介護３", "要介護４", "要介護５"})
        Me.cmbCareType.Location = New System.Drawing.Point(731, 60)
        Me.cmbCareType.Name = "cmbCareType"
        Me.cmbCareType.Size = New System.Drawing.Size(100, 23)
        Me.cmbCareType.TabIndex = 4
        Me.cmbCareType.TabStop = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(619, 59)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(105, 25)
        Me.Label10.TabIndex = 143
        Me.Label10.Text = "介護区分"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtpNinteiE
        '
        Me.dtpNinteiE.CalendarTitleBackColor = System.Drawing.Color.Blue
        Me.dtpNinteiE.CalendarTitleForeColor = System.Drawing.Color.White
        Me.dtpNinteiE.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpNinteiE.CustomFormat = ""
        Me.dtpNinteiE.Enabled = False
        Me.dtpNinteiE.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtpNinteiE.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpNinteiE.Location = New System.Drawing.Point(630, 200)
        Me.dtpNinteiE.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtpNinteiE.Name = "dtpNinteiE"
        Me.dtpNinteiE.Size = New System.Drawing.Size(175, 22)
        Me.dtpNinteiE.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(598, 202)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 19)
        Me.Label9.TabIndex = 141
        Me.Label9.Text = "～"
        '
        'dtpNinteiS
        '
        Me.dtpNinteiS.CalendarTitleBackColor = System.Drawing.Color.Blue
        Me.dtpNinteiS.CalendarTitleForeColor = System.Drawing.Color.White
        Me.dtpNinteiS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpNinteiS.CustomFormat = ""
        Me.dtpNinteiS.Enabled = False
        Me.dtpNinteiS.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtpNinteiS.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpNinteiS.Location = New System.Drawing.Point(420, 200)
        Me.dtpNinteiS.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtpNinteiS.Name = "dtpNinteiS"
        Me.dtpNinteiS.Size = New System.Drawing.Size(175, 22)
        Me.dtpNinteiS.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(309, 198)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(105, 25)
        Me.Label8.TabIndex = 139
        Me.Label8.Text = "認定有効期間"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtpNinteiDate
        '
        Me.dtpNinteiDate.CalendarTitleBackColor = System.Drawing.Color.Blue
        Me.dtpNinteiDate.CalendarTitleForeColor = System.Drawing.Color.White
        Me.dtpNinteiDate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpNinteiDate.CustomFormat = ""
        Me.dtpNinteiDate.Enabled = False
        Me.dtpNinteiDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtpNinteiDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpNinteiDate.Location = New System.Drawing.Point(122, 200)
        Me.dtpNinteiDate.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtpNinteiDate.Name = "dtpNinteiDate"
        Me.dtpNinteiDate.ShowCheckBox = True
        Me.dtpNinteiDate.Size = New System.Drawing.Size(175, 22)
        Me.dtpNinteiDate.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(11, 198)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(105, 25)
        Me.Label7.TabIndex = 137
        Me.Label7.Text = "認定日"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dtpMakeDate1
        '
        Me.dtpMakeDate1.CalendarTitleBackColor = System.Drawing.Color.Blue
        Me.dtpMakeDate1.CalendarTitleForeColor = System.Drawing.Color.White
        Me.dtpMakeDate1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpMakeDate1.CustomFormat = ""
        Me.dtpMakeDate1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtpMakeDate1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpMakeDate1.Location = New System.Drawing.Point(122, 24)
        Me.dtpMakeDate1.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtpMakeDate1.Name = "dtpMakeDate1"
        Me.dtpMakeDate1.Size = New System.Drawing.Size(175, 22)
        Me.dtpMakeDate1.TabIndex = 0
        '
        'dtpBirthday
        '
        Me.dtpBirthday.CalendarTitleBackColor = System.Drawing.Color.Blue
        Me.dtpBirthday.CalendarTitleForeColor = System.Drawing.Color.White
        Me.dtpBirthday.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpBirthday.CustomFormat = ""
        Me.dtpBirthday.Enabled = False
        Me.dtpBirthday.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtpBirthday.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpBirthday.Location = New System.Drawing.Point(436, 60)
        Me.dtpBirthday.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtpBirthday.Name = "dtpBirthday"
        Me.dtpBirthday.Size = New System.Drawing.Size(175, 22)
        Me.dtpBirthday.TabIndex = 3
        '
        'dtpChangeDate
        '
        Me.dtpChangeDate.CalendarTitleBackColor = System.Drawing.Color.Blue
        Me.dtpChangeDate.CalendarTitleForeColor = System.Drawing.Color.White
        Me.dtpChangeDate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpChangeDate.CustomFormat = ""
        Me.dtpChangeDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtpChangeDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpChangeDate.Location = New System.Drawing.Point(122, 165)
        Me.dtpChangeDate.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtpChangeDate.Name = "dtpChangeDate"
        Me.dtpChangeDate.Size = New System.Drawing.Size(175, 22)
        Me.dtpChangeDate.TabIndex = 4
        '
        'dtpFirstDate
        '
        Me.dtpFirstDate.CalendarTitleBackColor = System.Drawing.Color.Blue
        Me.dtpFirstDate.CalendarTitleForeColor = System.Drawing.Color.White
        Me.dtpFirstDate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpFirstDate.CustomFormat = ""
        Me.dtpFirstDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtpFirstDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFirstDate.Location = New System.Drawing.Point(420, 165)
        Me.dtpFirstDate.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtpFirstDate.Name = "dtpFirstDate"
        Me.dtpFirstDate.Size = New System.Drawing.Size(175, 22)
        Me.dtpFirstDate.TabIndex = 5
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.LemonChiffon
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label20.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(309, 163)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(105, 25)
        Me.Label20.TabIndex = 132
        Me.Label20.Text = "初回作成日"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.LemonChiffon
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(11, 163)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(105, 25)
        Me.Label16.TabIndex = 129
        Me.Label16.Text = "作成変更日"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(608, 164)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(105, 25)
        Me.Label6.TabIndex = 126
        Me.Label6.Text = "作成者名"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCareMane
        '
        Me.txtCareMane.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCareMane.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtCareMane.Location = New System.Drawing.Point(719, 166)
        Me.txtCareMane.MaxLength = 20
        Me.txtCareMane.Name = "txtCareMane"
        Me.txtCareMane.ReadOnly = True
        Me.txtCareMane.Size = New System.Drawing.Size(200, 22)
        Me.txtCareMane.TabIndex = 125
        Me.txtCareMane.TabStop = False
        Me.txtCareMane.Text = "＊＊＊＊＊＊＊＊＊＊"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.LemonChiffon
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(11, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 25)
        Me.Label1.TabIndex = 109
        Me.Label1.Text = "作成年月日"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtOfficeAddress
        '
        Me.txtOfficeAddress.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtOfficeAddress.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtOfficeAddress.Location = New System.Drawing.Point(427, 130)
        Me.txtOfficeAddress.MaxLength = 60
        Me.txtOfficeAddress.Name = "txtOfficeAddress"
        Me.txtOfficeAddress.ReadOnly = True
        Me.txtOfficeAddress.Size = New System.Drawing.Size(450, 22)
        Me.txtOfficeAddress.TabIndex = 124
        Me.txtOfficeAddress.TabStop = False
        Me.txtOfficeAddress.Text = "＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(11, 128)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 25)
        Me.Label5.TabIndex = 123
        Me.Label5.Text = "居宅事業所"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtOfficeName
        '
        Me.txtOfficeName.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtOfficeName.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtOfficeName.Location = New System.Drawing.Point(122, 130)
        Me.txtOfficeName.MaxLength = 40
        Me.txtOfficeName.Name = "txtOfficeName"
        Me.txtOfficeName.ReadOnly = True
        Me.txtOfficeName.Size = New System.Drawing.Size(300, 22)
        Me.txtOfficeName.TabIndex = 122
        Me.txtOfficeName.TabStop = False
        Me.txtOfficeName.Text = "＊＊＊＊＊＊＊＊＊＊"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(11, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 25)
        Me.Label4.TabIndex = 121
        Me.Label4.Text = "住所"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtAddress
        '
        Me.txtAddress.BackColor = System.Drawing.SystemColors.Control
        Me.txtAddress.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAddress.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtAddress.Location = New System.Drawing.Point(122, 95)
        Me.txtAddress.MaxLength = 100
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.ReadOnly = True
        Me.txtAddress.Size = New System.Drawing.Size(755, 22)
        Me.txtAddress.TabIndex = 120
        Me.txtAddress.TabStop = False
        Me.txtAddress.Text = "＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(330, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 25)
        Me.Label3.TabIndex = 112
        Me.Label3.Text = "生年月日"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlApply
        '
        Me.pnlApply.BackColor = System.Drawing.Color.LemonChiffon
        Me.pnlApply.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlApply.Controls.Add(Me.rdoDoing)
        Me.pnlApply.Controls.Add(Me.rdoAlready)
        Me.pnlApply.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlApply.ForeColor = System.Drawing.Color.Black
        Me.pnlApply.Location = New System.Drawing.Point(618, 18)
        Me.pnlApply.Name = "pnlApply"
        Me.pnlApply.Size = New System.Drawing.Size(212, 32)
        Me.pnlApply.TabIndex = 2
        '
        'rdoDoing
        '
        Me.rdoDoing.AutoSize = True
        Me.rdoDoing.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoDoing.Location = New System.Drawing.Point(113, 6)
        Me.rdoDoing.Name = "rdoDoing"
        Me.rdoDoing.Size = New System.Drawing.Size(73, 19)
        Me.rdoDoing.TabIndex = 1
        Me.rdoDoing.Tag = "1"
        Me.rdoDoing.Text = "申請中"
        Me.rdoDoing.UseVisualStyleBackColor = True
        '
        'rdoAlready
        '
        Me.rdoAlready.AutoSize = True
        Me.rdoAlready.Checked = True
        Me.rdoAlready.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoAlready.Location = New System.Drawing.Point(20, 6)
        Me.rdoAlready.Name = "rdoAlready"
        Me.rdoAlready.Size = New System.Drawing.Size(73, 19)
        Me.rdoAlready.TabIndex = 0
        Me.rdoAlready.TabStop = True
        Me.rdoAlready.Tag = "0"
        Me.rdoAlready.Text = "認定済"
        Me.rdoAlready.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(11, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 25)
        Me.Label2.TabIndex = 110
        Me.Label2.Text = "利用者名"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlContinue
        '
        Me.pnlContinue.BackColor = System.Drawing.Color.LemonChiffon
        Me.pnlContinue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlContinue.Controls.Add(Me.rdoContinue)
        Me.pnlContinue.Controls.Add(Me.rdoRefer)
        Me.pnlContinue.Controls.Add(Me.rdoFirst)
        Me.pnlContinue.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlContinue.ForeColor = System.Drawing.Color.Black
        Me.pnlContinue.Location = New System.Drawing.Point(330, 18)
        Me.pnlContinue.Name = "pnlContinue"
        Me.pnlContinue.Size = New System.Drawing.Size(248, 32)
        Me.pnlContinue.TabIndex = 1
        '
        'rdoContinue
        '
        Me.rdoContinue.AutoSize = True
        Me.rdoContinue.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoContinue.Location = New System.Drawing.Point(173, 6)
        Me.rdoContinue.Name = "rdoContinue"
        Me.rdoContinue.Size = New System.Drawing.Size(57, 19)
        Me.rdoContinue.TabIndex = 2
        Me.rdoContinue.Tag = "2"
        Me.rdoContinue.Text = "継続"
        Me.rdoContinue.UseVisualStyleBackColor = True
        '
        'rdoRefer
        '
        Me.rdoRefer.AutoSize = True
        Me.rdoRefer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoRefer.Location = New System.Drawing.Point(93, 6)
        Me.rdoRefer.Name = "rdoRefer"
        Me.rdoRefer.Size = New System.Drawing.Size(57, 19)
        Me.rdoRefer.TabIndex = 1
        Me.rdoRefer.Tag = "1"
        Me.rdoRefer.Text = "紹介"
        Me.rdoRefer.UseVisualStyleBackColor = True
        '
        'rdoFirst
        '
        Me.rdoFirst.AutoSize = True
        Me.rdoFirst.Checked = True
        Me.rdoFirst.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rdoFirst.Location = New System.Drawing.Point(15, 6)
        Me.rdoFirst.Name = "rdoFirst"
        Me.rdoFirst.Size = New System.Drawing.Size(57, 19)
        Me.rdoFirst.TabIndex = 0
        Me.rdoFirst.TabStop = True
        Me.rdoFirst.Tag = "0"
        Me.rdoFirst.Text = "初回"
        Me.rdoFirst.UseVisualStyleBackColor = True
        '
        'txtRiyosyaName1
        '
        Me.txtRiyosyaName1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRiyosyaName1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtRiyosyaName1.Location = New System.Drawing.Point(122, 60)
        Me.txtRiyosyaName1.MaxLength = 20
        Me.txtRiyosyaName1.Name = "txtRiyosyaName1"
        Me.txtRiyosyaName1.ReadOnly = True
        Me.txtRiyosyaName1.Size = New System.Drawing.Size(200, 22)
        Me.txtRiyosyaName1.TabIndex = 1
        Me.txtRiyosyaName1.TabStop = False
        Me.txtRiyosyaName1.Text = "＊＊＊＊＊＊＊＊＊＊"
        '
        'txtRiyosyaMemo
        '
        Me.txtRiyosyaMemo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRiyosyaMemo.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtRiyosyaMemo.Location = New System.Drawing.Point(177, 338)
        Me.txtRiyosyaMemo.MaxLength = 400
        Me.txtRiyosyaMemo.Multiline = True
        Me.txtRiyosyaMemo.Name = "txtRiyosyaMemo"
        Me.txtRiyosyaMemo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRiyosyaMemo.Size = New System.Drawing.Size(766, 43)
        Me.txtRiyosyaMemo.TabIndex = 2
        '
        'txtOpinion
        '
        Me.txtOpinion.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtOpinion.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtOpinion.Location = New System.Drawing.Point(177, 431)
        Me.txtOpinion.MaxLength = 400
        Me.txtOpinion.Multiline = True
        Me.txtOpinion.Name = "txtOpinion"
        Me.txtOpinion.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOpinion.Size = New System.Drawing.Size(766, 58)
        Me.txtOpinion.TabIndex = 4
        '
        'txtPolicy
        '
        Me.txtPolicy.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPolicy.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtPolicy.Location = New System.Drawing.Point(177, 496)
        Me.txtPolicy.MaxLength = 800
        Me.txtPolicy.Multiline = True
        Me.txtPolicy.Name = "txtPolicy"
        Me.txtPolicy.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPolicy.Size = New System.Drawing.Size(766, 85)
        Me.txtPolicy.TabIndex = 5
        '
        'lblPolicy
        '
        Me.lblPolicy.BackColor = System.Drawing.Color.LemonChiffon
        Me.lblPolicy.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPolicy.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPolicy.ForeColor = System.Drawing.Color.Black
        Me.lblPolicy.Location = New System.Drawing.Point(6, 496)
        Me.lblPolicy.Name = "lblPolicy"
        Me.lblPolicy.Padding = New System.Windows.Forms.Padding(5)
        Me.lblPolicy.Size = New System.Drawing.Size(163, 83)
        Me.lblPolicy.TabIndex = 142
        Me.lblPolicy.Text = "総合的な" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "援助の方針"
        Me.lblPolicy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.LemonChiffon
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(6, 587)
        Me.Label14.Name = "Label14"
        Me.Label14.Padding = New System.Windows.Forms.Padding(5)
        Me.Label14.Size = New System.Drawing.Size(163, 43)
        Me.Label14.TabIndex = 144
        Me.Label14.Text = "生活援助中心型の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "算　定　理　由"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkOther)
        Me.GroupBox1.Controls.Add(Me.chkDisease)
        Me.GroupBox1.Controls.Add(Me.chkSingle)
        Me.GroupBox1.Controls.Add(Me.txtOther)
        Me.GroupBox1.Location = New System.Drawing.Point(177, 581)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(766, 50)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        '
        'chkOther
        '
        Me.chkOther.AutoSize = True
        Me.chkOther.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkOther.Location = New System.Drawing.Point(301, 19)
        Me.chkOther.Name = "chkOther"
        Me.chkOther.Size = New System.Drawing.Size(74, 19)
        Me.chkOther.TabIndex = 2
        Me.chkOther.Text = "その他"
        Me.chkOther.UseVisualStyleBackColor = True
        '
        'chkDisease
        '
        Me.chkDisease.AutoSize = True
        Me.chkDisease.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkDisease.Location = New System.Drawing.Point(126, 19)
        Me.chkDisease.Name = "chkDisease"
        Me.chkDisease.Size = New System.Drawing.Size(170, 19)
        Me.chkDisease.TabIndex = 1
        Me.chkDisease.Text = "家族が障害、疾病等"
        Me.chkDisease.UseVisualStyleBackColor = True
        '
        'chkSingle
        '
        Me.chkSingle.AutoSize = True
        Me.chkSingle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSingle.Location = New System.Drawing.Point(16, 19)
        Me.chkSingle.Name = "chkSingle"
        Me.chkSingle.Size = New System.Drawing.Size(106, 19)
        Me.chkSingle.TabIndex = 0
        Me.chkSingle.Text = "一人暮らし"
        Me.chkSingle.UseVisualStyleBackColor = True
        '
        'txtOther
        '
        Me.txtOther.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtOther.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtOther.Location = New System.Drawing.Point(375, 18)
        Me.txtOther.MaxLength = 100
        Me.txtOther.Name = "txtOther"
        Me.txtOther.Size = New System.Drawing.Size(373, 20)
        Me.txtOther.TabIndex = 3
        '
        'lblOpinion
        '
        Me.lblOpinion.BackColor = System.Drawing.Color.LemonChiffon
        Me.lblOpinion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblOpinion.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblOpinion.ForeColor = System.Drawing.Color.Black
        Me.lblOpinion.Location = New System.Drawing.Point(6, 431)
        Me.lblOpinion.Name = "lblOpinion"
        Me.lblOpinion.Padding = New System.Windows.Forms.Padding(5)
        Me.lblOpinion.Size = New System.Drawing.Size(163, 57)
        Me.lblOpinion.TabIndex = 150
        Me.lblOpinion.Text = "介護認定審査会の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "意見及びサービスの" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "種類の指定"
        Me.lblOpinion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblIntention
        '
        Me.lblIntention.BackColor = System.Drawing.Color.LemonChiffon
        Me.lblIntention.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIntention.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblIntention.ForeColor = System.Drawing.Color.Black
        Me.lblIntention.Location = New System.Drawing.Point(6, 338)
        Me.lblIntention.Name = "lblIntention"
        Me.lblIntention.Padding = New System.Windows.Forms.Padding(5)
        Me.lblIntention.Size = New System.Drawing.Size(89, 85)
        Me.lblIntention.TabIndex = 149
        Me.lblIntention.Text = "生活に対する意向"
        Me.lblIntention.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlPlan1
        '
        Me.pnlPlan1.Controls.Add(Me.txtFamilyMemo)
        Me.pnlPlan1.Controls.Add(Me.lblFamilyMemo)
        Me.pnlPlan1.Controls.Add(Me.lblRiyosyaMemo)
        Me.pnlPlan1.Controls.Add(Me.grpEmergency)
        Me.pnlPlan1.Controls.Add(Me.lblOpinion)
        Me.pnlPlan1.Controls.Add(Me.lblIntention)
        Me.pnlPlan1.Controls.Add(Me.GroupBox1)
        Me.pnlPlan1.Controls.Add(Me.Label14)
        Me.pnlPlan1.Controls.Add(Me.txtPolicy)
        Me.pnlPlan1.Controls.Add(Me.lblPolicy)
        Me.pnlPlan1.Controls.Add(Me.txtOpinion)
        Me.pnlPlan1.Controls.Add(Me.txtRiyosyaMemo)
        Me.pnlPlan1.Controls.Add(Me.grpMasterInfo)
        Me.pnlPlan1.Location = New System.Drawing.Point(260, 63)
        Me.pnlPlan1.Name = "pnlPlan1"
        Me.pnlPlan1.Size = New System.Drawing.Size(947, 635)
        Me.pnlPlan1.TabIndex = 3
        '
        'txtFamilyMemo
        '
        Me.txtFamilyMemo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtFamilyMemo.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtFamilyMemo.Location = New System.Drawing.Point(177, 381)
        Me.txtFamilyMemo.MaxLength = 400
        Me.txtFamilyMemo.Multiline = True
        Me.txtFamilyMemo.Name = "txtFamilyMemo"
        Me.txtFamilyMemo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFamilyMemo.Size = New System.Drawing.Size(766, 43)
        Me.txtFamilyMemo.TabIndex = 3
        '
        'lblFamilyMemo
        '
        Me.lblFamilyMemo.BackColor = System.Drawing.Color.LemonChiffon
        Me.lblFamilyMemo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFamilyMemo.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFamilyMemo.ForeColor = System.Drawing.Color.Black
        Me.lblFamilyMemo.Location = New System.Drawing.Point(95, 381)
        Me.lblFamilyMemo.Name = "lblFamilyMemo"
        Me.lblFamilyMemo.Padding = New System.Windows.Forms.Padding(5)
        Me.lblFamilyMemo.Size = New System.Drawing.Size(74, 42)
        Me.lblFamilyMemo.TabIndex = 152
        Me.lblFamilyMemo.Text = "家族"
        Me.lblFamilyMemo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRiyosyaMemo
        '
        Me.lblRiyosyaMemo.BackColor = System.Drawing.Color.LemonChiffon
        Me.lblRiyosyaMemo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRiyosyaMemo.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRiyosyaMemo.ForeColor = System.Drawing.Color.Black
        Me.lblRiyosyaMemo.Location = New System.Drawing.Point(95, 338)
        Me.lblRiyosyaMemo.Name = "lblRiyosyaMemo"
        Me.lblRiyosyaMemo.Padding = New System.Windows.Forms.Padding(5)
        Me.lblRiyosyaMemo.Size = New System.Drawing.Size(74, 43)
        Me.lblRiyosyaMemo.TabIndex = 151
        Me.lblRiyosyaMemo.Text = "本人"
        Me.lblRiyosyaMemo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpEmergency
        '
        Me.grpEmergency.Controls.Add(Me.spdEmergency)
        Me.grpEmergency.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grpEmergency.Location = New System.Drawing.Point(6, 241)
        Me.grpEmergency.Name = "grpEmergency"
        Me.grpEmergency.Size = New System.Drawing.Size(938, 88)
        Me.grpEmergency.TabIndex = 1
        Me.grpEmergency.TabStop = False
        Me.grpEmergency.Text = "緊急連絡先"
        '
        'spdEmergency
        '
        Me.spdEmergency.AccessibleDescription = "spdEmergency, Sheet1, Row 0, Column 0, "
        Me.spdEmergency.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spdEmergency.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.spdEmergency.Location = New System.Drawing.Point(10, 17)
        Me.spdEmergency.Name = "spdEmergency"
        Me.spdEmergency.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spdEmergency_Sheet1})
        Me.spdEmergency.Size = New System.Drawing.Size(919, 64)
        Me.spdEmergency.TabIndex = 3
        Me.spdEmergency.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'spdEmergency_Sheet1
        '
        Me.spdEmergency_Sheet1.Reset()
        Me.spdEmergency_Sheet1.SheetName = "Sheet1"
        Me.spdEmergency_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spdEmergency_Sheet1.ColumnCount = 7
        Me.spdEmergency_Sheet1.RowCount = 2
        Me.spdEmergency_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.spdEmergency_Sheet1.RowHeader.Visible = False
        Me.spdEmergency_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.Both
        Me.spdEmergency_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.spdEmergency_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'pnlButton
        '
        Me.pnlButton.Controls.Add(Me.btnSave)
        Me.pnlButton.Controls.Add(Me.btnCopy)
        Me.pnlButton.Controls.Add(Me.btnPdf)
        Me.pnlButton.Location = New System.Drawing.Point(526, 14)
        Me.pnlButton.Name = "pnlButton"
        Me.pnlButton.Size = New System.Drawing.Size(513, 41)
        Me.pnlButton.TabIndex = 1
        '
        'btnSave
        '
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSave.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSave.Image = Global.ProCarePlanNeo.My.Resources.Resources.SaveAllHS
        Me.btnSave.Location = New System.Drawing.Point(345, 5)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(160, 32)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Tag = "0"
        Me.btnSave.Text = "保存のみ"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCopy
        '
        Me.btnCopy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCopy.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCopy.Image = Global.ProCarePlanNeo.My.Resources.Resources.copy
        Me.btnCopy.Location = New System.Drawing.Point(5, 5)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(160, 32)
        Me.btnCopy.TabIndex = 0
        Me.btnCopy.Tag = "0"
        Me.btnCopy.Text = "計画コピー"
        Me.btnCopy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCopy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'btnPdf
        '
        Me.btnPdf.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPdf.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPdf.Image = Global.ProCarePlanNeo.My.Resources.Resources.pdf
        Me.btnPdf.Location = New System.Drawing.Point(175, 5)
        Me.btnPdf.Name = "btnPdf"
        Me.btnPdf.Size = New System.Drawing.Size(160, 32)
        Me.btnPdf.TabIndex = 1
        Me.btnPdf.Tag = "0"
        Me.btnPdf.Text = "保存・発行"
        Me.btnPdf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPdf.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPdf.UseVisualStyleBackColor = True
        '
        'pnlPlan2
        '
        Me.pnlPlan2.Controls.Add(Me.spdPlan2)
        Me.pnlPlan2.Controls.Add(Me.pnlExec)
        Me.pnlPlan2.Location = New System.Drawing.Point(260, 62)
        Me.pnlPlan2.Name = "pnlPlan2"
        Me.pnlPlan2.Size = New System.Drawing.Size(949, 636)
        Me.pnlPlan2.TabIndex = 154
        '
        'spdPlan2
        '
        Me.spdPlan2.AccessibleDescription = "spdPlan2, Sheet1, Row 0, Column 0, "
        Me.spdPlan2.ClipboardPasteToFill = True
        Me.spdPlan2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spdPlan2.HorizontalScrollBarHeight = 20
        Me.spdPlan2.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.spdPlan2.Location = New System.Drawing.Point(6, 61)
        Me.spdPlan2.Name = "spdPlan2"
        Me.spdPlan2.SelectionBlockOptions = CType((FarPoint.Win.Spread.SelectionBlockOptions.Cells Or FarPoint.Win.Spread.SelectionBlockOptions.Rows), FarPoint.Win.Spread.SelectionBlockOptions)
        Me.spdPlan2.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spdPlan2_Sheet1})
        Me.spdPlan2.Size = New System.Drawing.Size(941, 570)
        Me.spdPlan2.TabIndex = 7
        Me.spdPlan2.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.spdPlan2.VerticalScrollBarWidth = 20
        '
        'spdPlan2_Sheet1
        '
        Me.spdPlan2_Sheet1.Reset()
        Me.spdPlan2_Sheet1.SheetName = "Sheet1"
        Me.spdPlan2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spdPlan2_Sheet1.ColumnCount = 12
        Me.spdPlan2_Sheet1.ColumnHeader.RowCount = 2
        Me.spdPlan2_Sheet1.ColumnFooter.RowCount = 0
        Me.spdPlan2_Sheet1.RowCount = 25
        Me.spdPlan2_Sheet1.ColumnFooter.RowCount = 0
        Me.spdPlan2_Sheet1.ColumnHeader.Rows.Get(0).Height = 25.0!
        Me.spdPlan2_Sheet1.ColumnHeader.Rows.Get(1).Height = 26.0!
        Me.spdPlan2_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.spdPlan2_Sheet1.RowHeader.Columns.Get(0).Width = 34.0!
        Me.spdPlan2_Sheet1.RowHeader.Visible = False
        Me.spdPlan2_Sheet1.ShowRowSelector = True
        Me.spdPlan2_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'pnlExec
        '
        Me.pnlExec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlExec.Controls.Add(Me.Label23)
        Me.pnlExec.Controls.Add(Me.txtRiyosyaName2)
        Me.pnlExec.Controls.Add(Me.lblZoomPlan2)
        Me.pnlExec.Controls.Add(Me.btnZoomOut2)
        Me.pnlExec.Controls.Add(Me.btnZoomIn2)
        Me.pnlExec.Controls.Add(Me.dtpMakeDate2)
        Me.pnlExec.Controls.Add(Me.Label17)
        Me.pnlExec.Location = New System.Drawing.Point(6, 8)
        Me.pnlExec.Name = "pnlExec"
        Me.pnlExec.Size = New System.Drawing.Size(939, 46)
        Me.pnlExec.TabIndex = 5
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label23.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(10, 9)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(105, 25)
        Me.Label23.TabIndex = 144
        Me.Label23.Text = "利用者名"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtRiyosyaName2
        '
        Me.txtRiyosyaName2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRiyosyaName2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtRiyosyaName2.Location = New System.Drawing.Point(121, 11)
        Me.txtRiyosyaName2.MaxLength = 20
        Me.txtRiyosyaName2.Name = "txtRiyosyaName2"
        Me.txtRiyosyaName2.ReadOnly = True
        Me.txtRiyosyaName2.Size = New System.Drawing.Size(200, 22)
        Me.txtRiyosyaName2.TabIndex = 143
        Me.txtRiyosyaName2.TabStop = False
        Me.txtRiyosyaName2.Text = "＊＊＊＊＊＊＊＊＊＊"
        '
        'lblZoomPlan2
        '
        Me.lblZoomPlan2.BackColor = System.Drawing.Color.LemonChiffon
        Me.lblZoomPlan2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblZoomPlan2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblZoomPlan2.ForeColor = System.Drawing.Color.Black
        Me.lblZoomPlan2.Location = New System.Drawing.Point(738, 10)
        Me.lblZoomPlan2.Name = "lblZoomPlan2"
        Me.lblZoomPlan2.Size = New System.Drawing.Size(70, 25)
        Me.lblZoomPlan2.TabIndex = 142
        Me.lblZoomPlan2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnZoomOut2
        '
        Me.btnZoomOut2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnZoomOut2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnZoomOut2.Location = New System.Drawing.Point(814, 10)
        Me.btnZoomOut2.Name = "btnZoomOut2"
        Me.btnZoomOut2.Size = New System.Drawing.Size(60, 25)
        Me.btnZoomOut2.TabIndex = 2
        Me.btnZoomOut2.Text = "縮小"
        Me.btnZoomOut2.UseVisualStyleBackColor = True
        '
        'btnZoomIn2
        '
        Me.btnZoomIn2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnZoomIn2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnZoomIn2.Location = New System.Drawing.Point(672, 10)
        Me.btnZoomIn2.Name = "btnZoomIn2"
        Me.btnZoomIn2.Size = New System.Drawing.Size(60, 25)
        Me.btnZoomIn2.TabIndex = 1
        Me.btnZoomIn2.Text = "拡大"
        Me.btnZoomIn2.UseVisualStyleBackColor = True
        '
        'dtpMakeDate2
        '
        Me.dtpMakeDate2.CalendarTitleBackColor = System.Drawing.Color.Blue
        Me.dtpMakeDate2.CalendarTitleForeColor = System.Drawing.Color.White
        Me.dtpMakeDate2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpMakeDate2.CustomFormat = ""
        Me.dtpMakeDate2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtpMakeDate2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpMakeDate2.Location = New System.Drawing.Point(440, 12)
        Me.dtpMakeDate2.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtpMakeDate2.Name = "dtpMakeDate2"
        Me.dtpMakeDate2.Size = New System.Drawing.Size(160, 22)
        Me.dtpMakeDate2.TabIndex = 0
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.LemonChiffon
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label17.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(329, 10)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(105, 25)
        Me.Label17.TabIndex = 137
        Me.Label17.Text = "作成年月日"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlPlan3
        '
        Me.pnlPlan3.Controls.Add(Me.spdPlan3)
        Me.pnlPlan3.Controls.Add(Me.txtServiceMemo2)
        Me.pnlPlan3.Controls.Add(Me.Label21)
        Me.pnlPlan3.Controls.Add(Me.txtServiceMemo1)
        Me.pnlPlan3.Controls.Add(Me.Panel3)
        Me.pnlPlan3.Location = New System.Drawing.Point(260, 62)
        Me.pnlPlan3.Name = "pnlPlan3"
        Me.pnlPlan3.Size = New System.Drawing.Size(949, 636)
        Me.pnlPlan3.TabIndex = 3
        '
        'spdPlan3
        '
        Me.spdPlan3.AccessibleDescription = "spdPlan3, Sheet1, Row 0, Column 0, "
        Me.spdPlan3.ClipboardPasteToFill = True
        Me.spdPlan3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.spdPlan3.HorizontalScrollBarHeight = 20
        Me.spdPlan3.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.spdPlan3.Location = New System.Drawing.Point(6, 62)
        Me.spdPlan3.Name = "spdPlan3"
        Me.spdPlan3.SelectionBlockOptions = CType((FarPoint.Win.Spread.SelectionBlockOptions.Cells Or FarPoint.Win.Spread.SelectionBlockOptions.Rows), FarPoint.Win.Spread.SelectionBlockOptions)
        Me.spdPlan3.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spdPlan3_Sheet1})
        Me.spdPlan3.Size = New System.Drawing.Size(941, 518)
        Me.spdPlan3.TabIndex = 142
        Me.spdPlan3.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.spdPlan3.VerticalScrollBarWidth = 20
        '
        'spdPlan3_Sheet1
        '
        Me.spdPlan3_Sheet1.Reset()
        Me.spdPlan3_Sheet1.SheetName = "Sheet1"
        Me.spdPlan3_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spdPlan3_Sheet1.ColumnCount = 8
        Me.spdPlan3_Sheet1.ColumnFooter.RowCount = 0
        Me.spdPlan3_Sheet1.RowCount = 48
        Me.spdPlan3_Sheet1.ColumnFooter.RowCount = 0
        Me.spdPlan3_Sheet1.ColumnHeader.Rows.Get(0).Height = 22.0!
        Me.spdPlan3_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.spdPlan3_Sheet1.ShowRowSelector = True
        Me.spdPlan3_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'txtServiceMemo2
        '
        Me.txtServiceMemo2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtServiceMemo2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtServiceMemo2.Location = New System.Drawing.Point(162, 609)
        Me.txtServiceMemo2.MaxLength = 100
        Me.txtServiceMemo2.Name = "txtServiceMemo2"
        Me.txtServiceMemo2.Size = New System.Drawing.Size(783, 22)
        Me.txtServiceMemo2.TabIndex = 140
        Me.txtServiceMemo2.Text = "＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.LemonChiffon
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label21.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(6, 586)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(150, 45)
        Me.Label21.TabIndex = 140
        Me.Label21.Text = "週単位以外" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "のサービス"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtServiceMemo1
        '
        Me.txtServiceMemo1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtServiceMemo1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtServiceMemo1.Location = New System.Drawing.Point(162, 586)
        Me.txtServiceMemo1.MaxLength = 100
        Me.txtServiceMemo1.Name = "txtServiceMemo1"
        Me.txtServiceMemo1.Size = New System.Drawing.Size(783, 22)
        Me.txtServiceMemo1.TabIndex = 139
        Me.txtServiceMemo1.Text = "＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊＊"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.btnClearColor)
        Me.Panel3.Controls.Add(Me.btnSetColor)
        Me.Panel3.Controls.Add(Me.lblZoomPlan3)
        Me.Panel3.Controls.Add(Me.btnZoomOut3)
        Me.Panel3.Controls.Add(Me.btnZoomIn3)
        Me.Panel3.Controls.Add(Me.Label18)
        Me.Panel3.Controls.Add(Me.txtRiyosyaName3)
        Me.Panel3.Controls.Add(Me.dtpMakeDate3)
        Me.Panel3.Controls.Add(Me.Label19)
        Me.Panel3.Location = New System.Drawing.Point(6, 8)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(939, 46)
        Me.Panel3.TabIndex = 0
        '
        'btnClearColor
        '
        Me.btnClearColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClearColor.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClearColor.Location = New System.Drawing.Point(664, 10)
        Me.btnClearColor.Name = "btnClearColor"
        Me.btnClearColor.Size = New System.Drawing.Size(50, 25)
        Me.btnClearColor.TabIndex = 2
        Me.btnClearColor.Text = "ｸﾘｱ"
        Me.btnClearColor.UseVisualStyleBackColor = True
        '
        'btnSetColor
        '
        Me.btnSetColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSetColor.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSetColor.Location = New System.Drawing.Point(608, 10)
        Me.btnSetColor.Name = "btnSetColor"
        Me.btnSetColor.Size = New System.Drawing.Size(50, 25)
        Me.btnSetColor.TabIndex = 1
        Me.btnSetColor.Text = "色替"
        Me.btnSetColor.UseVisualStyleBackColor = True
        '
        'lblZoomPlan3
        '
        Me.lblZoomPlan3.BackColor = System.Drawing.Color.LemonChiffon
        Me.lblZoomPlan3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblZoomPlan3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblZoomPlan3.ForeColor = System.Drawing.Color.Black
        Me.lblZoomPlan3.Location = New System.Drawing.Point(790, 10)
        Me.lblZoomPlan3.Name = "lblZoomPlan3"
        Me.lblZoomPlan3.Size = New System.Drawing.Size(70, 25)
        Me.lblZoomPlan3.TabIndex = 145
        Me.lblZoomPlan3.Text = "100％"
        Me.lblZoomPlan3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnZoomOut3
        '
        Me.btnZoomOut3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnZoomOut3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnZoomOut3.Location = New System.Drawing.Point(866, 10)
        Me.btnZoomOut3.Name = "btnZoomOut3"
        Me.btnZoomOut3.Size = New System.Drawing.Size(60, 25)
        Me.btnZoomOut3.TabIndex = 4
        Me.btnZoomOut3.Text = "縮小"
        Me.btnZoomOut3.UseVisualStyleBackColor = True
        '
        'btnZoomIn3
        '
        Me.btnZoomIn3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnZoomIn3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnZoomIn3.Location = New System.Drawing.Point(724, 10)
        Me.btnZoomIn3.Name = "btnZoomIn3"
        Me.btnZoomIn3.Size = New System.Drawing.Size(60, 25)
        Me.btnZoomIn3.TabIndex = 3
        Me.btnZoomIn3.Text = "拡大"
        Me.btnZoomIn3.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label18.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(10, 9)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(105, 25)
        Me.Label18.TabIndex = 140
        Me.Label18.Text = "利用者名"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtRiyosyaName3
        '
        Me.txtRiyosyaName3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRiyosyaName3.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtRiyosyaName3.Location = New System.Drawing.Point(121, 11)
        Me.txtRiyosyaName3.MaxLength = 20
        Me.txtRiyosyaName3.Name = "txtRiyosyaName3"
        Me.txtRiyosyaName3.ReadOnly = True
        Me.txtRiyosyaName3.Size = New System.Drawing.Size(200, 22)
        Me.txtRiyosyaName3.TabIndex = 139
        Me.txtRiyosyaName3.TabStop = False
        Me.txtRiyosyaName3.Text = "＊＊＊＊＊＊＊＊＊＊"
        '
        'dtpMakeDate3
        '
        Me.dtpMakeDate3.CalendarTitleBackColor = System.Drawing.Color.Blue
        Me.dtpMakeDate3.CalendarTitleForeColor = System.Drawing.Color.White
        Me.dtpMakeDate3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpMakeDate3.CustomFormat = ""
        Me.dtpMakeDate3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtpMakeDate3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpMakeDate3.Location = New System.Drawing.Point(440, 12)
        Me.dtpMakeDate3.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtpMakeDate3.Name = "dtpMakeDate3"
        Me.dtpMakeDate3.Size = New System.Drawing.Size(160, 22)
        Me.dtpMakeDate3.TabIndex = 0
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.LemonChiffon
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label19.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(329, 10)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(105, 25)
        Me.Label19.TabIndex = 137
        Me.Label19.Text = "作成年月日"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'listHidden
        '
        Me.listHidden.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.listHidden.BackColor = System.Drawing.Color.LightBlue
        Me.listHidden.Cursor = System.Windows.Forms.Cursors.Hand
        Me.listHidden.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.listHidden.FullRowSelect = True
        Me.listHidden.GridLines = True
        Me.listHidden.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.listHidden.HideSelection = False
        Me.listHidden.Location = New System.Drawing.Point(44, 627)
        Me.listHidden.MultiSelect = False
        Me.listHidden.Name = "listHidden"
        Me.listHidden.Size = New System.Drawing.Size(179, 43)
        Me.listHidden.TabIndex = 153
        Me.listHidden.UseCompatibleStateImageBehavior = False
        Me.listHidden.View = System.Windows.Forms.View.Details
        Me.listHidden.Visible = False
        '
        'frmCarePlanCreate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1213, 701)
        Me.Controls.Add(Me.listHidden)
        Me.Controls.Add(Me.pnlButton)
        Me.Controls.Add(Me.lvSearchItem)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.pnlPlan)
        Me.Controls.Add(Me.pnlPlan3)
        Me.Controls.Add(Me.pnlPlan2)
        Me.Controls.Add(Me.pnlPlan1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "frmCarePlanCreate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ケアプラン作成画面"
        Me.pnlPlan.ResumeLayout(False)
        Me.grpMasterInfo.ResumeLayout(False)
        Me.grpMasterInfo.PerformLayout()
        Me.pnlApply.ResumeLayout(False)
        Me.pnlApply.PerformLayout()
        Me.pnlContinue.ResumeLayout(False)
        Me.pnlContinue.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlPlan1.ResumeLayout(False)
        Me.pnlPlan1.PerformLayout()
        Me.grpEmergency.ResumeLayout(False)
        CType(Me.spdEmergency, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spdEmergency_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlButton.ResumeLayout(False)
        Me.pnlPlan2.ResumeLayout(False)
        CType(Me.spdPlan2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spdPlan2_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlExec.ResumeLayout(False)
        Me.pnlExec.PerformLayout()
        Me.pnlPlan3.ResumeLayout(False)
        Me.pnlPlan3.PerformLayout()
        CType(Me.spdPlan3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spdPlan3_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
