<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mFrmH1249MT
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblCODE = New System.Windows.Forms.Label
        Me.lblZEIMU = New System.Windows.Forms.Label
        Me.CntFP = New cntFkeyPanel.cntFkeyPanel
        Me.lblMemo1 = New System.Windows.Forms.Label
        Me.CntHP = New cntHaedPanel.cntHeadPanel
        Me.lbl処理区分 = New System.Windows.Forms.Label
        Me.txtZEIMU = New NnsTextBox.NnsTextBox
        Me.txtCODE = New NnsTextBox.NnsTextBox
        Me.lblCODENm = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtHTEL = New NnsTextBox.NnsTextBox
        Me.lblFRIGANA = New System.Windows.Forms.Label
        Me.txtHZIP = New NnsTextBox.NnsTextBox
        Me.txtFURIGANA = New NnsTextBox.NnsTextBox
        Me.lblHZIP = New System.Windows.Forms.Label
        Me.lblHTEL = New System.Windows.Forms.Label
        Me.txtHADDR = New NnsTextBox.NnsTextBox
        Me.lblHADDR = New System.Windows.Forms.Label
        Me.lblHNAME = New System.Windows.Forms.Label
        Me.txtHNAME = New NnsTextBox.NnsTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtUNAME = New NnsTextBox.NnsTextBox
        Me.lblUNAME = New System.Windows.Forms.Label
        Me.txtUTEL = New NnsTextBox.NnsTextBox
        Me.lblUTEL = New System.Windows.Forms.Label
        Me.lblTTENPO = New System.Windows.Forms.Label
        Me.lblGKUBN = New System.Windows.Forms.Label
        Me.txtGKUBN = New NnsTextBox.NnsTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnTenpo = New System.Windows.Forms.Button
        Me.txtTTENPO = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblCODE
        '
        Me.lblCODE.BackColor = System.Drawing.Color.Transparent
        Me.lblCODE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCODE.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCODE.Location = New System.Drawing.Point(12, 111)
        Me.lblCODE.Name = "lblCODE"
        Me.lblCODE.Size = New System.Drawing.Size(152, 22)
        Me.lblCODE.TabIndex = 0
        Me.lblCODE.Text = "報告店舗 :"
        Me.lblCODE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblZEIMU
        '
        Me.lblZEIMU.BackColor = System.Drawing.Color.Transparent
        Me.lblZEIMU.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblZEIMU.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblZEIMU.Location = New System.Drawing.Point(88, 160)
        Me.lblZEIMU.Name = "lblZEIMU"
        Me.lblZEIMU.Size = New System.Drawing.Size(152, 22)
        Me.lblZEIMU.TabIndex = 0
        Me.lblZEIMU.Text = "税務署名 :"
        Me.lblZEIMU.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CntFP
        '
        Me.CntFP.Location = New System.Drawing.Point(0, 616)
        Me.CntFP.Name = "CntFP"
        Me.CntFP.Size = New System.Drawing.Size(1012, 100)
        Me.CntFP.TabIndex = 0
        Me.CntFP.TabStop = False
        '
        'lblMemo1
        '
        Me.lblMemo1.BackColor = System.Drawing.Color.Transparent
        Me.lblMemo1.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMemo1.ForeColor = System.Drawing.Color.Blue
        Me.lblMemo1.Location = New System.Drawing.Point(8, 592)
        Me.lblMemo1.Name = "lblMemo1"
        Me.lblMemo1.Size = New System.Drawing.Size(996, 24)
        Me.lblMemo1.TabIndex = 0
        Me.lblMemo1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CntHP
        '
        Me.CntHP.Location = New System.Drawing.Point(0, -4)
        Me.CntHP.Name = "CntHP"
        Me.CntHP.Size = New System.Drawing.Size(1012, 96)
        Me.CntHP.TabIndex = 0
        Me.CntHP.TabStop = False
        '
        'lbl処理区分
        '
        Me.lbl処理区分.BackColor = System.Drawing.Color.LightGreen
        Me.lbl処理区分.Font = New System.Drawing.Font("ＭＳ ゴシック", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl処理区分.Location = New System.Drawing.Point(4, 60)
        Me.lbl処理区分.Name = "lbl処理区分"
        Me.lbl処理区分.Size = New System.Drawing.Size(256, 32)
        Me.lbl処理区分.TabIndex = 0
        '
        'txtZEIMU
        '
        Me.txtZEIMU.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtZEIMU.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtZEIMU.Location = New System.Drawing.Point(244, 161)
        Me.txtZEIMU.MaxLength = 20
        Me.txtZEIMU.Name = "txtZEIMU"
        Me.txtZEIMU.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.全て
        Me.txtZEIMU.NnsDecimal = 0
        Me.txtZEIMU.NnsDefault = ""
        Me.txtZEIMU.NnsErrValue = False
        Me.txtZEIMU.NnsExitCheck = True
        Me.txtZEIMU.NnsFormat = ""
        Me.txtZEIMU.NnsMaxByte = 20
        Me.txtZEIMU.NnsMaxValue = New Decimal(New Integer() {-559939585, 902409669, 54, 0})
        Me.txtZEIMU.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtZEIMU.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.Nothing
        Me.txtZEIMU.NnsMsg = ""
        Me.txtZEIMU.NnsNextFocus = True
        Me.txtZEIMU.NnsOnlyChar = ""
        Me.txtZEIMU.NnsSelAll = True
        Me.txtZEIMU.Nnsﾏｲﾅｽ = False
        Me.txtZEIMU.Size = New System.Drawing.Size(176, 22)
        Me.txtZEIMU.TabIndex = 1
        Me.txtZEIMU.Tag = "2"
        Me.txtZEIMU.Text = "広島県広島市広島町廣"
        '
        'txtCODE
        '
        Me.txtCODE.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtCODE.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCODE.HideSelection = False
        Me.txtCODE.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCODE.Location = New System.Drawing.Point(166, 112)
        Me.txtCODE.MaxLength = 5
        Me.txtCODE.Name = "txtCODE"
        Me.txtCODE.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.全て
        Me.txtCODE.NnsDecimal = 0
        Me.txtCODE.NnsDefault = ""
        Me.txtCODE.NnsErrValue = False
        Me.txtCODE.NnsExitCheck = True
        Me.txtCODE.NnsFormat = ""
        Me.txtCODE.NnsMaxByte = 5
        Me.txtCODE.NnsMaxValue = New Decimal(New Integer() {-727379969, 232, 0, 0})
        Me.txtCODE.NnsMinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtCODE.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.数値
        Me.txtCODE.NnsMsg = "入力は　最大5桁 です。"
        Me.txtCODE.NnsNextFocus = True
        Me.txtCODE.NnsOnlyChar = ""
        Me.txtCODE.NnsSelAll = True
        Me.txtCODE.Nnsﾏｲﾅｽ = False
        Me.txtCODE.Size = New System.Drawing.Size(62, 22)
        Me.txtCODE.TabIndex = 0
        Me.txtCODE.Tag = "1"
        Me.txtCODE.Text = "12345"
        Me.txtCODE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCODENm
        '
        Me.lblCODENm.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblCODENm.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCODENm.ForeColor = System.Drawing.Color.Black
        Me.lblCODENm.Location = New System.Drawing.Point(232, 112)
        Me.lblCODENm.Name = "lblCODENm"
        Me.lblCODENm.Size = New System.Drawing.Size(260, 22)
        Me.lblCODENm.TabIndex = 0
        Me.lblCODENm.Text = "111111"
        Me.lblCODENm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 192)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 132)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "報告者"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtHTEL
        '
        Me.txtHTEL.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHTEL.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtHTEL.Location = New System.Drawing.Point(244, 304)
        Me.txtHTEL.MaxLength = 15
        Me.txtHTEL.Name = "txtHTEL"
        Me.txtHTEL.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.全て
        Me.txtHTEL.NnsDecimal = 0
        Me.txtHTEL.NnsDefault = ""
        Me.txtHTEL.NnsErrValue = False
        Me.txtHTEL.NnsExitCheck = True
        Me.txtHTEL.NnsFormat = ""
        Me.txtHTEL.NnsMaxByte = 15
        Me.txtHTEL.NnsMaxValue = New Decimal(New Integer() {-559939585, 902409669, 54, 0})
        Me.txtHTEL.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHTEL.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.Nothing
        Me.txtHTEL.NnsMsg = ""
        Me.txtHTEL.NnsNextFocus = True
        Me.txtHTEL.NnsOnlyChar = ""
        Me.txtHTEL.NnsSelAll = True
        Me.txtHTEL.Nnsﾏｲﾅｽ = False
        Me.txtHTEL.Size = New System.Drawing.Size(148, 22)
        Me.txtHTEL.TabIndex = 6
        Me.txtHTEL.Tag = "7"
        Me.txtHTEL.Text = "広島県広島市広島"
        '
        'lblFRIGANA
        '
        Me.lblFRIGANA.BackColor = System.Drawing.Color.Transparent
        Me.lblFRIGANA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFRIGANA.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFRIGANA.Location = New System.Drawing.Point(88, 248)
        Me.lblFRIGANA.Name = "lblFRIGANA"
        Me.lblFRIGANA.Size = New System.Drawing.Size(152, 22)
        Me.lblFRIGANA.TabIndex = 23
        Me.lblFRIGANA.Text = " フリガナ :"
        Me.lblFRIGANA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHZIP
        '
        Me.txtHZIP.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHZIP.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtHZIP.Location = New System.Drawing.Point(244, 193)
        Me.txtHZIP.MaxLength = 8
        Me.txtHZIP.Name = "txtHZIP"
        Me.txtHZIP.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.全て
        Me.txtHZIP.NnsDecimal = 0
        Me.txtHZIP.NnsDefault = ""
        Me.txtHZIP.NnsErrValue = False
        Me.txtHZIP.NnsExitCheck = True
        Me.txtHZIP.NnsFormat = ""
        Me.txtHZIP.NnsMaxByte = 8
        Me.txtHZIP.NnsMaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtHZIP.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHZIP.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.Nothing
        Me.txtHZIP.NnsMsg = ""
        Me.txtHZIP.NnsNextFocus = True
        Me.txtHZIP.NnsOnlyChar = ""
        Me.txtHZIP.NnsSelAll = True
        Me.txtHZIP.Nnsﾏｲﾅｽ = False
        Me.txtHZIP.Size = New System.Drawing.Size(92, 22)
        Me.txtHZIP.TabIndex = 2
        Me.txtHZIP.Tag = "3"
        Me.txtHZIP.Text = "812-1234"
        '
        'txtFURIGANA
        '
        Me.txtFURIGANA.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtFURIGANA.ImeMode = System.Windows.Forms.ImeMode.Katakana
        Me.txtFURIGANA.Location = New System.Drawing.Point(244, 249)
        Me.txtFURIGANA.MaxLength = 40
        Me.txtFURIGANA.Name = "txtFURIGANA"
        Me.txtFURIGANA.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.全て
        Me.txtFURIGANA.NnsDecimal = 0
        Me.txtFURIGANA.NnsDefault = ""
        Me.txtFURIGANA.NnsErrValue = False
        Me.txtFURIGANA.NnsExitCheck = True
        Me.txtFURIGANA.NnsFormat = ""
        Me.txtFURIGANA.NnsMaxByte = 40
        Me.txtFURIGANA.NnsMaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtFURIGANA.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtFURIGANA.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.Nothing
        Me.txtFURIGANA.NnsMsg = ""
        Me.txtFURIGANA.NnsNextFocus = True
        Me.txtFURIGANA.NnsOnlyChar = ""
        Me.txtFURIGANA.NnsSelAll = True
        Me.txtFURIGANA.Nnsﾏｲﾅｽ = False
        Me.txtFURIGANA.Size = New System.Drawing.Size(332, 22)
        Me.txtFURIGANA.TabIndex = 4
        Me.txtFURIGANA.Tag = "5"
        Me.txtFURIGANA.Text = "広島県広島広島県広島広島県広島広島県広島"
        '
        'lblHZIP
        '
        Me.lblHZIP.BackColor = System.Drawing.Color.Transparent
        Me.lblHZIP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHZIP.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHZIP.Location = New System.Drawing.Point(88, 192)
        Me.lblHZIP.Name = "lblHZIP"
        Me.lblHZIP.Size = New System.Drawing.Size(152, 22)
        Me.lblHZIP.TabIndex = 14
        Me.lblHZIP.Text = " 郵便番号 :"
        Me.lblHZIP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHTEL
        '
        Me.lblHTEL.BackColor = System.Drawing.Color.Transparent
        Me.lblHTEL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHTEL.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHTEL.Location = New System.Drawing.Point(88, 303)
        Me.lblHTEL.Name = "lblHTEL"
        Me.lblHTEL.Size = New System.Drawing.Size(152, 22)
        Me.lblHTEL.TabIndex = 22
        Me.lblHTEL.Text = "電話 :"
        Me.lblHTEL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHADDR
        '
        Me.txtHADDR.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHADDR.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtHADDR.Location = New System.Drawing.Point(244, 221)
        Me.txtHADDR.MaxLength = 50
        Me.txtHADDR.Name = "txtHADDR"
        Me.txtHADDR.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.全て
        Me.txtHADDR.NnsDecimal = 0
        Me.txtHADDR.NnsDefault = ""
        Me.txtHADDR.NnsErrValue = False
        Me.txtHADDR.NnsExitCheck = True
        Me.txtHADDR.NnsFormat = ""
        Me.txtHADDR.NnsMaxByte = 50
        Me.txtHADDR.NnsMaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtHADDR.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHADDR.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.Nothing
        Me.txtHADDR.NnsMsg = ""
        Me.txtHADDR.NnsNextFocus = True
        Me.txtHADDR.NnsOnlyChar = ""
        Me.txtHADDR.NnsSelAll = True
        Me.txtHADDR.Nnsﾏｲﾅｽ = False
        Me.txtHADDR.Size = New System.Drawing.Size(425, 22)
        Me.txtHADDR.TabIndex = 3
        Me.txtHADDR.Tag = "4"
        Me.txtHADDR.Text = "広島県広島広島県広島広島県広島広島県広島広島県広島"
        '
        'lblHADDR
        '
        Me.lblHADDR.BackColor = System.Drawing.Color.Transparent
        Me.lblHADDR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHADDR.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHADDR.Location = New System.Drawing.Point(88, 220)
        Me.lblHADDR.Name = "lblHADDR"
        Me.lblHADDR.Size = New System.Drawing.Size(152, 22)
        Me.lblHADDR.TabIndex = 17
        Me.lblHADDR.Text = " 住所 :"
        Me.lblHADDR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHNAME
        '
        Me.lblHNAME.BackColor = System.Drawing.Color.Transparent
        Me.lblHNAME.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHNAME.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHNAME.Location = New System.Drawing.Point(88, 275)
        Me.lblHNAME.Name = "lblHNAME"
        Me.lblHNAME.Size = New System.Drawing.Size(152, 22)
        Me.lblHNAME.TabIndex = 20
        Me.lblHNAME.Text = " 名称(氏名) :"
        Me.lblHNAME.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHNAME
        '
        Me.txtHNAME.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHNAME.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtHNAME.Location = New System.Drawing.Point(244, 276)
        Me.txtHNAME.MaxLength = 60
        Me.txtHNAME.Name = "txtHNAME"
        Me.txtHNAME.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.全て
        Me.txtHNAME.NnsDecimal = 0
        Me.txtHNAME.NnsDefault = ""
        Me.txtHNAME.NnsErrValue = False
        Me.txtHNAME.NnsExitCheck = True
        Me.txtHNAME.NnsFormat = ""
        Me.txtHNAME.NnsMaxByte = 60
        Me.txtHNAME.NnsMaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtHNAME.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHNAME.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.Nothing
        Me.txtHNAME.NnsMsg = ""
        Me.txtHNAME.NnsNextFocus = True
        Me.txtHNAME.NnsOnlyChar = ""
        Me.txtHNAME.NnsSelAll = True
        Me.txtHNAME.Nnsﾏｲﾅｽ = False
        Me.txtHNAME.Size = New System.Drawing.Size(484, 22)
        Me.txtHNAME.TabIndex = 5
        Me.txtHNAME.Tag = "6"
        Me.txtHNAME.Text = "広島県広島広島県広島広島県広島広島県広島広島県広島"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 336)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 48)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "販売場"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtUNAME
        '
        Me.txtUNAME.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtUNAME.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtUNAME.Location = New System.Drawing.Point(244, 337)
        Me.txtUNAME.MaxLength = 50
        Me.txtUNAME.Name = "txtUNAME"
        Me.txtUNAME.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.全て
        Me.txtUNAME.NnsDecimal = 0
        Me.txtUNAME.NnsDefault = ""
        Me.txtUNAME.NnsErrValue = False
        Me.txtUNAME.NnsExitCheck = True
        Me.txtUNAME.NnsFormat = ""
        Me.txtUNAME.NnsMaxByte = 50
        Me.txtUNAME.NnsMaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtUNAME.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtUNAME.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.Nothing
        Me.txtUNAME.NnsMsg = ""
        Me.txtUNAME.NnsNextFocus = True
        Me.txtUNAME.NnsOnlyChar = ""
        Me.txtUNAME.NnsSelAll = True
        Me.txtUNAME.Nnsﾏｲﾅｽ = False
        Me.txtUNAME.Size = New System.Drawing.Size(425, 22)
        Me.txtUNAME.TabIndex = 7
        Me.txtUNAME.Tag = "4"
        Me.txtUNAME.Text = "広島県広島広島県広島広島県広島広島県広島広島県広島"
        '
        'lblUNAME
        '
        Me.lblUNAME.BackColor = System.Drawing.Color.Transparent
        Me.lblUNAME.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblUNAME.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblUNAME.Location = New System.Drawing.Point(88, 336)
        Me.lblUNAME.Name = "lblUNAME"
        Me.lblUNAME.Size = New System.Drawing.Size(152, 22)
        Me.lblUNAME.TabIndex = 26
        Me.lblUNAME.Text = "住所及び名称 :"
        Me.lblUNAME.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUTEL
        '
        Me.txtUTEL.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtUTEL.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtUTEL.Location = New System.Drawing.Point(244, 365)
        Me.txtUTEL.MaxLength = 15
        Me.txtUTEL.Name = "txtUTEL"
        Me.txtUTEL.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.全て
        Me.txtUTEL.NnsDecimal = 0
        Me.txtUTEL.NnsDefault = ""
        Me.txtUTEL.NnsErrValue = False
        Me.txtUTEL.NnsExitCheck = True
        Me.txtUTEL.NnsFormat = ""
        Me.txtUTEL.NnsMaxByte = 15
        Me.txtUTEL.NnsMaxValue = New Decimal(New Integer() {-559939585, 902409669, 54, 0})
        Me.txtUTEL.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtUTEL.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.Nothing
        Me.txtUTEL.NnsMsg = ""
        Me.txtUTEL.NnsNextFocus = True
        Me.txtUTEL.NnsOnlyChar = ""
        Me.txtUTEL.NnsSelAll = True
        Me.txtUTEL.Nnsﾏｲﾅｽ = False
        Me.txtUTEL.Size = New System.Drawing.Size(148, 22)
        Me.txtUTEL.TabIndex = 8
        Me.txtUTEL.Tag = "7"
        Me.txtUTEL.Text = "広島県広島市広島"
        '
        'lblUTEL
        '
        Me.lblUTEL.BackColor = System.Drawing.Color.Transparent
        Me.lblUTEL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblUTEL.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblUTEL.Location = New System.Drawing.Point(88, 364)
        Me.lblUTEL.Name = "lblUTEL"
        Me.lblUTEL.Size = New System.Drawing.Size(152, 22)
        Me.lblUTEL.TabIndex = 28
        Me.lblUTEL.Text = "電話 :"
        Me.lblUTEL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTTENPO
        '
        Me.lblTTENPO.BackColor = System.Drawing.Color.Transparent
        Me.lblTTENPO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTTENPO.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTTENPO.Location = New System.Drawing.Point(88, 400)
        Me.lblTTENPO.Name = "lblTTENPO"
        Me.lblTTENPO.Size = New System.Drawing.Size(152, 22)
        Me.lblTTENPO.TabIndex = 30
        Me.lblTTENPO.Text = "対象店舗 :"
        Me.lblTTENPO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblGKUBN
        '
        Me.lblGKUBN.BackColor = System.Drawing.Color.Transparent
        Me.lblGKUBN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGKUBN.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGKUBN.Location = New System.Drawing.Point(88, 456)
        Me.lblGKUBN.Name = "lblGKUBN"
        Me.lblGKUBN.Size = New System.Drawing.Size(152, 22)
        Me.lblGKUBN.TabIndex = 31
        Me.lblGKUBN.Text = "業態区分 :"
        Me.lblGKUBN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtGKUBN
        '
        Me.txtGKUBN.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtGKUBN.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtGKUBN.Location = New System.Drawing.Point(244, 456)
        Me.txtGKUBN.MaxLength = 2
        Me.txtGKUBN.Name = "txtGKUBN"
        Me.txtGKUBN.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.全て
        Me.txtGKUBN.NnsDecimal = 0
        Me.txtGKUBN.NnsDefault = "0"
        Me.txtGKUBN.NnsErrValue = False
        Me.txtGKUBN.NnsExitCheck = True
        Me.txtGKUBN.NnsFormat = ""
        Me.txtGKUBN.NnsMaxByte = 2
        Me.txtGKUBN.NnsMaxValue = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtGKUBN.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtGKUBN.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.数値
        Me.txtGKUBN.NnsMsg = ""
        Me.txtGKUBN.NnsNextFocus = True
        Me.txtGKUBN.NnsOnlyChar = ""
        Me.txtGKUBN.NnsSelAll = True
        Me.txtGKUBN.Nnsﾏｲﾅｽ = False
        Me.txtGKUBN.Size = New System.Drawing.Size(32, 22)
        Me.txtGKUBN.TabIndex = 10
        Me.txtGKUBN.Tag = "10"
        Me.txtGKUBN.Text = "12"
        Me.txtGKUBN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(280, 456)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(260, 22)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "区分は　1 , 2 , 3 , 4 , 5 , 61  ,62 , 63"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnTenpo
        '
        Me.btnTenpo.Location = New System.Drawing.Point(248, 400)
        Me.btnTenpo.Name = "btnTenpo"
        Me.btnTenpo.Size = New System.Drawing.Size(108, 24)
        Me.btnTenpo.TabIndex = 9
        Me.btnTenpo.Text = "店舗選択"
        Me.btnTenpo.UseVisualStyleBackColor = True
        '
        'txtTTENPO
        '
        Me.txtTTENPO.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTTENPO.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTTENPO.ForeColor = System.Drawing.Color.Black
        Me.txtTTENPO.Location = New System.Drawing.Point(176, 428)
        Me.txtTTENPO.Name = "txtTTENPO"
        Me.txtTTENPO.Size = New System.Drawing.Size(828, 22)
        Me.txtTTENPO.TabIndex = 33
        Me.txtTTENPO.Text = "区分は　1 , 2 , 3 , 4 , 5 , 61  ,62 , 63"
        Me.txtTTENPO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mFrmH1249MT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1013, 713)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtTTENPO)
        Me.Controls.Add(Me.btnTenpo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtGKUBN)
        Me.Controls.Add(Me.lblGKUBN)
        Me.Controls.Add(Me.lblTTENPO)
        Me.Controls.Add(Me.txtUTEL)
        Me.Controls.Add(Me.lblUTEL)
        Me.Controls.Add(Me.txtUNAME)
        Me.Controls.Add(Me.lblUNAME)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtHTEL)
        Me.Controls.Add(Me.lblFRIGANA)
        Me.Controls.Add(Me.txtHZIP)
        Me.Controls.Add(Me.txtFURIGANA)
        Me.Controls.Add(Me.lblHZIP)
        Me.Controls.Add(Me.lblHTEL)
        Me.Controls.Add(Me.txtHADDR)
        Me.Controls.Add(Me.lblHADDR)
        Me.Controls.Add(Me.lblHNAME)
        Me.Controls.Add(Me.txtHNAME)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbl処理区分)
        Me.Controls.Add(Me.CntHP)
        Me.Controls.Add(Me.lblCODENm)
        Me.Controls.Add(Me.lblMemo1)
        Me.Controls.Add(Me.lblZEIMU)
        Me.Controls.Add(Me.txtZEIMU)
        Me.Controls.Add(Me.lblCODE)
        Me.Controls.Add(Me.txtCODE)
        Me.Controls.Add(Me.CntFP)
        Me.KeyPreview = True
        Me.Name = "mFrmH1249MT"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = ""
        Me.Text = "H1249MT　酒税報告メンテナンス"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CntFP As cntFkeyPanel.cntFkeyPanel
    Private WithEvents txtCODE As NnsTextBox.NnsTextBox
    Friend WithEvents lblCODE As System.Windows.Forms.Label
    Friend WithEvents lblZEIMU As System.Windows.Forms.Label
    Private WithEvents txtZEIMU As NnsTextBox.NnsTextBox
    Friend WithEvents lblMemo1 As System.Windows.Forms.Label
    Friend WithEvents CntHP As cntHaedPanel.cntHeadPanel
    Friend WithEvents lbl処理区分 As System.Windows.Forms.Label
    Friend WithEvents lblCODENm As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents txtHTEL As NnsTextBox.NnsTextBox
    Friend WithEvents lblFRIGANA As System.Windows.Forms.Label
    Private WithEvents txtHZIP As NnsTextBox.NnsTextBox
    Private WithEvents txtFURIGANA As NnsTextBox.NnsTextBox
    Friend WithEvents lblHZIP As System.Windows.Forms.Label
    Friend WithEvents lblHTEL As System.Windows.Forms.Label
    Private WithEvents txtHADDR As NnsTextBox.NnsTextBox
    Friend WithEvents lblHADDR As System.Windows.Forms.Label
    Friend WithEvents lblHNAME As System.Windows.Forms.Label
    Private WithEvents txtHNAME As NnsTextBox.NnsTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents txtUNAME As NnsTextBox.NnsTextBox
    Friend WithEvents lblUNAME As System.Windows.Forms.Label
    Private WithEvents txtUTEL As NnsTextBox.NnsTextBox
    Friend WithEvents lblUTEL As System.Windows.Forms.Label
    Friend WithEvents lblTTENPO As System.Windows.Forms.Label
    Friend WithEvents lblGKUBN As System.Windows.Forms.Label
    Private WithEvents txtGKUBN As NnsTextBox.NnsTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnTenpo As System.Windows.Forms.Button
    Friend WithEvents txtTTENPO As System.Windows.Forms.Label

End Class
