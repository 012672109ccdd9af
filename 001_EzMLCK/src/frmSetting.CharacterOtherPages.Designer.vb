Partial Class frmSetting
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()

        '
        'chkKidoku_Mail
        '
        Me.chkKidoku_Mail.Name = "chkKidoku_Mail"
        Me.chkKidoku_Mail.Size = New System.Drawing.Size(187, 16)
        Me.chkKidoku_Mail.TabIndex = 2
        Me.chkKidoku_Mail.Text = "既読メールは吹きだしに表示しない"
        Me.chkKidoku_Mail.UseVisualStyleBackColor = True
        '
        'chkNoMailFukidasi
        '
        Me.chkNoMailFukidasi.AutoSize = True
        Me.chkNoMailFukidasi.Location = New System.Drawing.Point(20, 73)
        Me.chkNoMailFukidasi.Name = "chkNoMailFukidasi"
        Me.chkNoMailFukidasi.Size = New System.Drawing.Size(300, 16)
        Me.chkNoMailFukidasi.TabIndex = 1
        Me.chkNoMailFukidasi.Text = "ソフト起動時に着信メールが無い時でも吹きだしに表示する"
        Me.chkNoMailFukidasi.UseVisualStyleBackColor = True
        '
        'chkKensuDisp
        '
        Me.chkKensuDisp.AutoSize = True
        Me.chkKensuDisp.Location = New System.Drawing.Point(20, 16)
        Me.chkKensuDisp.Name = "chkKensuDisp"
        Me.chkKensuDisp.Size = New System.Drawing.Size(314, 16)
        Me.chkKensuDisp.TabIndex = 0
        Me.chkKensuDisp.Text = "吹きだしに、件名・送信者名を表示せずに、件数だけ表示する"
        Me.chkKensuDisp.UseVisualStyleBackColor = True
        '
        'Note08
        '
        Me.Note08.AutoScroll = True
        Me.Note08.Controls.Add(Me.GroupBox5)
        Me.Note08.Controls.Add(Me.GroupBox4)
        Me.Note08.Controls.Add(Me.GroupBox3)
        Me.Note08.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Note08.Location = New System.Drawing.Point(0, 0)
        Me.Note08.Name = "Note08"
        Me.Note08.Size = New System.Drawing.Size(449, 452)
        Me.Note08.TabIndex = 7
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label38)
        Me.GroupBox5.Controls.Add(Me.txtKensu)
        Me.GroupBox5.Controls.Add(Me.btnKensu)
        Me.GroupBox5.Controls.Add(Me.Label35)
        Me.GroupBox5.Controls.Add(Me.Label36)
        Me.GroupBox5.Location = New System.Drawing.Point(16, 212)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(411, 81)
        Me.GroupBox5.TabIndex = 2
        Me.GroupBox5.TabStop = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.Color.Red
        Me.Label38.Location = New System.Drawing.Point(216, 26)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(59, 12)
        Me.Label38.TabIndex = 6
        Me.Label38.Text = "件数は、{0}"
        '
        'txtKensu
        '
        Me.txtKensu.Location = New System.Drawing.Point(22, 51)
        Me.txtKensu.Name = "txtKensu"
        Me.txtKensu.Size = New System.Drawing.Size(376, 19)
        Me.txtKensu.TabIndex = 4
        '
        'btnKensu
        '
        Me.btnKensu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKensu.Location = New System.Drawing.Point(295, 24)
        Me.btnKensu.Name = "btnKensu"
        Me.btnKensu.Size = New System.Drawing.Size(103, 20)
        Me.btnKensu.TabIndex = 3
        Me.btnKensu.Text = "標準に戻す"
        Me.btnKensu.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label35.Location = New System.Drawing.Point(18, 26)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(155, 12)
        Me.Label35.TabIndex = 2
        Me.Label35.Text = "メールが、{0} 通届いています"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label36.ForeColor = System.Drawing.Color.White
        Me.Label36.Location = New System.Drawing.Point(9, 2)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(165, 12)
        Me.Label36.TabIndex = 1
        Me.Label36.Text = " 件名・送信者名を表示しない時 "
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label37)
        Me.GroupBox4.Controls.Add(Me.txtKidoku)
        Me.GroupBox4.Controls.Add(Me.btnKidoku)
        Me.GroupBox4.Controls.Add(Me.Label33)
        Me.GroupBox4.Controls.Add(Me.Label34)
        Me.GroupBox4.Location = New System.Drawing.Point(16, 115)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(411, 81)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.Color.Red
        Me.Label37.Location = New System.Drawing.Point(216, 26)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(59, 12)
        Me.Label37.TabIndex = 5
        Me.Label37.Text = "件数は、{0}"
        '
        'txtKidoku
        '
        Me.txtKidoku.Location = New System.Drawing.Point(22, 51)
        Me.txtKidoku.Name = "txtKidoku"
        Me.txtKidoku.Size = New System.Drawing.Size(376, 19)
        Me.txtKidoku.TabIndex = 4
        '
        'btnKidoku
        '
        Me.btnKidoku.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKidoku.Location = New System.Drawing.Point(295, 24)
        Me.btnKidoku.Name = "btnKidoku"
        Me.btnKidoku.Size = New System.Drawing.Size(103, 20)
        Me.btnKidoku.TabIndex = 3
        Me.btnKidoku.Text = "標準に戻す"
        Me.btnKidoku.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label33.Location = New System.Drawing.Point(18, 26)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(156, 12)
        Me.Label33.TabIndex = 2
        Me.Label33.Text = "既読メールが、{0} 通あります"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.Location = New System.Drawing.Point(9, 2)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(106, 12)
        Me.Label34.TabIndex = 1
        Me.Label34.Text = " 既読メールがある時 "
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtCyakusinNasi)
        Me.GroupBox3.Controls.Add(Me.btnCyakusinNasi)
        Me.GroupBox3.Controls.Add(Me.Label32)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 17)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(411, 81)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'txtCyakusinNasi
        '
        Me.txtCyakusinNasi.Location = New System.Drawing.Point(22, 51)
        Me.txtCyakusinNasi.Name = "txtCyakusinNasi"
        Me.txtCyakusinNasi.Size = New System.Drawing.Size(376, 19)
        Me.txtCyakusinNasi.TabIndex = 4
        '
        'btnCyakusinNasi
        '
        Me.btnCyakusinNasi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCyakusinNasi.Location = New System.Drawing.Point(295, 24)
        Me.btnCyakusinNasi.Name = "btnCyakusinNasi"
        Me.btnCyakusinNasi.Size = New System.Drawing.Size(103, 20)
        Me.btnCyakusinNasi.TabIndex = 3
        Me.btnCyakusinNasi.Text = "標準に戻す"
        Me.btnCyakusinNasi.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label32.Location = New System.Drawing.Point(18, 26)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(125, 12)
        Me.Label32.TabIndex = 2
        Me.Label32.Text = "着信メールはありません"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Location = New System.Drawing.Point(9, 2)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(109, 12)
        Me.Label31.TabIndex = 1
        Me.Label31.Text = " 着信メールが無い時 "
        '
        'Note09
        '
        Me.Note09.AutoScroll = True
        Me.Note09.Controls.Add(Me.cboFontName)
        Me.Note09.Controls.Add(Me.pnlFukidashi)
        Me.Note09.Controls.Add(Me.cboFontSize)
        Me.Note09.Controls.Add(Me.Label41)
        Me.Note09.Controls.Add(Me.Label40)
        Me.Note09.Controls.Add(Me.cboColorSample)
        Me.Note09.Controls.Add(Me.btnBackColor)
        Me.Note09.Controls.Add(Me.btnForeColor)
        Me.Note09.Controls.Add(Me.Label39)
        Me.Note09.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Note09.Location = New System.Drawing.Point(0, 0)
        Me.Note09.Name = "Note09"
        Me.Note09.Size = New System.Drawing.Size(449, 452)
        Me.Note09.TabIndex = 8
        '
        'cboFontName
        '
        Me.cboFontName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFontName.FormattingEnabled = True
        Me.cboFontName.Location = New System.Drawing.Point(20, 191)
        Me.cboFontName.Name = "cboFontName"
        Me.cboFontName.Size = New System.Drawing.Size(159, 20)
        Me.cboFontName.TabIndex = 2
        '
        'pnlFukidashi
        '
        Me.pnlFukidashi.Location = New System.Drawing.Point(23, 25)
        Me.pnlFukidashi.Name = "pnlFukidashi"
        Me.pnlFukidashi.Size = New System.Drawing.Size(386, 91)
        Me.pnlFukidashi.TabIndex = 1
        '
        'cboFontSize
        '
        Me.cboFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFontSize.FormattingEnabled = True
        Me.cboFontSize.Location = New System.Drawing.Point(214, 191)
        Me.cboFontSize.Name = "cboFontSize"
        Me.cboFontSize.Size = New System.Drawing.Size(120, 20)
        Me.cboFontSize.TabIndex = 3
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(212, 170)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(67, 12)
        Me.Label41.TabIndex = 6
        Me.Label41.Text = "フォントサイズ"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(301, 301)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(104, 12)
        Me.Label40.TabIndex = 5
        Me.Label40.Text = "吹きだしの色サンプル"
        '
        'cboColorSample
        '
        Me.cboColorSample.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboColorSample.FormattingEnabled = True
        Me.cboColorSample.Location = New System.Drawing.Point(303, 316)
        Me.cboColorSample.Name = "cboColorSample"
        Me.cboColorSample.Size = New System.Drawing.Size(116, 20)
        Me.cboColorSample.TabIndex = 6
        '
        'btnBackColor
        '
        Me.btnBackColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBackColor.Location = New System.Drawing.Point(153, 314)
        Me.btnBackColor.Name = "btnBackColor"
        Me.btnBackColor.Size = New System.Drawing.Size(129, 25)
        Me.btnBackColor.TabIndex = 5
        Me.btnBackColor.Text = "吹きだしの背景色"
        Me.btnBackColor.UseVisualStyleBackColor = True
        '
        'btnForeColor
        '
        Me.btnForeColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnForeColor.Location = New System.Drawing.Point(18, 314)
        Me.btnForeColor.Name = "btnForeColor"
        Me.btnForeColor.Size = New System.Drawing.Size(129, 25)
        Me.btnForeColor.TabIndex = 4
        Me.btnForeColor.Text = "吹きだしの文字色"
        Me.btnForeColor.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(20, 170)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(50, 12)
        Me.Label39.TabIndex = 0
        Me.Label39.Text = "フォント名"
        '
        'Note12
        '
        Me.Note12.AutoScroll = True
        Me.Note12.Controls.Add(Me.btnMailingDel)
        Me.Note12.Controls.Add(Me.btnMailingSave)
        Me.Note12.Controls.Add(Me.txtMailing)
        Me.Note12.Controls.Add(Me.Label46)
        Me.Note12.Controls.Add(Me.lstMailing)
        Me.Note12.Controls.Add(Me.Label45)
        Me.Note12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Note12.ForeColor = System.Drawing.Color.Black
        Me.Note12.Location = New System.Drawing.Point(0, 0)
        Me.Note12.Name = "Note12"
        Me.Note12.Size = New System.Drawing.Size(449, 452)
        Me.Note12.TabIndex = 11
        '
        'btnMailingDel
        '
        Me.btnMailingDel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMailingDel.ForeColor = System.Drawing.Color.Black
        Me.btnMailingDel.Location = New System.Drawing.Point(316, 327)
        Me.btnMailingDel.Name = "btnMailingDel"
        Me.btnMailingDel.Size = New System.Drawing.Size(87, 25)
        Me.btnMailingDel.TabIndex = 14
        Me.btnMailingDel.Text = "削除"
        Me.btnMailingDel.UseVisualStyleBackColor = True
        '
        'btnMailingSave
        '
        Me.btnMailingSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMailingSave.ForeColor = System.Drawing.Color.Black
        Me.btnMailingSave.Location = New System.Drawing.Point(216, 327)
        Me.btnMailingSave.Name = "btnMailingSave"
        Me.btnMailingSave.Size = New System.Drawing.Size(87, 25)
        Me.btnMailingSave.TabIndex = 13
        Me.btnMailingSave.Text = "登録"
        Me.btnMailingSave.UseVisualStyleBackColor = True
        '
        'txtMailing
        '
        Me.txtMailing.ForeColor = System.Drawing.Color.Black
        Me.txtMailing.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtMailing.Location = New System.Drawing.Point(218, 289)
        Me.txtMailing.Name = "txtMailing"
        Me.txtMailing.Size = New System.Drawing.Size(185, 19)
        Me.txtMailing.TabIndex = 12
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(219, 265)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(41, 12)
        Me.Label46.TabIndex = 11
        Me.Label46.Text = "返信先"
        '
        'lstMailing
        '
        Me.lstMailing.FormattingEnabled = True
        Me.lstMailing.ItemHeight = 12
        Me.lstMailing.Location = New System.Drawing.Point(36, 60)
        Me.lstMailing.Name = "lstMailing"
        Me.lstMailing.Size = New System.Drawing.Size(172, 292)
        Me.lstMailing.TabIndex = 10
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.ForeColor = System.Drawing.Color.Blue
        Me.Label45.Location = New System.Drawing.Point(34, 19)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(223, 12)
        Me.Label45.TabIndex = 0
        Me.Label45.Text = "メーリングリストの　返信先　を入力して下さい。"
        '
        'Note13
        '
        Me.Note13.AutoScroll = True
        Me.Note13.Controls.Add(Me.btnNaisyoDel)
        Me.Note13.Controls.Add(Me.btnNaisyoSave)
        Me.Note13.Controls.Add(Me.txtAddress)
        Me.Note13.Controls.Add(Me.Label53)
        Me.Note13.Controls.Add(Me.lstNaisyo)
        Me.Note13.Controls.Add(Me.GroupBox7)
        Me.Note13.Controls.Add(Me.GroupBox6)
        Me.Note13.Controls.Add(Me.Label47)
        Me.Note13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Note13.Location = New System.Drawing.Point(0, 0)
        Me.Note13.Name = "Note13"
        Me.Note13.Size = New System.Drawing.Size(449, 452)
        Me.Note13.TabIndex = 12
        '
        'btnNaisyoDel
        '
        Me.btnNaisyoDel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNaisyoDel.ForeColor = System.Drawing.Color.Black
        Me.btnNaisyoDel.Location = New System.Drawing.Point(321, 354)
        Me.btnNaisyoDel.Name = "btnNaisyoDel"
        Me.btnNaisyoDel.Size = New System.Drawing.Size(87, 25)
        Me.btnNaisyoDel.TabIndex = 19
        Me.btnNaisyoDel.Text = "削除"
        Me.btnNaisyoDel.UseVisualStyleBackColor = True
        '
        'btnNaisyoSave
        '
        Me.btnNaisyoSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNaisyoSave.ForeColor = System.Drawing.Color.Black
        Me.btnNaisyoSave.Location = New System.Drawing.Point(221, 354)
        Me.btnNaisyoSave.Name = "btnNaisyoSave"
        Me.btnNaisyoSave.Size = New System.Drawing.Size(87, 25)
        Me.btnNaisyoSave.TabIndex = 18
        Me.btnNaisyoSave.Text = "登録"
        Me.btnNaisyoSave.UseVisualStyleBackColor = True
        '
        'txtAddress
        '
        Me.txtAddress.ForeColor = System.Drawing.Color.Black
        Me.txtAddress.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtAddress.Location = New System.Drawing.Point(223, 316)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(185, 19)
        Me.txtAddress.TabIndex = 17
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.ForeColor = System.Drawing.Color.Black
        Me.Label53.Location = New System.Drawing.Point(224, 299)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(129, 12)
        Me.Label53.TabIndex = 16
        Me.Label53.Text = "メールアドレス（送信者名）"
        '
        'lstNaisyo
        '
        Me.lstNaisyo.FormattingEnabled = True
        Me.lstNaisyo.ItemHeight = 12
        Me.lstNaisyo.Location = New System.Drawing.Point(23, 303)
        Me.lstNaisyo.Name = "lstNaisyo"
        Me.lstNaisyo.Size = New System.Drawing.Size(190, 76)
        Me.lstNaisyo.Sorted = True
        Me.lstNaisyo.TabIndex = 15
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.txtSubjectNaisyo)
        Me.GroupBox7.Controls.Add(Me.txtMailAddressNaisyo)
        Me.GroupBox7.Controls.Add(Me.txtSendMailerNaisyo)
        Me.GroupBox7.Controls.Add(Me.Label52)
        Me.GroupBox7.Controls.Add(Me.Label51)
        Me.GroupBox7.Controls.Add(Me.Label50)
        Me.GroupBox7.Controls.Add(Me.rbtExchange)
        Me.GroupBox7.Controls.Add(Me.rbtOtherCount)
        Me.GroupBox7.Controls.Add(Me.rbtNoOshirase)
        Me.GroupBox7.Controls.Add(Me.Label49)
        Me.GroupBox7.Location = New System.Drawing.Point(22, 138)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(404, 153)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.TabStop = False
        '
        'txtSubjectNaisyo
        '
        Me.txtSubjectNaisyo.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtSubjectNaisyo.Location = New System.Drawing.Point(144, 128)
        Me.txtSubjectNaisyo.Name = "txtSubjectNaisyo"
        Me.txtSubjectNaisyo.Size = New System.Drawing.Size(217, 19)
        Me.txtSubjectNaisyo.TabIndex = 11
        '
        'txtMailAddressNaisyo
        '
        Me.txtMailAddressNaisyo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtMailAddressNaisyo.Location = New System.Drawing.Point(144, 107)
        Me.txtMailAddressNaisyo.Name = "txtMailAddressNaisyo"
        Me.txtMailAddressNaisyo.Size = New System.Drawing.Size(217, 19)
        Me.txtMailAddressNaisyo.TabIndex = 10
        '
        'txtSendMailerNaisyo
        '
        Me.txtSendMailerNaisyo.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtSendMailerNaisyo.Location = New System.Drawing.Point(144, 86)
        Me.txtSendMailerNaisyo.Name = "txtSendMailerNaisyo"
        Me.txtSendMailerNaisyo.Size = New System.Drawing.Size(217, 19)
        Me.txtSendMailerNaisyo.TabIndex = 9
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(61, 128)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(29, 12)
        Me.Label52.TabIndex = 8
        Me.Label52.Text = "件名"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(61, 107)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(69, 12)
        Me.Label51.TabIndex = 7
        Me.Label51.Text = "メールアドレス"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(61, 86)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(53, 12)
        Me.Label50.TabIndex = 6
        Me.Label50.Text = "送信者名"
        '
        'rbtExchange
        '
        Me.rbtExchange.AutoSize = True
        Me.rbtExchange.Location = New System.Drawing.Point(25, 65)
        Me.rbtExchange.Name = "rbtExchange"
        Me.rbtExchange.Size = New System.Drawing.Size(322, 16)
        Me.rbtExchange.TabIndex = 5
        Me.rbtExchange.TabStop = True
        Me.rbtExchange.Text = "独自のメールに置き換えて、最後に表示するアカウントで知らせる"
        Me.rbtExchange.UseVisualStyleBackColor = True
        '
        'rbtOtherCount
        '
        Me.rbtOtherCount.AutoSize = True
        Me.rbtOtherCount.Location = New System.Drawing.Point(25, 43)
        Me.rbtOtherCount.Name = "rbtOtherCount"
        Me.rbtOtherCount.Size = New System.Drawing.Size(320, 16)
        Me.rbtOtherCount.TabIndex = 4
        Me.rbtOtherCount.TabStop = True
        Me.rbtOtherCount.Text = "「他にも何通か届いています」と表示してナイショメールを知らせる"
        Me.rbtOtherCount.UseVisualStyleBackColor = True
        '
        'rbtNoOshirase
        '
        Me.rbtNoOshirase.AutoSize = True
        Me.rbtNoOshirase.Location = New System.Drawing.Point(25, 21)
        Me.rbtNoOshirase.Name = "rbtNoOshirase"
        Me.rbtNoOshirase.Size = New System.Drawing.Size(197, 16)
        Me.rbtNoOshirase.TabIndex = 3
        Me.rbtNoOshirase.TabStop = True
        Me.rbtNoOshirase.Text = "ナイショメールが来ても何も知らせない"
        Me.rbtNoOshirase.UseVisualStyleBackColor = True
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label49.ForeColor = System.Drawing.Color.White
        Me.Label49.Location = New System.Drawing.Point(9, 1)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(76, 12)
        Me.Label49.TabIndex = 2
        Me.Label49.Text = " 知らせる方法 "
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.rbtNaisyoOther)
        Me.GroupBox6.Controls.Add(Me.rbtNaisyo)
        Me.GroupBox6.Controls.Add(Me.Label48)
        Me.GroupBox6.Location = New System.Drawing.Point(23, 57)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(404, 67)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        '
        'rbtNaisyoOther
        '
        Me.rbtNaisyoOther.AutoSize = True
        Me.rbtNaisyoOther.Location = New System.Drawing.Point(24, 42)
        Me.rbtNaisyoOther.Name = "rbtNaisyoOther"
        Me.rbtNaisyoOther.Size = New System.Drawing.Size(286, 16)
        Me.rbtNaisyoOther.TabIndex = 4
        Me.rbtNaisyoOther.TabStop = True
        Me.rbtNaisyoOther.Text = "該当するメールアドレス（送信者名）以外をナイショにする"
        Me.rbtNaisyoOther.UseVisualStyleBackColor = True
        '
        'rbtNaisyo
        '
        Me.rbtNaisyo.AutoSize = True
        Me.rbtNaisyo.Location = New System.Drawing.Point(25, 21)
        Me.rbtNaisyo.Name = "rbtNaisyo"
        Me.rbtNaisyo.Size = New System.Drawing.Size(262, 16)
        Me.rbtNaisyo.TabIndex = 3
        Me.rbtNaisyo.TabStop = True
        Me.rbtNaisyo.Text = "該当するメールアドレス（送信者名）をナイショにする"
        Me.rbtNaisyo.UseVisualStyleBackColor = True
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label48.ForeColor = System.Drawing.Color.White
        Me.Label48.Location = New System.Drawing.Point(9, 1)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(37, 12)
        Me.Label48.TabIndex = 2
        Me.Label48.Text = " 対象 "
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.ForeColor = System.Drawing.Color.Blue
        Me.Label47.Location = New System.Drawing.Point(20, 11)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(337, 36)
        Me.Label47.TabIndex = 0
        Me.Label47.Text = "吹きだしに表示したくない　または　表示したいメールアドレス(送信者名)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "を入力してくださ" &
    "い。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "該当するメールが来ると、設定した内容で知らせます。"
        '
        'Note14
        '
        Me.Note14.AutoScroll = True
        Me.Note14.Controls.Add(Me.ListViewOshirase)
        Me.Note14.Controls.Add(Me.txtOshiraseMusic)
        Me.Note14.Controls.Add(Me.btnOshiraseRef)
        Me.Note14.Controls.Add(Me.btnOshirasePlay)
        Me.Note14.Controls.Add(Me.Label57)
        Me.Note14.Controls.Add(Me.txtOshirase)
        Me.Note14.Controls.Add(Me.Label56)
        Me.Note14.Controls.Add(Me.btnOsiraseDel)
        Me.Note14.Controls.Add(Me.btnOsiraseUpdate)
        Me.Note14.Controls.Add(Me.btnOsiraseSave)
        Me.Note14.Controls.Add(Me.dtpTime)
        Me.Note14.Controls.Add(Me.cboWeek)
        Me.Note14.Controls.Add(Me.Label55)
        Me.Note14.Controls.Add(Me.Label54)
        Me.Note14.Controls.Add(Me.chkOsirase)
        Me.Note14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Note14.Location = New System.Drawing.Point(0, 0)
        Me.Note14.Name = "Note14"
        Me.Note14.Size = New System.Drawing.Size(449, 452)
        Me.Note14.TabIndex = 13
        '
        'ListViewOshirase
        '
        Me.ListViewOshirase.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListViewOshirase.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colDate, Me.col1, Me.col2, Me.col3})
        Me.ListViewOshirase.FullRowSelect = True
        Me.ListViewOshirase.GridLines = True
        Me.ListViewOshirase.HideSelection = False
        Me.ListViewOshirase.Location = New System.Drawing.Point(22, 54)
        Me.ListViewOshirase.MultiSelect = False
        Me.ListViewOshirase.Name = "ListViewOshirase"
        Me.ListViewOshirase.Size = New System.Drawing.Size(407, 136)
        Me.ListViewOshirase.TabIndex = 15
        Me.ListViewOshirase.UseCompatibleStateImageBehavior = False
        Me.ListViewOshirase.View = System.Windows.Forms.View.Details
        '
        'colDate
        '
        Me.colDate.Width = 0
        '
        'col1
        '
        Me.col1.Text = "時刻"
        Me.col1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'col2
        '
        Me.col2.Text = "日付"
        Me.col2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'col3
        '
        Me.col3.Text = "お知らせ内容"
        Me.col3.Width = 240
        '
        'txtOshiraseMusic
        '
        Me.txtOshiraseMusic.Location = New System.Drawing.Point(22, 359)
        Me.txtOshiraseMusic.Name = "txtOshiraseMusic"
        Me.txtOshiraseMusic.Size = New System.Drawing.Size(284, 19)
        Me.txtOshiraseMusic.TabIndex = 12
        '
        'btnOshiraseRef
        '
        Me.btnOshiraseRef.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOshiraseRef.Location = New System.Drawing.Point(352, 359)
        Me.btnOshiraseRef.Name = "btnOshiraseRef"
        Me.btnOshiraseRef.Size = New System.Drawing.Size(59, 20)
        Me.btnOshiraseRef.TabIndex = 14
        Me.btnOshiraseRef.Text = "参照"
        Me.btnOshiraseRef.UseVisualStyleBackColor = True
        '
        'btnOshirasePlay
        '
        Me.btnOshirasePlay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOshirasePlay.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOshirasePlay.Location = New System.Drawing.Point(312, 359)
        Me.btnOshirasePlay.Name = "btnOshirasePlay"
        Me.btnOshirasePlay.Size = New System.Drawing.Size(39, 20)
        Me.btnOshirasePlay.TabIndex = 13
        Me.btnOshirasePlay.Text = "♪"
        Me.btnOshirasePlay.UseVisualStyleBackColor = True
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(20, 341)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(142, 12)
        Me.Label57.TabIndex = 11
        Me.Label57.Text = "お知らせメッセージで鳴らす音"
        '
        'txtOshirase
        '
        Me.txtOshirase.Location = New System.Drawing.Point(22, 274)
        Me.txtOshirase.Multiline = True
        Me.txtOshirase.Name = "txtOshirase"
        Me.txtOshirase.Size = New System.Drawing.Size(399, 58)
        Me.txtOshirase.TabIndex = 10
        Me.txtOshirase.Text = "1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(21, 254)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(69, 12)
        Me.Label56.TabIndex = 9
        Me.Label56.Text = "お知らせ内容"
        '
        'btnOsiraseDel
        '
        Me.btnOsiraseDel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOsiraseDel.Location = New System.Drawing.Point(350, 221)
        Me.btnOsiraseDel.Name = "btnOsiraseDel"
        Me.btnOsiraseDel.Size = New System.Drawing.Size(72, 22)
        Me.btnOsiraseDel.TabIndex = 8
        Me.btnOsiraseDel.Text = "削除"
        Me.btnOsiraseDel.UseVisualStyleBackColor = True
        '
        'btnOsiraseUpdate
        '
        Me.btnOsiraseUpdate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOsiraseUpdate.Location = New System.Drawing.Point(271, 221)
        Me.btnOsiraseUpdate.Name = "btnOsiraseUpdate"
        Me.btnOsiraseUpdate.Size = New System.Drawing.Size(72, 22)
        Me.btnOsiraseUpdate.TabIndex = 7
        Me.btnOsiraseUpdate.Text = "変更"
        Me.btnOsiraseUpdate.UseVisualStyleBackColor = True
        '
        'btnOsiraseSave
        '
        Me.btnOsiraseSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOsiraseSave.Location = New System.Drawing.Point(192, 221)
        Me.btnOsiraseSave.Name = "btnOsiraseSave"
        Me.btnOsiraseSave.Size = New System.Drawing.Size(72, 22)
        Me.btnOsiraseSave.TabIndex = 6
        Me.btnOsiraseSave.Text = "登録"
        Me.btnOsiraseSave.UseVisualStyleBackColor = True
        '
        'dtpTime
        '
        Me.dtpTime.CustomFormat = "HH時 mm分"
        Me.dtpTime.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dtpTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTime.Location = New System.Drawing.Point(95, 221)
        Me.dtpTime.Name = "dtpTime"
        Me.dtpTime.ShowUpDown = True
        Me.dtpTime.Size = New System.Drawing.Size(92, 22)
        Me.dtpTime.TabIndex = 5
        '
        'cboWeek
        '
        Me.cboWeek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWeek.FormattingEnabled = True
        Me.cboWeek.Location = New System.Drawing.Point(24, 223)
        Me.cboWeek.Name = "cboWeek"
        Me.cboWeek.Size = New System.Drawing.Size(67, 20)
        Me.cboWeek.TabIndex = 4
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(20, 200)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(69, 12)
        Me.Label55.TabIndex = 3
        Me.Label55.Text = "お知らせ時刻"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(22, 37)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(157, 12)
        Me.Label54.TabIndex = 1
        Me.Label54.Text = "お知らせ時刻　と　お知らせ内容"
        '
        'chkOsirase
        '
        Me.chkOsirase.AutoSize = True
        Me.chkOsirase.Location = New System.Drawing.Point(23, 10)
        Me.chkOsirase.Name = "chkOsirase"
        Me.chkOsirase.Size = New System.Drawing.Size(171, 16)
        Me.chkOsirase.TabIndex = 0
        Me.chkOsirase.Text = "お知らせメッセージを使用しない"
        Me.chkOsirase.UseVisualStyleBackColor = True
        '
        'Note15
        '
        Me.Note15.AutoScroll = True
        Me.Note15.Controls.Add(Me.chkLogFile)
        Me.Note15.Controls.Add(Me.lblMessage)
        Me.Note15.Controls.Add(Me.txtDebugMemo)
        Me.Note15.Controls.Add(Me.PercentageProgressBar)
        Me.Note15.Controls.Add(Me.btnDevelop)
        Me.Note15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Note15.Location = New System.Drawing.Point(0, 0)
        Me.Note15.Name = "Note15"
        Me.Note15.Size = New System.Drawing.Size(449, 452)
        Me.Note15.TabIndex = 14
        '
        'chkLogFile
        '
        Me.chkLogFile.AutoSize = True
        Me.chkLogFile.Location = New System.Drawing.Point(16, 397)
        Me.chkLogFile.Name = "chkLogFile"
        Me.chkLogFile.Size = New System.Drawing.Size(263, 16)
        Me.chkLogFile.TabIndex = 11
        Me.chkLogFile.Text = "通信ログをファイルに出力 (C:\EzMailCheckerLog)"
        Me.chkLogFile.UseVisualStyleBackColor = True
        '
        'lblMessage
        '
        Me.lblMessage.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMessage.Location = New System.Drawing.Point(16, 74)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(420, 20)
        Me.lblMessage.TabIndex = 10
        Me.lblMessage.Text = "ダウンロード中..."
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblMessage.Visible = False
        '
        'txtDebugMemo
        '
        Me.txtDebugMemo.BackColor = System.Drawing.Color.White
        Me.txtDebugMemo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDebugMemo.Location = New System.Drawing.Point(15, 188)
        Me.txtDebugMemo.Multiline = True
        Me.txtDebugMemo.Name = "txtDebugMemo"
        Me.txtDebugMemo.ReadOnly = True
        Me.txtDebugMemo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDebugMemo.Size = New System.Drawing.Size(426, 190)
        Me.txtDebugMemo.TabIndex = 9
        '
        'PercentageProgressBar
        '
        Me.PercentageProgressBar.Location = New System.Drawing.Point(16, 51)
        Me.PercentageProgressBar.Name = "PercentageProgressBar"
        Me.PercentageProgressBar.Size = New System.Drawing.Size(420, 19)
        Me.PercentageProgressBar.TabIndex = 8
        '
        'btnDevelop
        '
        Me.btnDevelop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDevelop.Location = New System.Drawing.Point(16, 10)
        Me.btnDevelop.Name = "btnDevelop"
        Me.btnDevelop.Size = New System.Drawing.Size(420, 30)
        Me.btnDevelop.TabIndex = 4
        Me.btnDevelop.Text = "最新の開発中バージョン　ダウンロード"
        Me.btnDevelop.UseVisualStyleBackColor = True
        '
        'Note16
        '
        Me.Note16.AutoScroll = True
        Me.Note16.Controls.Add(Me.Label1)
        Me.Note16.Controls.Add(Me.chkNowVersionOnly)
        Me.Note16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Note16.Location = New System.Drawing.Point(0, 0)
        Me.Note16.Name = "Note16"
        Me.Note16.Size = New System.Drawing.Size(449, 452)
        Me.Note16.TabIndex = 16
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(46, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(341, 12)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "バージョンアップ機能、おしらせ機能などを使用しないようにするモードです"
        '
        'chkNowVersionOnly
        '
        Me.chkNowVersionOnly.AutoSize = True
        Me.chkNowVersionOnly.Location = New System.Drawing.Point(18, 24)
        Me.chkNowVersionOnly.Name = "chkNowVersionOnly"
        Me.chkNowVersionOnly.Size = New System.Drawing.Size(171, 16)
        Me.chkNowVersionOnly.TabIndex = 13
        Me.chkNowVersionOnly.Text = "メールチェック機能のみ使用する"
        Me.chkNowVersionOnly.UseVisualStyleBackColor = True
        '
        'frmSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(687, 541)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.NoteBookEx)
        Me.Controls.Add(Me.pnlTitle)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnLoad)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.TreeView)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetting"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "各種設定"
        Me.pnlTitle.ResumeLayout(False)
        Me.pnlTitle.PerformLayout()
        Me.NoteBookEx.ResumeLayout(False)
        Me.Note11.ResumeLayout(False)
        Me.Note11.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Note10.ResumeLayout(False)
        Me.Note10.PerformLayout()
        Me.Note01.ResumeLayout(False)
        Me.Note01.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.pnlTLS_1.ResumeLayout(False)
        Me.pnlTLS_1.PerformLayout()
        Me.grpFromTo_1.ResumeLayout(False)
        Me.grpFromTo_1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.pnlTLS_2.ResumeLayout(False)
        Me.pnlTLS_2.PerformLayout()
        Me.grpFromTo_2.ResumeLayout(False)
        Me.grpFromTo_2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.pnlTLS_3.ResumeLayout(False)
        Me.pnlTLS_3.PerformLayout()
        Me.grpFromTo_3.ResumeLayout(False)
        Me.grpFromTo_3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.pnlTLS_4.ResumeLayout(False)
        Me.pnlTLS_4.PerformLayout()
        Me.grpFromTo_4.ResumeLayout(False)
        Me.grpFromTo_4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.pnlTLS_5.ResumeLayout(False)
        Me.pnlTLS_5.PerformLayout()
        Me.grpFromTo_5.ResumeLayout(False)
        Me.grpFromTo_5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.pnlTLS_6.ResumeLayout(False)
        Me.pnlTLS_6.PerformLayout()
        Me.grpFromTo_6.ResumeLayout(False)
        Me.grpFromTo_6.PerformLayout()
        CType(Me.nUDtInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Note02.ResumeLayout(False)
        Me.Note02.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Note03.ResumeLayout(False)
        Me.Note03.PerformLayout()
        Me.Note04.ResumeLayout(False)
        Me.Note04.PerformLayout()
        CType(Me.nUDWait, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Note05.ResumeLayout(False)
        Me.Note05.PerformLayout()
        Me.Note06.ResumeLayout(False)
        Me.Note06.PerformLayout()
        CType(Me.TrackBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Note07.ResumeLayout(False)
        Me.Note07.PerformLayout()
        CType(Me.nUPWClickTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Note08.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Note09.ResumeLayout(False)
        Me.Note09.PerformLayout()
        Me.Note12.ResumeLayout(False)
        Me.Note12.PerformLayout()
        Me.Note13.ResumeLayout(False)
        Me.Note13.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.Note14.ResumeLayout(False)
        Me.Note14.PerformLayout()
        Me.Note15.ResumeLayout(False)
        Me.Note15.PerformLayout()
        Me.Note16.ResumeLayout(False)
        Me.Note16.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
