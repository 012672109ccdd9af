Partial Class frmSetting
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetting))
        Me.TabPage5.Controls.Add(Me.txtParameter_5)
        Me.TabPage5.Controls.Add(Me.Label91)
        Me.TabPage5.Controls.Add(Me.txtMailSoft_5)
        Me.TabPage5.Controls.Add(Me.Label92)
        Me.TabPage5.Controls.Add(Me.txtPassWord_5)
        Me.TabPage5.Controls.Add(Me.Label93)
        Me.TabPage5.Controls.Add(Me.txtAccount_5)
        Me.TabPage5.Controls.Add(Me.Label94)
        Me.TabPage5.Controls.Add(Me.txtServer_5)
        Me.TabPage5.Controls.Add(Me.Label95)
        Me.TabPage5.Controls.Add(Me.txtIdentity_5)
        Me.TabPage5.Controls.Add(Me.Label96)
        Me.TabPage5.Controls.Add(Me.btnMailSoft_5)
        Me.TabPage5.Controls.Add(Me.btnRef_5)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(428, 386)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'pnlTLS_5
        '
        Me.pnlTLS_5.Controls.Add(Me.chkTLS13_5)
        Me.pnlTLS_5.Controls.Add(Me.chkTLS12_5)
        Me.pnlTLS_5.Controls.Add(Me.chkTLS11_5)
        Me.pnlTLS_5.Controls.Add(Me.chkTLS10_5)
        Me.pnlTLS_5.Location = New System.Drawing.Point(156, 152)
        Me.pnlTLS_5.Name = "pnlTLS_5"
        Me.pnlTLS_5.Size = New System.Drawing.Size(266, 24)
        Me.pnlTLS_5.TabIndex = 69
        '
        'chkTLS13_5
        '
        Me.chkTLS13_5.AutoSize = True
        Me.chkTLS13_5.Location = New System.Drawing.Point(198, 4)
        Me.chkTLS13_5.Name = "chkTLS13_5"
        Me.chkTLS13_5.Size = New System.Drawing.Size(60, 16)
        Me.chkTLS13_5.TabIndex = 3
        Me.chkTLS13_5.Text = "TLS1.3"
        Me.chkTLS13_5.UseVisualStyleBackColor = True
        '
        'chkTLS12_5
        '
        Me.chkTLS12_5.AutoSize = True
        Me.chkTLS12_5.Location = New System.Drawing.Point(135, 4)
        Me.chkTLS12_5.Name = "chkTLS12_5"
        Me.chkTLS12_5.Size = New System.Drawing.Size(60, 16)
        Me.chkTLS12_5.TabIndex = 2
        Me.chkTLS12_5.Text = "TLS1.2"
        Me.chkTLS12_5.UseVisualStyleBackColor = True
        '
        'chkTLS11_5
        '
        Me.chkTLS11_5.AutoSize = True
        Me.chkTLS11_5.Location = New System.Drawing.Point(72, 4)
        Me.chkTLS11_5.Name = "chkTLS11_5"
        Me.chkTLS11_5.Size = New System.Drawing.Size(60, 16)
        Me.chkTLS11_5.TabIndex = 1
        Me.chkTLS11_5.Text = "TLS1.1"
        Me.chkTLS11_5.UseVisualStyleBackColor = True
        '
        'chkTLS10_5
        '
        Me.chkTLS10_5.AutoSize = True
        Me.chkTLS10_5.Location = New System.Drawing.Point(9, 4)
        Me.chkTLS10_5.Name = "chkTLS10_5"
        Me.chkTLS10_5.Size = New System.Drawing.Size(60, 16)
        Me.chkTLS10_5.TabIndex = 0
        Me.chkTLS10_5.Text = "TLS1.0"
        Me.chkTLS10_5.UseVisualStyleBackColor = True
        '
        'grpFromTo_5
        '
        Me.grpFromTo_5.Controls.Add(Me.chkFromTo_5)
        Me.grpFromTo_5.Controls.Add(Me.fromDTP_5)
        Me.grpFromTo_5.Controls.Add(Me.lblFromTo_5)
        Me.grpFromTo_5.Controls.Add(Me.toDTP_5)
        Me.grpFromTo_5.Location = New System.Drawing.Point(23, 334)
        Me.grpFromTo_5.Name = "grpFromTo_5"
        Me.grpFromTo_5.Size = New System.Drawing.Size(383, 39)
        Me.grpFromTo_5.TabIndex = 68
        Me.grpFromTo_5.TabStop = False
        '
        'chkFromTo_5
        '
        Me.chkFromTo_5.AutoSize = True
        Me.chkFromTo_5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkFromTo_5.Location = New System.Drawing.Point(12, 16)
        Me.chkFromTo_5.Name = "chkFromTo_5"
        Me.chkFromTo_5.Size = New System.Drawing.Size(135, 16)
        Me.chkFromTo_5.TabIndex = 67
        Me.chkFromTo_5.Text = "指定した期間のみ稼働"
        Me.chkFromTo_5.UseVisualStyleBackColor = True
        '
        'fromDTP_5
        '
        Me.fromDTP_5.CustomFormat = "HH:mm"
        Me.fromDTP_5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.fromDTP_5.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.fromDTP_5.Location = New System.Drawing.Point(200, 11)
        Me.fromDTP_5.Name = "fromDTP_5"
        Me.fromDTP_5.ShowUpDown = True
        Me.fromDTP_5.Size = New System.Drawing.Size(71, 22)
        Me.fromDTP_5.TabIndex = 64
        '
        'lblFromTo_5
        '
        Me.lblFromTo_5.AutoSize = True
        Me.lblFromTo_5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFromTo_5.Location = New System.Drawing.Point(276, 14)
        Me.lblFromTo_5.Name = "lblFromTo_5"
        Me.lblFromTo_5.Size = New System.Drawing.Size(23, 15)
        Me.lblFromTo_5.TabIndex = 66
        Me.lblFromTo_5.Text = "～"
        '
        'toDTP_5
        '
        Me.toDTP_5.CustomFormat = "HH:mm"
        Me.toDTP_5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.toDTP_5.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.toDTP_5.Location = New System.Drawing.Point(304, 11)
        Me.toDTP_5.Name = "toDTP_5"
        Me.toDTP_5.ShowUpDown = True
        Me.toDTP_5.Size = New System.Drawing.Size(71, 22)
        Me.toDTP_5.TabIndex = 65
        '
        'btnMailSoftExecute_5
        '
        Me.btnMailSoftExecute_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnMailSoftExecute_5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMailSoftExecute_5.Location = New System.Drawing.Point(256, 245)
        Me.btnMailSoftExecute_5.Name = "btnMailSoftExecute_5"
        Me.btnMailSoftExecute_5.Size = New System.Drawing.Size(150, 21)
        Me.btnMailSoftExecute_5.TabIndex = 56
        Me.btnMailSoftExecute_5.Text = "メールソフト起動テスト"
        Me.btnMailSoftExecute_5.UseVisualStyleBackColor = False
        '
        'btnSetteiCheck_5
        '
        Me.btnSetteiCheck_5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSetteiCheck_5.Location = New System.Drawing.Point(238, 304)
        Me.btnSetteiCheck_5.Name = "btnSetteiCheck_5"
        Me.btnSetteiCheck_5.Size = New System.Drawing.Size(160, 25)
        Me.btnSetteiCheck_5.TabIndex = 57
        Me.btnSetteiCheck_5.Text = "アカウント設定のテスト"
        Me.btnSetteiCheck_5.UseVisualStyleBackColor = True
        '
        'btnPassWord_5
        '
        Me.btnPassWord_5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPassWord_5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPassWord_5.Location = New System.Drawing.Point(321, 201)
        Me.btnPassWord_5.Name = "btnPassWord_5"
        Me.btnPassWord_5.Size = New System.Drawing.Size(84, 21)
        Me.btnPassWord_5.TabIndex = 52
        Me.btnPassWord_5.Text = "見ながら入力"
        Me.btnPassWord_5.UseVisualStyleBackColor = True
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label89.Location = New System.Drawing.Point(79, 118)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(53, 12)
        Me.Label89.TabIndex = 63
        Me.Label89.Text = "接続方法"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label90.Location = New System.Drawing.Point(140, 119)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(57, 12)
        Me.Label90.TabIndex = 62
        Me.Label90.Text = "ポート番号"
        '
        'txtPort_5
        '
        Me.txtPort_5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPort_5.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPort_5.Location = New System.Drawing.Point(200, 115)
        Me.txtPort_5.MaxLength = 5
        Me.txtPort_5.Name = "txtPort_5"
        Me.txtPort_5.Size = New System.Drawing.Size(71, 19)
        Me.txtPort_5.TabIndex = 48
        '
        'chkSSL_5
        '
        Me.chkSSL_5.AutoSize = True
        Me.chkSSL_5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSSL_5.Location = New System.Drawing.Point(136, 136)
        Me.chkSSL_5.Name = "chkSSL_5"
        Me.chkSSL_5.Size = New System.Drawing.Size(291, 16)
        Me.chkSSL_5.TabIndex = 49
        Me.chkSSL_5.Text = "このサーバーはセキュリティで保護された接続(SSL)が必要"
        Me.chkSSL_5.UseVisualStyleBackColor = True
        '
        'rbtIMAP4_5
        '
        Me.rbtIMAP4_5.AutoSize = True
        Me.rbtIMAP4_5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbtIMAP4_5.Location = New System.Drawing.Point(193, 68)
        Me.rbtIMAP4_5.Name = "rbtIMAP4_5"
        Me.rbtIMAP4_5.Size = New System.Drawing.Size(50, 16)
        Me.rbtIMAP4_5.TabIndex = 46
        Me.rbtIMAP4_5.TabStop = True
        Me.rbtIMAP4_5.Text = "IMAP"
        Me.rbtIMAP4_5.UseVisualStyleBackColor = True
        '
        'chkAccount_5
        '
        Me.chkAccount_5.AutoSize = True
        Me.chkAccount_5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkAccount_5.Location = New System.Drawing.Point(2, 13)
        Me.chkAccount_5.Name = "chkAccount_5"
        Me.chkAccount_5.Size = New System.Drawing.Size(176, 16)
        Me.chkAccount_5.TabIndex = 43
        Me.chkAccount_5.Text = "このアカウントを一時停止する"
        Me.chkAccount_5.UseVisualStyleBackColor = True
        '
        'rbtPop3_5
        '
        Me.rbtPop3_5.AutoSize = True
        Me.rbtPop3_5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbtPop3_5.Location = New System.Drawing.Point(136, 68)
        Me.rbtPop3_5.Name = "rbtPop3_5"
        Me.rbtPop3_5.Size = New System.Drawing.Size(45, 16)
        Me.rbtPop3_5.TabIndex = 45
        Me.rbtPop3_5.TabStop = True
        Me.rbtPop3_5.Text = "POP"
        Me.rbtPop3_5.UseVisualStyleBackColor = True
        '
        'txtParameter_5
        '
        Me.txtParameter_5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtParameter_5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtParameter_5.Location = New System.Drawing.Point(136, 268)
        Me.txtParameter_5.Name = "txtParameter_5"
        Me.txtParameter_5.Size = New System.Drawing.Size(269, 19)
        Me.txtParameter_5.TabIndex = 56
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label91.Location = New System.Drawing.Point(23, 38)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(107, 12)
        Me.Label91.TabIndex = 46
        Me.Label91.Text = "識別名（なんでもOK）"
        '
        'txtMailSoft_5
        '
        Me.txtMailSoft_5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMailSoft_5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtMailSoft_5.Location = New System.Drawing.Point(136, 224)
        Me.txtMailSoft_5.Name = "txtMailSoft_5"
        Me.txtMailSoft_5.Size = New System.Drawing.Size(221, 19)
        Me.txtMailSoft_5.TabIndex = 53
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label92.Location = New System.Drawing.Point(30, 79)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(100, 24)
        Me.Label92.TabIndex = 47
        Me.Label92.Text = "メールサーバー" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　　　(POP3,IMAP4)"
        '
        'txtPassWord_5
        '
        Me.txtPassWord_5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPassWord_5.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPassWord_5.Location = New System.Drawing.Point(136, 201)
        Me.txtPassWord_5.Name = "txtPassWord_5"
        Me.txtPassWord_5.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassWord_5.Size = New System.Drawing.Size(183, 19)
        Me.txtPassWord_5.TabIndex = 51
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label93.Location = New System.Drawing.Point(43, 181)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(89, 12)
        Me.Label93.TabIndex = 49
        Me.Label93.Text = "ユーザーアカウント"
        '
        'txtAccount_5
        '
        Me.txtAccount_5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAccount_5.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtAccount_5.Location = New System.Drawing.Point(136, 178)
        Me.txtAccount_5.Name = "txtAccount_5"
        Me.txtAccount_5.Size = New System.Drawing.Size(269, 19)
        Me.txtAccount_5.TabIndex = 50
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label94.Location = New System.Drawing.Point(80, 204)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(52, 12)
        Me.Label94.TabIndex = 50
        Me.Label94.Text = "パスワード"
        '
        'txtServer_5
        '
        Me.txtServer_5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtServer_5.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtServer_5.Location = New System.Drawing.Point(136, 90)
        Me.txtServer_5.Name = "txtServer_5"
        Me.txtServer_5.Size = New System.Drawing.Size(269, 19)
        Me.txtServer_5.TabIndex = 47
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label95.Location = New System.Drawing.Point(33, 227)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(99, 12)
        Me.Label95.TabIndex = 51
        Me.Label95.Text = "メールソフトのパス名"
        '
        'txtIdentity_5
        '
        Me.txtIdentity_5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIdentity_5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtIdentity_5.Location = New System.Drawing.Point(136, 35)
        Me.txtIdentity_5.Name = "txtIdentity_5"
        Me.txtIdentity_5.Size = New System.Drawing.Size(269, 19)
        Me.txtIdentity_5.TabIndex = 44
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label96.Location = New System.Drawing.Point(27, 271)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(105, 12)
        Me.Label96.TabIndex = 52
        Me.Label96.Text = "パラメータが必要な時"
        '
        'btnMailSoft_5
        '
        Me.btnMailSoft_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnMailSoft_5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMailSoft_5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnMailSoft_5.Location = New System.Drawing.Point(135, 245)
        Me.btnMailSoft_5.Name = "btnMailSoft_5"
        Me.btnMailSoft_5.Size = New System.Drawing.Size(99, 21)
        Me.btnMailSoft_5.TabIndex = 55
        Me.btnMailSoft_5.Text = "メールソフト選択"
        Me.btnMailSoft_5.UseVisualStyleBackColor = False
        '
        'btnRef_5
        '
        Me.btnRef_5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRef_5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRef_5.Location = New System.Drawing.Point(358, 222)
        Me.btnRef_5.Name = "btnRef_5"
        Me.btnRef_5.Size = New System.Drawing.Size(47, 21)
        Me.btnRef_5.TabIndex = 54
        Me.btnRef_5.Text = "参照"
        Me.btnRef_5.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.pnlTLS_6)
        Me.TabPage6.Controls.Add(Me.grpFromTo_6)
        Me.TabPage6.Controls.Add(Me.btnMailSoftExecute_6)
        Me.TabPage6.Controls.Add(Me.btnSetteiCheck_6)
        Me.TabPage6.Controls.Add(Me.btnPassWord_6)
        Me.TabPage6.Controls.Add(Me.Label97)
        Me.TabPage6.Controls.Add(Me.Label98)
        Me.TabPage6.Controls.Add(Me.txtPort_6)
        Me.TabPage6.Controls.Add(Me.chkSSL_6)
        Me.TabPage6.Controls.Add(Me.rbtIMAP4_6)
        Me.TabPage6.Controls.Add(Me.chkAccount_6)
        Me.TabPage6.Controls.Add(Me.rbtPop3_6)
        Me.TabPage6.Controls.Add(Me.txtParameter_6)
        Me.TabPage6.Controls.Add(Me.Label99)
        Me.TabPage6.Controls.Add(Me.txtMailSoft_6)
        Me.TabPage6.Controls.Add(Me.Label100)
        Me.TabPage6.Controls.Add(Me.txtPassWord_6)
        Me.TabPage6.Controls.Add(Me.Label101)
        Me.TabPage6.Controls.Add(Me.txtAccount_6)
        Me.TabPage6.Controls.Add(Me.Label102)
        Me.TabPage6.Controls.Add(Me.txtServer_6)
        Me.TabPage6.Controls.Add(Me.Label103)
        Me.TabPage6.Controls.Add(Me.txtIdentity_6)
        Me.TabPage6.Controls.Add(Me.Label104)
        Me.TabPage6.Controls.Add(Me.btnMailSoft_6)
        Me.TabPage6.Controls.Add(Me.btnRef_6)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(428, 386)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "TabPage6"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'pnlTLS_6
        '
        Me.pnlTLS_6.Controls.Add(Me.chkTLS13_6)
        Me.pnlTLS_6.Controls.Add(Me.chkTLS12_6)
        Me.pnlTLS_6.Controls.Add(Me.chkTLS11_6)
        Me.pnlTLS_6.Controls.Add(Me.chkTLS10_6)
        Me.pnlTLS_6.Location = New System.Drawing.Point(156, 152)
        Me.pnlTLS_6.Name = "pnlTLS_6"
        Me.pnlTLS_6.Size = New System.Drawing.Size(266, 24)
        Me.pnlTLS_6.TabIndex = 69
        '
        'chkTLS13_6
        '
        Me.chkTLS13_6.AutoSize = True
        Me.chkTLS13_6.Location = New System.Drawing.Point(198, 4)
        Me.chkTLS13_6.Name = "chkTLS13_6"
        Me.chkTLS13_6.Size = New System.Drawing.Size(60, 16)
        Me.chkTLS13_6.TabIndex = 3
        Me.chkTLS13_6.Text = "TLS1.3"
        Me.chkTLS13_6.UseVisualStyleBackColor = True
        '
        'chkTLS12_6
        '
        Me.chkTLS12_6.AutoSize = True
        Me.chkTLS12_6.Location = New System.Drawing.Point(135, 4)
        Me.chkTLS12_6.Name = "chkTLS12_6"
        Me.chkTLS12_6.Size = New System.Drawing.Size(60, 16)
        Me.chkTLS12_6.TabIndex = 2
        Me.chkTLS12_6.Text = "TLS1.2"
        Me.chkTLS12_6.UseVisualStyleBackColor = True
        '
        'chkTLS11_6
        '
        Me.chkTLS11_6.AutoSize = True
        Me.chkTLS11_6.Location = New System.Drawing.Point(72, 4)
        Me.chkTLS11_6.Name = "chkTLS11_6"
        Me.chkTLS11_6.Size = New System.Drawing.Size(60, 16)
        Me.chkTLS11_6.TabIndex = 1
        Me.chkTLS11_6.Text = "TLS1.1"
        Me.chkTLS11_6.UseVisualStyleBackColor = True
        '
        'chkTLS10_6
        '
        Me.chkTLS10_6.AutoSize = True
        Me.chkTLS10_6.Location = New System.Drawing.Point(9, 4)
        Me.chkTLS10_6.Name = "chkTLS10_6"
        Me.chkTLS10_6.Size = New System.Drawing.Size(60, 16)
        Me.chkTLS10_6.TabIndex = 0
        Me.chkTLS10_6.Text = "TLS1.0"
        Me.chkTLS10_6.UseVisualStyleBackColor = True
        '
        'grpFromTo_6
        '
        Me.grpFromTo_6.Controls.Add(Me.chkFromTo_6)
        Me.grpFromTo_6.Controls.Add(Me.fromDTP_6)
        Me.grpFromTo_6.Controls.Add(Me.lblFromTo_6)
        Me.grpFromTo_6.Controls.Add(Me.toDTP_6)
        Me.grpFromTo_6.Location = New System.Drawing.Point(23, 334)
        Me.grpFromTo_6.Name = "grpFromTo_6"
        Me.grpFromTo_6.Size = New System.Drawing.Size(383, 39)
        Me.grpFromTo_6.TabIndex = 68
        Me.grpFromTo_6.TabStop = False
        '
        'chkFromTo_6
        '
        Me.chkFromTo_6.AutoSize = True
        Me.chkFromTo_6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkFromTo_6.Location = New System.Drawing.Point(12, 16)
        Me.chkFromTo_6.Name = "chkFromTo_6"
        Me.chkFromTo_6.Size = New System.Drawing.Size(135, 16)
        Me.chkFromTo_6.TabIndex = 67
        Me.chkFromTo_6.Text = "指定した期間のみ稼働"
        Me.chkFromTo_6.UseVisualStyleBackColor = True
        '
        'fromDTP_6
        '
        Me.fromDTP_6.CustomFormat = "HH:mm"
        Me.fromDTP_6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.fromDTP_6.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.fromDTP_6.Location = New System.Drawing.Point(200, 11)
        Me.fromDTP_6.Name = "fromDTP_6"
        Me.fromDTP_6.ShowUpDown = True
        Me.fromDTP_6.Size = New System.Drawing.Size(71, 22)
        Me.fromDTP_6.TabIndex = 64
        '
        'lblFromTo_6
        '
        Me.lblFromTo_6.AutoSize = True
        Me.lblFromTo_6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFromTo_6.Location = New System.Drawing.Point(276, 14)
        Me.lblFromTo_6.Name = "lblFromTo_6"
        Me.lblFromTo_6.Size = New System.Drawing.Size(23, 15)
        Me.lblFromTo_6.TabIndex = 66
        Me.lblFromTo_6.Text = "～"
        '
        'toDTP_6
        '
        Me.toDTP_6.CustomFormat = "HH:mm"
        Me.toDTP_6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.toDTP_6.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.toDTP_6.Location = New System.Drawing.Point(304, 11)
        Me.toDTP_6.Name = "toDTP_6"
        Me.toDTP_6.ShowUpDown = True
        Me.toDTP_6.Size = New System.Drawing.Size(71, 22)
        Me.toDTP_6.TabIndex = 65
        '
        'btnMailSoftExecute_6
        '
        Me.btnMailSoftExecute_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnMailSoftExecute_6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMailSoftExecute_6.Location = New System.Drawing.Point(256, 245)
        Me.btnMailSoftExecute_6.Name = "btnMailSoftExecute_6"
        Me.btnMailSoftExecute_6.Size = New System.Drawing.Size(150, 21)
        Me.btnMailSoftExecute_6.TabIndex = 56
        Me.btnMailSoftExecute_6.Text = "メールソフト起動テスト"
        Me.btnMailSoftExecute_6.UseVisualStyleBackColor = False
        '
        'btnSetteiCheck_6
        '
        Me.btnSetteiCheck_6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSetteiCheck_6.Location = New System.Drawing.Point(238, 304)
        Me.btnSetteiCheck_6.Name = "btnSetteiCheck_6"
        Me.btnSetteiCheck_6.Size = New System.Drawing.Size(160, 25)
        Me.btnSetteiCheck_6.TabIndex = 57
        Me.btnSetteiCheck_6.Text = "アカウント設定のテスト"
        Me.btnSetteiCheck_6.UseVisualStyleBackColor = True
        '
        'btnPassWord_6
        '
        Me.btnPassWord_6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPassWord_6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPassWord_6.Location = New System.Drawing.Point(321, 201)
        Me.btnPassWord_6.Name = "btnPassWord_6"
        Me.btnPassWord_6.Size = New System.Drawing.Size(84, 21)
        Me.btnPassWord_6.TabIndex = 52
        Me.btnPassWord_6.Text = "見ながら入力"
        Me.btnPassWord_6.UseVisualStyleBackColor = True
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label97.Location = New System.Drawing.Point(79, 118)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(53, 12)
        Me.Label97.TabIndex = 63
        Me.Label97.Text = "接続方法"
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label98.Location = New System.Drawing.Point(140, 119)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(57, 12)
        Me.Label98.TabIndex = 62
        Me.Label98.Text = "ポート番号"
        '
        'txtPort_6
        '
        Me.txtPort_6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPort_6.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPort_6.Location = New System.Drawing.Point(200, 115)
        Me.txtPort_6.MaxLength = 5
        Me.txtPort_6.Name = "txtPort_6"
        Me.txtPort_6.Size = New System.Drawing.Size(71, 19)
        Me.txtPort_6.TabIndex = 48
        '
        'chkSSL_6
        '
        Me.chkSSL_6.AutoSize = True
        Me.chkSSL_6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSSL_6.Location = New System.Drawing.Point(136, 136)
        Me.chkSSL_6.Name = "chkSSL_6"
        Me.chkSSL_6.Size = New System.Drawing.Size(291, 16)
        Me.chkSSL_6.TabIndex = 49
        Me.chkSSL_6.Text = "このサーバーはセキュリティで保護された接続(SSL)が必要"
        Me.chkSSL_6.UseVisualStyleBackColor = True
        '
        'rbtIMAP4_6
        '
        Me.rbtIMAP4_6.AutoSize = True
        Me.rbtIMAP4_6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbtIMAP4_6.Location = New System.Drawing.Point(193, 68)
        Me.rbtIMAP4_6.Name = "rbtIMAP4_6"
        Me.rbtIMAP4_6.Size = New System.Drawing.Size(50, 16)
        Me.rbtIMAP4_6.TabIndex = 46
        Me.rbtIMAP4_6.TabStop = True
        Me.rbtIMAP4_6.Text = "IMAP"
        Me.rbtIMAP4_6.UseVisualStyleBackColor = True
        '
        'chkAccount_6
        '
        Me.chkAccount_6.AutoSize = True
        Me.chkAccount_6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkAccount_6.Location = New System.Drawing.Point(2, 13)
        Me.chkAccount_6.Name = "chkAccount_6"
        Me.chkAccount_6.Size = New System.Drawing.Size(176, 16)
        Me.chkAccount_6.TabIndex = 43
        Me.chkAccount_6.Text = "このアカウントを一時停止する"
        Me.chkAccount_6.UseVisualStyleBackColor = True
        '
        'rbtPop3_6
        '
        Me.rbtPop3_6.AutoSize = True
        Me.rbtPop3_6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbtPop3_6.Location = New System.Drawing.Point(136, 68)
        Me.rbtPop3_6.Name = "rbtPop3_6"
        Me.rbtPop3_6.Size = New System.Drawing.Size(45, 16)
        Me.rbtPop3_6.TabIndex = 45
        Me.rbtPop3_6.TabStop = True
        Me.rbtPop3_6.Text = "POP"
        Me.rbtPop3_6.UseVisualStyleBackColor = True
        '
        'txtParameter_6
        '
        Me.txtParameter_6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtParameter_6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtParameter_6.Location = New System.Drawing.Point(136, 268)
        Me.txtParameter_6.Name = "txtParameter_6"
        Me.txtParameter_6.Size = New System.Drawing.Size(269, 19)
        Me.txtParameter_6.TabIndex = 56
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label99.Location = New System.Drawing.Point(23, 38)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(107, 12)
        Me.Label99.TabIndex = 46
        Me.Label99.Text = "識別名（なんでもOK）"
        '
        'txtMailSoft_6
        '
        Me.txtMailSoft_6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMailSoft_6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtMailSoft_6.Location = New System.Drawing.Point(136, 224)
        Me.txtMailSoft_6.Name = "txtMailSoft_6"
        Me.txtMailSoft_6.Size = New System.Drawing.Size(221, 19)
        Me.txtMailSoft_6.TabIndex = 53
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label100.Location = New System.Drawing.Point(30, 79)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(100, 24)
        Me.Label100.TabIndex = 47
        Me.Label100.Text = "メールサーバー" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　　　(POP3,IMAP4)"
        '
        'txtPassWord_6
        '
        Me.txtPassWord_6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPassWord_6.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPassWord_6.Location = New System.Drawing.Point(136, 201)
        Me.txtPassWord_6.Name = "txtPassWord_6"
        Me.txtPassWord_6.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassWord_6.Size = New System.Drawing.Size(183, 19)
        Me.txtPassWord_6.TabIndex = 51
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label101.Location = New System.Drawing.Point(43, 181)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(89, 12)
        Me.Label101.TabIndex = 49
        Me.Label101.Text = "ユーザーアカウント"
        '
        'txtAccount_6
        '
        Me.txtAccount_6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAccount_6.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtAccount_6.Location = New System.Drawing.Point(136, 178)
        Me.txtAccount_6.Name = "txtAccount_6"
        Me.txtAccount_6.Size = New System.Drawing.Size(269, 19)
        Me.txtAccount_6.TabIndex = 50
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label102.Location = New System.Drawing.Point(80, 204)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(52, 12)
        Me.Label102.TabIndex = 50
        Me.Label102.Text = "パスワード"
        '
        'txtServer_6
        '
        Me.txtServer_6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtServer_6.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtServer_6.Location = New System.Drawing.Point(136, 90)
        Me.txtServer_6.Name = "txtServer_6"
        Me.txtServer_6.Size = New System.Drawing.Size(269, 19)
        Me.txtServer_6.TabIndex = 47
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label103.Location = New System.Drawing.Point(33, 227)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(99, 12)
        Me.Label103.TabIndex = 51
        Me.Label103.Text = "メールソフトのパス名"
        '
        'txtIdentity_6
        '
        Me.txtIdentity_6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtIdentity_6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtIdentity_6.Location = New System.Drawing.Point(136, 35)
        Me.txtIdentity_6.Name = "txtIdentity_6"
        Me.txtIdentity_6.Size = New System.Drawing.Size(269, 19)
        Me.txtIdentity_6.TabIndex = 44
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label104.Location = New System.Drawing.Point(27, 271)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(105, 12)
        Me.Label104.TabIndex = 52
        Me.Label104.Text = "パラメータが必要な時"
        '
        'btnMailSoft_6
        '
        Me.btnMailSoft_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnMailSoft_6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMailSoft_6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnMailSoft_6.Location = New System.Drawing.Point(135, 245)
        Me.btnMailSoft_6.Name = "btnMailSoft_6"
        Me.btnMailSoft_6.Size = New System.Drawing.Size(99, 21)
        Me.btnMailSoft_6.TabIndex = 55
        Me.btnMailSoft_6.Text = "メールソフト選択"
        Me.btnMailSoft_6.UseVisualStyleBackColor = False
        '
        'btnRef_6
        '
        Me.btnRef_6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRef_6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRef_6.Location = New System.Drawing.Point(358, 222)
        Me.btnRef_6.Name = "btnRef_6"
        Me.btnRef_6.Size = New System.Drawing.Size(47, 21)
        Me.btnRef_6.TabIndex = 54
        Me.btnRef_6.Text = "参照"
        Me.btnRef_6.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 425)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(154, 12)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "全アカウントのメールチェック間隔"
        '
        'nUDtInterval
        '
        Me.nUDtInterval.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.nUDtInterval.Location = New System.Drawing.Point(174, 421)
        Me.nUDtInterval.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nUDtInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDtInterval.Name = "nUDtInterval"
        Me.nUDtInterval.Size = New System.Drawing.Size(50, 19)
        Me.nUDtInterval.TabIndex = 7
        Me.nUDtInterval.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(230, 425)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(17, 12)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "分"
        '
        'Note02
        '
        Me.Note02.AutoScroll = True
        Me.Note02.Controls.Add(Me.txtSpeechMemo)
        Me.Note02.Controls.Add(Me.chkNoMailNoSound)
        Me.Note02.Controls.Add(Me.chkNoSound)
        Me.Note02.Controls.Add(Me.Label14)
        Me.Note02.Controls.Add(Me.GroupBox2)
        Me.Note02.Controls.Add(Me.GroupBox1)
        Me.Note02.Controls.Add(Me.Label13)
        Me.Note02.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Note02.Location = New System.Drawing.Point(0, 0)
        Me.Note02.Name = "Note02"
        Me.Note02.Size = New System.Drawing.Size(449, 452)
        Me.Note02.TabIndex = 1
        '
        'txtSpeechMemo
        '
        Me.txtSpeechMemo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSpeechMemo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txtSpeechMemo.Location = New System.Drawing.Point(72, 147)
        Me.txtSpeechMemo.Multiline = True
        Me.txtSpeechMemo.Name = "txtSpeechMemo"
        Me.txtSpeechMemo.ReadOnly = True
        Me.txtSpeechMemo.Size = New System.Drawing.Size(365, 103)
        Me.txtSpeechMemo.TabIndex = 19
        Me.txtSpeechMemo.Text = resources.GetString("txtSpeechMemo.Text")
        '
        'chkNoMailNoSound
        '
        Me.chkNoMailNoSound.AutoSize = True
        Me.chkNoMailNoSound.Location = New System.Drawing.Point(24, 359)
        Me.chkNoMailNoSound.Name = "chkNoMailNoSound"
        Me.chkNoMailNoSound.Size = New System.Drawing.Size(232, 16)
        Me.chkNoMailNoSound.TabIndex = 18
        Me.chkNoMailNoSound.Text = "着信メールが無い時は、着信音は鳴らさない"
        Me.chkNoMailNoSound.UseVisualStyleBackColor = True
        '
        'chkNoSound
        '
        Me.chkNoSound.AutoSize = True
        Me.chkNoSound.Location = New System.Drawing.Point(25, 338)
        Me.chkNoSound.Name = "chkNoSound"
        Me.chkNoSound.Size = New System.Drawing.Size(118, 16)
        Me.chkNoSound.TabIndex = 17
        Me.chkNoSound.Text = "着信音は鳴らさない"
        Me.chkNoSound.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Location = New System.Drawing.Point(139, 314)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(295, 12)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "※　合成音声は、株式会社アクエスト社の技術を使っています"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbtOffSpeech)
        Me.GroupBox2.Controls.Add(Me.txtOffSoundPath)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.rbtOffFile)
        Me.GroupBox2.Controls.Add(Me.btnOffSoundPathRef)
        Me.GroupBox2.Controls.Add(Me.btnOffSpeechPath)
        Me.GroupBox2.Controls.Add(Me.btnOffSoundPath)
        Me.GroupBox2.Controls.Add(Me.btnOffSpeechDefault)
        Me.GroupBox2.Controls.Add(Me.txtOffSpeechPath)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 177)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(428, 127)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.TabStop = False
        '
        'rbtOffSpeech
        '
        Me.rbtOffSpeech.AutoSize = True
        Me.rbtOffSpeech.Location = New System.Drawing.Point(6, 66)
        Me.rbtOffSpeech.Name = "rbtOffSpeech"
        Me.rbtOffSpeech.Size = New System.Drawing.Size(71, 16)
        Me.rbtOffSpeech.TabIndex = 13
        Me.rbtOffSpeech.TabStop = True
        Me.rbtOffSpeech.Text = "合成音声"
        Me.rbtOffSpeech.UseVisualStyleBackColor = True
        '
        'txtOffSoundPath
        '
        Me.txtOffSoundPath.Location = New System.Drawing.Point(29, 38)
        Me.txtOffSoundPath.Name = "txtOffSoundPath"
        Me.txtOffSoundPath.Size = New System.Drawing.Size(284, 19)
        Me.txtOffSoundPath.TabIndex = 10
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(6, 1)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(112, 12)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = " 着信メールがないとき "
        '
        'rbtOffFile
        '
        Me.rbtOffFile.AutoSize = True
        Me.rbtOffFile.Location = New System.Drawing.Point(6, 16)
        Me.rbtOffFile.Name = "rbtOffFile"
        Me.rbtOffFile.Size = New System.Drawing.Size(109, 16)
        Me.rbtOffFile.TabIndex = 9
        Me.rbtOffFile.TabStop = True
        Me.rbtOffFile.Text = "ファイルを指定する"
        Me.rbtOffFile.UseVisualStyleBackColor = True
        '
        'btnOffSoundPathRef
        '
        Me.btnOffSoundPathRef.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOffSoundPathRef.Location = New System.Drawing.Point(359, 38)
        Me.btnOffSoundPathRef.Name = "btnOffSoundPathRef"
        Me.btnOffSoundPathRef.Size = New System.Drawing.Size(59, 20)
        Me.btnOffSoundPathRef.TabIndex = 12
        Me.btnOffSoundPathRef.Text = "参照"
        Me.btnOffSoundPathRef.UseVisualStyleBackColor = True
        '
        'btnOffSpeechPath
        '
        Me.btnOffSpeechPath.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOffSpeechPath.Location = New System.Drawing.Point(319, 88)
        Me.btnOffSpeechPath.Name = "btnOffSpeechPath"
        Me.btnOffSpeechPath.Size = New System.Drawing.Size(39, 20)
        Me.btnOffSpeechPath.TabIndex = 15
        Me.btnOffSpeechPath.Text = "♪"
        Me.btnOffSpeechPath.UseVisualStyleBackColor = True
        '
        'btnOffSoundPath
        '
        Me.btnOffSoundPath.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOffSoundPath.Location = New System.Drawing.Point(319, 38)
        Me.btnOffSoundPath.Name = "btnOffSoundPath"
        Me.btnOffSoundPath.Size = New System.Drawing.Size(39, 20)
        Me.btnOffSoundPath.TabIndex = 11
        Me.btnOffSoundPath.Text = "♪"
        Me.btnOffSoundPath.UseVisualStyleBackColor = True
        '
        'btnOffSpeechDefault
        '
        Me.btnOffSpeechDefault.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOffSpeechDefault.Location = New System.Drawing.Point(359, 88)
        Me.btnOffSpeechDefault.Name = "btnOffSpeechDefault"
        Me.btnOffSpeechDefault.Size = New System.Drawing.Size(59, 20)
        Me.btnOffSpeechDefault.TabIndex = 16
        Me.btnOffSpeechDefault.Text = "元に戻す"
        Me.btnOffSpeechDefault.UseVisualStyleBackColor = True
        '
        'txtOffSpeechPath
        '
        Me.txtOffSpeechPath.Location = New System.Drawing.Point(30, 88)
        Me.txtOffSpeechPath.Name = "txtOffSpeechPath"
        Me.txtOffSpeechPath.Size = New System.Drawing.Size(283, 19)
        Me.txtOffSpeechPath.TabIndex = 14
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtOnSpeech)
        Me.GroupBox1.Controls.Add(Me.txtOnSoundPath)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.rbtOnFile)
        Me.GroupBox1.Controls.Add(Me.btnOnSoundPathRef)
        Me.GroupBox1.Controls.Add(Me.btnOnSpeechPath)
        Me.GroupBox1.Controls.Add(Me.btnOnSoundPath)
        Me.GroupBox1.Controls.Add(Me.btnOnSpeechDefault)
        Me.GroupBox1.Controls.Add(Me.txtOnSpeechPath)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 38)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(428, 127)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        '
        'rbtOnSpeech
        '
        Me.rbtOnSpeech.AutoSize = True
        Me.rbtOnSpeech.Location = New System.Drawing.Point(6, 66)
        Me.rbtOnSpeech.Name = "rbtOnSpeech"
        Me.rbtOnSpeech.Size = New System.Drawing.Size(71, 16)
        Me.rbtOnSpeech.TabIndex = 5
        Me.rbtOnSpeech.TabStop = True
        Me.rbtOnSpeech.Text = "合成音声"
        Me.rbtOnSpeech.UseVisualStyleBackColor = True
        '
        'txtOnSoundPath
        '
        Me.txtOnSoundPath.Location = New System.Drawing.Point(29, 38)
        Me.txtOnSoundPath.Name = "txtOnSoundPath"
        Me.txtOnSoundPath.Size = New System.Drawing.Size(284, 19)
        Me.txtOnSoundPath.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(6, 1)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(111, 12)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = " 着信メールがあるとき "
        '
        'rbtOnFile
        '
        Me.rbtOnFile.AutoSize = True
        Me.rbtOnFile.Location = New System.Drawing.Point(6, 16)
        Me.rbtOnFile.Name = "rbtOnFile"
        Me.rbtOnFile.Size = New System.Drawing.Size(109, 16)
        Me.rbtOnFile.TabIndex = 1
        Me.rbtOnFile.TabStop = True
        Me.rbtOnFile.Text = "ファイルを指定する"
        Me.rbtOnFile.UseVisualStyleBackColor = True
        '
        'btnOnSoundPathRef
        '
        Me.btnOnSoundPathRef.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOnSoundPathRef.Location = New System.Drawing.Point(359, 38)
        Me.btnOnSoundPathRef.Name = "btnOnSoundPathRef"
        Me.btnOnSoundPathRef.Size = New System.Drawing.Size(59, 20)
        Me.btnOnSoundPathRef.TabIndex = 4
        Me.btnOnSoundPathRef.Text = "参照"
        Me.btnOnSoundPathRef.UseVisualStyleBackColor = True
        '
        'btnOnSpeechPath
        '
        Me.btnOnSpeechPath.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOnSpeechPath.Location = New System.Drawing.Point(319, 88)
        Me.btnOnSpeechPath.Name = "btnOnSpeechPath"
        Me.btnOnSpeechPath.Size = New System.Drawing.Size(39, 20)
        Me.btnOnSpeechPath.TabIndex = 7
        Me.btnOnSpeechPath.Text = "♪"
        Me.btnOnSpeechPath.UseVisualStyleBackColor = True
        '
        'btnOnSoundPath
        '
        Me.btnOnSoundPath.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOnSoundPath.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOnSoundPath.Location = New System.Drawing.Point(319, 38)
        Me.btnOnSoundPath.Name = "btnOnSoundPath"
        Me.btnOnSoundPath.Size = New System.Drawing.Size(39, 20)
        Me.btnOnSoundPath.TabIndex = 3
        Me.btnOnSoundPath.Text = "♪"
        Me.btnOnSoundPath.UseVisualStyleBackColor = True
        '
        'btnOnSpeechDefault
        '
        Me.btnOnSpeechDefault.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOnSpeechDefault.Location = New System.Drawing.Point(359, 88)
        Me.btnOnSpeechDefault.Name = "btnOnSpeechDefault"
        Me.btnOnSpeechDefault.Size = New System.Drawing.Size(59, 20)
        Me.btnOnSpeechDefault.TabIndex = 8
        Me.btnOnSpeechDefault.Text = "元に戻す"
        Me.btnOnSpeechDefault.UseVisualStyleBackColor = True
        '
        'txtOnSpeechPath
        '
        Me.txtOnSpeechPath.Location = New System.Drawing.Point(30, 88)
        Me.txtOnSpeechPath.Name = "txtOnSpeechPath"
        Me.txtOnSpeechPath.Size = New System.Drawing.Size(283, 19)
        Me.txtOnSpeechPath.TabIndex = 6
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(16, 13)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(263, 12)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "吹きだしが表示されたときに鳴らす音を指定して下さい。"
        '
        'Note03
        '
        Me.Note03.AutoScroll = True
        Me.Note03.Controls.Add(Me.Label16)
        Me.Note03.Controls.Add(Me.chkMailSoftOpenDialog)
        Me.Note03.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Note03.Location = New System.Drawing.Point(0, 0)
        Me.Note03.Name = "Note03"
        Me.Note03.Size = New System.Drawing.Size(449, 452)
        Me.Note03.TabIndex = 2
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Blue
        Me.Label16.Location = New System.Drawing.Point(53, 45)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(367, 12)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "ダイアログ表示後、[いいえ]を押すと、新しいメールが来るまで表示されません。"
        '
        'chkMailSoftOpenDialog
        '
        Me.chkMailSoftOpenDialog.AutoSize = True
        Me.chkMailSoftOpenDialog.Location = New System.Drawing.Point(24, 21)
        Me.chkMailSoftOpenDialog.Name = "chkMailSoftOpenDialog"
        Me.chkMailSoftOpenDialog.Size = New System.Drawing.Size(240, 16)
        Me.chkMailSoftOpenDialog.TabIndex = 0
        Me.chkMailSoftOpenDialog.Text = "メールソフト起動前に確認ダイアログを出さない"
        Me.chkMailSoftOpenDialog.UseVisualStyleBackColor = True
        '
        'Note04
        '
        Me.Note04.AutoScroll = True
        Me.Note04.Controls.Add(Me.Label19)
        Me.Note04.Controls.Add(Me.nUDWait)
        Me.Note04.Controls.Add(Me.Label18)
        Me.Note04.Controls.Add(Me.Label17)
        Me.Note04.Controls.Add(Me.chkFirstOpen)
        Me.Note04.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Note04.Location = New System.Drawing.Point(0, 0)
        Me.Note04.Name = "Note04"
        Me.Note04.Size = New System.Drawing.Size(449, 452)
        Me.Note04.TabIndex = 3
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(328, 100)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(17, 12)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "秒"
        '
        'nUDWait
        '
        Me.nUDWait.Location = New System.Drawing.Point(273, 97)
        Me.nUDWait.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.nUDWait.Name = "nUDWait"
        Me.nUDWait.Size = New System.Drawing.Size(50, 19)
        Me.nUDWait.TabIndex = 3
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(25, 101)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(242, 12)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "ソフト起動時にしばらく待ってからメールチェックを行う"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(49, 40)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(314, 36)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "ソフトを起動しても、自動的にメールチェックを行わないようにします。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "自動的にメールチェックを始" &
    "めるようにするには、キャラクターを" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ダブルクリックすると、その時点からメールチェックが始まります。"
        '
        'chkFirstOpen
        '
        Me.chkFirstOpen.AutoSize = True
        Me.chkFirstOpen.Location = New System.Drawing.Point(24, 21)
        Me.chkFirstOpen.Name = "chkFirstOpen"
        Me.chkFirstOpen.Size = New System.Drawing.Size(204, 16)
        Me.chkFirstOpen.TabIndex = 0
        Me.chkFirstOpen.Text = "ソフト起動後にメールチェックを行わない"
        Me.chkFirstOpen.UseVisualStyleBackColor = True
        '
        'Note05
        '
        Me.Note05.AutoScroll = True
        Me.Note05.Controls.Add(Me.btnMouseDefault)
        Me.Note05.Controls.Add(Me.cboRightClick)
        Me.Note05.Controls.Add(Me.cboLeftClick)
        Me.Note05.Controls.Add(Me.Label24)
        Me.Note05.Controls.Add(Me.Label23)
        Me.Note05.Controls.Add(Me.Label22)
        Me.Note05.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Note05.Location = New System.Drawing.Point(0, 0)
        Me.Note05.Name = "Note05"
        Me.Note05.Size = New System.Drawing.Size(449, 452)
        Me.Note05.TabIndex = 4
        '
        'btnMouseDefault
        '
        Me.btnMouseDefault.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMouseDefault.Location = New System.Drawing.Point(311, 206)
        Me.btnMouseDefault.Name = "btnMouseDefault"
        Me.btnMouseDefault.Size = New System.Drawing.Size(101, 23)
        Me.btnMouseDefault.TabIndex = 5
        Me.btnMouseDefault.Text = "標準に戻す"
        Me.btnMouseDefault.UseVisualStyleBackColor = True
        '
        'cboRightClick
        '
        Me.cboRightClick.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRightClick.FormattingEnabled = True
        Me.cboRightClick.Location = New System.Drawing.Point(34, 144)
        Me.cboRightClick.Name = "cboRightClick"
        Me.cboRightClick.Size = New System.Drawing.Size(381, 20)
        Me.cboRightClick.TabIndex = 4
        '
        'cboLeftClick
        '
        Me.cboLeftClick.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLeftClick.FormattingEnabled = True
        Me.cboLeftClick.Location = New System.Drawing.Point(35, 79)
        Me.cboLeftClick.Name = "cboLeftClick"
        Me.cboLeftClick.Size = New System.Drawing.Size(381, 20)
        Me.cboLeftClick.TabIndex = 3
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(32, 122)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(169, 12)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "マウスの右ボタンで吹きだしをクリック"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(32, 58)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(169, 12)
        Me.Label23.TabIndex = 1
        Me.Label23.Text = "マウスの左ボタンで吹きだしをクリック"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Blue
        Me.Label22.Location = New System.Drawing.Point(23, 17)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(259, 12)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "吹きだしをクリックした時の動作を設定する事ができます"
        '
        'Note06
        '
        Me.Note06.AutoScroll = True
        Me.Note06.Controls.Add(Me.chkCharaTop)
        Me.Note06.Controls.Add(Me.Label28)
        Me.Note06.Controls.Add(Me.Label27)
        Me.Note06.Controls.Add(Me.Label26)
        Me.Note06.Controls.Add(Me.TrackBar)
        Me.Note06.Controls.Add(Me.Label25)
        Me.Note06.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Note06.Location = New System.Drawing.Point(0, 0)
        Me.Note06.Name = "Note06"
        Me.Note06.Size = New System.Drawing.Size(449, 452)
        Me.Note06.TabIndex = 5
        '
        'chkCharaTop
        '
        Me.chkCharaTop.AutoSize = True
        Me.chkCharaTop.Location = New System.Drawing.Point(25, 121)
        Me.chkCharaTop.Name = "chkCharaTop"
        Me.chkCharaTop.Size = New System.Drawing.Size(182, 16)
        Me.chkCharaTop.TabIndex = 5
        Me.chkCharaTop.Text = "キャラクターを常に手前に表示する"
        Me.chkCharaTop.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.Blue
        Me.Label28.Location = New System.Drawing.Point(24, 150)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(307, 24)
        Me.Label28.TabIndex = 4
        Me.Label28.Text = "キャラクターを常に手前に表示したい時はチェックを入れてください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "チェックを外すと、一番後ろに表示します。"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(387, 73)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(33, 12)
        Me.Label27.TabIndex = 3
        Me.Label27.Text = "100 %"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(34, 73)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(21, 12)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "0 %"
        '
        'TrackBar
        '
        Me.TrackBar.LargeChange = 10
        Me.TrackBar.Location = New System.Drawing.Point(41, 43)
        Me.TrackBar.Maximum = 240
        Me.TrackBar.Name = "TrackBar"
        Me.TrackBar.Size = New System.Drawing.Size(375, 45)
        Me.TrackBar.TabIndex = 1
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(20, 19)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(103, 12)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "キャラクターの透明度"
        '
        'Note07
        '
        Me.Note07.AutoScroll = True
        Me.Note07.Controls.Add(Me.chkOriginalKidoku)
        Me.Note07.Controls.Add(Me.chkKensuAllDisp)
        Me.Note07.Controls.Add(Me.Label30)
        Me.Note07.Controls.Add(Me.Label29)
        Me.Note07.Controls.Add(Me.nUPWClickTime)
        Me.Note07.Controls.Add(Me.chkWClick)
        Me.Note07.Controls.Add(Me.chkKidoku_Mail)
        Me.Note07.Controls.Add(Me.chkNoMailFukidasi)
        Me.Note07.Controls.Add(Me.chkKensuDisp)
        Me.Note07.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Note07.Location = New System.Drawing.Point(0, 0)
        Me.Note07.Name = "Note07"
        Me.Note07.Size = New System.Drawing.Size(449, 452)
        Me.Note07.TabIndex = 6
        '
        'chkOriginalKidoku
        '
        Me.chkOriginalKidoku.AutoSize = True
        Me.chkOriginalKidoku.Location = New System.Drawing.Point(38, 173)
        Me.chkOriginalKidoku.Name = "chkOriginalKidoku"
        Me.chkOriginalKidoku.Size = New System.Drawing.Size(296, 16)
        Me.chkOriginalKidoku.TabIndex = 3
        Me.chkOriginalKidoku.Text = "吹きだしからメールソフトを起動した時にすべてを既読にする"
        Me.chkOriginalKidoku.UseVisualStyleBackColor = True
        '
        'chkKensuAllDisp
        '
        Me.chkKensuAllDisp.AutoSize = True
        Me.chkKensuAllDisp.Location = New System.Drawing.Point(38, 38)
        Me.chkKensuAllDisp.Name = "chkKensuAllDisp"
        Me.chkKensuAllDisp.Size = New System.Drawing.Size(229, 16)
        Me.chkKensuAllDisp.TabIndex = 7
        Me.chkKensuAllDisp.Text = "すべてのアカウントの件数をまとめて表示する"
        Me.chkKensuAllDisp.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.Color.Blue
        Me.Label30.Location = New System.Drawing.Point(53, 137)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(308, 24)
        Me.Label30.TabIndex = 6
        Me.Label30.Text = "メールソフトの設定で、「サーバーに残す」という設定をしている時、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "既読メールを吹きだしに表示しないようにします。"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(113, 314)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(17, 12)
        Me.Label29.TabIndex = 5
        Me.Label29.Text = "秒"
        '
        'nUPWClickTime
        '
        Me.nUPWClickTime.Location = New System.Drawing.Point(52, 311)
        Me.nUPWClickTime.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nUPWClickTime.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nUPWClickTime.Name = "nUPWClickTime"
        Me.nUPWClickTime.Size = New System.Drawing.Size(54, 19)
        Me.nUPWClickTime.TabIndex = 5
        Me.nUPWClickTime.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'chkWClick
        '
        Me.chkWClick.AutoSize = True
        Me.chkWClick.Location = New System.Drawing.Point(20, 282)
        Me.chkWClick.Name = "chkWClick"
        Me.chkWClick.Size = New System.Drawing.Size(280, 16)
        Me.chkWClick.TabIndex = 4
        Me.chkWClick.Text = "キャラクターをダブルクリックした時の吹きだしの表示時間"
        Me.chkWClick.UseVisualStyleBackColor = True
        '
        'chkKidoku_Mail
        '
        Me.chkKidoku_Mail.AutoSize = True
        Me.chkKidoku_Mail.Location = New System.Drawing.Point(20, 119)
    End Sub
End Class
