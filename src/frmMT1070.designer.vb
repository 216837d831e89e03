Partial Class frmMT1070
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblDataItem1 = New System.Windows.Forms.Label
        Me.txtDataItem1 = New NnsTextBox.NnsTextBox
        Me.CntHP = New cntHaedPanel.cntHeadPanel
        Me.pnlSerial = New System.Windows.Forms.Panel
        Me.lblBaudRate = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblPortNum = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblTitleData = New System.Windows.Forms.Label
        Me.pnlData = New System.Windows.Forms.Panel
        Me.txtDataItem5 = New NnsTextBox.NnsTextBox
        Me.lblDataItem6 = New System.Windows.Forms.Label
        Me.txtDataItem4 = New NnsTextBox.NnsTextBox
        Me.txtDataItem3 = New NnsTextBox.NnsTextBox
        Me.txtDataItem6 = New NnsTextBox.NnsTextBox
        Me.txtDataItem2 = New NnsTextBox.NnsTextBox
        Me.lblDataItem4 = New System.Windows.Forms.Label
        Me.lblDataItem5 = New System.Windows.Forms.Label
        Me.lblDataItem3 = New System.Windows.Forms.Label
        Me.lblDataItem2 = New System.Windows.Forms.Label
        Me.pnlPrint = New System.Windows.Forms.Panel
        Me.txtPrint6 = New NnsTextBox.NnsTextBox
        Me.txtPrint5 = New NnsTextBox.NnsTextBox
        Me.txtPrint4 = New NnsTextBox.NnsTextBox
        Me.txtPrint3 = New NnsTextBox.NnsTextBox
        Me.txtPrint2 = New NnsTextBox.NnsTextBox
        Me.txtPrint1 = New NnsTextBox.NnsTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.pnlButtom = New System.Windows.Forms.Panel
        Me.lblFunc08 = New System.Windows.Forms.Label
        Me.btnFunc08 = New System.Windows.Forms.Button
        Me.lblFunc06 = New System.Windows.Forms.Label
        Me.btnFunc06 = New System.Windows.Forms.Button
        Me.lblFunc12 = New System.Windows.Forms.Label
        Me.btnFunc12 = New System.Windows.Forms.Button
        Me.lblMessage = New System.Windows.Forms.Label
        Me.lblFunc09 = New System.Windows.Forms.Label
        Me.lblFunc07 = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.lblFunc11 = New System.Windows.Forms.Label
        Me.lblFunc05 = New System.Windows.Forms.Label
        Me.lblFunc04 = New System.Windows.Forms.Label
        Me.lblFunc03 = New System.Windows.Forms.Label
        Me.lblFunc02 = New System.Windows.Forms.Label
        Me.btnFunc11 = New System.Windows.Forms.Button
        Me.btnFunc09 = New System.Windows.Forms.Button
        Me.btnFunc07 = New System.Windows.Forms.Button
        Me.btnFunc05 = New System.Windows.Forms.Button
        Me.btnFunc04 = New System.Windows.Forms.Button
        Me.btnFunc01 = New System.Windows.Forms.Button
        Me.btnFunc02 = New System.Windows.Forms.Button
        Me.btnFunc03 = New System.Windows.Forms.Button
        Me.lblFunc01 = New System.Windows.Forms.Label
        Me.lblFunc10 = New System.Windows.Forms.Label
        Me.btnFunc10 = New System.Windows.Forms.Button
        Me.lbl処理区分 = New System.Windows.Forms.Label
        Me.lblTitlePrint = New System.Windows.Forms.Label
        Me.lblRet = New System.Windows.Forms.Label
        Me.lblCmdStatus = New System.Windows.Forms.Label
        Me.lblResData = New System.Windows.Forms.Label
        Me.pnlStatus = New System.Windows.Forms.Panel
        Me.lblSenserStatus = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lbl丸 = New System.Windows.Forms.Label
        Me.txt枚数 = New NnsTextBox.NnsTextBox
        Me.lbl枚数 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.pnl枚数 = New System.Windows.Forms.Panel
        Me.lblGuid4 = New System.Windows.Forms.Label
        Me.lblGuid3 = New System.Windows.Forms.Label
        Me.lblGuid2 = New System.Windows.Forms.Label
        Me.lblGuid = New System.Windows.Forms.Label
        Me.btnKMF = New System.Windows.Forms.Button
        Me.pnl顧客検索 = New System.Windows.Forms.Panel
        Me.lblKM = New System.Windows.Forms.Label
        Me.lblKMF_NM = New System.Windows.Forms.Label
        Me.pnlSerial.SuspendLayout()
        Me.pnlData.SuspendLayout()
        Me.pnlPrint.SuspendLayout()
        Me.pnlButtom.SuspendLayout()
        Me.pnlStatus.SuspendLayout()
        Me.pnl枚数.SuspendLayout()
        Me.pnl顧客検索.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblDataItem1
        '
        Me.lblDataItem1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDataItem1.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDataItem1.Location = New System.Drawing.Point(12, 48)
        Me.lblDataItem1.Name = "lblDataItem1"
        Me.lblDataItem1.Size = New System.Drawing.Size(192, 32)
        Me.lblDataItem1.TabIndex = 9
        Me.lblDataItem1.Text = "顧客 コード:"
        Me.lblDataItem1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDataItem1
        '
        Me.txtDataItem1.BackColor = System.Drawing.Color.White
        Me.txtDataItem1.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDataItem1.Location = New System.Drawing.Point(204, 48)
        Me.txtDataItem1.MaxLength = 5
        Me.txtDataItem1.Name = "txtDataItem1"
        Me.txtDataItem1.NnsCharMode = CType(0, Short)
        Me.txtDataItem1.NnsDecimal = 0
        Me.txtDataItem1.NnsDefault = "0"
        Me.txtDataItem1.NnsErrValue = False
        Me.txtDataItem1.NnsExitCheck = True
        Me.txtDataItem1.NnsFormat = ""
        Me.txtDataItem1.NnsMaxByte = CType(32767, Short)
        Me.txtDataItem1.NnsMaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtDataItem1.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtDataItem1.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NUMBER
        Me.txtDataItem1.NnsMsg = "入力値が不正です"
        Me.txtDataItem1.NnsNextFocus = True
        Me.txtDataItem1.NnsOnlyChar = ""
        Me.txtDataItem1.NnsSelAll = True
        Me.txtDataItem1.Nnsﾏｲﾅｽ = False
        Me.txtDataItem1.Size = New System.Drawing.Size(120, 31)
        Me.txtDataItem1.TabIndex = 0
        Me.txtDataItem1.Text = "00000001"
        Me.txtDataItem1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CntHP
        '
        Me.CntHP.Location = New System.Drawing.Point(0, -4)
        Me.CntHP.Name = "CntHP"
        Me.CntHP.Size = New System.Drawing.Size(1013, 96)
        Me.CntHP.TabIndex = 2
        '
        'pnlSerial
        '
        Me.pnlSerial.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlSerial.Controls.Add(Me.lblBaudRate)
        Me.pnlSerial.Controls.Add(Me.Label3)
        Me.pnlSerial.Controls.Add(Me.lblPortNum)
        Me.pnlSerial.Controls.Add(Me.Label2)
        Me.pnlSerial.Location = New System.Drawing.Point(56, 544)
        Me.pnlSerial.Name = "pnlSerial"
        Me.pnlSerial.Size = New System.Drawing.Size(328, 32)
        Me.pnlSerial.TabIndex = 9
        '
        'lblBaudRate
        '
        Me.lblBaudRate.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBaudRate.ForeColor = System.Drawing.Color.Blue
        Me.lblBaudRate.Location = New System.Drawing.Point(250, 5)
        Me.lblBaudRate.Name = "lblBaudRate"
        Me.lblBaudRate.Size = New System.Drawing.Size(56, 18)
        Me.lblBaudRate.TabIndex = 4
        Me.lblBaudRate.Text = "115200"
        Me.lblBaudRate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(167, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "通信速度："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPortNum
        '
        Me.lblPortNum.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPortNum.ForeColor = System.Drawing.Color.Blue
        Me.lblPortNum.Location = New System.Drawing.Point(95, 5)
        Me.lblPortNum.Name = "lblPortNum"
        Me.lblPortNum.Size = New System.Drawing.Size(48, 18)
        Me.lblPortNum.TabIndex = 1
        Me.lblPortNum.Text = "COM1"
        Me.lblPortNum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "通信ポート："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTitleData
        '
        Me.lblTitleData.AutoSize = True
        Me.lblTitleData.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitleData.ForeColor = System.Drawing.Color.Blue
        Me.lblTitleData.Location = New System.Drawing.Point(340, 128)
        Me.lblTitleData.Name = "lblTitleData"
        Me.lblTitleData.Size = New System.Drawing.Size(239, 19)
        Me.lblTitleData.TabIndex = 6
        Me.lblTitleData.Text = "カードデータ （書込みデータ）"
        '
        'pnlData
        '
        Me.pnlData.BackColor = System.Drawing.SystemColors.Control
        Me.pnlData.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlData.Controls.Add(Me.txtDataItem5)
        Me.pnlData.Controls.Add(Me.lblDataItem6)
        Me.pnlData.Controls.Add(Me.txtDataItem4)
        Me.pnlData.Controls.Add(Me.txtDataItem3)
        Me.pnlData.Controls.Add(Me.txtDataItem6)
        Me.pnlData.Controls.Add(Me.txtDataItem2)
        Me.pnlData.Controls.Add(Me.lblDataItem4)
        Me.pnlData.Controls.Add(Me.lblDataItem5)
        Me.pnlData.Controls.Add(Me.lblDataItem3)
        Me.pnlData.Controls.Add(Me.lblDataItem2)
        Me.pnlData.Controls.Add(Me.txtDataItem1)
        Me.pnlData.Controls.Add(Me.lblDataItem1)
        Me.pnlData.Location = New System.Drawing.Point(332, 152)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(340, 336)
        Me.pnlData.TabIndex = 0
        '
        'txtDataItem5
        '
        Me.txtDataItem5.BackColor = System.Drawing.Color.White
        Me.txtDataItem5.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDataItem5.Location = New System.Drawing.Point(204, 224)
        Me.txtDataItem5.MaxLength = 2
        Me.txtDataItem5.Name = "txtDataItem5"
        Me.txtDataItem5.NnsCharMode = CType(0, Short)
        Me.txtDataItem5.NnsDecimal = 0
        Me.txtDataItem5.NnsDefault = "0"
        Me.txtDataItem5.NnsErrValue = False
        Me.txtDataItem5.NnsExitCheck = True
        Me.txtDataItem5.NnsFormat = ""
        Me.txtDataItem5.NnsMaxByte = CType(32767, Short)
        Me.txtDataItem5.NnsMaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtDataItem5.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtDataItem5.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NUMBER
        Me.txtDataItem5.NnsMsg = "入力値が不正です"
        Me.txtDataItem5.NnsNextFocus = True
        Me.txtDataItem5.NnsOnlyChar = ""
        Me.txtDataItem5.NnsSelAll = True
        Me.txtDataItem5.Nnsﾏｲﾅｽ = False
        Me.txtDataItem5.Size = New System.Drawing.Size(120, 26)
        Me.txtDataItem5.TabIndex = 4
        Me.txtDataItem5.Text = "01"
        Me.txtDataItem5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDataItem6
        '
        Me.lblDataItem6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDataItem6.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDataItem6.Location = New System.Drawing.Point(12, 264)
        Me.lblDataItem6.Name = "lblDataItem6"
        Me.lblDataItem6.Size = New System.Drawing.Size(192, 24)
        Me.lblDataItem6.TabIndex = 14
        Me.lblDataItem6.Text = "未使用:"
        Me.lblDataItem6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDataItem4
        '
        Me.txtDataItem4.BackColor = System.Drawing.Color.White
        Me.txtDataItem4.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDataItem4.Location = New System.Drawing.Point(204, 184)
        Me.txtDataItem4.MaxLength = 8
        Me.txtDataItem4.Name = "txtDataItem4"
        Me.txtDataItem4.NnsCharMode = CType(0, Short)
        Me.txtDataItem4.NnsDecimal = 0
        Me.txtDataItem4.NnsDefault = "0"
        Me.txtDataItem4.NnsErrValue = False
        Me.txtDataItem4.NnsExitCheck = True
        Me.txtDataItem4.NnsFormat = ""
        Me.txtDataItem4.NnsMaxByte = CType(32767, Short)
        Me.txtDataItem4.NnsMaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.txtDataItem4.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtDataItem4.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NUMBER
        Me.txtDataItem4.NnsMsg = "入力値が不正です"
        Me.txtDataItem4.NnsNextFocus = True
        Me.txtDataItem4.NnsOnlyChar = ""
        Me.txtDataItem4.NnsSelAll = True
        Me.txtDataItem4.Nnsﾏｲﾅｽ = False
        Me.txtDataItem4.Size = New System.Drawing.Size(120, 26)
        Me.txtDataItem4.TabIndex = 3
        Me.txtDataItem4.TabStop = False
        Me.txtDataItem4.Text = "00000000"
        Me.txtDataItem4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDataItem3
        '
        Me.txtDataItem3.BackColor = System.Drawing.Color.White
        Me.txtDataItem3.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDataItem3.Location = New System.Drawing.Point(204, 144)
        Me.txtDataItem3.MaxLength = 8
        Me.txtDataItem3.Name = "txtDataItem3"
        Me.txtDataItem3.NnsCharMode = CType(0, Short)
        Me.txtDataItem3.NnsDecimal = 0
        Me.txtDataItem3.NnsDefault = "0"
        Me.txtDataItem3.NnsErrValue = False
        Me.txtDataItem3.NnsExitCheck = True
        Me.txtDataItem3.NnsFormat = ""
        Me.txtDataItem3.NnsMaxByte = CType(32767, Short)
        Me.txtDataItem3.NnsMaxValue = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtDataItem3.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtDataItem3.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NUMBER
        Me.txtDataItem3.NnsMsg = "入力値が不正です"
        Me.txtDataItem3.NnsNextFocus = True
        Me.txtDataItem3.NnsOnlyChar = ""
        Me.txtDataItem3.NnsSelAll = True
        Me.txtDataItem3.Nnsﾏｲﾅｽ = False
        Me.txtDataItem3.Size = New System.Drawing.Size(120, 26)
        Me.txtDataItem3.TabIndex = 2
        Me.txtDataItem3.TabStop = False
        Me.txtDataItem3.Text = "20080101"
        Me.txtDataItem3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDataItem6
        '
        Me.txtDataItem6.BackColor = System.Drawing.Color.White
        Me.txtDataItem6.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDataItem6.Location = New System.Drawing.Point(204, 264)
        Me.txtDataItem6.MaxLength = 4
        Me.txtDataItem6.Name = "txtDataItem6"
        Me.txtDataItem6.NnsCharMode = CType(0, Short)
        Me.txtDataItem6.NnsDecimal = 0
        Me.txtDataItem6.NnsDefault = "0"
        Me.txtDataItem6.NnsErrValue = False
        Me.txtDataItem6.NnsExitCheck = True
        Me.txtDataItem6.NnsFormat = ""
        Me.txtDataItem6.NnsMaxByte = CType(32767, Short)
        Me.txtDataItem6.NnsMaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtDataItem6.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtDataItem6.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NUMBER
        Me.txtDataItem6.NnsMsg = "入力値が不正です"
        Me.txtDataItem6.NnsNextFocus = True
        Me.txtDataItem6.NnsOnlyChar = ""
        Me.txtDataItem6.NnsSelAll = True
        Me.txtDataItem6.Nnsﾏｲﾅｽ = False
        Me.txtDataItem6.Size = New System.Drawing.Size(120, 26)
        Me.txtDataItem6.TabIndex = 5
        Me.txtDataItem6.TabStop = False
        Me.txtDataItem6.Text = "0000"
        Me.txtDataItem6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDataItem2
        '
        Me.txtDataItem2.BackColor = System.Drawing.Color.White
        Me.txtDataItem2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDataItem2.Location = New System.Drawing.Point(204, 104)
        Me.txtDataItem2.MaxLength = 6
        Me.txtDataItem2.Name = "txtDataItem2"
        Me.txtDataItem2.NnsCharMode = CType(0, Short)
        Me.txtDataItem2.NnsDecimal = 0
        Me.txtDataItem2.NnsDefault = "0"
        Me.txtDataItem2.NnsErrValue = False
        Me.txtDataItem2.NnsExitCheck = True
        Me.txtDataItem2.NnsFormat = ""
        Me.txtDataItem2.NnsMaxByte = CType(32767, Short)
        Me.txtDataItem2.NnsMaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtDataItem2.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtDataItem2.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NUMBER
        Me.txtDataItem2.NnsMsg = "入力値が不正です"
        Me.txtDataItem2.NnsNextFocus = True
        Me.txtDataItem2.NnsOnlyChar = ""
        Me.txtDataItem2.NnsSelAll = True
        Me.txtDataItem2.Nnsﾏｲﾅｽ = False
        Me.txtDataItem2.Size = New System.Drawing.Size(120, 26)
        Me.txtDataItem2.TabIndex = 1
        Me.txtDataItem2.TabStop = False
        Me.txtDataItem2.Text = "000001"
        Me.txtDataItem2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDataItem4
        '
        Me.lblDataItem4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDataItem4.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDataItem4.Location = New System.Drawing.Point(12, 184)
        Me.lblDataItem4.Name = "lblDataItem4"
        Me.lblDataItem4.Size = New System.Drawing.Size(192, 24)
        Me.lblDataItem4.TabIndex = 12
        Me.lblDataItem4.Text = "最新来店日:"
        Me.lblDataItem4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDataItem5
        '
        Me.lblDataItem5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDataItem5.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDataItem5.Location = New System.Drawing.Point(12, 224)
        Me.lblDataItem5.Name = "lblDataItem5"
        Me.lblDataItem5.Size = New System.Drawing.Size(192, 24)
        Me.lblDataItem5.TabIndex = 13
        Me.lblDataItem5.Text = "カード発行回数:"
        Me.lblDataItem5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDataItem3
        '
        Me.lblDataItem3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDataItem3.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDataItem3.Location = New System.Drawing.Point(12, 144)
        Me.lblDataItem3.Name = "lblDataItem3"
        Me.lblDataItem3.Size = New System.Drawing.Size(192, 24)
        Me.lblDataItem3.TabIndex = 11
        Me.lblDataItem3.Text = "カード発行日:"
        Me.lblDataItem3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDataItem2
        '
        Me.lblDataItem2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDataItem2.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDataItem2.Location = New System.Drawing.Point(12, 104)
        Me.lblDataItem2.Name = "lblDataItem2"
        Me.lblDataItem2.Size = New System.Drawing.Size(192, 24)
        Me.lblDataItem2.TabIndex = 10
        Me.lblDataItem2.Text = "累計ポイント:"
        Me.lblDataItem2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlPrint
        '
        Me.pnlPrint.BackColor = System.Drawing.Color.MidnightBlue
        Me.pnlPrint.Controls.Add(Me.txtPrint6)
        Me.pnlPrint.Controls.Add(Me.txtPrint5)
        Me.pnlPrint.Controls.Add(Me.txtPrint4)
        Me.pnlPrint.Controls.Add(Me.txtPrint3)
        Me.pnlPrint.Controls.Add(Me.txtPrint2)
        Me.pnlPrint.Controls.Add(Me.txtPrint1)
        Me.pnlPrint.Controls.Add(Me.Label1)
        Me.pnlPrint.Location = New System.Drawing.Point(64, 156)
        Me.pnlPrint.Name = "pnlPrint"
        Me.pnlPrint.Size = New System.Drawing.Size(228, 328)
        Me.pnlPrint.TabIndex = 11
        '
        'txtPrint6
        '
        Me.txtPrint6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPrint6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPrint6.Location = New System.Drawing.Point(24, 172)
        Me.txtPrint6.MaxLength = 6
        Me.txtPrint6.Name = "txtPrint6"
        Me.txtPrint6.NnsCharMode = CType(0, Short)
        Me.txtPrint6.NnsDecimal = 0
        Me.txtPrint6.NnsDefault = "0"
        Me.txtPrint6.NnsErrValue = False
        Me.txtPrint6.NnsExitCheck = True
        Me.txtPrint6.NnsFormat = ""
        Me.txtPrint6.NnsMaxByte = CType(32767, Short)
        Me.txtPrint6.NnsMaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtPrint6.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtPrint6.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NONE
        Me.txtPrint6.NnsMsg = ""
        Me.txtPrint6.NnsNextFocus = True
        Me.txtPrint6.NnsOnlyChar = ""
        Me.txtPrint6.NnsSelAll = True
        Me.txtPrint6.Nnsﾏｲﾅｽ = False
        Me.txtPrint6.Size = New System.Drawing.Size(184, 16)
        Me.txtPrint6.TabIndex = 5
        Me.txtPrint6.Text = "印字内容の6行目"
        '
        'txtPrint5
        '
        Me.txtPrint5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPrint5.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPrint5.Location = New System.Drawing.Point(24, 148)
        Me.txtPrint5.MaxLength = 6
        Me.txtPrint5.Name = "txtPrint5"
        Me.txtPrint5.NnsCharMode = CType(0, Short)
        Me.txtPrint5.NnsDecimal = 0
        Me.txtPrint5.NnsDefault = "0"
        Me.txtPrint5.NnsErrValue = False
        Me.txtPrint5.NnsExitCheck = True
        Me.txtPrint5.NnsFormat = ""
        Me.txtPrint5.NnsMaxByte = CType(32767, Short)
        Me.txtPrint5.NnsMaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtPrint5.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtPrint5.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NONE
        Me.txtPrint5.NnsMsg = ""
        Me.txtPrint5.NnsNextFocus = True
        Me.txtPrint5.NnsOnlyChar = ""
        Me.txtPrint5.NnsSelAll = True
        Me.txtPrint5.Nnsﾏｲﾅｽ = False
        Me.txtPrint5.Size = New System.Drawing.Size(184, 16)
        Me.txtPrint5.TabIndex = 4
        Me.txtPrint5.Text = "印字内容の5行目"
        '
        'txtPrint4
        '
        Me.txtPrint4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPrint4.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPrint4.Location = New System.Drawing.Point(24, 124)
        Me.txtPrint4.MaxLength = 6
        Me.txtPrint4.Name = "txtPrint4"
        Me.txtPrint4.NnsCharMode = CType(0, Short)
        Me.txtPrint4.NnsDecimal = 0
        Me.txtPrint4.NnsDefault = "0"
        Me.txtPrint4.NnsErrValue = False
        Me.txtPrint4.NnsExitCheck = True
        Me.txtPrint4.NnsFormat = ""
        Me.txtPrint4.NnsMaxByte = CType(32767, Short)
        Me.txtPrint4.NnsMaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtPrint4.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtPrint4.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NONE
        Me.txtPrint4.NnsMsg = ""
        Me.txtPrint4.NnsNextFocus = True
        Me.txtPrint4.NnsOnlyChar = ""
        Me.txtPrint4.NnsSelAll = True
        Me.txtPrint4.Nnsﾏｲﾅｽ = False
        Me.txtPrint4.Size = New System.Drawing.Size(184, 16)
        Me.txtPrint4.TabIndex = 3
        Me.txtPrint4.Text = "印字内容の4行目"
        '
        'txtPrint3
        '
        Me.txtPrint3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPrint3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPrint3.Location = New System.Drawing.Point(24, 100)
        Me.txtPrint3.MaxLength = 6
        Me.txtPrint3.Name = "txtPrint3"
        Me.txtPrint3.NnsCharMode = CType(0, Short)
        Me.txtPrint3.NnsDecimal = 0
        Me.txtPrint3.NnsDefault = "0"
        Me.txtPrint3.NnsErrValue = False
        Me.txtPrint3.NnsExitCheck = True
        Me.txtPrint3.NnsFormat = ""
        Me.txtPrint3.NnsMaxByte = CType(32767, Short)
        Me.txtPrint3.NnsMaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtPrint3.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtPrint3.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NONE
        Me.txtPrint3.NnsMsg = ""
        Me.txtPrint3.NnsNextFocus = True
        Me.txtPrint3.NnsOnlyChar = ""
        Me.txtPrint3.NnsSelAll = True
        Me.txtPrint3.Nnsﾏｲﾅｽ = False
        Me.txtPrint3.Size = New System.Drawing.Size(184, 16)
        Me.txtPrint3.TabIndex = 2
        Me.txtPrint3.Text = "印字内容の3行目"
        '
        'txtPrint2
        '
        Me.txtPrint2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPrint2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPrint2.Location = New System.Drawing.Point(24, 76)
        Me.txtPrint2.MaxLength = 6
        Me.txtPrint2.Name = "txtPrint2"
        Me.txtPrint2.NnsCharMode = CType(0, Short)
        Me.txtPrint2.NnsDecimal = 0
        Me.txtPrint2.NnsDefault = "0"
        Me.txtPrint2.NnsErrValue = False
        Me.txtPrint2.NnsExitCheck = True
        Me.txtPrint2.NnsFormat = ""
        Me.txtPrint2.NnsMaxByte = CType(32767, Short)
        Me.txtPrint2.NnsMaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtPrint2.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtPrint2.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NONE
        Me.txtPrint2.NnsMsg = ""
        Me.txtPrint2.NnsNextFocus = True
        Me.txtPrint2.NnsOnlyChar = ""
        Me.txtPrint2.NnsSelAll = True
        Me.txtPrint2.Nnsﾏｲﾅｽ = False
        Me.txtPrint2.Size = New System.Drawing.Size(184, 16)
        Me.txtPrint2.TabIndex = 1
        Me.txtPrint2.Text = "印字内容の2行目"
        '
        'txtPrint1
        '
        Me.txtPrint1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPrint1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPrint1.Location = New System.Drawing.Point(24, 52)
        Me.txtPrint1.MaxLength = 6
        Me.txtPrint1.Name = "txtPrint1"
        Me.txtPrint1.NnsCharMode = CType(0, Short)
        Me.txtPrint1.NnsDecimal = 0
        Me.txtPrint1.NnsDefault = "0"
        Me.txtPrint1.NnsErrValue = False
        Me.txtPrint1.NnsExitCheck = True
        Me.txtPrint1.NnsFormat = ""
        Me.txtPrint1.NnsMaxByte = CType(32767, Short)
        Me.txtPrint1.NnsMaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtPrint1.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtPrint1.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NONE
        Me.txtPrint1.NnsMsg = ""
        Me.txtPrint1.NnsNextFocus = True
        Me.txtPrint1.NnsOnlyChar = ""
        Me.txtPrint1.NnsSelAll = True
        Me.txtPrint1.Nnsﾏｲﾅｽ = False
        Me.txtPrint1.Size = New System.Drawing.Size(184, 16)
        Me.txtPrint1.TabIndex = 0
        Me.txtPrint1.Text = "印字内容の1行目"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(12, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(204, 160)
        Me.Label1.TabIndex = 6
        '
        'pnlButtom
        '
        Me.pnlButtom.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlButtom.Controls.Add(Me.lblFunc08)
        Me.pnlButtom.Controls.Add(Me.btnFunc08)
        Me.pnlButtom.Controls.Add(Me.lblFunc06)
        Me.pnlButtom.Controls.Add(Me.btnFunc06)
        Me.pnlButtom.Controls.Add(Me.lblFunc12)
        Me.pnlButtom.Controls.Add(Me.btnFunc12)
        Me.pnlButtom.Controls.Add(Me.lblMessage)
        Me.pnlButtom.Controls.Add(Me.lblFunc09)
        Me.pnlButtom.Controls.Add(Me.lblFunc07)
        Me.pnlButtom.Controls.Add(Me.ProgressBar1)
        Me.pnlButtom.Controls.Add(Me.lblFunc11)
        Me.pnlButtom.Controls.Add(Me.lblFunc05)
        Me.pnlButtom.Controls.Add(Me.lblFunc04)
        Me.pnlButtom.Controls.Add(Me.lblFunc03)
        Me.pnlButtom.Controls.Add(Me.lblFunc02)
        Me.pnlButtom.Controls.Add(Me.btnFunc11)
        Me.pnlButtom.Controls.Add(Me.btnFunc09)
        Me.pnlButtom.Controls.Add(Me.btnFunc07)
        Me.pnlButtom.Controls.Add(Me.btnFunc05)
        Me.pnlButtom.Controls.Add(Me.btnFunc04)
        Me.pnlButtom.Controls.Add(Me.btnFunc01)
        Me.pnlButtom.Controls.Add(Me.btnFunc02)
        Me.pnlButtom.Controls.Add(Me.btnFunc03)
        Me.pnlButtom.Controls.Add(Me.lblFunc01)
        Me.pnlButtom.Controls.Add(Me.lblFunc10)
        Me.pnlButtom.Controls.Add(Me.btnFunc10)
        Me.pnlButtom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButtom.Location = New System.Drawing.Point(0, 611)
        Me.pnlButtom.Name = "pnlButtom"
        Me.pnlButtom.Size = New System.Drawing.Size(1005, 99)
        Me.pnlButtom.TabIndex = 2
        '
        'lblFunc08
        '
        Me.lblFunc08.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lblFunc08.BackColor = System.Drawing.Color.Silver
        Me.lblFunc08.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFunc08.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblFunc08.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFunc08.Location = New System.Drawing.Point(588, 40)
        Me.lblFunc08.Name = "lblFunc08"
        Me.lblFunc08.Size = New System.Drawing.Size(78, 20)
        Me.lblFunc08.TabIndex = 16
        Me.lblFunc08.Text = "F8"
        '
        'btnFunc08
        '
        Me.btnFunc08.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnFunc08.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFunc08.ForeColor = System.Drawing.Color.Fuchsia
        Me.btnFunc08.Location = New System.Drawing.Point(588, 60)
        Me.btnFunc08.Name = "btnFunc08"
        Me.btnFunc08.Size = New System.Drawing.Size(80, 32)
        Me.btnFunc08.TabIndex = 7
        Me.btnFunc08.Tag = "8"
        Me.btnFunc08.UseVisualStyleBackColor = False
        '
        'lblFunc06
        '
        Me.lblFunc06.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lblFunc06.BackColor = System.Drawing.Color.Silver
        Me.lblFunc06.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFunc06.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblFunc06.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFunc06.Location = New System.Drawing.Point(428, 40)
        Me.lblFunc06.Name = "lblFunc06"
        Me.lblFunc06.Size = New System.Drawing.Size(78, 20)
        Me.lblFunc06.TabIndex = 18
        Me.lblFunc06.Text = "F6"
        Me.lblFunc06.Visible = False
        '
        'btnFunc06
        '
        Me.btnFunc06.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnFunc06.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFunc06.ForeColor = System.Drawing.Color.Lime
        Me.btnFunc06.Location = New System.Drawing.Point(428, 60)
        Me.btnFunc06.Name = "btnFunc06"
        Me.btnFunc06.Size = New System.Drawing.Size(80, 32)
        Me.btnFunc06.TabIndex = 5
        Me.btnFunc06.Tag = "6"
        Me.btnFunc06.Text = "新規"
        Me.btnFunc06.UseVisualStyleBackColor = False
        Me.btnFunc06.Visible = False
        '
        'lblFunc12
        '
        Me.lblFunc12.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lblFunc12.BackColor = System.Drawing.Color.Silver
        Me.lblFunc12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFunc12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblFunc12.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFunc12.Location = New System.Drawing.Point(916, 40)
        Me.lblFunc12.Name = "lblFunc12"
        Me.lblFunc12.Size = New System.Drawing.Size(78, 20)
        Me.lblFunc12.TabIndex = 12
        Me.lblFunc12.Text = "F12"
        '
        'btnFunc12
        '
        Me.btnFunc12.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnFunc12.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFunc12.ForeColor = System.Drawing.Color.DarkGreen
        Me.btnFunc12.Location = New System.Drawing.Point(916, 60)
        Me.btnFunc12.Name = "btnFunc12"
        Me.btnFunc12.Size = New System.Drawing.Size(80, 32)
        Me.btnFunc12.TabIndex = 11
        Me.btnFunc12.Tag = "12"
        Me.btnFunc12.Text = "実行"
        Me.btnFunc12.UseVisualStyleBackColor = False
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblMessage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMessage.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMessage.Location = New System.Drawing.Point(20, 4)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(764, 26)
        Me.lblMessage.TabIndex = 24
        Me.lblMessage.Text = "処理中です"
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFunc09
        '
        Me.lblFunc09.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lblFunc09.BackColor = System.Drawing.Color.Silver
        Me.lblFunc09.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFunc09.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblFunc09.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFunc09.Location = New System.Drawing.Point(676, 40)
        Me.lblFunc09.Name = "lblFunc09"
        Me.lblFunc09.Size = New System.Drawing.Size(78, 20)
        Me.lblFunc09.TabIndex = 15
        Me.lblFunc09.Text = "F9"
        '
        'lblFunc07
        '
        Me.lblFunc07.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lblFunc07.BackColor = System.Drawing.Color.Silver
        Me.lblFunc07.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFunc07.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblFunc07.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFunc07.Location = New System.Drawing.Point(508, 40)
        Me.lblFunc07.Name = "lblFunc07"
        Me.lblFunc07.Size = New System.Drawing.Size(78, 20)
        Me.lblFunc07.TabIndex = 17
        Me.lblFunc07.Text = "F7"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Enabled = False
        Me.ProgressBar1.Location = New System.Drawing.Point(804, 16)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(192, 16)
        Me.ProgressBar1.TabIndex = 25
        Me.ProgressBar1.Visible = False
        '
        'lblFunc11
        '
        Me.lblFunc11.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lblFunc11.BackColor = System.Drawing.Color.Silver
        Me.lblFunc11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFunc11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblFunc11.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFunc11.Location = New System.Drawing.Point(828, 40)
        Me.lblFunc11.Name = "lblFunc11"
        Me.lblFunc11.Size = New System.Drawing.Size(78, 20)
        Me.lblFunc11.TabIndex = 13
        Me.lblFunc11.Text = "F11"
        '
        'lblFunc05
        '
        Me.lblFunc05.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lblFunc05.BackColor = System.Drawing.Color.Silver
        Me.lblFunc05.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFunc05.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblFunc05.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFunc05.Location = New System.Drawing.Point(348, 40)
        Me.lblFunc05.Name = "lblFunc05"
        Me.lblFunc05.Size = New System.Drawing.Size(78, 20)
        Me.lblFunc05.TabIndex = 19
        Me.lblFunc05.Text = "F5"
        Me.lblFunc05.Visible = False
        '
        'lblFunc04
        '
        Me.lblFunc04.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lblFunc04.BackColor = System.Drawing.Color.Silver
        Me.lblFunc04.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFunc04.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblFunc04.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFunc04.Location = New System.Drawing.Point(260, 40)
        Me.lblFunc04.Name = "lblFunc04"
        Me.lblFunc04.Size = New System.Drawing.Size(78, 20)
        Me.lblFunc04.TabIndex = 20
        Me.lblFunc04.Text = "F4"
        '
        'lblFunc03
        '
        Me.lblFunc03.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lblFunc03.BackColor = System.Drawing.Color.Silver
        Me.lblFunc03.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFunc03.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblFunc03.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFunc03.Location = New System.Drawing.Point(180, 40)
        Me.lblFunc03.Name = "lblFunc03"
        Me.lblFunc03.Size = New System.Drawing.Size(78, 20)
        Me.lblFunc03.TabIndex = 21
        Me.lblFunc03.Text = "F3"
        '
        'lblFunc02
        '
        Me.lblFunc02.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lblFunc02.BackColor = System.Drawing.Color.Silver
        Me.lblFunc02.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFunc02.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblFunc02.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFunc02.Location = New System.Drawing.Point(100, 40)
        Me.lblFunc02.Name = "lblFunc02"
        Me.lblFunc02.Size = New System.Drawing.Size(78, 20)
        Me.lblFunc02.TabIndex = 22
        Me.lblFunc02.Text = "F2"
        Me.lblFunc02.Visible = False
        '
        'btnFunc11
        '
        Me.btnFunc11.BackColor = System.Drawing.Color.LightGray
        Me.btnFunc11.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFunc11.ForeColor = System.Drawing.Color.Black
        Me.btnFunc11.Location = New System.Drawing.Point(828, 60)
        Me.btnFunc11.Name = "btnFunc11"
        Me.btnFunc11.Size = New System.Drawing.Size(84, 32)
        Me.btnFunc11.TabIndex = 10
        Me.btnFunc11.Tag = "11"
        Me.btnFunc11.Text = "顧客番号"
        Me.btnFunc11.UseVisualStyleBackColor = False
        '
        'btnFunc09
        '
        Me.btnFunc09.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnFunc09.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFunc09.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnFunc09.Location = New System.Drawing.Point(676, 60)
        Me.btnFunc09.Name = "btnFunc09"
        Me.btnFunc09.Size = New System.Drawing.Size(88, 32)
        Me.btnFunc09.TabIndex = 8
        Me.btnFunc09.Tag = "9"
        Me.btnFunc09.Text = "ｶｰﾄﾞ排出"
        Me.btnFunc09.UseVisualStyleBackColor = False
        '
        'btnFunc07
        '
        Me.btnFunc07.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnFunc07.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFunc07.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnFunc07.Location = New System.Drawing.Point(508, 60)
        Me.btnFunc07.Name = "btnFunc07"
        Me.btnFunc07.Size = New System.Drawing.Size(80, 32)
        Me.btnFunc07.TabIndex = 6
        Me.btnFunc07.Tag = "7"
        Me.btnFunc07.Text = "読取"
        Me.btnFunc07.UseVisualStyleBackColor = False
        '
        'btnFunc05
        '
        Me.btnFunc05.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnFunc05.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFunc05.ForeColor = System.Drawing.Color.Fuchsia
        Me.btnFunc05.Location = New System.Drawing.Point(348, 60)
        Me.btnFunc05.Name = "btnFunc05"
        Me.btnFunc05.Size = New System.Drawing.Size(80, 32)
        Me.btnFunc05.TabIndex = 4
        Me.btnFunc05.Tag = "5"
        Me.btnFunc05.Text = "再発行"
        Me.btnFunc05.UseVisualStyleBackColor = False
        Me.btnFunc05.Visible = False
        '
        'btnFunc04
        '
        Me.btnFunc04.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnFunc04.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFunc04.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnFunc04.Location = New System.Drawing.Point(260, 60)
        Me.btnFunc04.Name = "btnFunc04"
        Me.btnFunc04.Size = New System.Drawing.Size(80, 32)
        Me.btnFunc04.TabIndex = 3
        Me.btnFunc04.Tag = "4"
        Me.btnFunc04.Text = "設定"
        Me.btnFunc04.UseVisualStyleBackColor = True
        '
        'btnFunc01
        '
        Me.btnFunc01.BackColor = System.Drawing.Color.LightCoral
        Me.btnFunc01.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFunc01.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnFunc01.Location = New System.Drawing.Point(20, 60)
        Me.btnFunc01.Name = "btnFunc01"
        Me.btnFunc01.Size = New System.Drawing.Size(80, 32)
        Me.btnFunc01.TabIndex = 0
        Me.btnFunc01.Tag = "1"
        Me.btnFunc01.Text = "終了"
        Me.btnFunc01.UseVisualStyleBackColor = False
        '
        'btnFunc02
        '
        Me.btnFunc02.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnFunc02.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFunc02.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnFunc02.Location = New System.Drawing.Point(100, 60)
        Me.btnFunc02.Name = "btnFunc02"
        Me.btnFunc02.Size = New System.Drawing.Size(80, 32)
        Me.btnFunc02.TabIndex = 1
        Me.btnFunc02.Tag = "2"
        Me.btnFunc02.UseVisualStyleBackColor = True
        '
        'btnFunc03
        '
        Me.btnFunc03.BackColor = System.Drawing.Color.LightPink
        Me.btnFunc03.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFunc03.ForeColor = System.Drawing.Color.Red
        Me.btnFunc03.Location = New System.Drawing.Point(180, 60)
        Me.btnFunc03.Name = "btnFunc03"
        Me.btnFunc03.Size = New System.Drawing.Size(80, 32)
        Me.btnFunc03.TabIndex = 2
        Me.btnFunc03.Tag = "3"
        Me.btnFunc03.Text = "中止"
        Me.btnFunc03.UseVisualStyleBackColor = False
        '
        'lblFunc01
        '
        Me.lblFunc01.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lblFunc01.BackColor = System.Drawing.Color.Silver
        Me.lblFunc01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFunc01.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFunc01.Location = New System.Drawing.Point(20, 40)
        Me.lblFunc01.Name = "lblFunc01"
        Me.lblFunc01.Size = New System.Drawing.Size(78, 20)
        Me.lblFunc01.TabIndex = 23
        Me.lblFunc01.Text = "F1"
        '
        'lblFunc10
        '
        Me.lblFunc10.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lblFunc10.BackColor = System.Drawing.Color.Silver
        Me.lblFunc10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFunc10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblFunc10.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFunc10.Location = New System.Drawing.Point(764, 40)
        Me.lblFunc10.Name = "lblFunc10"
        Me.lblFunc10.Size = New System.Drawing.Size(78, 20)
        Me.lblFunc10.TabIndex = 14
        Me.lblFunc10.Text = "F10"
        '
        'btnFunc10
        '
        Me.btnFunc10.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnFunc10.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFunc10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnFunc10.Location = New System.Drawing.Point(764, 60)
        Me.btnFunc10.Name = "btnFunc10"
        Me.btnFunc10.Size = New System.Drawing.Size(80, 32)
        Me.btnFunc10.TabIndex = 9
        Me.btnFunc10.Tag = "10"
        Me.btnFunc10.UseVisualStyleBackColor = True
        '
        'lbl処理区分
        '
        Me.lbl処理区分.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl処理区分.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl処理区分.Font = New System.Drawing.Font("ＭＳ ゴシック", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl処理区分.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl処理区分.Location = New System.Drawing.Point(4, 60)
        Me.lbl処理区分.Name = "lbl処理区分"
        Me.lbl処理区分.Size = New System.Drawing.Size(188, 28)
        Me.lbl処理区分.TabIndex = 187
        Me.lbl処理区分.Text = "処理区分"
        '
        'lblTitlePrint
        '
        Me.lblTitlePrint.AutoSize = True
        Me.lblTitlePrint.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitlePrint.ForeColor = System.Drawing.Color.Blue
        Me.lblTitlePrint.Location = New System.Drawing.Point(64, 132)
        Me.lblTitlePrint.Name = "lblTitlePrint"
        Me.lblTitlePrint.Size = New System.Drawing.Size(201, 19)
        Me.lblTitlePrint.TabIndex = 188
        Me.lblTitlePrint.Text = "印字内容  (入力不可）"
        '
        'lblRet
        '
        Me.lblRet.BackColor = System.Drawing.Color.White
        Me.lblRet.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRet.Location = New System.Drawing.Point(110, 4)
        Me.lblRet.Name = "lblRet"
        Me.lblRet.Size = New System.Drawing.Size(44, 16)
        Me.lblRet.TabIndex = 189
        Me.lblRet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCmdStatus
        '
        Me.lblCmdStatus.BackColor = System.Drawing.Color.White
        Me.lblCmdStatus.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCmdStatus.Location = New System.Drawing.Point(162, 4)
        Me.lblCmdStatus.Name = "lblCmdStatus"
        Me.lblCmdStatus.Size = New System.Drawing.Size(44, 16)
        Me.lblCmdStatus.TabIndex = 190
        Me.lblCmdStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblResData
        '
        Me.lblResData.BackColor = System.Drawing.Color.White
        Me.lblResData.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblResData.Location = New System.Drawing.Point(266, 4)
        Me.lblResData.Name = "lblResData"
        Me.lblResData.Size = New System.Drawing.Size(454, 16)
        Me.lblResData.TabIndex = 191
        Me.lblResData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlStatus
        '
        Me.pnlStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlStatus.Controls.Add(Me.lblSenserStatus)
        Me.pnlStatus.Controls.Add(Me.Label4)
        Me.pnlStatus.Controls.Add(Me.lbl丸)
        Me.pnlStatus.Controls.Add(Me.lblRet)
        Me.pnlStatus.Controls.Add(Me.lblResData)
        Me.pnlStatus.Controls.Add(Me.lblCmdStatus)
        Me.pnlStatus.Location = New System.Drawing.Point(56, 584)
        Me.pnlStatus.Name = "pnlStatus"
        Me.pnlStatus.Size = New System.Drawing.Size(728, 24)
        Me.pnlStatus.TabIndex = 192
        '
        'lblSenserStatus
        '
        Me.lblSenserStatus.BackColor = System.Drawing.Color.White
        Me.lblSenserStatus.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSenserStatus.Location = New System.Drawing.Point(214, 4)
        Me.lblSenserStatus.Name = "lblSenserStatus"
        Me.lblSenserStatus.Size = New System.Drawing.Size(44, 16)
        Me.lblSenserStatus.TabIndex = 194
        Me.lblSenserStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 13)
        Me.Label4.TabIndex = 193
        Me.Label4.Text = "通信結果："
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl丸
        '
        Me.lbl丸.AutoSize = True
        Me.lbl丸.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl丸.ForeColor = System.Drawing.Color.Red
        Me.lbl丸.Location = New System.Drawing.Point(90, 8)
        Me.lbl丸.Name = "lbl丸"
        Me.lbl丸.Size = New System.Drawing.Size(17, 11)
        Me.lbl丸.TabIndex = 193
        Me.lbl丸.Text = "●"
        '
        'txt枚数
        '
        Me.txt枚数.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt枚数.Location = New System.Drawing.Point(132, 88)
        Me.txt枚数.MaxLength = 3
        Me.txt枚数.Name = "txt枚数"
        Me.txt枚数.NnsCharMode = CType(0, Short)
        Me.txt枚数.NnsDecimal = 0
        Me.txt枚数.NnsDefault = "0"
        Me.txt枚数.NnsErrValue = False
        Me.txt枚数.NnsExitCheck = True
        Me.txt枚数.NnsFormat = ""
        Me.txt枚数.NnsMaxByte = CType(32767, Short)
        Me.txt枚数.NnsMaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txt枚数.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt枚数.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NUMBER
        Me.txt枚数.NnsMsg = "入力値が不正です"
        Me.txt枚数.NnsNextFocus = False
        Me.txt枚数.NnsOnlyChar = ""
        Me.txt枚数.NnsSelAll = True
        Me.txt枚数.Nnsﾏｲﾅｽ = False
        Me.txt枚数.Size = New System.Drawing.Size(56, 31)
        Me.txt枚数.TabIndex = 0
        Me.txt枚数.Text = "1"
        Me.txt枚数.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl枚数
        '
        Me.lbl枚数.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl枚数.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl枚数.Location = New System.Drawing.Point(132, 128)
        Me.lbl枚数.Name = "lbl枚数"
        Me.lbl枚数.Size = New System.Drawing.Size(60, 32)
        Me.lbl枚数.TabIndex = 1
        Me.lbl枚数.Text = "0"
        Me.lbl枚数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(109, 16)
        Me.Label5.TabIndex = 197
        Me.Label5.Text = "作成設定 枚数"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(16, 136)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(109, 16)
        Me.Label7.TabIndex = 198
        Me.Label7.Text = "作成済　  枚数"
        '
        'pnl枚数
        '
        Me.pnl枚数.Controls.Add(Me.lblGuid4)
        Me.pnl枚数.Controls.Add(Me.lblGuid3)
        Me.pnl枚数.Controls.Add(Me.lbl枚数)
        Me.pnl枚数.Controls.Add(Me.txt枚数)
        Me.pnl枚数.Controls.Add(Me.Label7)
        Me.pnl枚数.Controls.Add(Me.Label5)
        Me.pnl枚数.Location = New System.Drawing.Point(704, 208)
        Me.pnl枚数.Name = "pnl枚数"
        Me.pnl枚数.Size = New System.Drawing.Size(228, 200)
        Me.pnl枚数.TabIndex = 1
        '
        'lblGuid4
        '
        Me.lblGuid4.AutoSize = True
        Me.lblGuid4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGuid4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblGuid4.Location = New System.Drawing.Point(4, 32)
        Me.lblGuid4.Name = "lblGuid4"
        Me.lblGuid4.Size = New System.Drawing.Size(199, 16)
        Me.lblGuid4.TabIndex = 203
        Me.lblGuid4.Text = "設定枚数を連番で作成します"
        '
        'lblGuid3
        '
        Me.lblGuid3.AutoSize = True
        Me.lblGuid3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGuid3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblGuid3.Location = New System.Drawing.Point(4, 8)
        Me.lblGuid3.Name = "lblGuid3"
        Me.lblGuid3.Size = New System.Drawing.Size(204, 16)
        Me.lblGuid3.TabIndex = 202
        Me.lblGuid3.Text = "会員番号は自動的に加算され"
        '
        'lblGuid2
        '
        Me.lblGuid2.AutoSize = True
        Me.lblGuid2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGuid2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblGuid2.Location = New System.Drawing.Point(708, 176)
        Me.lblGuid2.Name = "lblGuid2"
        Me.lblGuid2.Size = New System.Drawing.Size(245, 16)
        Me.lblGuid2.TabIndex = 194
        Me.lblGuid2.Text = "内容と枚数を入力、確認して下さい。"
        '
        'lblGuid
        '
        Me.lblGuid.AutoSize = True
        Me.lblGuid.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGuid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblGuid.Location = New System.Drawing.Point(708, 152)
        Me.lblGuid.Name = "lblGuid"
        Me.lblGuid.Size = New System.Drawing.Size(171, 16)
        Me.lblGuid.TabIndex = 195
        Me.lblGuid.Text = "新規にカードを発行します"
        '
        'btnKMF
        '
        Me.btnKMF.AutoSize = True
        Me.btnKMF.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnKMF.Location = New System.Drawing.Point(20, 56)
        Me.btnKMF.Name = "btnKMF"
        Me.btnKMF.Size = New System.Drawing.Size(184, 36)
        Me.btnKMF.TabIndex = 196
        Me.btnKMF.Text = "顧客コードの 内容取得"
        Me.btnKMF.UseVisualStyleBackColor = True
        '
        'pnl顧客検索
        '
        Me.pnl顧客検索.Controls.Add(Me.btnKMF)
        Me.pnl顧客検索.Controls.Add(Me.lblKM)
        Me.pnl顧客検索.Controls.Add(Me.lblKMF_NM)
        Me.pnl顧客検索.Location = New System.Drawing.Point(704, 420)
        Me.pnl顧客検索.Name = "pnl顧客検索"
        Me.pnl顧客検索.Size = New System.Drawing.Size(228, 100)
        Me.pnl顧客検索.TabIndex = 199
        '
        'lblKM
        '
        Me.lblKM.AutoSize = True
        Me.lblKM.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKM.ForeColor = System.Drawing.Color.Black
        Me.lblKM.Location = New System.Drawing.Point(4, 4)
        Me.lblKM.Name = "lblKM"
        Me.lblKM.Size = New System.Drawing.Size(59, 16)
        Me.lblKM.TabIndex = 200
        Me.lblKM.Text = "顧客名:"
        Me.lblKM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKMF_NM
        '
        Me.lblKMF_NM.BackColor = System.Drawing.Color.White
        Me.lblKMF_NM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblKMF_NM.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKMF_NM.ForeColor = System.Drawing.Color.Black
        Me.lblKMF_NM.Location = New System.Drawing.Point(4, 24)
        Me.lblKMF_NM.Name = "lblKMF_NM"
        Me.lblKMF_NM.Size = New System.Drawing.Size(200, 24)
        Me.lblKMF_NM.TabIndex = 199
        Me.lblKMF_NM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmMT1070
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1005, 710)
        Me.Controls.Add(Me.pnl顧客検索)
        Me.Controls.Add(Me.lblGuid)
        Me.Controls.Add(Me.lblGuid2)
        Me.Controls.Add(Me.pnlStatus)
        Me.Controls.Add(Me.pnlSerial)
        Me.Controls.Add(Me.pnl枚数)
        Me.Controls.Add(Me.pnlPrint)
        Me.Controls.Add(Me.pnlData)
        Me.Controls.Add(Me.lblTitleData)
        Me.Controls.Add(Me.lblTitlePrint)
        Me.Controls.Add(Me.lbl処理区分)
        Me.Controls.Add(Me.pnlButtom)
        Me.Controls.Add(Me.CntHP)
        Me.KeyPreview = True
        Me.Name = "frmMT1070"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MT1070 顧客カードの発行"
        Me.pnlSerial.ResumeLayout(False)
        Me.pnlSerial.PerformLayout()
        Me.pnlData.ResumeLayout(False)
        Me.pnlData.PerformLayout()
        Me.pnlPrint.ResumeLayout(False)
        Me.pnlPrint.PerformLayout()
        Me.pnlButtom.ResumeLayout(False)
        Me.pnlStatus.ResumeLayout(False)
        Me.pnlStatus.PerformLayout()
        Me.pnl枚数.ResumeLayout(False)
        Me.pnl枚数.PerformLayout()
        Me.pnl顧客検索.ResumeLayout(False)
        Me.pnl顧客検索.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
