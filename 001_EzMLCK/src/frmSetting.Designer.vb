Partial Class frmSetting
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("着信音の設定", 2, 2)
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("メールソフト起動の設定", 3, 3)
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("接続の設定")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("マウス", 22, 22)
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("アカウントの設定", 5, 5, New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4})
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("吹きだしの設定", 7, 7)
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("吹きだしメッセージ", 12, 12)
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("吹きだしの色・フォント", 13, 13)
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("キャラクター", 10, 10, New System.Windows.Forms.TreeNode() {TreeNode6, TreeNode7, TreeNode8})
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("個人情報保護", 23, 23)
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("迷惑メール", 15, 15)
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("メーリングリスト", 9, 9)
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ナイショメール", 14, 14)
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("お知らせメッセージ", 20, 20)
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("その他", New System.Windows.Forms.TreeNode() {TreeNode10, TreeNode11, TreeNode12, TreeNode13, TreeNode14})
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ネット接続", 4, 4)
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("開発中モード", 6, 6)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetting))
        Me.TreeView = New System.Windows.Forms.TreeView()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnLoad = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.pnlTitle = New System.Windows.Forms.Panel()
        Me.lbltitle = New System.Windows.Forms.Label()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ColorDialog = New System.Windows.Forms.ColorDialog()
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.NoteBookEx = New EzMLCK.NoteBookEx01()
        Me.Note11 = New System.Windows.Forms.Panel()
        Me.btnSPAMRead = New System.Windows.Forms.Button()
        Me.chkKidokuTaisyougai = New System.Windows.Forms.CheckBox()
        Me.btnSubjectKill = New System.Windows.Forms.Button()
        Me.btnSubjectSave = New System.Windows.Forms.Button()
        Me.txtSubject = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.btnSPAMOpen = New System.Windows.Forms.Button()
        Me.btnSpamDel = New System.Windows.Forms.Button()
        Me.lstSPAM = New System.Windows.Forms.ListBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.chkMeiwakuArchive = New System.Windows.Forms.CheckBox()
        Me.chkMeiwaku = New System.Windows.Forms.CheckBox()
        Me.Note10 = New System.Windows.Forms.Panel()
        Me.txtOpenPassWord = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.chkOpenPassWord = New System.Windows.Forms.CheckBox()
        Me.Note00 = New System.Windows.Forms.Panel()
        Me.Note01 = New System.Windows.Forms.Panel()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.pnlTLS_1 = New System.Windows.Forms.Panel()
        Me.chkTLS13_1 = New System.Windows.Forms.CheckBox()
        Me.chkTLS12_1 = New System.Windows.Forms.CheckBox()
        Me.chkTLS11_1 = New System.Windows.Forms.CheckBox()
        Me.chkTLS10_1 = New System.Windows.Forms.CheckBox()
        Me.grpFromTo_1 = New System.Windows.Forms.GroupBox()
        Me.chkFromTo_1 = New System.Windows.Forms.CheckBox()
        Me.fromDTP_1 = New System.Windows.Forms.DateTimePicker()
        Me.lblFromTo_1 = New System.Windows.Forms.Label()
        Me.toDTP_1 = New System.Windows.Forms.DateTimePicker()
        Me.btnMailSoftExecute_1 = New System.Windows.Forms.Button()
        Me.btnSetteiCheck_1 = New System.Windows.Forms.Button()
        Me.btnPassWord_1 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtPort_1 = New System.Windows.Forms.TextBox()
        Me.chkSSL_1 = New System.Windows.Forms.CheckBox()
        Me.rbtIMAP4_1 = New System.Windows.Forms.RadioButton()
        Me.chkAccount_1 = New System.Windows.Forms.CheckBox()
        Me.rbtPop3_1 = New System.Windows.Forms.RadioButton()
        Me.txtParameter_1 = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtMailSoft_1 = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtPassWord_1 = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txtAccount_1 = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txtServer_1 = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.txtIdentity_1 = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.btnMailSoft_1 = New System.Windows.Forms.Button()
        Me.btnRef_1 = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.pnlTLS_2 = New System.Windows.Forms.Panel()
        Me.chkTLS13_2 = New System.Windows.Forms.CheckBox()
        Me.chkTLS12_2 = New System.Windows.Forms.CheckBox()
        Me.chkTLS11_2 = New System.Windows.Forms.CheckBox()
        Me.chkTLS10_2 = New System.Windows.Forms.CheckBox()
        Me.grpFromTo_2 = New System.Windows.Forms.GroupBox()
        Me.chkFromTo_2 = New System.Windows.Forms.CheckBox()
        Me.fromDTP_2 = New System.Windows.Forms.DateTimePicker()
        Me.lblFromTo_2 = New System.Windows.Forms.Label()
        Me.toDTP_2 = New System.Windows.Forms.DateTimePicker()
        Me.btnMailSoftExecute_2 = New System.Windows.Forms.Button()
        Me.btnSetteiCheck_2 = New System.Windows.Forms.Button()
        Me.btnPassWord_2 = New System.Windows.Forms.Button()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.txtPort_2 = New System.Windows.Forms.TextBox()
        Me.chkSSL_2 = New System.Windows.Forms.CheckBox()
        Me.rbtIMAP4_2 = New System.Windows.Forms.RadioButton()
        Me.chkAccount_2 = New System.Windows.Forms.CheckBox()
        Me.rbtPop3_2 = New System.Windows.Forms.RadioButton()
        Me.txtParameter_2 = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txtMailSoft_2 = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.txtPassWord_2 = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.txtAccount_2 = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.txtServer_2 = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.txtIdentity_2 = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.btnMailSoft_2 = New System.Windows.Forms.Button()
        Me.btnRef_2 = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.pnlTLS_3 = New System.Windows.Forms.Panel()
        Me.chkTLS13_3 = New System.Windows.Forms.CheckBox()
        Me.chkTLS12_3 = New System.Windows.Forms.CheckBox()
        Me.chkTLS11_3 = New System.Windows.Forms.CheckBox()
        Me.chkTLS10_3 = New System.Windows.Forms.CheckBox()
        Me.grpFromTo_3 = New System.Windows.Forms.GroupBox()
        Me.chkFromTo_3 = New System.Windows.Forms.CheckBox()
        Me.fromDTP_3 = New System.Windows.Forms.DateTimePicker()
        Me.lblFromTo_3 = New System.Windows.Forms.Label()
        Me.toDTP_3 = New System.Windows.Forms.DateTimePicker()
        Me.btnMailSoftExecute_3 = New System.Windows.Forms.Button()
        Me.btnSetteiCheck_3 = New System.Windows.Forms.Button()
        Me.btnPassWord_3 = New System.Windows.Forms.Button()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.txtPort_3 = New System.Windows.Forms.TextBox()
        Me.chkSSL_3 = New System.Windows.Forms.CheckBox()
        Me.rbtIMAP4_3 = New System.Windows.Forms.RadioButton()
        Me.chkAccount_3 = New System.Windows.Forms.CheckBox()
        Me.rbtPop3_3 = New System.Windows.Forms.RadioButton()
        Me.txtParameter_3 = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.txtMailSoft_3 = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.txtPassWord_3 = New System.Windows.Forms.TextBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.txtAccount_3 = New System.Windows.Forms.TextBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.txtServer_3 = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.txtIdentity_3 = New System.Windows.Forms.TextBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.btnMailSoft_3 = New System.Windows.Forms.Button()
        Me.btnRef_3 = New System.Windows.Forms.Button()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.pnlTLS_4 = New System.Windows.Forms.Panel()
        Me.chkTLS13_4 = New System.Windows.Forms.CheckBox()
        Me.chkTLS12_4 = New System.Windows.Forms.CheckBox()
        Me.chkTLS11_4 = New System.Windows.Forms.CheckBox()
        Me.chkTLS10_4 = New System.Windows.Forms.CheckBox()
        Me.grpFromTo_4 = New System.Windows.Forms.GroupBox()
        Me.chkFromTo_4 = New System.Windows.Forms.CheckBox()
        Me.fromDTP_4 = New System.Windows.Forms.DateTimePicker()
        Me.lblFromTo_4 = New System.Windows.Forms.Label()
        Me.toDTP_4 = New System.Windows.Forms.DateTimePicker()
        Me.btnMailSoftExecute_4 = New System.Windows.Forms.Button()
        Me.btnSetteiCheck_4 = New System.Windows.Forms.Button()
        Me.btnPassWord_4 = New System.Windows.Forms.Button()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.txtPort_4 = New System.Windows.Forms.TextBox()
        Me.chkSSL_4 = New System.Windows.Forms.CheckBox()
        Me.rbtIMAP4_4 = New System.Windows.Forms.RadioButton()
        Me.chkAccount_4 = New System.Windows.Forms.CheckBox()
        Me.rbtPop3_4 = New System.Windows.Forms.RadioButton()
        Me.txtParameter_4 = New System.Windows.Forms.TextBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.txtMailSoft_4 = New System.Windows.Forms.TextBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.txtPassWord_4 = New System.Windows.Forms.TextBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.txtAccount_4 = New System.Windows.Forms.TextBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.txtServer_4 = New System.Windows.Forms.TextBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.txtIdentity_4 = New System.Windows.Forms.TextBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.btnMailSoft_4 = New System.Windows.Forms.Button()
        Me.btnRef_4 = New System.Windows.Forms.Button()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.pnlTLS_5 = New System.Windows.Forms.Panel()
        Me.chkTLS13_5 = New System.Windows.Forms.CheckBox()
        Me.chkTLS12_5 = New System.Windows.Forms.CheckBox()
        Me.chkTLS11_5 = New System.Windows.Forms.CheckBox()
        Me.chkTLS10_5 = New System.Windows.Forms.CheckBox()
        Me.grpFromTo_5 = New System.Windows.Forms.GroupBox()
        Me.chkFromTo_5 = New System.Windows.Forms.CheckBox()
        Me.fromDTP_5 = New System.Windows.Forms.DateTimePicker()
        Me.lblFromTo_5 = New System.Windows.Forms.Label()
        Me.toDTP_5 = New System.Windows.Forms.DateTimePicker()
        Me.btnMailSoftExecute_5 = New System.Windows.Forms.Button()
        Me.btnSetteiCheck_5 = New System.Windows.Forms.Button()
        Me.btnPassWord_5 = New System.Windows.Forms.Button()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.txtPort_5 = New System.Windows.Forms.TextBox()
        Me.chkSSL_5 = New System.Windows.Forms.CheckBox()
        Me.rbtIMAP4_5 = New System.Windows.Forms.RadioButton()
        Me.chkAccount_5 = New System.Windows.Forms.CheckBox()
        Me.rbtPop3_5 = New System.Windows.Forms.RadioButton()
        Me.txtParameter_5 = New System.Windows.Forms.TextBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.txtMailSoft_5 = New System.Windows.Forms.TextBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.txtPassWord_5 = New System.Windows.Forms.TextBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.txtAccount_5 = New System.Windows.Forms.TextBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.txtServer_5 = New System.Windows.Forms.TextBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.txtIdentity_5 = New System.Windows.Forms.TextBox()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.btnMailSoft_5 = New System.Windows.Forms.Button()
        Me.btnRef_5 = New System.Windows.Forms.Button()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.pnlTLS_6 = New System.Windows.Forms.Panel()
        Me.chkTLS13_6 = New System.Windows.Forms.CheckBox()
        Me.chkTLS12_6 = New System.Windows.Forms.CheckBox()
        Me.chkTLS11_6 = New System.Windows.Forms.CheckBox()
        Me.chkTLS10_6 = New System.Windows.Forms.CheckBox()
        Me.grpFromTo_6 = New System.Windows.Forms.GroupBox()
        Me.chkFromTo_6 = New System.Windows.Forms.CheckBox()
        Me.fromDTP_6 = New System.Windows.Forms.DateTimePicker()
        Me.lblFromTo_6 = New System.Windows.Forms.Label()
        Me.toDTP_6 = New System.Windows.Forms.DateTimePicker()
        Me.btnMailSoftExecute_6 = New System.Windows.Forms.Button()
        Me.btnSetteiCheck_6 = New System.Windows.Forms.Button()
        Me.btnPassWord_6 = New System.Windows.Forms.Button()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.txtPort_6 = New System.Windows.Forms.TextBox()
        Me.chkSSL_6 = New System.Windows.Forms.CheckBox()
        Me.rbtIMAP4_6 = New System.Windows.Forms.RadioButton()
        Me.chkAccount_6 = New System.Windows.Forms.CheckBox()
        Me.rbtPop3_6 = New System.Windows.Forms.RadioButton()
        Me.txtParameter_6 = New System.Windows.Forms.TextBox()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.txtMailSoft_6 = New System.Windows.Forms.TextBox()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.txtPassWord_6 = New System.Windows.Forms.TextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.txtAccount_6 = New System.Windows.Forms.TextBox()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.txtServer_6 = New System.Windows.Forms.TextBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.txtIdentity_6 = New System.Windows.Forms.TextBox()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.btnMailSoft_6 = New System.Windows.Forms.Button()
        Me.btnRef_6 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nUDtInterval = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Note02 = New System.Windows.Forms.Panel()
        Me.txtSpeechMemo = New System.Windows.Forms.TextBox()
        Me.chkNoMailNoSound = New System.Windows.Forms.CheckBox()
        Me.chkNoSound = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbtOffSpeech = New System.Windows.Forms.RadioButton()
        Me.txtOffSoundPath = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.rbtOffFile = New System.Windows.Forms.RadioButton()
        Me.btnOffSoundPathRef = New System.Windows.Forms.Button()
        Me.btnOffSpeechPath = New System.Windows.Forms.Button()
        Me.btnOffSoundPath = New System.Windows.Forms.Button()
        Me.btnOffSpeechDefault = New System.Windows.Forms.Button()
        Me.txtOffSpeechPath = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbtOnSpeech = New System.Windows.Forms.RadioButton()
        Me.txtOnSoundPath = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.rbtOnFile = New System.Windows.Forms.RadioButton()
        Me.btnOnSoundPathRef = New System.Windows.Forms.Button()
        Me.btnOnSpeechPath = New System.Windows.Forms.Button()
        Me.btnOnSoundPath = New System.Windows.Forms.Button()
        Me.btnOnSpeechDefault = New System.Windows.Forms.Button()
        Me.txtOnSpeechPath = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Note03 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.chkMailSoftOpenDialog = New System.Windows.Forms.CheckBox()
        Me.Note04 = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.nUDWait = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.chkFirstOpen = New System.Windows.Forms.CheckBox()
        Me.Note05 = New System.Windows.Forms.Panel()
        Me.btnMouseDefault = New System.Windows.Forms.Button()
        Me.cboRightClick = New System.Windows.Forms.ComboBox()
        Me.cboLeftClick = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Note06 = New System.Windows.Forms.Panel()
        Me.chkCharaTop = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TrackBar = New System.Windows.Forms.TrackBar()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Note07 = New System.Windows.Forms.Panel()
        Me.chkOriginalKidoku = New System.Windows.Forms.CheckBox()
        Me.chkKensuAllDisp = New System.Windows.Forms.CheckBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.nUPWClickTime = New System.Windows.Forms.NumericUpDown()
        Me.chkWClick = New System.Windows.Forms.CheckBox()
        Me.chkKidoku_Mail = New System.Windows.Forms.CheckBox()
        Me.chkNoMailFukidasi = New System.Windows.Forms.CheckBox()
        Me.chkKensuDisp = New System.Windows.Forms.CheckBox()
        Me.Note08 = New System.Windows.Forms.Panel()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtKensu = New System.Windows.Forms.TextBox()
        Me.btnKensu = New System.Windows.Forms.Button()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtKidoku = New System.Windows.Forms.TextBox()
        Me.btnKidoku = New System.Windows.Forms.Button()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtCyakusinNasi = New System.Windows.Forms.TextBox()
        Me.btnCyakusinNasi = New System.Windows.Forms.Button()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Note09 = New System.Windows.Forms.Panel()
        Me.cboFontName = New System.Windows.Forms.ComboBox()
        Me.pnlFukidashi = New System.Windows.Forms.Panel()
        Me.cboFontSize = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.cboColorSample = New System.Windows.Forms.ComboBox()
        Me.btnBackColor = New System.Windows.Forms.Button()
        Me.btnForeColor = New System.Windows.Forms.Button()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Note12 = New System.Windows.Forms.Panel()
        Me.btnMailingDel = New System.Windows.Forms.Button()
        Me.btnMailingSave = New System.Windows.Forms.Button()
        Me.txtMailing = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.lstMailing = New System.Windows.Forms.ListBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Note13 = New System.Windows.Forms.Panel()
        Me.btnNaisyoDel = New System.Windows.Forms.Button()
        Me.btnNaisyoSave = New System.Windows.Forms.Button()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.lstNaisyo = New System.Windows.Forms.ListBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.txtSubjectNaisyo = New System.Windows.Forms.TextBox()
        Me.txtMailAddressNaisyo = New System.Windows.Forms.TextBox()
        Me.txtSendMailerNaisyo = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.rbtExchange = New System.Windows.Forms.RadioButton()
        Me.rbtOtherCount = New System.Windows.Forms.RadioButton()
        Me.rbtNoOshirase = New System.Windows.Forms.RadioButton()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.rbtNaisyoOther = New System.Windows.Forms.RadioButton()
        Me.rbtNaisyo = New System.Windows.Forms.RadioButton()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Note14 = New System.Windows.Forms.Panel()
        Me.ListViewOshirase = New System.Windows.Forms.ListView()
        Me.colDate = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.col1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.col2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.col3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.txtOshiraseMusic = New System.Windows.Forms.TextBox()
        Me.btnOshiraseRef = New System.Windows.Forms.Button()
        Me.btnOshirasePlay = New System.Windows.Forms.Button()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txtOshirase = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.btnOsiraseDel = New System.Windows.Forms.Button()
        Me.btnOsiraseUpdate = New System.Windows.Forms.Button()
        Me.btnOsiraseSave = New System.Windows.Forms.Button()
        Me.dtpTime = New System.Windows.Forms.DateTimePicker()
        Me.cboWeek = New System.Windows.Forms.ComboBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.chkOsirase = New System.Windows.Forms.CheckBox()
        Me.Note15 = New System.Windows.Forms.Panel()
        Me.chkLogFile = New System.Windows.Forms.CheckBox()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.txtDebugMemo = New System.Windows.Forms.TextBox()
        Me.PercentageProgressBar = New EzMLCK.PercentageProgressBar()
        Me.btnDevelop = New System.Windows.Forms.Button()
        Me.Note16 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkNowVersionOnly = New System.Windows.Forms.CheckBox()
        Me.ToolTipSubject = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlTitle.SuspendLayout()
        Me.NoteBookEx.SuspendLayout()
        Me.Note11.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Note10.SuspendLayout()
        Me.Note01.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.pnlTLS_1.SuspendLayout()
        Me.grpFromTo_1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.pnlTLS_2.SuspendLayout()
        Me.grpFromTo_2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.pnlTLS_3.SuspendLayout()
        Me.grpFromTo_3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.pnlTLS_4.SuspendLayout()
        Me.grpFromTo_4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.pnlTLS_5.SuspendLayout()
        Me.grpFromTo_5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.pnlTLS_6.SuspendLayout()
        Me.grpFromTo_6.SuspendLayout()
        CType(Me.nUDtInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Note02.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Note03.SuspendLayout()
        Me.Note04.SuspendLayout()
        CType(Me.nUDWait, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Note05.SuspendLayout()
        Me.Note06.SuspendLayout()
        CType(Me.TrackBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Note07.SuspendLayout()
        CType(Me.nUPWClickTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Note08.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Note09.SuspendLayout()
        Me.Note12.SuspendLayout()
        Me.Note13.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.Note14.SuspendLayout()
        Me.Note15.SuspendLayout()
        Me.Note16.SuspendLayout()
        Me.SuspendLayout()
        '
        'TreeView
        '
        Me.TreeView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeView.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TreeView.HideSelection = False
        Me.TreeView.ImageIndex = 0
        Me.TreeView.ImageList = Me.ImageList
        Me.TreeView.Location = New System.Drawing.Point(8, 9)
        Me.TreeView.Name = "TreeView"
        TreeNode1.ImageIndex = 2
        TreeNode1.Name = "Node02"
        TreeNode1.SelectedImageIndex = 2
        TreeNode1.Text = "着信音の設定"
        TreeNode2.ImageIndex = 3
        TreeNode2.Name = "Node03"
        TreeNode2.SelectedImageIndex = 3
        TreeNode2.Text = "メールソフト起動の設定"
        TreeNode3.Name = "Node04"
        TreeNode3.Text = "接続の設定"
        TreeNode4.ImageIndex = 22
        TreeNode4.Name = "Node05"
        TreeNode4.SelectedImageIndex = 22
        TreeNode4.Text = "マウス"
        TreeNode5.ImageIndex = 5
        TreeNode5.Name = "Node01"
        TreeNode5.SelectedImageIndex = 5
        TreeNode5.Text = "アカウントの設定"
        TreeNode6.ImageIndex = 7
        TreeNode6.Name = "Node07"
        TreeNode6.SelectedImageIndex = 7
        TreeNode6.Text = "吹きだしの設定"
        TreeNode7.ImageIndex = 12
        TreeNode7.Name = "Node08"
        TreeNode7.SelectedImageIndex = 12
        TreeNode7.Text = "吹きだしメッセージ"
        TreeNode8.ImageIndex = 13
        TreeNode8.Name = "Node09"
        TreeNode8.SelectedImageIndex = 13
        TreeNode8.Text = "吹きだしの色・フォント"
        TreeNode9.ImageIndex = 10
        TreeNode9.Name = "Node06"
        TreeNode9.SelectedImageIndex = 10
        TreeNode9.Text = "キャラクター"
        TreeNode10.ImageIndex = 23
        TreeNode10.Name = "Node11"
        TreeNode10.SelectedImageIndex = 23
        TreeNode10.Text = "個人情報保護"
        TreeNode11.ImageIndex = 15
        TreeNode11.Name = "Node12"
        TreeNode11.SelectedImageIndex = 15
        TreeNode11.Text = "迷惑メール"
        TreeNode12.ImageIndex = 9
        TreeNode12.Name = "Node13"
        TreeNode12.SelectedImageIndex = 9
        TreeNode12.Text = "メーリングリスト"
        TreeNode13.ImageIndex = 14
        TreeNode13.Name = "Node14"
        TreeNode13.SelectedImageIndex = 14
        TreeNode13.Text = "ナイショメール"
        TreeNode14.ImageIndex = 20
        TreeNode14.Name = "Node15"
        TreeNode14.SelectedImageIndex = 20
        TreeNode14.Text = "お知らせメッセージ"
        TreeNode15.Name = "Node10"
        TreeNode15.Text = "その他"
        TreeNode16.ImageIndex = 4
        TreeNode16.Name = "Node17"
        TreeNode16.SelectedImageIndex = 4
        TreeNode16.Text = "ネット接続"
        TreeNode17.ImageIndex = 6
        TreeNode17.Name = "Node16"
        TreeNode17.SelectedImageIndex = 6
        TreeNode17.Text = "開発中モード"
        Me.TreeView.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode5, TreeNode9, TreeNode15, TreeNode16, TreeNode17})
        Me.TreeView.Scrollable = False
        Me.TreeView.SelectedImageIndex = 0
        Me.TreeView.Size = New System.Drawing.Size(220, 418)
        Me.TreeView.TabIndex = 0
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Fuchsia
        Me.ImageList.Images.SetKeyName(0, "0.bmp")
        Me.ImageList.Images.SetKeyName(1, "1.bmp")
        Me.ImageList.Images.SetKeyName(2, "2.bmp")
        Me.ImageList.Images.SetKeyName(3, "3.bmp")
        Me.ImageList.Images.SetKeyName(4, "4.bmp")
        Me.ImageList.Images.SetKeyName(5, "5.bmp")
        Me.ImageList.Images.SetKeyName(6, "6.bmp")
        Me.ImageList.Images.SetKeyName(7, "7.bmp")
        Me.ImageList.Images.SetKeyName(8, "8.bmp")
        Me.ImageList.Images.SetKeyName(9, "9.bmp")
        Me.ImageList.Images.SetKeyName(10, "10.bmp")
        Me.ImageList.Images.SetKeyName(11, "11.bmp")
        Me.ImageList.Images.SetKeyName(12, "12.bmp")
        Me.ImageList.Images.SetKeyName(13, "13.bmp")
        Me.ImageList.Images.SetKeyName(14, "14.bmp")
        Me.ImageList.Images.SetKeyName(15, "15.bmp")
        Me.ImageList.Images.SetKeyName(16, "16.bmp")
        Me.ImageList.Images.SetKeyName(17, "17.bmp")
        Me.ImageList.Images.SetKeyName(18, "18.bmp")
        Me.ImageList.Images.SetKeyName(19, "19.bmp")
        Me.ImageList.Images.SetKeyName(20, "20.bmp")
        Me.ImageList.Images.SetKeyName(21, "21.bmp")
        Me.ImageList.Images.SetKeyName(22, "22.bmp")
        Me.ImageList.Images.SetKeyName(23, "23.bmp")
        Me.ImageList.Images.SetKeyName(24, "CRASH.bmp")
        Me.ImageList.Images.SetKeyName(25, "m1.bmp")
        Me.ImageList.Images.SetKeyName(26, "m2.bmp")
        Me.ImageList.Images.SetKeyName(27, "m3.bmp")
        '
        'btnSave
        '
        Me.btnSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSave.Location = New System.Drawing.Point(8, 467)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(220, 28)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "設定内容をファイルに保存"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnLoad
        '
        Me.btnLoad.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLoad.Location = New System.Drawing.Point(8, 501)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(220, 28)
        Me.btnLoad.TabIndex = 3
        Me.btnLoad.Text = "設定内容をファイルから読込み"
        Me.btnLoad.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancel.Location = New System.Drawing.Point(593, 501)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOK.Location = New System.Drawing.Point(512, 501)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Location = New System.Drawing.Point(241, 493)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(433, 4)
        Me.Panel2.TabIndex = 15
        '
        'pnlTitle
        '
        Me.pnlTitle.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.pnlTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTitle.Controls.Add(Me.lbltitle)
        Me.pnlTitle.Location = New System.Drawing.Point(237, 9)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(439, 26)
        Me.pnlTitle.TabIndex = 17
        '
        'lbltitle
        '
        Me.lbltitle.AutoSize = True
        Me.lbltitle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbltitle.ForeColor = System.Drawing.Color.White
        Me.lbltitle.Location = New System.Drawing.Point(5, 6)
        Me.lbltitle.Name = "lbltitle"
        Me.lbltitle.Size = New System.Drawing.Size(91, 12)
        Me.lbltitle.TabIndex = 0
        Me.lbltitle.Text = "アカウントの設定"
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.FileName = "OpenFileDialog1"
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.SystemColors.Control
        Me.btnDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDelete.Location = New System.Drawing.Point(8, 433)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(220, 28)
        Me.btnDelete.TabIndex = 1
        Me.btnDelete.Text = "設定内容を完全削除"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'NoteBookEx
        '
        Me.NoteBookEx.BackColor = System.Drawing.SystemColors.Control
        Me.NoteBookEx.Controls.Add(Me.Note15)
        Me.NoteBookEx.Controls.Add(Me.Note14)
        Me.NoteBookEx.Controls.Add(Me.Note13)
        Me.NoteBookEx.Controls.Add(Me.Note12)
        Me.NoteBookEx.Controls.Add(Me.Note11)
        Me.NoteBookEx.Controls.Add(Me.Note10)
        Me.NoteBookEx.Controls.Add(Me.Note09)
        Me.NoteBookEx.Controls.Add(Me.Note08)
        Me.NoteBookEx.Controls.Add(Me.Note07)
        Me.NoteBookEx.Controls.Add(Me.Note06)
        Me.NoteBookEx.Controls.Add(Me.Note05)
        Me.NoteBookEx.Controls.Add(Me.Note04)
        Me.NoteBookEx.Controls.Add(Me.Note03)
        Me.NoteBookEx.Controls.Add(Me.Note02)
        Me.NoteBookEx.Controls.Add(Me.Note01)
        Me.NoteBookEx.Controls.Add(Me.Note00)
        Me.NoteBookEx.Controls.Add(Me.Note16)
        Me.NoteBookEx.Location = New System.Drawing.Point(234, 35)
        Me.NoteBookEx.Name = "NoteBookEx"
        Me.NoteBookEx.PageIndex = 15
        Me.NoteBookEx.Size = New System.Drawing.Size(449, 452)
        Me.NoteBookEx.TabIndex = 19
        Me.NoteBookEx.UIPanels = New System.Windows.Forms.Panel() {Me.Note00, Me.Note01, Me.Note02, Me.Note03, Me.Note04, Me.Note05, Me.Note06, Me.Note07, Me.Note08, Me.Note09, Me.Note10, Me.Note11, Me.Note12, Me.Note13, Me.Note14, Me.Note15, Me.Note16}
        '
        'Note11
        '
        Me.Note11.AutoScroll = True
        Me.Note11.Controls.Add(Me.btnSPAMRead)
        Me.Note11.Controls.Add(Me.chkKidokuTaisyougai)
        Me.Note11.Controls.Add(Me.btnSubjectKill)
        Me.Note11.Controls.Add(Me.btnSubjectSave)
        Me.Note11.Controls.Add(Me.txtSubject)
        Me.Note11.Controls.Add(Me.Label44)
        Me.Note11.Controls.Add(Me.btnSPAMOpen)
        Me.Note11.Controls.Add(Me.btnSpamDel)
        Me.Note11.Controls.Add(Me.lstSPAM)
        Me.Note11.Controls.Add(Me.Panel5)
        Me.Note11.Controls.Add(Me.chkMeiwakuArchive)
        Me.Note11.Controls.Add(Me.chkMeiwaku)
        Me.Note11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Note11.Location = New System.Drawing.Point(0, 0)
        Me.Note11.Name = "Note11"
        Me.Note11.Size = New System.Drawing.Size(449, 452)
        Me.Note11.TabIndex = 10
        '
        'btnSPAMRead
        '
        Me.btnSPAMRead.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSPAMRead.Location = New System.Drawing.Point(218, 181)
        Me.btnSPAMRead.Name = "btnSPAMRead"
        Me.btnSPAMRead.Size = New System.Drawing.Size(145, 32)
        Me.btnSPAMRead.TabIndex = 6
        Me.btnSPAMRead.Text = "保存したSPAMを見る"
        Me.btnSPAMRead.UseVisualStyleBackColor = True
        '
        'chkKidokuTaisyougai
        '
        Me.chkKidokuTaisyougai.AutoSize = True
        Me.chkKidokuTaisyougai.Location = New System.Drawing.Point(55, 62)
        Me.chkKidokuTaisyougai.Name = "chkKidokuTaisyougai"
        Me.chkKidokuTaisyougai.Size = New System.Drawing.Size(174, 16)
        Me.chkKidokuTaisyougai.TabIndex = 2
        Me.chkKidokuTaisyougai.Text = "既読メールは処理対象外にする"
        Me.chkKidokuTaisyougai.UseVisualStyleBackColor = True
        '
        'btnSubjectKill
        '
        Me.btnSubjectKill.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSubjectKill.Location = New System.Drawing.Point(316, 327)
        Me.btnSubjectKill.Name = "btnSubjectKill"
        Me.btnSubjectKill.Size = New System.Drawing.Size(87, 25)
        Me.btnSubjectKill.TabIndex = 9
        Me.btnSubjectKill.Text = "削除"
        Me.btnSubjectKill.UseVisualStyleBackColor = True
        '
        'btnSubjectSave
        '
        Me.btnSubjectSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSubjectSave.Location = New System.Drawing.Point(216, 327)
        Me.btnSubjectSave.Name = "btnSubjectSave"
        Me.btnSubjectSave.Size = New System.Drawing.Size(87, 25)
        Me.btnSubjectSave.TabIndex = 8
        Me.btnSubjectSave.Text = "登録"
        Me.btnSubjectSave.UseVisualStyleBackColor = True
        '
        'txtSubject
        '
        Me.txtSubject.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtSubject.Location = New System.Drawing.Point(218, 289)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(185, 19)
        Me.txtSubject.TabIndex = 7
        Me.ToolTipSubject.SetToolTip(Me.txtSubject, "使用例）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "・件名の場合：に含まれる文字" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "・差出人のメールアドレス：test@a.co.jp" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "・差出人のメールアドレスドメイン：@a.co.j" & _
                "p" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(219, 244)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(115, 36)
        Me.Label44.TabIndex = 6
        Me.Label44.Text = "件名に含まれる文字" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "または" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "差出人のメールアドレス"
        '
        'btnSPAMOpen
        '
        Me.btnSPAMOpen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSPAMOpen.ImageKey = "21.bmp"
        Me.btnSPAMOpen.ImageList = Me.ImageList
        Me.btnSPAMOpen.Location = New System.Drawing.Point(367, 145)
        Me.btnSPAMOpen.Name = "btnSPAMOpen"
        Me.btnSPAMOpen.Size = New System.Drawing.Size(36, 29)
        Me.btnSPAMOpen.TabIndex = 5
        Me.btnSPAMOpen.UseVisualStyleBackColor = True
        '
        'btnSpamDel
        '
        Me.btnSpamDel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpamDel.Location = New System.Drawing.Point(218, 145)
        Me.btnSpamDel.Name = "btnSpamDel"
        Me.btnSpamDel.Size = New System.Drawing.Size(145, 29)
        Me.btnSpamDel.TabIndex = 4
        Me.btnSpamDel.Text = "保存したSPAMの削除"
        Me.btnSpamDel.UseVisualStyleBackColor = True
        '
        'lstSPAM
        '
        Me.lstSPAM.FormattingEnabled = True
        Me.lstSPAM.ItemHeight = 12
        Me.lstSPAM.Location = New System.Drawing.Point(36, 144)
        Me.lstSPAM.Name = "lstSPAM"
        Me.lstSPAM.Size = New System.Drawing.Size(172, 208)
        Me.lstSPAM.Sorted = True
        Me.lstSPAM.TabIndex = 3
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.White
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Label43)
        Me.Panel5.Location = New System.Drawing.Point(35, 88)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(370, 48)
        Me.Panel5.TabIndex = 2
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.ForeColor = System.Drawing.Color.Blue
        Me.Label43.Location = New System.Drawing.Point(7, 11)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(272, 24)
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "迷惑と思われる件名に含まれる文字を指定してください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "一致するメールを完全に削除しますので、ご注意ください。"
        '
        'chkMeiwakuArchive
        '
        Me.chkMeiwakuArchive.AutoSize = True
        Me.chkMeiwakuArchive.Location = New System.Drawing.Point(55, 41)
        Me.chkMeiwakuArchive.Name = "chkMeiwakuArchive"
        Me.chkMeiwakuArchive.Size = New System.Drawing.Size(277, 16)
        Me.chkMeiwakuArchive.TabIndex = 1
        Me.chkMeiwakuArchive.Text = "削除する時にメールの内容をファイルに残す(本文のみ)"
        Me.chkMeiwakuArchive.UseVisualStyleBackColor = True
        '
        'chkMeiwaku
        '
        Me.chkMeiwaku.AutoSize = True
        Me.chkMeiwaku.Location = New System.Drawing.Point(33, 21)
        Me.chkMeiwaku.Name = "chkMeiwaku"
        Me.chkMeiwaku.Size = New System.Drawing.Size(128, 16)
        Me.chkMeiwaku.TabIndex = 0
        Me.chkMeiwaku.Text = "迷惑メールを削除する"
        Me.chkMeiwaku.UseVisualStyleBackColor = True
        '
        'Note10
        '
        Me.Note10.AutoScroll = True
        Me.Note10.Controls.Add(Me.txtOpenPassWord)
        Me.Note10.Controls.Add(Me.Label42)
        Me.Note10.Controls.Add(Me.chkOpenPassWord)
        Me.Note10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Note10.Location = New System.Drawing.Point(0, 0)
        Me.Note10.Name = "Note10"
        Me.Note10.Size = New System.Drawing.Size(449, 452)
        Me.Note10.TabIndex = 9
        '
        'txtOpenPassWord
        '
        Me.txtOpenPassWord.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtOpenPassWord.Location = New System.Drawing.Point(115, 51)
        Me.txtOpenPassWord.Name = "txtOpenPassWord"
        Me.txtOpenPassWord.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtOpenPassWord.Size = New System.Drawing.Size(277, 19)
        Me.txtOpenPassWord.TabIndex = 2
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(52, 54)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(52, 12)
        Me.Label42.TabIndex = 1
        Me.Label42.Text = "パスワード"
        '
        'chkOpenPassWord
        '
        Me.chkOpenPassWord.AutoSize = True
        Me.chkOpenPassWord.Location = New System.Drawing.Point(26, 20)
        Me.chkOpenPassWord.Name = "chkOpenPassWord"
        Me.chkOpenPassWord.Size = New System.Drawing.Size(256, 16)
        Me.chkOpenPassWord.TabIndex = 0
        Me.chkOpenPassWord.Text = "各種設定画面を開いた時にパスワードを要求する"
        Me.chkOpenPassWord.UseVisualStyleBackColor = True
        '
        'Note00
        '
        Me.Note00.AutoScroll = True
        Me.Note00.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Note00.Location = New System.Drawing.Point(0, 0)
        Me.Note00.Name = "Note00"
        Me.Note00.Size = New System.Drawing.Size(449, 452)
        Me.Note00.TabIndex = 0
        '
        'Note01
        '
        Me.Note01.AutoScroll = True
        Me.Note01.BackColor = System.Drawing.SystemColors.Control
        Me.Note01.Controls.Add(Me.TabControl)
        Me.Note01.Controls.Add(Me.Label7)
        Me.Note01.Controls.Add(Me.nUDtInterval)
        Me.Note01.Controls.Add(Me.Label8)
        Me.Note01.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Note01.Location = New System.Drawing.Point(0, 0)
        Me.Note01.Name = "Note01"
        Me.Note01.Size = New System.Drawing.Size(449, 452)
        Me.Note01.TabIndex = 0
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Controls.Add(Me.TabPage2)
        Me.TabControl.Controls.Add(Me.TabPage3)
        Me.TabControl.Controls.Add(Me.TabPage4)
        Me.TabControl.Controls.Add(Me.TabPage5)
        Me.TabControl.Controls.Add(Me.TabPage6)
        Me.TabControl.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TabControl.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabControl.Location = New System.Drawing.Point(6, 3)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(436, 412)
        Me.TabControl.TabIndex = 17
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.pnlTLS_1)
        Me.TabPage1.Controls.Add(Me.grpFromTo_1)
        Me.TabPage1.Controls.Add(Me.btnMailSoftExecute_1)
        Me.TabPage1.Controls.Add(Me.btnSetteiCheck_1)
        Me.TabPage1.Controls.Add(Me.btnPassWord_1)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label58)
        Me.TabPage1.Controls.Add(Me.txtPort_1)
        Me.TabPage1.Controls.Add(Me.chkSSL_1)
        Me.TabPage1.Controls.Add(Me.rbtIMAP4_1)
        Me.TabPage1.Controls.Add(Me.chkAccount_1)
        Me.TabPage1.Controls.Add(Me.rbtPop3_1)
        Me.TabPage1.Controls.Add(Me.txtParameter_1)
        Me.TabPage1.Controls.Add(Me.Label59)
        Me.TabPage1.Controls.Add(Me.txtMailSoft_1)
        Me.TabPage1.Controls.Add(Me.Label60)
        Me.TabPage1.Controls.Add(Me.txtPassWord_1)
        Me.TabPage1.Controls.Add(Me.Label61)
        Me.TabPage1.Controls.Add(Me.txtAccount_1)
        Me.TabPage1.Controls.Add(Me.Label62)
        Me.TabPage1.Controls.Add(Me.txtServer_1)
        Me.TabPage1.Controls.Add(Me.Label63)
        Me.TabPage1.Controls.Add(Me.txtIdentity_1)
        Me.TabPage1.Controls.Add(Me.Label64)
        Me.TabPage1.Controls.Add(Me.btnMailSoft_1)
        Me.TabPage1.Controls.Add(Me.btnRef_1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(428, 386)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'pnlTLS_1
        '
        Me.pnlTLS_1.Controls.Add(Me.chkTLS13_1)
        Me.pnlTLS_1.Controls.Add(Me.chkTLS12_1)
        Me.pnlTLS_1.Controls.Add(Me.chkTLS11_1)
        Me.pnlTLS_1.Controls.Add(Me.chkTLS10_1)
        Me.pnlTLS_1.Location = New System.Drawing.Point(156, 152)
        Me.pnlTLS_1.Name = "pnlTLS_1"
        Me.pnlTLS_1.Size = New System.Drawing.Size(266, 24)
        Me.pnlTLS_1.TabIndex = 68
        '
        'chkTLS13_1
        '
        Me.chkTLS13_1.AutoSize = True
        Me.chkTLS13_1.Location = New System.Drawing.Point(198, 4)
        Me.chkTLS13_1.Name = "chkTLS13_1"
        Me.chkTLS13_1.Size = New System.Drawing.Size(60, 16)
        Me.chkTLS13_1.TabIndex = 3
        Me.chkTLS13_1.Text = "TLS1.3"
        Me.chkTLS13_1.UseVisualStyleBackColor = True
        '
        'chkTLS12_1
        '
        Me.chkTLS12_1.AutoSize = True
        Me.chkTLS12_1.Location = New System.Drawing.Point(135, 4)
        Me.chkTLS12_1.Name = "chkTLS12_1"
        Me.chkTLS12_1.Size = New System.Drawing.Size(60, 16)
        Me.chkTLS12_1.TabIndex = 2
        Me.chkTLS12_1.Text = "TLS1.2"
        Me.chkTLS12_1.UseVisualStyleBackColor = True
        '
        'chkTLS11_1
        '
        Me.chkTLS11_1.AutoSize = True
        Me.chkTLS11_1.Location = New System.Drawing.Point(72, 4)
        Me.chkTLS11_1.Name = "chkTLS11_1"
        Me.chkTLS11_1.Size = New System.Drawing.Size(60, 16)
        Me.chkTLS11_1.TabIndex = 1
        Me.chkTLS11_1.Text = "TLS1.1"
        Me.chkTLS11_1.UseVisualStyleBackColor = True
        '
        'chkTLS10_1
        '
        Me.chkTLS10_1.AutoSize = True
        Me.chkTLS10_1.Location = New System.Drawing.Point(9, 4)
        Me.chkTLS10_1.Name = "chkTLS10_1"
        Me.chkTLS10_1.Size = New System.Drawing.Size(60, 16)
        Me.chkTLS10_1.TabIndex = 0
        Me.chkTLS10_1.Text = "TLS1.0"
        Me.chkTLS10_1.UseVisualStyleBackColor = True
        '
        'grpFromTo_1
        '
        Me.grpFromTo_1.Controls.Add(Me.chkFromTo_1)
        Me.grpFromTo_1.Controls.Add(Me.fromDTP_1)
        Me.grpFromTo_1.Controls.Add(Me.lblFromTo_1)
        Me.grpFromTo_1.Controls.Add(Me.toDTP_1)
        Me.grpFromTo_1.Location = New System.Drawing.Point(23, 334)
        Me.grpFromTo_1.Name = "grpFromTo_1"
        Me.grpFromTo_1.Size = New System.Drawing.Size(383, 39)
        Me.grpFromTo_1.TabIndex = 67
        Me.grpFromTo_1.TabStop = False
        '
        'chkFromTo_1
        '
        Me.chkFromTo_1.AutoSize = True
        Me.chkFromTo_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkFromTo_1.Location = New System.Drawing.Point(12, 16)
        Me.chkFromTo_1.Name = "chkFromTo_1"
        Me.chkFromTo_1.Size = New System.Drawing.Size(135, 16)
        Me.chkFromTo_1.TabIndex = 67
        Me.chkFromTo_1.Text = "指定した期間のみ稼働"
        Me.chkFromTo_1.UseVisualStyleBackColor = True
        '
        'fromDTP_1
        '
        Me.fromDTP_1.CustomFormat = "HH:mm"
        Me.fromDTP_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.fromDTP_1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.fromDTP_1.Location = New System.Drawing.Point(200, 11)
        Me.fromDTP_1.Name = "fromDTP_1"
        Me.fromDTP_1.ShowUpDown = True
        Me.fromDTP_1.Size = New System.Drawing.Size(71, 22)
        Me.fromDTP_1.TabIndex = 64
        '
        'lblFromTo_1
        '
        Me.lblFromTo_1.AutoSize = True
        Me.lblFromTo_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFromTo_1.Location = New System.Drawing.Point(276, 14)
        Me.lblFromTo_1.Name = "lblFromTo_1"
        Me.lblFromTo_1.Size = New System.Drawing.Size(23, 15)
        Me.lblFromTo_1.TabIndex = 66
        Me.lblFromTo_1.Text = "～"
        '
        'toDTP_1
        '
        Me.toDTP_1.CustomFormat = "HH:mm"
        Me.toDTP_1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.toDTP_1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.toDTP_1.Location = New System.Drawing.Point(304, 11)
        Me.toDTP_1.Name = "toDTP_1"
        Me.toDTP_1.ShowUpDown = True
        Me.toDTP_1.Size = New System.Drawing.Size(71, 22)
        Me.toDTP_1.TabIndex = 65
        '
        'btnMailSoftExecute_1
        '
        Me.btnMailSoftExecute_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnMailSoftExecute_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMailSoftExecute_1.Location = New System.Drawing.Point(256, 245)
        Me.btnMailSoftExecute_1.Name = "btnMailSoftExecute_1"
        Me.btnMailSoftExecute_1.Size = New System.Drawing.Size(150, 21)
        Me.btnMailSoftExecute_1.TabIndex = 56
        Me.btnMailSoftExecute_1.Text = "メールソフト起動テスト"
        Me.btnMailSoftExecute_1.UseVisualStyleBackColor = False
        '
        'btnSetteiCheck_1
        '
        Me.btnSetteiCheck_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSetteiCheck_1.Location = New System.Drawing.Point(238, 304)
        Me.btnSetteiCheck_1.Name = "btnSetteiCheck_1"
        Me.btnSetteiCheck_1.Size = New System.Drawing.Size(160, 25)
        Me.btnSetteiCheck_1.TabIndex = 57
        Me.btnSetteiCheck_1.Text = "アカウント設定のテスト"
        Me.btnSetteiCheck_1.UseVisualStyleBackColor = True
        '
        'btnPassWord_1
        '
        Me.btnPassWord_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPassWord_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPassWord_1.Location = New System.Drawing.Point(321, 201)
        Me.btnPassWord_1.Name = "btnPassWord_1"
        Me.btnPassWord_1.Size = New System.Drawing.Size(84, 21)
        Me.btnPassWord_1.TabIndex = 52
        Me.btnPassWord_1.Text = "見ながら入力"
        Me.btnPassWord_1.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(79, 118)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 12)
        Me.Label10.TabIndex = 63
        Me.Label10.Text = "接続方法"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label58.Location = New System.Drawing.Point(140, 119)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(57, 12)
        Me.Label58.TabIndex = 62
        Me.Label58.Text = "ポート番号"
        '
        'txtPort_1
        '
        Me.txtPort_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPort_1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPort_1.Location = New System.Drawing.Point(200, 115)
        Me.txtPort_1.MaxLength = 5
        Me.txtPort_1.Name = "txtPort_1"
        Me.txtPort_1.Size = New System.Drawing.Size(71, 19)
        Me.txtPort_1.TabIndex = 48
        '
        'chkSSL_1
        '
        Me.chkSSL_1.AutoSize = True
        Me.chkSSL_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSSL_1.Location = New System.Drawing.Point(136, 136)
        Me.chkSSL_1.Name = "chkSSL_1"
        Me.chkSSL_1.Size = New System.Drawing.Size(291, 16)
        Me.chkSSL_1.TabIndex = 49
        Me.chkSSL_1.Text = "このサーバーはセキュリティで保護された接続(SSL)が必要"
        Me.chkSSL_1.UseVisualStyleBackColor = True
        '
        'rbtIMAP4_1
        '
        Me.rbtIMAP4_1.AutoSize = True
        Me.rbtIMAP4_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbtIMAP4_1.Location = New System.Drawing.Point(193, 68)
        Me.rbtIMAP4_1.Name = "rbtIMAP4_1"
        Me.rbtIMAP4_1.Size = New System.Drawing.Size(50, 16)
        Me.rbtIMAP4_1.TabIndex = 46
        Me.rbtIMAP4_1.TabStop = True
        Me.rbtIMAP4_1.Text = "IMAP"
        Me.rbtIMAP4_1.UseVisualStyleBackColor = True
        '
        'chkAccount_1
        '
        Me.chkAccount_1.AutoSize = True
        Me.chkAccount_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkAccount_1.Location = New System.Drawing.Point(2, 13)
        Me.chkAccount_1.Name = "chkAccount_1"
        Me.chkAccount_1.Size = New System.Drawing.Size(176, 16)
        Me.chkAccount_1.TabIndex = 43
        Me.chkAccount_1.Text = "このアカウントを一時停止する"
        Me.chkAccount_1.UseVisualStyleBackColor = True
        '
        'rbtPop3_1
        '
        Me.rbtPop3_1.AutoSize = True
        Me.rbtPop3_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbtPop3_1.Location = New System.Drawing.Point(136, 68)
        Me.rbtPop3_1.Name = "rbtPop3_1"
        Me.rbtPop3_1.Size = New System.Drawing.Size(45, 16)
        Me.rbtPop3_1.TabIndex = 45
        Me.rbtPop3_1.TabStop = True
        Me.rbtPop3_1.Text = "POP"
        Me.rbtPop3_1.UseVisualStyleBackColor = True
        '
        'txtParameter_1
        '
        Me.txtParameter_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtParameter_1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtParameter_1.Location = New System.Drawing.Point(136, 268)
        Me.txtParameter_1.Name = "txtParameter_1"
        Me.txtParameter_1.Size = New System.Drawing.Size(269, 19)
        Me.txtParameter_1.TabIndex = 56
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label59.Location = New System.Drawing.Point(23, 38)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(107, 12)
        Me.Label59.TabIndex = 46
        Me.Label59.Text = "識別名（なんでもOK）"
        '
        'txtMailSoft_1
        '
        Me.txtMailSoft_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMailSoft_1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtMailSoft_1.Location = New System.Drawing.Point(136, 224)
        Me.txtMailSoft_1.Name = "txtMailSoft_1"
        Me.txtMailSoft_1.Size = New System.Drawing.Size(221, 19)
        Me.txtMailSoft_1.TabIndex = 53
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label60.Location = New System.Drawing.Point(30, 79)
        Me.Label60.Name = "Label60"
        InitializeComponentPart2()

        InitializeComponentPart3()

        InitializeComponentPart4()
    End Sub

End Class
