''' <summary>
''' Shows a speech-balloon dialog above frmMain, with a message, an icon, Yes/No or OK buttons and
''' an optional checkbox. Callers set BalloonText, DialogButtons and VisibleCheckBox before showing
''' it. Load sizes the form from the message label, clips it to a rounded balloon whose tail sits on
''' the side facing frmMain, and places it. Paint draws the matching outline, and Shown starts the
''' fade-in. A button click saves the checkbox state to DialogMail and the ini file, then sets
''' RetDialog and closes, so callers read RetDialog afterwards.
''' </summary>
Public Class frmBalloonDialog


	''' <summary>
	''' Cap on the form height: one third of the primary screen height, rounded to Integer (1080
	''' gives 360).
	''' </summary>
	Dim Max_Form_Height As Integer = Screen.PrimaryScreen.Bounds.Height / 3

	Private _BalloonText As String
	Public Property BalloonText() As String
		Get
			Return _BalloonText
		End Get
		Set(ByVal value As String)
			_BalloonText = value
		End Set
	End Property

	Private _RetDialog As DialogResult
	Public Property RetDialog() As DialogResult
		Get
			Return _RetDialog
		End Get
		Set(ByVal value As DialogResult)
			_RetDialog = value
		End Set
	End Property

	Private _DialogButtons As MessageBoxButtons
	Public Property DialogButtons() As MessageBoxButtons
		Get
			Return _DialogButtons
		End Get
		Set(ByVal value As MessageBoxButtons)
			_DialogButtons = value
		End Set
	End Property



	Private _VisibleCheckBox As Boolean
	Public Property VisibleCheckBox() As Boolean
		Get
			Return _VisibleCheckBox
		End Get
		Set(ByVal value As Boolean)
			_VisibleCheckBox = value
		End Set
	End Property

	Private _ReturnCheckBox As Boolean
	Public Property ReturnCheckBox() As Boolean
		Get
			Return _ReturnCheckBox
		End Get
		Set(ByVal value As Boolean)
			_ReturnCheckBox = value
		End Set
	End Property


	Private Sub frmBalloonDialog_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

		' Added on both the left and right, so it affects only the width.
		Dim Margin As Integer = 5

		'チェックボックス
		If VisibleCheckBox = False Then
			chkDialogMail.Visible = False
		Else
			chkDialogMail.Visible = True
		End If

		' Near-zero opacity keeps the form effectively hidden until Shown calls Fade_In.
		Me.Opacity = 0.01
		Me.BackColor = Color.White

		'メッセージ設定
		lblMessage.Text = BalloonText

		'フォームの大きさをメッセージ量に応じて変える
		'Width
		Dim Form_Height As Integer

		Dim MailForm_Height As Integer
		Dim MailForm_Width As Integer

		' Sizes come from lblMessage after its Text is set. A 200x40 label gives 260x140 and a
		' final width of 270. An 80x20 label gives 140x120; the width is raised to 170 (final 180)
		' and the height stays 120.
		MailForm_Height = lblMessage.Height + 100
		MailForm_Width = lblMessage.Width + 60

		If MailForm_Width < 170 Then
			MailForm_Width = 170
		End If

		If MailForm_Height < 90 Then
			MailForm_Height = 90
		End If

		Me.Width = MailForm_Width + (Margin * 2)

		'Height
		Form_Height = MailForm_Height
		' Only the height is capped. Long text can run past the form's bottom, but the width is
		' never limited.
		If Form_Height > Max_Form_Height Then
			Form_Height = Max_Form_Height
		End If
		Me.Height = Form_Height

		Me.Left = frmMain.Left

		Dim scr As Screen = Screen.FromControl(frmMain)
		Dim x As Integer = scr.Bounds.Left
		Dim w As Integer = scr.Bounds.Width

		' The tail goes on the side nearer the screen centre. With a screen at x=0 and width 1920,
		' a frmMain.Left of 1000 is past 960, so the tail is on the right and the balloon aligns
		' to frmMain's right edge.
		If frmMain.Left - x > w / 2 Then

			Using gp As New System.Drawing.Drawing2D.GraphicsPath()

				gp.StartFigure()
				' Corners use 20-pixel arcs. The body stops 20 pixels above the bottom, leaving
				' room for a triangular tail at x W-40..W-20. This must run after Width and Height
				' are set, because the path reads them.
				gp.AddArc(New Rectangle(0, 0, 20, 20), 180, 90)
				gp.AddArc(New Rectangle(Me.Width - 20, 0, 20, 20), -90, 90)
				gp.AddArc(New Rectangle(Me.Width - 20, Me.Height - 20 - 20, 20, 20), 0, 90)
				gp.AddLine(Me.Width - 40, Me.Height - 20, Me.Width - 20, Me.Height - 10)
				gp.AddLine(Me.Width - 20, Me.Height - 10, Me.Width - 20, Me.Height - 20)
				gp.AddArc(New Rectangle(0, Me.Height - 20 - 20, 20, 20), 90, 90)
				gp.CloseFigure()

				Me.Region = New System.Drawing.Region(gp)
			End Using

			' The bottom of the balloon overlaps frmMain's top by 10 pixels. With frmMain.Top 500
			' and Height 140, Top is 370.
			Me.Top = frmMain.Top - Me.Height + 10
			Me.Left = frmMain.Right - Me.Width - 10

		Else

			Using gp As New System.Drawing.Drawing2D.GraphicsPath()

				gp.StartFigure()
				gp.AddArc(New Rectangle(0, 0, 20, 20), 180, 90)
				gp.AddArc(New Rectangle(Me.Width - 20, 0, 20, 20), -90, 90)
				gp.AddArc(New Rectangle(Me.Width - 20, Me.Height - 20 - 20, 20, 20), 0, 90)
				' Mirror of the right-hand tail, placed at x 20..40.
				gp.AddLine(40, Me.Height - 20, 20, Me.Height - 10)
				gp.AddLine(20, Me.Height - 10, 20, Me.Height - 20)
				gp.AddArc(New Rectangle(0, Me.Height - 20 - 20, 20, 20), 90, 90)
				gp.CloseFigure()

				Me.Region = New System.Drawing.Region(gp)
			End Using

			Me.Top = frmMain.Top - Me.Height + 10
			Me.Left = frmMain.Left + 10

		End If

		'ダイアログ種類に応じて表示を変える
		Select Case DialogButtons
			' Only YesNo and OK change the controls; other values keep the designer layout. In OK
			' mode btnNo acts as OK, so closing it reports No.
			Case MessageBoxButtons.YesNo
				picIcon.Image = ImageList.Images(1)
				btnYes.Visible = True
				btnYes.Text = "はい"
				btnNo.Visible = True
				btnNo.Text = "いいえ"
			Case MessageBoxButtons.OK
				picIcon.Image = ImageList.Images(0)
				btnYes.Visible = False
				btnYes.Text = ""
				btnNo.Visible = True
				btnNo.Text = "OK"
		End Select

	End Sub

	'フェードインが終わるまで表示されない
	Private Sub frmBalloonDialog_Shown(sender As Object, e As EventArgs) Handles Me.Shown
		Fade_In(Me)
	End Sub

	Private Sub frmBalloonDialog_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
	End Sub


	Private Sub frmBalloonDialog_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint

		Dim scr As Screen = Screen.FromControl(frmMain)
		Dim x As Integer = scr.Bounds.Left
		Dim w As Integer = scr.Bounds.Width

		' Same side test as Load. The outline matches the clipped region only while both branches
		' agree.
		If frmMain.Left - x > w / 2 Then

			Using p As New System.Drawing.Pen(Color.Black, 2)
				e.Graphics.DrawArc(p, 0, 0, 20, 20, 180, 90)
				e.Graphics.DrawArc(p, Me.Width - 20, 0, 20, 20, -90, 90)
				e.Graphics.DrawArc(p, Me.Width - 20, Me.Height - 20 - 20, 20, 20, 0, 90)
				e.Graphics.DrawArc(p, 0, Me.Height - 20 - 20, 20, 20, 90, 90)
				e.Graphics.DrawLine(p, 0, 0, Me.Width, 0)
				e.Graphics.DrawLine(p, Me.Width, 0, Me.Width, Me.Height - 20)
				e.Graphics.DrawLine(p, 0, 0, 0, Me.Height - 20)
				e.Graphics.DrawLine(p, Me.Width, Me.Height - 20, Me.Width - 20, Me.Height - 20)
				' Bottom edge stops at the tail, leaving a gap where the tail lines join.
				e.Graphics.DrawLine(p, Me.Width - 40 + 1, Me.Height - 20, 0, Me.Height - 20)
				e.Graphics.DrawLine(p, Me.Width - 40, Me.Height - 20, Me.Width - 20, Me.Height - 10)
				e.Graphics.DrawLine(p, Me.Width - 20, Me.Height - 10, Me.Width - 20, Me.Height - 20)
			End Using

		Else

			Using p As New System.Drawing.Pen(Color.Black, 2)
				e.Graphics.DrawArc(p, 0, 0, 20, 20, 180, 90)
				e.Graphics.DrawArc(p, Me.Width - 20, 0, 20, 20, -90, 90)
				e.Graphics.DrawArc(p, Me.Width - 20, Me.Height - 20 - 20, 20, 20, 0, 90)
				e.Graphics.DrawArc(p, 0, Me.Height - 20 - 20, 20, 20, 90, 90)
				e.Graphics.DrawLine(p, 0, 0, Me.Width, 0)
				e.Graphics.DrawLine(p, Me.Width, 0, Me.Width, Me.Height - 20)
				e.Graphics.DrawLine(p, 0, 0, 0, Me.Height - 20)
				e.Graphics.DrawLine(p, 0, Me.Height - 20, 20, Me.Height - 20)
				e.Graphics.DrawLine(p, 20 * 2, Me.Height - 20, Me.Width, Me.Height - 20)
				e.Graphics.DrawLine(p, 20 * 2, Me.Height - 20, 20, Me.Height - 10)
				e.Graphics.DrawLine(p, 20, Me.Height - 10, 20, Me.Height - 20)
			End Using

		End If

	End Sub

	Private Sub btnYes_Click(sender As Object, e As EventArgs) Handles btnYes.Click
		' The choice is saved only when the checkbox is shown. It stores 1 if checked and 0 if
		' not, under UserData/MailDialog in EzML.ini.
		If chkDialogMail.Visible = True Then

			If chkDialogMail.Checked Then
				'チェックあり
				DialogMail = 1
			Else
				'チェックなし
				DialogMail = 0
			End If

			Dim cIni As IniFile = New IniFile(gAppData_Path & "EzML.ini")

			cIni.WriteInteger("UserData", "MailDialog", DialogMail)

		End If

		'閉じる
		RetDialog = DialogResult.Yes
		' RetDialog is set before Close so the caller can read it once the form has closed.
		Me.Close()
	End Sub

	Private Sub btnNo_Click(sender As Object, e As EventArgs) Handles btnNo.Click
		If chkDialogMail.Visible = True Then

			If chkDialogMail.Checked Then
				DialogMail = 1
			Else
				DialogMail = 0
			End If

			Dim cIni As IniFile = New IniFile(gAppData_Path & "EzML.ini")
			cIni.WriteInteger("UserData", "MailDialog", DialogMail)
		End If

		RetDialog = DialogResult.No
		Me.Close()
	End Sub


	Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
		Get
			Dim cp As CreateParams = MyBase.CreateParams
			Const CS_DROPSHADOW As Integer = &H20000
			' Adds the Win32 drop-shadow class style, which draws a shadow around the window.
			cp.ClassStyle = cp.ClassStyle Or CS_DROPSHADOW
			Return cp
		End Get
	End Property

End Class
