Partial Class frmSetting
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Me.Label60.Size = New System.Drawing.Size(100, 24)
        Me.Label60.TabIndex = 47
        Me.Label60.Text = "メールサーバー" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　　　(POP3,IMAP4)"
        '
        'txtPassWord_1
        '
        Me.txtPassWord_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPassWord_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPassWord_1.Location = New System.Drawing.Point(136, 201)
        Me.txtPassWord_1.Name = "txtPassWord_1"
        Me.txtPassWord_1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassWord_1.Size = New System.Drawing.Size(183, 19)
        Me.txtPassWord_1.TabIndex = 51
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label61.Location = New System.Drawing.Point(43, 181)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(89, 12)
        Me.Label61.TabIndex = 49
        Me.Label61.Text = "ユーザーアカウント"
        '
        'txtAccount_1
        '
        Me.txtAccount_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAccount_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtAccount_1.Location = New System.Drawing.Point(136, 178)
        Me.txtAccount_1.Name = "txtAccount_1"
        Me.txtAccount_1.Size = New System.Drawing.Size(269, 19)
        Me.txtAccount_1.TabIndex = 50
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label62.Location = New System.Drawing.Point(80, 204)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(52, 12)
        Me.Label62.TabIndex = 50
        Me.Label62.Text = "パスワード"
        '
        'txtServer_1
        '
        Me.txtServer_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtServer_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtServer_1.Location = New System.Drawing.Point(136, 90)
        Me.txtServer_1.Name = "txtServer_1"
        Me.txtServer_1.Size = New System.Drawing.Size(269, 19)
        Me.txtServer_1.TabIndex = 47
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label63.Location = New System.Drawing.Point(33, 227)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(99, 12)
        Me.Label63.TabIndex = 51
        Me.Label63.Text = "メールソフトのパス名"
        '
        'txtIdentity_1
        '
        Me.txtIdentity_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIdentity_1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtIdentity_1.Location = New System.Drawing.Point(136, 35)
        Me.txtIdentity_1.Name = "txtIdentity_1"
        Me.txtIdentity_1.Size = New System.Drawing.Size(269, 19)
        Me.txtIdentity_1.TabIndex = 44
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label64.Location = New System.Drawing.Point(27, 271)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(105, 12)
        Me.Label64.TabIndex = 52
        Me.Label64.Text = "パラメータが必要な時"
        '
        'btnMailSoft_1
        '
        Me.btnMailSoft_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnMailSoft_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMailSoft_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnMailSoft_1.Location = New System.Drawing.Point(135, 245)
        Me.btnMailSoft_1.Name = "btnMailSoft_1"
        Me.btnMailSoft_1.Size = New System.Drawing.Size(99, 21)
        Me.btnMailSoft_1.TabIndex = 55
        Me.btnMailSoft_1.Text = "メールソフト選択"
        Me.btnMailSoft_1.UseVisualStyleBackColor = False
        '
        'btnRef_1
        '
        Me.btnRef_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRef_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRef_1.Location = New System.Drawing.Point(358, 222)
        Me.btnRef_1.Name = "btnRef_1"
        Me.btnRef_1.Size = New System.Drawing.Size(47, 21)
        Me.btnRef_1.TabIndex = 54
        Me.btnRef_1.Text = "参照"
        Me.btnRef_1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.pnlTLS_2)
        Me.TabPage2.Controls.Add(Me.grpFromTo_2)
        Me.TabPage2.Controls.Add(Me.btnMailSoftExecute_2)
        Me.TabPage2.Controls.Add(Me.btnSetteiCheck_2)
        Me.TabPage2.Controls.Add(Me.btnPassWord_2)
        Me.TabPage2.Controls.Add(Me.Label65)
        Me.TabPage2.Controls.Add(Me.Label66)
        Me.TabPage2.Controls.Add(Me.txtPort_2)
        Me.TabPage2.Controls.Add(Me.chkSSL_2)
        Me.TabPage2.Controls.Add(Me.rbtIMAP4_2)
        Me.TabPage2.Controls.Add(Me.chkAccount_2)
        Me.TabPage2.Controls.Add(Me.rbtPop3_2)
        Me.TabPage2.Controls.Add(Me.txtParameter_2)
        Me.TabPage2.Controls.Add(Me.Label67)
        Me.TabPage2.Controls.Add(Me.txtMailSoft_2)
        Me.TabPage2.Controls.Add(Me.Label68)
        Me.TabPage2.Controls.Add(Me.txtPassWord_2)
        Me.TabPage2.Controls.Add(Me.Label69)
        Me.TabPage2.Controls.Add(Me.txtAccount_2)
        Me.TabPage2.Controls.Add(Me.Label70)
        Me.TabPage2.Controls.Add(Me.txtServer_2)
        Me.TabPage2.Controls.Add(Me.Label71)
        Me.TabPage2.Controls.Add(Me.txtIdentity_2)
        Me.TabPage2.Controls.Add(Me.Label72)
        Me.TabPage2.Controls.Add(Me.btnMailSoft_2)
        Me.TabPage2.Controls.Add(Me.btnRef_2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(428, 386)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'pnlTLS_2
        '
        Me.pnlTLS_2.Controls.Add(Me.chkTLS13_2)
        Me.pnlTLS_2.Controls.Add(Me.chkTLS12_2)
        Me.pnlTLS_2.Controls.Add(Me.chkTLS11_2)
        Me.pnlTLS_2.Controls.Add(Me.chkTLS10_2)
        Me.pnlTLS_2.Location = New System.Drawing.Point(156, 152)
        Me.pnlTLS_2.Name = "pnlTLS_2"
        Me.pnlTLS_2.Size = New System.Drawing.Size(266, 24)
        Me.pnlTLS_2.TabIndex = 69
        '
        'chkTLS13_2
        '
        Me.chkTLS13_2.AutoSize = True
        Me.chkTLS13_2.Location = New System.Drawing.Point(198, 4)
        Me.chkTLS13_2.Name = "chkTLS13_2"
        Me.chkTLS13_2.Size = New System.Drawing.Size(60, 16)
        Me.chkTLS13_2.TabIndex = 3
        Me.chkTLS13_2.Text = "TLS1.3"
        Me.chkTLS13_2.UseVisualStyleBackColor = True
        '
        'chkTLS12_2
        '
        Me.chkTLS12_2.AutoSize = True
        Me.chkTLS12_2.Location = New System.Drawing.Point(135, 4)
        Me.chkTLS12_2.Name = "chkTLS12_2"
        Me.chkTLS12_2.Size = New System.Drawing.Size(60, 16)
        Me.chkTLS12_2.TabIndex = 2
        Me.chkTLS12_2.Text = "TLS1.2"
        Me.chkTLS12_2.UseVisualStyleBackColor = True
        '
        'chkTLS11_2
        '
        Me.chkTLS11_2.AutoSize = True
        Me.chkTLS11_2.Location = New System.Drawing.Point(72, 4)
        Me.chkTLS11_2.Name = "chkTLS11_2"
        Me.chkTLS11_2.Size = New System.Drawing.Size(60, 16)
        Me.chkTLS11_2.TabIndex = 1
        Me.chkTLS11_2.Text = "TLS1.1"
        Me.chkTLS11_2.UseVisualStyleBackColor = True
        '
        'chkTLS10_2
        '
        Me.chkTLS10_2.AutoSize = True
        Me.chkTLS10_2.Location = New System.Drawing.Point(9, 4)
        Me.chkTLS10_2.Name = "chkTLS10_2"
        Me.chkTLS10_2.Size = New System.Drawing.Size(60, 16)
        Me.chkTLS10_2.TabIndex = 0
        Me.chkTLS10_2.Text = "TLS1.0"
        Me.chkTLS10_2.UseVisualStyleBackColor = True
        '
        'grpFromTo_2
        '
        Me.grpFromTo_2.Controls.Add(Me.chkFromTo_2)
        Me.grpFromTo_2.Controls.Add(Me.fromDTP_2)
        Me.grpFromTo_2.Controls.Add(Me.lblFromTo_2)
        Me.grpFromTo_2.Controls.Add(Me.toDTP_2)
        Me.grpFromTo_2.Location = New System.Drawing.Point(23, 334)
        Me.grpFromTo_2.Name = "grpFromTo_2"
        Me.grpFromTo_2.Size = New System.Drawing.Size(383, 39)
        Me.grpFromTo_2.TabIndex = 68
        Me.grpFromTo_2.TabStop = False
        '
        'chkFromTo_2
        '
        Me.chkFromTo_2.AutoSize = True
        Me.chkFromTo_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkFromTo_2.Location = New System.Drawing.Point(12, 16)
        Me.chkFromTo_2.Name = "chkFromTo_2"
        Me.chkFromTo_2.Size = New System.Drawing.Size(135, 16)
        Me.chkFromTo_2.TabIndex = 67
        Me.chkFromTo_2.Text = "指定した期間のみ稼働"
        Me.chkFromTo_2.UseVisualStyleBackColor = True
        '
        'fromDTP_2
        '
        Me.fromDTP_2.CustomFormat = "HH:mm"
        Me.fromDTP_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.fromDTP_2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.fromDTP_2.Location = New System.Drawing.Point(200, 11)
        Me.fromDTP_2.Name = "fromDTP_2"
        Me.fromDTP_2.ShowUpDown = True
        Me.fromDTP_2.Size = New System.Drawing.Size(71, 22)
        Me.fromDTP_2.TabIndex = 64
        '
        'lblFromTo_2
        '
        Me.lblFromTo_2.AutoSize = True
        Me.lblFromTo_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFromTo_2.Location = New System.Drawing.Point(276, 14)
        Me.lblFromTo_2.Name = "lblFromTo_2"
        Me.lblFromTo_2.Size = New System.Drawing.Size(23, 15)
        Me.lblFromTo_2.TabIndex = 66
        Me.lblFromTo_2.Text = "～"
        '
        'toDTP_2
        '
        Me.toDTP_2.CustomFormat = "HH:mm"
        Me.toDTP_2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.toDTP_2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.toDTP_2.Location = New System.Drawing.Point(304, 11)
        Me.toDTP_2.Name = "toDTP_2"
        Me.toDTP_2.ShowUpDown = True
        Me.toDTP_2.Size = New System.Drawing.Size(71, 22)
        Me.toDTP_2.TabIndex = 65
        '
        'btnMailSoftExecute_2
        '
        Me.btnMailSoftExecute_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnMailSoftExecute_2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMailSoftExecute_2.Location = New System.Drawing.Point(256, 245)
        Me.btnMailSoftExecute_2.Name = "btnMailSoftExecute_2"
        Me.btnMailSoftExecute_2.Size = New System.Drawing.Size(150, 21)
        Me.btnMailSoftExecute_2.TabIndex = 56
        Me.btnMailSoftExecute_2.Text = "メールソフト起動テスト"
        Me.btnMailSoftExecute_2.UseVisualStyleBackColor = False
        '
        'btnSetteiCheck_2
        '
        Me.btnSetteiCheck_2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSetteiCheck_2.Location = New System.Drawing.Point(238, 304)
        Me.btnSetteiCheck_2.Name = "btnSetteiCheck_2"
        Me.btnSetteiCheck_2.Size = New System.Drawing.Size(160, 25)
        Me.btnSetteiCheck_2.TabIndex = 57
        Me.btnSetteiCheck_2.Text = "アカウント設定のテスト"
        Me.btnSetteiCheck_2.UseVisualStyleBackColor = True
        '
        'btnPassWord_2
        '
        Me.btnPassWord_2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPassWord_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPassWord_2.Location = New System.Drawing.Point(321, 201)
        Me.btnPassWord_2.Name = "btnPassWord_2"
        Me.btnPassWord_2.Size = New System.Drawing.Size(84, 21)
        Me.btnPassWord_2.TabIndex = 52
        Me.btnPassWord_2.Text = "見ながら入力"
        Me.btnPassWord_2.UseVisualStyleBackColor = True
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label65.Location = New System.Drawing.Point(79, 118)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(53, 12)
        Me.Label65.TabIndex = 63
        Me.Label65.Text = "接続方法"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label66.Location = New System.Drawing.Point(140, 119)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(57, 12)
        Me.Label66.TabIndex = 62
        Me.Label66.Text = "ポート番号"
        '
        'txtPort_2
        '
        Me.txtPort_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPort_2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPort_2.Location = New System.Drawing.Point(200, 115)
        Me.txtPort_2.MaxLength = 5
        Me.txtPort_2.Name = "txtPort_2"
        Me.txtPort_2.Size = New System.Drawing.Size(71, 19)
        Me.txtPort_2.TabIndex = 48
        '
        'chkSSL_2
        '
        Me.chkSSL_2.AutoSize = True
        Me.chkSSL_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSSL_2.Location = New System.Drawing.Point(136, 136)
        Me.chkSSL_2.Name = "chkSSL_2"
        Me.chkSSL_2.Size = New System.Drawing.Size(291, 16)
        Me.chkSSL_2.TabIndex = 49
        Me.chkSSL_2.Text = "このサーバーはセキュリティで保護された接続(SSL)が必要"
        Me.chkSSL_2.UseVisualStyleBackColor = True
        '
        'rbtIMAP4_2
        '
        Me.rbtIMAP4_2.AutoSize = True
        Me.rbtIMAP4_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbtIMAP4_2.Location = New System.Drawing.Point(193, 68)
        Me.rbtIMAP4_2.Name = "rbtIMAP4_2"
        Me.rbtIMAP4_2.Size = New System.Drawing.Size(50, 16)
        Me.rbtIMAP4_2.TabIndex = 46
        Me.rbtIMAP4_2.TabStop = True
        Me.rbtIMAP4_2.Text = "IMAP"
        Me.rbtIMAP4_2.UseVisualStyleBackColor = True
        '
        'chkAccount_2
        '
        Me.chkAccount_2.AutoSize = True
        Me.chkAccount_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkAccount_2.Location = New System.Drawing.Point(2, 13)
        Me.chkAccount_2.Name = "chkAccount_2"
        Me.chkAccount_2.Size = New System.Drawing.Size(176, 16)
        Me.chkAccount_2.TabIndex = 43
        Me.chkAccount_2.Text = "このアカウントを一時停止する"
        Me.chkAccount_2.UseVisualStyleBackColor = True
        '
        'rbtPop3_2
        '
        Me.rbtPop3_2.AutoSize = True
        Me.rbtPop3_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbtPop3_2.Location = New System.Drawing.Point(136, 68)
        Me.rbtPop3_2.Name = "rbtPop3_2"
        Me.rbtPop3_2.Size = New System.Drawing.Size(45, 16)
        Me.rbtPop3_2.TabIndex = 45
        Me.rbtPop3_2.TabStop = True
        Me.rbtPop3_2.Text = "POP"
        Me.rbtPop3_2.UseVisualStyleBackColor = True
        '
        'txtParameter_2
        '
        Me.txtParameter_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtParameter_2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtParameter_2.Location = New System.Drawing.Point(136, 268)
        Me.txtParameter_2.Name = "txtParameter_2"
        Me.txtParameter_2.Size = New System.Drawing.Size(269, 19)
        Me.txtParameter_2.TabIndex = 56
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label67.Location = New System.Drawing.Point(23, 38)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(107, 12)
        Me.Label67.TabIndex = 46
        Me.Label67.Text = "識別名（なんでもOK）"
        '
        'txtMailSoft_2
        '
        Me.txtMailSoft_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMailSoft_2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtMailSoft_2.Location = New System.Drawing.Point(136, 224)
        Me.txtMailSoft_2.Name = "txtMailSoft_2"
        Me.txtMailSoft_2.Size = New System.Drawing.Size(221, 19)
        Me.txtMailSoft_2.TabIndex = 53
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label68.Location = New System.Drawing.Point(30, 79)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(100, 24)
        Me.Label68.TabIndex = 47
        Me.Label68.Text = "メールサーバー" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　　　(POP3,IMAP4)"
        '
        'txtPassWord_2
        '
        Me.txtPassWord_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPassWord_2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPassWord_2.Location = New System.Drawing.Point(136, 201)
        Me.txtPassWord_2.Name = "txtPassWord_2"
        Me.txtPassWord_2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassWord_2.Size = New System.Drawing.Size(183, 19)
        Me.txtPassWord_2.TabIndex = 51
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label69.Location = New System.Drawing.Point(43, 181)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(89, 12)
        Me.Label69.TabIndex = 49
        Me.Label69.Text = "ユーザーアカウント"
        '
        'txtAccount_2
        '
        Me.txtAccount_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAccount_2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtAccount_2.Location = New System.Drawing.Point(136, 178)
        Me.txtAccount_2.Name = "txtAccount_2"
        Me.txtAccount_2.Size = New System.Drawing.Size(269, 19)
        Me.txtAccount_2.TabIndex = 50
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label70.Location = New System.Drawing.Point(80, 204)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(52, 12)
        Me.Label70.TabIndex = 50
        Me.Label70.Text = "パスワード"
        '
        'txtServer_2
        '
        Me.txtServer_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtServer_2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtServer_2.Location = New System.Drawing.Point(136, 90)
        Me.txtServer_2.Name = "txtServer_2"
        Me.txtServer_2.Size = New System.Drawing.Size(269, 19)
        Me.txtServer_2.TabIndex = 47
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label71.Location = New System.Drawing.Point(33, 227)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(99, 12)
        Me.Label71.TabIndex = 51
        Me.Label71.Text = "メールソフトのパス名"
        '
        'txtIdentity_2
        '
        Me.txtIdentity_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIdentity_2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtIdentity_2.Location = New System.Drawing.Point(136, 35)
        Me.txtIdentity_2.Name = "txtIdentity_2"
        Me.txtIdentity_2.Size = New System.Drawing.Size(269, 19)
        Me.txtIdentity_2.TabIndex = 44
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label72.Location = New System.Drawing.Point(27, 271)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(105, 12)
        Me.Label72.TabIndex = 52
        Me.Label72.Text = "パラメータが必要な時"
        '
        'btnMailSoft_2
        '
        Me.btnMailSoft_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnMailSoft_2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMailSoft_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnMailSoft_2.Location = New System.Drawing.Point(135, 245)
        Me.btnMailSoft_2.Name = "btnMailSoft_2"
        Me.btnMailSoft_2.Size = New System.Drawing.Size(99, 21)
        Me.btnMailSoft_2.TabIndex = 55
        Me.btnMailSoft_2.Text = "メールソフト選択"
        Me.btnMailSoft_2.UseVisualStyleBackColor = False
        '
        'btnRef_2
        '
        Me.btnRef_2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRef_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRef_2.Location = New System.Drawing.Point(358, 222)
        Me.btnRef_2.Name = "btnRef_2"
        Me.btnRef_2.Size = New System.Drawing.Size(47, 21)
        Me.btnRef_2.TabIndex = 54
        Me.btnRef_2.Text = "参照"
        Me.btnRef_2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.pnlTLS_3)
        Me.TabPage3.Controls.Add(Me.grpFromTo_3)
        Me.TabPage3.Controls.Add(Me.btnMailSoftExecute_3)
        Me.TabPage3.Controls.Add(Me.btnSetteiCheck_3)
        Me.TabPage3.Controls.Add(Me.btnPassWord_3)
        Me.TabPage3.Controls.Add(Me.Label73)
        Me.TabPage3.Controls.Add(Me.Label74)
        Me.TabPage3.Controls.Add(Me.txtPort_3)
        Me.TabPage3.Controls.Add(Me.chkSSL_3)
        Me.TabPage3.Controls.Add(Me.rbtIMAP4_3)
        Me.TabPage3.Controls.Add(Me.chkAccount_3)
        Me.TabPage3.Controls.Add(Me.rbtPop3_3)
        Me.TabPage3.Controls.Add(Me.txtParameter_3)
        Me.TabPage3.Controls.Add(Me.Label75)
        Me.TabPage3.Controls.Add(Me.txtMailSoft_3)
        Me.TabPage3.Controls.Add(Me.Label76)
        Me.TabPage3.Controls.Add(Me.txtPassWord_3)
        Me.TabPage3.Controls.Add(Me.Label77)
        Me.TabPage3.Controls.Add(Me.txtAccount_3)
        Me.TabPage3.Controls.Add(Me.Label78)
        Me.TabPage3.Controls.Add(Me.txtServer_3)
        Me.TabPage3.Controls.Add(Me.Label79)
        Me.TabPage3.Controls.Add(Me.txtIdentity_3)
        Me.TabPage3.Controls.Add(Me.Label80)
        Me.TabPage3.Controls.Add(Me.btnMailSoft_3)
        Me.TabPage3.Controls.Add(Me.btnRef_3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(428, 386)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'pnlTLS_3
        '
        Me.pnlTLS_3.Controls.Add(Me.chkTLS13_3)
        Me.pnlTLS_3.Controls.Add(Me.chkTLS12_3)
        Me.pnlTLS_3.Controls.Add(Me.chkTLS11_3)
        Me.pnlTLS_3.Controls.Add(Me.chkTLS10_3)
        Me.pnlTLS_3.Location = New System.Drawing.Point(156, 152)
        Me.pnlTLS_3.Name = "pnlTLS_3"
        Me.pnlTLS_3.Size = New System.Drawing.Size(266, 24)
        Me.pnlTLS_3.TabIndex = 69
        '
        'chkTLS13_3
        '
        Me.chkTLS13_3.AutoSize = True
        Me.chkTLS13_3.Location = New System.Drawing.Point(198, 4)
        Me.chkTLS13_3.Name = "chkTLS13_3"
        Me.chkTLS13_3.Size = New System.Drawing.Size(60, 16)
        Me.chkTLS13_3.TabIndex = 3
        Me.chkTLS13_3.Text = "TLS1.3"
        Me.chkTLS13_3.UseVisualStyleBackColor = True
        '
        'chkTLS12_3
        '
        Me.chkTLS12_3.AutoSize = True
        Me.chkTLS12_3.Location = New System.Drawing.Point(135, 4)
        Me.chkTLS12_3.Name = "chkTLS12_3"
        Me.chkTLS12_3.Size = New System.Drawing.Size(60, 16)
        Me.chkTLS12_3.TabIndex = 2
        Me.chkTLS12_3.Text = "TLS1.2"
        Me.chkTLS12_3.UseVisualStyleBackColor = True
        '
        'chkTLS11_3
        '
        Me.chkTLS11_3.AutoSize = True
        Me.chkTLS11_3.Location = New System.Drawing.Point(72, 4)
        Me.chkTLS11_3.Name = "chkTLS11_3"
        Me.chkTLS11_3.Size = New System.Drawing.Size(60, 16)
        Me.chkTLS11_3.TabIndex = 1
        Me.chkTLS11_3.Text = "TLS1.1"
        Me.chkTLS11_3.UseVisualStyleBackColor = True
        '
        'chkTLS10_3
        '
        Me.chkTLS10_3.AutoSize = True
        Me.chkTLS10_3.Location = New System.Drawing.Point(9, 4)
        Me.chkTLS10_3.Name = "chkTLS10_3"
        Me.chkTLS10_3.Size = New System.Drawing.Size(60, 16)
        Me.chkTLS10_3.TabIndex = 0
        Me.chkTLS10_3.Text = "TLS1.0"
        Me.chkTLS10_3.UseVisualStyleBackColor = True
        '
        'grpFromTo_3
        '
        Me.grpFromTo_3.Controls.Add(Me.chkFromTo_3)
        Me.grpFromTo_3.Controls.Add(Me.fromDTP_3)
        Me.grpFromTo_3.Controls.Add(Me.lblFromTo_3)
        Me.grpFromTo_3.Controls.Add(Me.toDTP_3)
        Me.grpFromTo_3.Location = New System.Drawing.Point(23, 334)
        Me.grpFromTo_3.Name = "grpFromTo_3"
        Me.grpFromTo_3.Size = New System.Drawing.Size(383, 39)
        Me.grpFromTo_3.TabIndex = 68
        Me.grpFromTo_3.TabStop = False
        '
        'chkFromTo_3
        '
        Me.chkFromTo_3.AutoSize = True
        Me.chkFromTo_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkFromTo_3.Location = New System.Drawing.Point(12, 16)
        Me.chkFromTo_3.Name = "chkFromTo_3"
        Me.chkFromTo_3.Size = New System.Drawing.Size(135, 16)
        Me.chkFromTo_3.TabIndex = 67
        Me.chkFromTo_3.Text = "指定した期間のみ稼働"
        Me.chkFromTo_3.UseVisualStyleBackColor = True
        '
        'fromDTP_3
        '
        Me.fromDTP_3.CustomFormat = "HH:mm"
        Me.fromDTP_3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.fromDTP_3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.fromDTP_3.Location = New System.Drawing.Point(200, 11)
        Me.fromDTP_3.Name = "fromDTP_3"
        Me.fromDTP_3.ShowUpDown = True
        Me.fromDTP_3.Size = New System.Drawing.Size(71, 22)
        Me.fromDTP_3.TabIndex = 64
        '
        'lblFromTo_3
        '
        Me.lblFromTo_3.AutoSize = True
        Me.lblFromTo_3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFromTo_3.Location = New System.Drawing.Point(276, 14)
        Me.lblFromTo_3.Name = "lblFromTo_3"
        Me.lblFromTo_3.Size = New System.Drawing.Size(23, 15)
        Me.lblFromTo_3.TabIndex = 66
        Me.lblFromTo_3.Text = "～"
        '
        'toDTP_3
        '
        Me.toDTP_3.CustomFormat = "HH:mm"
        Me.toDTP_3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.toDTP_3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.toDTP_3.Location = New System.Drawing.Point(304, 11)
        Me.toDTP_3.Name = "toDTP_3"
        Me.toDTP_3.ShowUpDown = True
        Me.toDTP_3.Size = New System.Drawing.Size(71, 22)
        Me.toDTP_3.TabIndex = 65
        '
        'btnMailSoftExecute_3
        '
        Me.btnMailSoftExecute_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnMailSoftExecute_3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMailSoftExecute_3.Location = New System.Drawing.Point(256, 245)
        Me.btnMailSoftExecute_3.Name = "btnMailSoftExecute_3"
        Me.btnMailSoftExecute_3.Size = New System.Drawing.Size(150, 21)
        Me.btnMailSoftExecute_3.TabIndex = 56
        Me.btnMailSoftExecute_3.Text = "メールソフト起動テスト"
        Me.btnMailSoftExecute_3.UseVisualStyleBackColor = False
        '
        'btnSetteiCheck_3
        '
        Me.btnSetteiCheck_3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSetteiCheck_3.Location = New System.Drawing.Point(238, 304)
        Me.btnSetteiCheck_3.Name = "btnSetteiCheck_3"
        Me.btnSetteiCheck_3.Size = New System.Drawing.Size(160, 25)
        Me.btnSetteiCheck_3.TabIndex = 57
        Me.btnSetteiCheck_3.Text = "アカウント設定のテスト"
        Me.btnSetteiCheck_3.UseVisualStyleBackColor = True
        '
        'btnPassWord_3
        '
        Me.btnPassWord_3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPassWord_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPassWord_3.Location = New System.Drawing.Point(321, 201)
        Me.btnPassWord_3.Name = "btnPassWord_3"
        Me.btnPassWord_3.Size = New System.Drawing.Size(84, 21)
        Me.btnPassWord_3.TabIndex = 52
        Me.btnPassWord_3.Text = "見ながら入力"
        Me.btnPassWord_3.UseVisualStyleBackColor = True
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label73.Location = New System.Drawing.Point(79, 118)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(53, 12)
        Me.Label73.TabIndex = 63
        Me.Label73.Text = "接続方法"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label74.Location = New System.Drawing.Point(140, 119)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(57, 12)
        Me.Label74.TabIndex = 62
        Me.Label74.Text = "ポート番号"
        '
        'txtPort_3
        '
        Me.txtPort_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPort_3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPort_3.Location = New System.Drawing.Point(200, 115)
        Me.txtPort_3.MaxLength = 5
        Me.txtPort_3.Name = "txtPort_3"
        Me.txtPort_3.Size = New System.Drawing.Size(71, 19)
        Me.txtPort_3.TabIndex = 48
        '
        'chkSSL_3
        '
        Me.chkSSL_3.AutoSize = True
        Me.chkSSL_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSSL_3.Location = New System.Drawing.Point(136, 136)
        Me.chkSSL_3.Name = "chkSSL_3"
        Me.chkSSL_3.Size = New System.Drawing.Size(291, 16)
        Me.chkSSL_3.TabIndex = 49
        Me.chkSSL_3.Text = "このサーバーはセキュリティで保護された接続(SSL)が必要"
        Me.chkSSL_3.UseVisualStyleBackColor = True
        '
        'rbtIMAP4_3
        '
        Me.rbtIMAP4_3.AutoSize = True
        Me.rbtIMAP4_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbtIMAP4_3.Location = New System.Drawing.Point(193, 68)
        Me.rbtIMAP4_3.Name = "rbtIMAP4_3"
        Me.rbtIMAP4_3.Size = New System.Drawing.Size(50, 16)
        Me.rbtIMAP4_3.TabIndex = 46
        Me.rbtIMAP4_3.TabStop = True
        Me.rbtIMAP4_3.Text = "IMAP"
        Me.rbtIMAP4_3.UseVisualStyleBackColor = True
        '
        'chkAccount_3
        '
        Me.chkAccount_3.AutoSize = True
        Me.chkAccount_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkAccount_3.Location = New System.Drawing.Point(2, 13)
        Me.chkAccount_3.Name = "chkAccount_3"
        Me.chkAccount_3.Size = New System.Drawing.Size(176, 16)
        Me.chkAccount_3.TabIndex = 43
        Me.chkAccount_3.Text = "このアカウントを一時停止する"
        Me.chkAccount_3.UseVisualStyleBackColor = True
        '
        'rbtPop3_3
        '
        Me.rbtPop3_3.AutoSize = True
        Me.rbtPop3_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbtPop3_3.Location = New System.Drawing.Point(136, 68)
        Me.rbtPop3_3.Name = "rbtPop3_3"
        Me.rbtPop3_3.Size = New System.Drawing.Size(45, 16)
        Me.rbtPop3_3.TabIndex = 45
        Me.rbtPop3_3.TabStop = True
        Me.rbtPop3_3.Text = "POP"
        Me.rbtPop3_3.UseVisualStyleBackColor = True
        '
        'txtParameter_3
        '
        Me.txtParameter_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtParameter_3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtParameter_3.Location = New System.Drawing.Point(136, 268)
        Me.txtParameter_3.Name = "txtParameter_3"
        Me.txtParameter_3.Size = New System.Drawing.Size(269, 19)
        Me.txtParameter_3.TabIndex = 56
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label75.Location = New System.Drawing.Point(23, 38)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(107, 12)
        Me.Label75.TabIndex = 46
        Me.Label75.Text = "識別名（なんでもOK）"
        '
        'txtMailSoft_3
        '
        Me.txtMailSoft_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMailSoft_3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtMailSoft_3.Location = New System.Drawing.Point(136, 224)
        Me.txtMailSoft_3.Name = "txtMailSoft_3"
        Me.txtMailSoft_3.Size = New System.Drawing.Size(221, 19)
        Me.txtMailSoft_3.TabIndex = 53
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label76.Location = New System.Drawing.Point(30, 79)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(100, 24)
        Me.Label76.TabIndex = 47
        Me.Label76.Text = "メールサーバー" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　　　(POP3,IMAP4)"
        '
        'txtPassWord_3
        '
        Me.txtPassWord_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPassWord_3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPassWord_3.Location = New System.Drawing.Point(136, 201)
        Me.txtPassWord_3.Name = "txtPassWord_3"
        Me.txtPassWord_3.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassWord_3.Size = New System.Drawing.Size(183, 19)
        Me.txtPassWord_3.TabIndex = 51
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label77.Location = New System.Drawing.Point(43, 181)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(89, 12)
        Me.Label77.TabIndex = 49
        Me.Label77.Text = "ユーザーアカウント"
        '
        'txtAccount_3
        '
        Me.txtAccount_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAccount_3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtAccount_3.Location = New System.Drawing.Point(136, 178)
        Me.txtAccount_3.Name = "txtAccount_3"
        Me.txtAccount_3.Size = New System.Drawing.Size(269, 19)
        Me.txtAccount_3.TabIndex = 50
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label78.Location = New System.Drawing.Point(80, 204)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(52, 12)
        Me.Label78.TabIndex = 50
        Me.Label78.Text = "パスワード"
        '
        'txtServer_3
        '
        Me.txtServer_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtServer_3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtServer_3.Location = New System.Drawing.Point(136, 90)
        Me.txtServer_3.Name = "txtServer_3"
        Me.txtServer_3.Size = New System.Drawing.Size(269, 19)
        Me.txtServer_3.TabIndex = 47
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label79.Location = New System.Drawing.Point(33, 227)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(99, 12)
        Me.Label79.TabIndex = 51
        Me.Label79.Text = "メールソフトのパス名"
        '
        'txtIdentity_3
        '
        Me.txtIdentity_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIdentity_3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtIdentity_3.Location = New System.Drawing.Point(136, 35)
        Me.txtIdentity_3.Name = "txtIdentity_3"
        Me.txtIdentity_3.Size = New System.Drawing.Size(269, 19)
        Me.txtIdentity_3.TabIndex = 44
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label80.Location = New System.Drawing.Point(27, 271)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(105, 12)
        Me.Label80.TabIndex = 52
        Me.Label80.Text = "パラメータが必要な時"
        '
        'btnMailSoft_3
        '
        Me.btnMailSoft_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnMailSoft_3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMailSoft_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnMailSoft_3.Location = New System.Drawing.Point(135, 245)
        Me.btnMailSoft_3.Name = "btnMailSoft_3"
        Me.btnMailSoft_3.Size = New System.Drawing.Size(99, 21)
        Me.btnMailSoft_3.TabIndex = 55
        Me.btnMailSoft_3.Text = "メールソフト選択"
        Me.btnMailSoft_3.UseVisualStyleBackColor = False
        '
        'btnRef_3
        '
        Me.btnRef_3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRef_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRef_3.Location = New System.Drawing.Point(358, 222)
        Me.btnRef_3.Name = "btnRef_3"
        Me.btnRef_3.Size = New System.Drawing.Size(47, 21)
        Me.btnRef_3.TabIndex = 54
        Me.btnRef_3.Text = "参照"
        Me.btnRef_3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.pnlTLS_4)
        Me.TabPage4.Controls.Add(Me.grpFromTo_4)
        Me.TabPage4.Controls.Add(Me.btnMailSoftExecute_4)
        Me.TabPage4.Controls.Add(Me.btnSetteiCheck_4)
        Me.TabPage4.Controls.Add(Me.btnPassWord_4)
        Me.TabPage4.Controls.Add(Me.Label81)
        Me.TabPage4.Controls.Add(Me.Label82)
        Me.TabPage4.Controls.Add(Me.txtPort_4)
        Me.TabPage4.Controls.Add(Me.chkSSL_4)
        Me.TabPage4.Controls.Add(Me.rbtIMAP4_4)
        Me.TabPage4.Controls.Add(Me.chkAccount_4)
        Me.TabPage4.Controls.Add(Me.rbtPop3_4)
        Me.TabPage4.Controls.Add(Me.txtParameter_4)
        Me.TabPage4.Controls.Add(Me.Label83)
        Me.TabPage4.Controls.Add(Me.txtMailSoft_4)
        Me.TabPage4.Controls.Add(Me.Label84)
        Me.TabPage4.Controls.Add(Me.txtPassWord_4)
        Me.TabPage4.Controls.Add(Me.Label85)
        Me.TabPage4.Controls.Add(Me.txtAccount_4)
        Me.TabPage4.Controls.Add(Me.Label86)
        Me.TabPage4.Controls.Add(Me.txtServer_4)
        Me.TabPage4.Controls.Add(Me.Label87)
        Me.TabPage4.Controls.Add(Me.txtIdentity_4)
        Me.TabPage4.Controls.Add(Me.Label88)
        Me.TabPage4.Controls.Add(Me.btnMailSoft_4)
        Me.TabPage4.Controls.Add(Me.btnRef_4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(428, 386)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'pnlTLS_4
        '
        Me.pnlTLS_4.Controls.Add(Me.chkTLS13_4)
        Me.pnlTLS_4.Controls.Add(Me.chkTLS12_4)
        Me.pnlTLS_4.Controls.Add(Me.chkTLS11_4)
        Me.pnlTLS_4.Controls.Add(Me.chkTLS10_4)
        Me.pnlTLS_4.Location = New System.Drawing.Point(156, 152)
        Me.pnlTLS_4.Name = "pnlTLS_4"
        Me.pnlTLS_4.Size = New System.Drawing.Size(266, 24)
        Me.pnlTLS_4.TabIndex = 69
        '
        'chkTLS13_4
        '
        Me.chkTLS13_4.AutoSize = True
        Me.chkTLS13_4.Location = New System.Drawing.Point(198, 4)
        Me.chkTLS13_4.Name = "chkTLS13_4"
        Me.chkTLS13_4.Size = New System.Drawing.Size(60, 16)
        Me.chkTLS13_4.TabIndex = 3
        Me.chkTLS13_4.Text = "TLS1.3"
        Me.chkTLS13_4.UseVisualStyleBackColor = True
        '
        'chkTLS12_4
        '
        Me.chkTLS12_4.AutoSize = True
        Me.chkTLS12_4.Location = New System.Drawing.Point(135, 4)
        Me.chkTLS12_4.Name = "chkTLS12_4"
        Me.chkTLS12_4.Size = New System.Drawing.Size(60, 16)
        Me.chkTLS12_4.TabIndex = 2
        Me.chkTLS12_4.Text = "TLS1.2"
        Me.chkTLS12_4.UseVisualStyleBackColor = True
        '
        'chkTLS11_4
        '
        Me.chkTLS11_4.AutoSize = True
        Me.chkTLS11_4.Location = New System.Drawing.Point(72, 4)
        Me.chkTLS11_4.Name = "chkTLS11_4"
        Me.chkTLS11_4.Size = New System.Drawing.Size(60, 16)
        Me.chkTLS11_4.TabIndex = 1
        Me.chkTLS11_4.Text = "TLS1.1"
        Me.chkTLS11_4.UseVisualStyleBackColor = True
        '
        'chkTLS10_4
        '
        Me.chkTLS10_4.AutoSize = True
        Me.chkTLS10_4.Location = New System.Drawing.Point(9, 4)
        Me.chkTLS10_4.Name = "chkTLS10_4"
        Me.chkTLS10_4.Size = New System.Drawing.Size(60, 16)
        Me.chkTLS10_4.TabIndex = 0
        Me.chkTLS10_4.Text = "TLS1.0"
        Me.chkTLS10_4.UseVisualStyleBackColor = True
        '
        'grpFromTo_4
        '
        Me.grpFromTo_4.Controls.Add(Me.chkFromTo_4)
        Me.grpFromTo_4.Controls.Add(Me.fromDTP_4)
        Me.grpFromTo_4.Controls.Add(Me.lblFromTo_4)
        Me.grpFromTo_4.Controls.Add(Me.toDTP_4)
        Me.grpFromTo_4.Location = New System.Drawing.Point(23, 334)
        Me.grpFromTo_4.Name = "grpFromTo_4"
        Me.grpFromTo_4.Size = New System.Drawing.Size(383, 39)
        Me.grpFromTo_4.TabIndex = 68
        Me.grpFromTo_4.TabStop = False
        '
        'chkFromTo_4
        '
        Me.chkFromTo_4.AutoSize = True
        Me.chkFromTo_4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkFromTo_4.Location = New System.Drawing.Point(12, 16)
        Me.chkFromTo_4.Name = "chkFromTo_4"
        Me.chkFromTo_4.Size = New System.Drawing.Size(135, 16)
        Me.chkFromTo_4.TabIndex = 67
        Me.chkFromTo_4.Text = "指定した期間のみ稼働"
        Me.chkFromTo_4.UseVisualStyleBackColor = True
        '
        'fromDTP_4
        '
        Me.fromDTP_4.CustomFormat = "HH:mm"
        Me.fromDTP_4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.fromDTP_4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.fromDTP_4.Location = New System.Drawing.Point(200, 11)
        Me.fromDTP_4.Name = "fromDTP_4"
        Me.fromDTP_4.ShowUpDown = True
        Me.fromDTP_4.Size = New System.Drawing.Size(71, 22)
        Me.fromDTP_4.TabIndex = 64
        '
        'lblFromTo_4
        '
        Me.lblFromTo_4.AutoSize = True
        Me.lblFromTo_4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFromTo_4.Location = New System.Drawing.Point(276, 14)
        Me.lblFromTo_4.Name = "lblFromTo_4"
        Me.lblFromTo_4.Size = New System.Drawing.Size(23, 15)
        Me.lblFromTo_4.TabIndex = 66
        Me.lblFromTo_4.Text = "～"
        '
        'toDTP_4
        '
        Me.toDTP_4.CustomFormat = "HH:mm"
        Me.toDTP_4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.toDTP_4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.toDTP_4.Location = New System.Drawing.Point(304, 11)
        Me.toDTP_4.Name = "toDTP_4"
        Me.toDTP_4.ShowUpDown = True
        Me.toDTP_4.Size = New System.Drawing.Size(71, 22)
        Me.toDTP_4.TabIndex = 65
        '
        'btnMailSoftExecute_4
        '
        Me.btnMailSoftExecute_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnMailSoftExecute_4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMailSoftExecute_4.Location = New System.Drawing.Point(256, 245)
        Me.btnMailSoftExecute_4.Name = "btnMailSoftExecute_4"
        Me.btnMailSoftExecute_4.Size = New System.Drawing.Size(150, 21)
        Me.btnMailSoftExecute_4.TabIndex = 56
        Me.btnMailSoftExecute_4.Text = "メールソフト起動テスト"
        Me.btnMailSoftExecute_4.UseVisualStyleBackColor = False
        '
        'btnSetteiCheck_4
        '
        Me.btnSetteiCheck_4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSetteiCheck_4.Location = New System.Drawing.Point(238, 304)
        Me.btnSetteiCheck_4.Name = "btnSetteiCheck_4"
        Me.btnSetteiCheck_4.Size = New System.Drawing.Size(160, 25)
        Me.btnSetteiCheck_4.TabIndex = 57
        Me.btnSetteiCheck_4.Text = "アカウント設定のテスト"
        Me.btnSetteiCheck_4.UseVisualStyleBackColor = True
        '
        'btnPassWord_4
        '
        Me.btnPassWord_4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPassWord_4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPassWord_4.Location = New System.Drawing.Point(321, 201)
        Me.btnPassWord_4.Name = "btnPassWord_4"
        Me.btnPassWord_4.Size = New System.Drawing.Size(84, 21)
        Me.btnPassWord_4.TabIndex = 52
        Me.btnPassWord_4.Text = "見ながら入力"
        Me.btnPassWord_4.UseVisualStyleBackColor = True
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label81.Location = New System.Drawing.Point(79, 118)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(53, 12)
        Me.Label81.TabIndex = 63
        Me.Label81.Text = "接続方法"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label82.Location = New System.Drawing.Point(140, 119)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(57, 12)
        Me.Label82.TabIndex = 62
        Me.Label82.Text = "ポート番号"
        '
        'txtPort_4
        '
        Me.txtPort_4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPort_4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPort_4.Location = New System.Drawing.Point(200, 115)
        Me.txtPort_4.MaxLength = 5
        Me.txtPort_4.Name = "txtPort_4"
        Me.txtPort_4.Size = New System.Drawing.Size(71, 19)
        Me.txtPort_4.TabIndex = 48
        '
        'chkSSL_4
        '
        Me.chkSSL_4.AutoSize = True
        Me.chkSSL_4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSSL_4.Location = New System.Drawing.Point(136, 136)
        Me.chkSSL_4.Name = "chkSSL_4"
        Me.chkSSL_4.Size = New System.Drawing.Size(291, 16)
        Me.chkSSL_4.TabIndex = 49
        Me.chkSSL_4.Text = "このサーバーはセキュリティで保護された接続(SSL)が必要"
        Me.chkSSL_4.UseVisualStyleBackColor = True
        '
        'rbtIMAP4_4
        '
        Me.rbtIMAP4_4.AutoSize = True
        Me.rbtIMAP4_4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbtIMAP4_4.Location = New System.Drawing.Point(193, 68)
        Me.rbtIMAP4_4.Name = "rbtIMAP4_4"
        Me.rbtIMAP4_4.Size = New System.Drawing.Size(50, 16)
        Me.rbtIMAP4_4.TabIndex = 46
        Me.rbtIMAP4_4.TabStop = True
        Me.rbtIMAP4_4.Text = "IMAP"
        Me.rbtIMAP4_4.UseVisualStyleBackColor = True
        '
        'chkAccount_4
        '
        Me.chkAccount_4.AutoSize = True
        Me.chkAccount_4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkAccount_4.Location = New System.Drawing.Point(2, 13)
        Me.chkAccount_4.Name = "chkAccount_4"
        Me.chkAccount_4.Size = New System.Drawing.Size(176, 16)
        Me.chkAccount_4.TabIndex = 43
        Me.chkAccount_4.Text = "このアカウントを一時停止する"
        Me.chkAccount_4.UseVisualStyleBackColor = True
        '
        'rbtPop3_4
        '
        Me.rbtPop3_4.AutoSize = True
        Me.rbtPop3_4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbtPop3_4.Location = New System.Drawing.Point(136, 68)
        Me.rbtPop3_4.Name = "rbtPop3_4"
        Me.rbtPop3_4.Size = New System.Drawing.Size(45, 16)
        Me.rbtPop3_4.TabIndex = 45
        Me.rbtPop3_4.TabStop = True
        Me.rbtPop3_4.Text = "POP"
        Me.rbtPop3_4.UseVisualStyleBackColor = True
        '
        'txtParameter_4
        '
        Me.txtParameter_4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtParameter_4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtParameter_4.Location = New System.Drawing.Point(136, 268)
        Me.txtParameter_4.Name = "txtParameter_4"
        Me.txtParameter_4.Size = New System.Drawing.Size(269, 19)
        Me.txtParameter_4.TabIndex = 56
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label83.Location = New System.Drawing.Point(23, 38)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(107, 12)
        Me.Label83.TabIndex = 46
        Me.Label83.Text = "識別名（なんでもOK）"
        '
        'txtMailSoft_4
        '
        Me.txtMailSoft_4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMailSoft_4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtMailSoft_4.Location = New System.Drawing.Point(136, 224)
        Me.txtMailSoft_4.Name = "txtMailSoft_4"
        Me.txtMailSoft_4.Size = New System.Drawing.Size(221, 19)
        Me.txtMailSoft_4.TabIndex = 53
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label84.Location = New System.Drawing.Point(30, 79)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(100, 24)
        Me.Label84.TabIndex = 47
        Me.Label84.Text = "メールサーバー" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　　　(POP3,IMAP4)"
        '
        'txtPassWord_4
        '
        Me.txtPassWord_4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPassWord_4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPassWord_4.Location = New System.Drawing.Point(136, 201)
        Me.txtPassWord_4.Name = "txtPassWord_4"
        Me.txtPassWord_4.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassWord_4.Size = New System.Drawing.Size(183, 19)
        Me.txtPassWord_4.TabIndex = 51
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label85.Location = New System.Drawing.Point(43, 181)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(89, 12)
        Me.Label85.TabIndex = 49
        Me.Label85.Text = "ユーザーアカウント"
        '
        'txtAccount_4
        '
        Me.txtAccount_4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAccount_4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtAccount_4.Location = New System.Drawing.Point(136, 178)
        Me.txtAccount_4.Name = "txtAccount_4"
        Me.txtAccount_4.Size = New System.Drawing.Size(269, 19)
        Me.txtAccount_4.TabIndex = 50
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label86.Location = New System.Drawing.Point(80, 204)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(52, 12)
        Me.Label86.TabIndex = 50
        Me.Label86.Text = "パスワード"
        '
        'txtServer_4
        '
        Me.txtServer_4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtServer_4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtServer_4.Location = New System.Drawing.Point(136, 90)
        Me.txtServer_4.Name = "txtServer_4"
        Me.txtServer_4.Size = New System.Drawing.Size(269, 19)
        Me.txtServer_4.TabIndex = 47
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label87.Location = New System.Drawing.Point(33, 227)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(99, 12)
        Me.Label87.TabIndex = 51
        Me.Label87.Text = "メールソフトのパス名"
        '
        'txtIdentity_4
        '
        Me.txtIdentity_4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIdentity_4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtIdentity_4.Location = New System.Drawing.Point(136, 35)
        Me.txtIdentity_4.Name = "txtIdentity_4"
        Me.txtIdentity_4.Size = New System.Drawing.Size(269, 19)
        Me.txtIdentity_4.TabIndex = 44
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label88.Location = New System.Drawing.Point(27, 271)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(105, 12)
        Me.Label88.TabIndex = 52
        Me.Label88.Text = "パラメータが必要な時"
        '
        'btnMailSoft_4
        '
        Me.btnMailSoft_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnMailSoft_4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMailSoft_4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnMailSoft_4.Location = New System.Drawing.Point(135, 245)
        Me.btnMailSoft_4.Name = "btnMailSoft_4"
        Me.btnMailSoft_4.Size = New System.Drawing.Size(99, 21)
        Me.btnMailSoft_4.TabIndex = 55
        Me.btnMailSoft_4.Text = "メールソフト選択"
        Me.btnMailSoft_4.UseVisualStyleBackColor = False
        '
        'btnRef_4
        '
        Me.btnRef_4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRef_4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRef_4.Location = New System.Drawing.Point(358, 222)
        Me.btnRef_4.Name = "btnRef_4"
        Me.btnRef_4.Size = New System.Drawing.Size(47, 21)
        Me.btnRef_4.TabIndex = 54
        Me.btnRef_4.Text = "参照"
        Me.btnRef_4.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.pnlTLS_5)
        Me.TabPage5.Controls.Add(Me.grpFromTo_5)
        Me.TabPage5.Controls.Add(Me.btnMailSoftExecute_5)
        Me.TabPage5.Controls.Add(Me.btnSetteiCheck_5)
        Me.TabPage5.Controls.Add(Me.btnPassWord_5)
        Me.TabPage5.Controls.Add(Me.Label89)
        Me.TabPage5.Controls.Add(Me.Label90)
        Me.TabPage5.Controls.Add(Me.txtPort_5)
        Me.TabPage5.Controls.Add(Me.chkSSL_5)
        Me.TabPage5.Controls.Add(Me.rbtIMAP4_5)
        Me.TabPage5.Controls.Add(Me.chkAccount_5)
        Me.TabPage5.Controls.Add(Me.rbtPop3_5)
    End Sub

End Class
