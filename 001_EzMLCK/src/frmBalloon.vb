''' <summary>
''' Shows a balloon popup above the main window frmMain that lists the lines of gMailData as text,
''' sender rows and icon rows. Load saves frmMain's opacity, arms MailTimer and calls
''' Form_initialize, which measures the text, sizes the panel and form, clips the form's Region to a
''' rounded shape with a tail on the side facing frmMain, and places it. A mouse click does what
''' LeftBtn or RightBtn selects: nothing, start the configured mail programs, close, or close after
''' copying the current message IDs into gSave_MailMessageID. TimerOnTheTaskBar keeps the balloon
''' anchored to frmMain and closes it when a schedule entry matches. MailTimer and KillTimer fade it
''' out and close it, and FormClosed puts back the opacity saved in Save_OpaCity.
''' </summary>
Public Class frmBalloon
    Private Min_Form_Width As Integer = 250
    Private Max_Form_Width As Integer = 350
    ''' <summary>
    ''' Computed once when the form is constructed, from the primary screen only; Form_initialize
    ''' compares the panel height against it.
    ''' </summary>
    Private Max_Form_Height As Integer = Screen.PrimaryScreen.Bounds.Height - 100 '吹き出しの高さの最大
    ''' <summary>
    ''' Set by Form_initialize and used as the row pitch by Balloon_Text and as the bottom-margin
    ''' test in Draw_Text.
    ''' </summary>
    Private Moji_Height As Integer   '文字の高さ
    ''' <summary>
    ''' Holds frmMain's opacity from Load until a close path or FormClosed writes it back.
    ''' </summary>
    Private Save_OpaCity As Double   '元の透過度
    Private _Biko As String
    ''' <summary>
    ''' When true, Form_initialize raises Max_Form_Width to the full primary-screen width before
    ''' sizing.
    ''' </summary>
    Private _WidthLimitCut As Boolean

    ''' <summary>
    ''' Returns at once; KillTimer fires after half a second, fades the balloon out and closes it.
    ''' </summary>
    Public Sub CommandClose()
        KillTimer.Interval = 500
        KillTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Sets the hand cursor, saves and overrides frmMain's opacity, arms the close timer, lays out
    ''' the balloon, then places it in the z-order relative to frmMain.
    ''' </summary>
    Private Sub frmBalloon_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'マウスカーソルを指の表示にする
        set_Screen_MousePointer(Cursors.Hand, False)
        'Opacityを保存
        Save_OpaCity = frmMain.Opacity
        ' frmMain stays fully opaque while the balloon is up; every close route restores
        ' Save_OpaCity, directly or through FormClosed.
        frmMain.Opacity = 1

        '最大表示時間のタイマーON
        If Biko = "おしらせタイマー" Then
            ' Interval is Kankaku minutes in milliseconds, less 900; for example, Kankaku 5 gives
            ' 5 * 60000 - 900 = 299100 ms.
            SetTimer(MailTimer, Kankaku * 60000 - 900, " frmBalloon_Load1")
        Else
            If DoubleClick_Check = True Then
                If chkDblClick_Time = 1 Then
                    ' With double-click checking on and chkDblClick_Time at 1, DblClick_Time
                    ' seconds are used instead, so 10 gives 9100 ms.
                    SetTimer(MailTimer, DblClick_Time * 1000 - 900, " frmBalloon_Load2")
                Else
                    SetTimer(MailTimer, Kankaku * 60000 - 900, " frmBalloon_Load3")
                End If
            Else
                SetTimer(MailTimer, Kankaku * 60000 - 900, " frmBalloon_Load4")
            End If
        End If

        ' Form_initialize leaves Opacity at 0.01, so the form is nearly invisible until the Shown
        ' handler runs Fade_In.
        Form_initialize()

        '１番後ろだけどタスクバートレイの上に表示する
        ActiveWindowWithSetWindowPos(frmMain.Handle)
    End Sub

    ''' <summary>
    ''' Catches closes that do not restore opacity themselves, such as the schedule match in
    ''' TimerOnTheTaskBar_Tick and KillTimer_Tick.
    ''' </summary>
    Private Sub frmBalloon_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        '元の透過度に戻す
        frmMain.Opacity = Save_OpaCity
    End Sub

    Private Sub frmBalloon_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        'フェードイン処理
        Fade_In(Me)
    End Sub

    ''' <summary>
    ''' Wired to both the form and PanelBalloon, so a click on the text area acts the same as a
    ''' click on the border.
    ''' </summary>
    Private Sub frmBalloon_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp, PanelBalloon.MouseUp
        '吹き出しがクリックされたら音を止める
        Stop_Sound()

        'おしらせタイマーで表示されたら閉じる
        'メールがないのに吹き出しに♪がでたら閉じる
        If Biko = "おしらせタイマー" Or Biko = "作者からのおしらせ" Or gTotalMailCount = 0 Then
            ' For the two fixed Biko values, or with no mail counted, any button closes the
            ' balloon before LeftBtn and RightBtn are looked at.
            Close()
            Exit Sub
        End If

        ' And binds tighter than Or, so each test reads (left and LeftBtn = n) or (right and
        ' RightBtn = n); values 0 to 3 pick the action, and other buttons or values match no
        ' branch.
        If e.Button = Windows.Forms.MouseButtons.Left And LeftBtn = 0 Or
            e.Button = Windows.Forms.MouseButtons.Right And RightBtn = 0 Then
            '何もしない
            DebugLog.Add("何もしない")
        ElseIf e.Button = Windows.Forms.MouseButtons.Left And LeftBtn = 1 Or
            e.Button = Windows.Forms.MouseButtons.Right And RightBtn = 1 Then
            '設定されたメールソフトを起動する
            Me.Hide()

            Dim wMailer As String
            Dim wMailParam As String
            '-------------------------------------------
            'メールを喚起するかダイアログ表示
            '-------------------------------------------
            If DialogMail = 0 Then
                ' DialogMail 0 asks first; any other value goes to the Else branch, which launches
                ' without asking.
                Dim result As DialogResult = ShowBalloonDialog("メールソフトを起動しますか？" & vbCrLf &
                             " " & vbCrLf &
                             " ", MessageBoxButtons.YesNo, True)

                '何が選択されたか調べる 
                If result = DialogResult.Yes Then
                    DebugLog.Add("メール確認ダイアログ表示-Yes")
                    ' Parallel lists: the parameter at index i of wColParam belongs to the path at
                    ' index i of wColSort.
                    Dim wColSort As New ArrayList()
                    Dim wColParam As New ArrayList()

                    ' With OriginalKidoku at 1, the message IDs are written to the database before
                    ' any program starts; DB_Open and DB_Close bracket the call.
                    If OriginalKidoku = 1 Then
                        DB_Open()
                        Insert_MessageeID()
                        DB_Close()
                    End If

                    MailSoftOpen_Cnt += 1
                    ' Collects slots 1 to 6, skipping those whose gMailAccount is 1; a path that
                    ' repeats keeps only its first slot's parameter, so slots 2 and 4 with one
                    ' path and different parameters launch once with slot 2's parameter.
                    For ii As Integer = 1 To 6
                        '既読になるメールソフトの場合、起動しない
                        If gMailAccount(ii) = 1 Then
                            Continue For
                        End If
                        wMailer = MailerPath(ii)
                        wMailParam = MailParam(ii)
                        If wColSort.Contains(wMailer) = True Then
                        Else
                            wColSort.Add(wMailer)
                            wColParam.Add(wMailParam)
                        End If
                    Next

                    For ii As Integer = 0 To wColSort.Count - 1
                        Dim Path As String = wColSort(ii)
                        Dim Param As String = wColParam(ii)

                        ' An existing file is started; otherwise a non-empty path ending in a
                        ' colon is handed to Process.Start as is, and anything else is skipped
                        ' without a log entry.
                        If Trim(Path) <> "" And IO.File.Exists(Path) = True Then
                            wMailer = Path
                            wMailParam = Param
                            ' UCase makes the file-name test case-insensitive; this name opens the
                            ' reader form inside this process instead of starting a new one.
                            If UCase(IO.Path.GetFileName(wMailer)) = "EZML.EXE" Then
                                Dim wFormName As Type = GetType(frmMailRead)
                                Dim flgFound As Boolean = False
                                'フォームのコレクションをチェック
                                '※コレクションにはフォームタイプ（Object）が入っている為、
                                '　このObjectのTypeと、チェックしたいForm名から取得したTypeを
                                '　比較する事により、該当フォームが表示されているかチェック可能
                                For Each wForm As Form In Application.OpenForms
                                    ' Compares exact runtime types, so each open frmMailRead is
                                    ' brought to the front and no second instance is created.
                                    If wForm.GetType Is wFormName = True Then
                                        flgFound = True
                                        wForm.BringToFront()
                                    End If
                                Next

                                If flgFound = False Then
                                    ' Builds the form through its parameterless constructor, sets
                                    ' OPEN_AND_MAILREAD and shows it modelessly, so this handler
                                    ' continues with the next path at once.
                                    Dim frmEzMLWork As Form = DirectCast(wFormName.GetConstructor(Type.EmptyTypes).Invoke(Nothing), Form)
                                    DirectCast(frmEzMLWork, frmMailRead).OPEN_AND_MAILREAD = True
                                    frmEzMLWork.Show()
                                End If
                            Else
                                Dim _ProcessInfo As New ProcessStartInfo
                                _ProcessInfo.FileName = wMailer
                                _ProcessInfo.Arguments = wMailParam
                                ' With shell execution off, the file is started directly as an
                                ' executable with Arguments and WorkingDirectory applied.
                                _ProcessInfo.UseShellExecute = False

                                ' For this executable, the working directory is a sibling "Shared"
                                ' folder, then "Mail", else empty; for an executable in C:\A\B,
                                ' LastIndexOf gives 4, Mid keeps "C:\A", and the first try is
                                ' "C:\A\Shared".
                                If UCase(IO.Path.GetFileName(_ProcessInfo.FileName)) = "WLMAIL.EXE" Then
                                    Dim _MailerDir As String = IO.Path.GetDirectoryName(wMailer)
                                    Dim _WorkDir As String = Mid(_MailerDir, 1, _MailerDir.LastIndexOf("\")) & "\Shared"
                                    If IO.Directory.Exists(_WorkDir) = False Then
                                        _WorkDir = Mid(_MailerDir, 1, _MailerDir.LastIndexOf("\")) & "\Mail"
                                        If IO.Directory.Exists(_WorkDir) = False Then
                                            _WorkDir = ""
                                        End If
                                    End If
                                    _ProcessInfo.WorkingDirectory = _WorkDir
                                End If

                                'EXE以外で実行
                                If UCase(IO.Path.GetExtension(Path)) = ".LNK" Then
                                    ' A shortcut is started by path alone, so the prepared
                                    ' ProcessStartInfo, its Arguments included, is not used for
                                    ' it.
                                    System.Diagnostics.Process.Start(Path)
                                Else
                                    System.Diagnostics.Process.Start(_ProcessInfo)
                                End If
                            End If
                            DebugLog.Add("メールソフト起動")
                            DebugLog.Add(Path)
                        Else
                            'Outlookのプロトコルか？
                            If Trim(Path) <> "" And Path.EndsWith(":") = True Then
                                ' A value ending in a colon is treated as a protocol name and
                                ' given to Process.Start without a file check.
                                System.Diagnostics.Process.Start(Path)
                                DebugLog.Add("メールソフト起動")
                                DebugLog.Add(Path)
                            End If
                        End If
                    Next

                    ' Opacity is restored before Close, although FormClosed would restore it
                    ' again.
                    frmMain.Opacity = Save_OpaCity
                    Me.Close()

                ElseIf result = DialogResult.No Then
                    DebugLog.Add("メール確認ダイアログ表示-No")
                    ' Clears and then refills, so gSave_MailMessageID becomes an exact copy of
                    ' gMailMessageID in the same order; LeftBtn or RightBtn value 3 does the same.
                    gSave_MailMessageID.Clear()
                    For ii As Integer = 1 To gMailMessageID.Count
                        gSave_MailMessageID.Add(gMailMessageID(ii - 1))
                    Next
                    frmMain.Opacity = Save_OpaCity
                    Me.Close()
                End If
            Else

                ' Same collection and launch as the confirm branch, except that each path is
                ' logged first and the reader form is shown modally.
                Dim wColSort As New ArrayList()
                Dim wColParam As New ArrayList()
                If OriginalKidoku = 1 Then
                    DB_Open()
                    Insert_MessageeID()
                    DB_Close()
                End If

                MailSoftOpen_Cnt += 1
                For ii As Integer = 1 To 6
                    '既読になるメールソフトの場合、起動しない
                    If gMailAccount(ii) = 1 Then
                        Continue For
                    End If
                    wMailer = MailerPath(ii)
                    wMailParam = MailParam(ii)
                    If wColSort.Contains(wMailer) = True Then
                    Else
                        wColSort.Add(wMailer)
                        wColParam.Add(wMailParam)
                    End If
                Next

                For ii As Integer = 0 To wColSort.Count - 1
                    Dim Path As String = wColSort(ii)
                    Dim Param As String = wColParam(ii)

                    DebugLog.Add(Path)
                    If Trim(Path) <> "" And IO.File.Exists(Path) = True Then
                        wMailer = Path
                        wMailParam = Param
                        If UCase(IO.Path.GetFileName(wMailer)) = "EZML.EXE" Then
                            Dim frmEzMLWork As New frmMailRead
                            ' ShowDialog blocks this handler, so the remaining paths start only
                            ' after the reader window closes; the form is then disposed.
                            frmEzMLWork.ShowDialog()
                            frmEzMLWork.Dispose()
                            frmEzMLWork = Nothing
                        Else
                            Dim _ProcessInfo As New ProcessStartInfo
                            _ProcessInfo.FileName = wMailer
                            _ProcessInfo.Arguments = wMailParam
                            _ProcessInfo.UseShellExecute = False

                            If UCase(IO.Path.GetFileName(_ProcessInfo.FileName)) = "WLMAIL.EXE" Then
                                Dim _MailerDir As String = IO.Path.GetDirectoryName(wMailer)
                                Dim _WorkDir As String = Mid(_MailerDir, 1, _MailerDir.LastIndexOf("\")) & "\Shared"
                                If IO.Directory.Exists(_WorkDir) = False Then
                                    _WorkDir = Mid(_MailerDir, 1, _MailerDir.LastIndexOf("\")) & "\Mail"
                                    If IO.Directory.Exists(_WorkDir) = False Then
                                        _WorkDir = ""
                                    End If
                                End If
                                _ProcessInfo.WorkingDirectory = _WorkDir
                            End If

                            'EXE以外で実行
                            If UCase(IO.Path.GetExtension(Path)) = ".LNK" Then
                                System.Diagnostics.Process.Start(Path)
                            Else
                                System.Diagnostics.Process.Start(_ProcessInfo)
                            End If
                        End If
                        DebugLog.Add("メールソフト起動")
                        DebugLog.Add(Path)
                    Else
                        'Outlookのプロトコルか？
                        If Trim(Path) <> "" And Path.EndsWith(":") = True Then
                            System.Diagnostics.Process.Start(Path)
                            DebugLog.Add("メールソフト起動")
                            DebugLog.Add(Path)
                        End If
                    End If
                Next

                frmMain.Opacity = Save_OpaCity
                Me.Close()
            End If
        ElseIf e.Button = Windows.Forms.MouseButtons.Left And LeftBtn = 2 Or
            e.Button = Windows.Forms.MouseButtons.Right And RightBtn = 2 Then
            '閉じる
            DebugLog.Add("マウスクリックで吹きだしを閉じる")
            ' Hidden before opacity is restored, so the balloon is gone before frmMain's look
            ' changes.
            Me.Hide()
            'Opacityを戻す
            frmMain.Opacity = Save_OpaCity

            Me.Close()
        ElseIf e.Button = Windows.Forms.MouseButtons.Left And LeftBtn = 3 Or
            e.Button = Windows.Forms.MouseButtons.Right And RightBtn = 3 Then
            '閉じる
            DebugLog.Add("新着メールが来るまで吹きだしを表示しない")
            ' Same snapshot of message IDs as the dialog's No answer, followed by a close.
            gSave_MailMessageID.Clear()
            For ii As Integer = 1 To gMailMessageID.Count
                gSave_MailMessageID.Add(gMailMessageID(ii - 1))
            Next
            Me.Hide()
            'Opacityを戻す
            frmMain.Opacity = Save_OpaCity
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Order matters: Moji_Height is measured first because the panel height depends on it, and the
    ''' form size must be final before the Region path and position use Me.Width and Me.Height.
    ''' </summary>
    Public Sub Form_initialize()
        Me.Opacity = 0.01
        If _WidthLimitCut Then
            Max_Form_Width = Screen.PrimaryScreen.Bounds.Width '吹き出しの幅の最大
        End If
        '文字の高さを教えて
        Moji_Height = Draw_Text_Height()

        Me.BackColor = BalloomBackColor
        PanelBalloon.BackColor = BalloomBackColor

        PanelBalloon.Top = 6
        PanelBalloon.Left = 3

        PanelBalloon.Top = 6
        PanelBalloon.Left = 3
        ' One row per gMailData entry plus two spare rows; 3 entries at a 16 px text height give
        ' (3 + 2) * 16 = 80.
        PanelBalloon.Height = (gMailData.Count + 2) * Moji_Height + 0
        ' The widest measured line plus 40 px of margin.
        PanelBalloon.Width = Draw_Text_Width() + 30 + 10

        Dim _W As Integer

        _W = PanelBalloon.Width 

        ' The panel is 3 px narrower than _W and the form 3 px wider; measured width 180 gives _W
        ' 220, panel 217 and form 223, while 400 with a 350 cap gives panel 347 and form 353.
        If _W > Max_Form_Width Then
            _W = Max_Form_Width
            PanelBalloon.Width = _W - 3
        Else
            PanelBalloon.Width = _W - 3
        End If
        Me.Width = _W + 3

        Dim _H As Integer = PanelBalloon.Height

        ' Above Max_Form_Height, the height becomes the room above frmMain less 20 px, and the
        ' panel is 1 px shorter than that.
        If _H > Max_Form_Height Then
            _H = frmMain.Top - 20
            PanelBalloon.Height = _H - 1
        End If
        PanelBalloon.Width = PanelBalloon.Width
        ' Adds 32 px; the bottom 20 px of the form hold the tail drawn below the body.
        Me.Height = _H + 22 + 10

        Me.Left = frmMain.Left

        ' Picks the tail side from frmMain's position on its own screen; on a screen with left 0
        ' and width 1920, frmMain.Left 1000 is past 960, so the tail is on the right.
        Dim scr As Screen = Screen.FromControl(frmMain)
        Dim l As Integer = scr.Bounds.Left
        Dim w As Integer = scr.Bounds.Width

        If frmMain.Left - l > w / 2.0 Then

            ' Body corners are 20 px arcs, and the body stops 20 px above the form's bottom; the
            ' tail runs from (W-40, H-20) down to (W-20, H-10) and back up, and the Region hides
            ' and ignores clicks everywhere outside this shape.
            Using result As New System.Drawing.Drawing2D.GraphicsPath()
                result.StartFigure()
                result.AddArc(New Rectangle(0, 0, 20, 20), 180, 90)
                result.AddArc(New Rectangle(Me.Width - 20, 0, 20, 20), -90, 90)
                result.AddArc(New Rectangle(Me.Width - 20, Me.Height - 20 - 20, 20, 20), 0, 90)
                result.AddLine(Me.Width - 40, Me.Height - 20, Me.Width - 20, Me.Height - 10)
                result.AddLine(Me.Width - 20, Me.Height - 10, Me.Width - 20, Me.Height - 20)
                result.AddArc(New Rectangle(0, Me.Height - 40, 20, 20), 90, 90)
                result.CloseFigure()
                Me.Region = New Region(result)
            End Using

            ' The balloon's bottom edge sits 10 px below frmMain.Top, so the tail overlaps the top
            ' of the main window.
            Me.Top = frmMain.Top - Me.Height + 10
            Me.Left = frmMain.Right - Me.Width - 10

        Else

            Using result As New System.Drawing.Drawing2D.GraphicsPath()
                result.StartFigure()
                result.AddArc(New Rectangle(0, 0, 20, 20), 180, 90)
                result.AddArc(New Rectangle(Me.Width - 20, 0, 20, 20), -90, 90)
                result.AddArc(New Rectangle(Me.Width - 20, Me.Height - 20 - 20, 20, 20), 0, 90)
                ' Mirror of the right-side path, with the tail between x = 20 and x = 40 so it
                ' points at frmMain's left part.
                result.AddLine(40, Me.Height - 20, 20, Me.Height - 10)
                result.AddLine(20, Me.Height - 10, 20, Me.Height - 20)
                result.AddArc(New Rectangle(0, Me.Height - 40, 20, 20), 90, 90)
                result.CloseFigure()
                Me.Region = New Region(result)
            End Using

            ' Left-aligned 10 px in from frmMain's left edge, with the same vertical overlap as
            ' the right-side case.
            Me.Top = frmMain.Top - Me.Height + 10
            Me.Left = frmMain.Left + 10
        End If
    End Sub

    ''' <summary>
    ''' Traces the outline with a 2 px pen in the foreground color; it repeats Form_initialize's
    ''' side test so the outline follows the same tail side as the clipped Region.
    ''' </summary>
    Private Sub frmBalloon_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        Dim scr As Screen = Screen.FromControl(frmMain)
        Dim l As Integer = scr.Bounds.Left
        Dim w As Integer = scr.Bounds.Width

        If frmMain.Left - l > w / 2.0 Then

            Using aPen As System.Drawing.Pen = New System.Drawing.Pen(BalloomForeColor, 2)

                e.Graphics.DrawArc(aPen, 0, 0, 20, 20, 180, 90)
                e.Graphics.DrawArc(aPen, Me.Width - 20, 0, 20, 20, -90, 90)
                e.Graphics.DrawArc(aPen, Me.Width - 20, Me.Height - 20 - 20, 20, 20, 0, 90)
                e.Graphics.DrawArc(aPen, 0, Me.Height - 20 - 20, 20, 20, 90, 90)

                e.Graphics.DrawLine(aPen, 0, 0, Me.Width, 0)
                e.Graphics.DrawLine(aPen, Me.Width, 0, Me.Width, Me.Height - 20)
                e.Graphics.DrawLine(aPen, 0, 0, 0, Me.Height - 20)

                e.Graphics.DrawLine(aPen, Me.Width, Me.Height - 20, Me.Width - 20, Me.Height - 20)
                ' The bottom edge leaves a gap over the tail base, from W-40 to W-20, so the tail
                ' opens into the body.
                e.Graphics.DrawLine(aPen, Me.Width - 40 + 1, Me.Height - 20, 0, Me.Height - 20)

                e.Graphics.DrawLine(aPen, Me.Width - 40, Me.Height - 20, Me.Width - 20, Me.Height - 10)
                e.Graphics.DrawLine(aPen, Me.Width - 20, Me.Height - 10, Me.Width - 20, Me.Height - 20)
            End Using
        Else
            Using aPen As System.Drawing.Pen = New System.Drawing.Pen(BalloomForeColor, 2)

                e.Graphics.DrawArc(aPen, 0, 0, 20, 20, 180, 90)
                e.Graphics.DrawArc(aPen, Me.Width - 20, 0, 20, 20, -90, 90)
                e.Graphics.DrawArc(aPen, Me.Width - 20, Me.Height - 20 - 20, 20, 20, 0, 90)
                e.Graphics.DrawArc(aPen, 0, Me.Height - 20 - 20, 20, 20, 90, 90)

                e.Graphics.DrawLine(aPen, 0, 0, Me.Width, 0)
                e.Graphics.DrawLine(aPen, Me.Width, 0, Me.Width, Me.Height - 20)
                e.Graphics.DrawLine(aPen, 0, 0, 0, Me.Height - 20)

                e.Graphics.DrawLine(aPen, 0, Me.Height - 20, 20, Me.Height - 20)
                ' Leaves the gap between x = 20 and x = 40 where the left-side tail joins the
                ' body.
                e.Graphics.DrawLine(aPen, 40, Me.Height - 20, Me.Width, Me.Height - 20)

                e.Graphics.DrawLine(aPen, 40, Me.Height - 20, 20, Me.Height - 10)
                e.Graphics.DrawLine(aPen, 20, Me.Height - 10, 20, Me.Height - 20)

            End Using
        End If
    End Sub

    Private Sub PanelBalloon_Paint(sender As Object, e As PaintEventArgs) Handles PanelBalloon.Paint
        ' Reads gMailData again on every paint, so a repaint shows whatever the list holds at that
        ' time.
        Balloon_Text(PanelBalloon, gMailData, e)
    End Sub

    ''' <summary>
    ''' Each gMailData entry is one row; when a comma appears in its first two characters, the first
    ''' character is a header code and the text starts at the third character.
    ''' </summary>
    Private Sub Balloon_Text(ByVal OwnerPanel As Panel, ByVal MailData As List(Of String), ByVal e As System.Windows.Forms.PaintEventArgs)

        Dim Line_Height As Integer = Moji_Height  
        ' Horizontal space left for the 16 px icon before an icon row's text.
        Dim Moji As Integer = 16

        Dim isUrllink As Boolean = False
        ' Set by a sender row whose address matches a fixed substring, used by the next icon row
        ' only, then cleared there.
        Dim ismailNoLink As Boolean = False

        Dim Line_Cnt As Integer = gMailData.Count
        Dim Row As Integer = Line_Cnt + 1

        Try
            For ii As Integer = 0 To Line_Cnt - 1
                Dim StrData As String = gMailData(ii)
                ' For an entry such as "3,Subject", HeaderData is "3" and LineData is "Subject".
                Dim HeaderData As String = Mid(StrData, 1, 1)
                Dim LineData As String = Mid(StrData, 3)

                Row = ii + 1

                ' The marker entry draws nothing but still uses its row index, which leaves a
                ' blank row.
                If StrData = "<MESSAGE>" Then
                    Continue For
                End If

                ' No comma in the first two characters means no header, so the whole entry is
                ' drawn as plain text.
                If InStr(Mid(StrData, 1, 2), ",") = 0 Then
                    LineData = StrData
                    Draw_Text(8, ii * Line_Height + 8, FontSize, FontStyle.Regular, LineData, e)
                    Continue For
                End If

                Select Case HeaderData.Trim

                    Case ""
                        ' A blank header in a single-entry balloon is drawn at y 12, not 8, to sit
                        ' lower in the short panel.
                        If Line_Cnt = 1 Then
                            Draw_Text(8, 12, FontSize, FontStyle.Regular, LineData, e)
                        Else
                            Draw_Text(8, ii * Line_Height + 8, FontSize, FontStyle.Regular, LineData, e)
                        End If

                    Case "U"
                        '表示名とメールアドレス
                        Dim Pos As Integer

                        ' Splits at the last "<": text before it is the display name and the rest
                        ' is the address; the angle brackets are removed here and put back below.
                        Pos = InStrRev(LineData, "<")
                        Dim DspName As String
                        Dim MailAddress As String = ""

                        If Pos = 0 Then
                            DspName = ""
                            MailAddress = LineData  
                        Else
                            DspName = Mid(LineData, 1, Pos - 1)
                            MailAddress = Mid(LineData, Pos)
                        End If
                        MailAddress = Replace(MailAddress, "<", "") 
                        MailAddress = Replace(MailAddress, ">", "") 

                        DspName = DspName.Trim
                        ' Surrounding spaces and double quotes are removed from the display name.
                        DspName = DspName.Trim(Chr(34))
                        If MailAddress Is Nothing Then
                            MailAddress = ""
                        End If

                        Dim sData1 As String
                        ' When the joined text exceeds 50 by LenAnsi, the name is cut to 30 and
                        ' the address to 15 with MidB, and an ellipsis is added only where
                        ' something was cut.
                        If LenAnsi(DspName & "<" & MailAddress.Trim & ">様") > (50) Then
                            sData1 = MidB(DspName, 1, 30) 
                            If LenAnsi(sData1) <> LenAnsi(DspName) Then
                                DspName = sData1 & "…"
                            Else
                                DspName = sData1
                            End If
                            sData1 = MidB(MailAddress, 1, 15) 
                            If LenAnsi(sData1) <> LenAnsi(MailAddress) Then
                                MailAddress = "<" & sData1 & "…>"
                            Else
                                MailAddress = "<" & sData1 & ">"
                            End If
                        Else
                            MailAddress = "<" & MailAddress.Trim & ">"
                        End If

                        If MailAddress.IndexOf("mailvendor.example") >= 0 Then
                            ismailNoLink = True
                        End If

                        ' Sender rows are underlined and end with a fixed suffix after the
                        ' address.
                        Draw_Text(8, ii * Line_Height + 8, FontSize, FontStyle.Underline, DspName & MailAddress & "様", e)

                        ' Stops drawing once a row two lines below the next would no longer fit.
                        ' For example, with Line_Height 16 and Height 80, drawing ends after row 1,
                        ' since (1+3)*16+8 = 72 and (2+3)*16+8 = 88.
                        If ((ii + 3) * Line_Height + 8 < PanelBalloon.Height) = False Then
                            Exit For  
                        End If

                    Case "K"

                        ' A "K" header draws its text in bold.
                        Draw_Text(8, ii * Line_Height + 8, FontSize, FontStyle.Bold, LineData, e)

                    ' Any other header is read as a hexadecimal number of icon flags; a non-hex
                    ' header throws, and the outer Catch ends drawing for all rows after it.
                    Case Else

                        Dim sData As String
                        ' Shortened until it fits the width cap; the length comparison decides
                        ' whether an ellipsis is added.
                        sData = Fit_Text_Width(LineData)
                        If LenAnsi(sData) <> LenAnsi(LineData) Then
                            LineData = sData & "…"
                        Else
                            LineData = If(sData & "", sData)
                        End If

                        If Line_Height - 16 < 0 Then
                            ' Rows shorter than the 16 px icon draw it at the row's top.
                            Draw_Image(8, ii * Line_Height + 8, Convert.ToInt32(HeaderData, 16), OwnerPanel, e)
                        Else
                            ' Centers the 16 px icon in a taller row. With Line_Height 20, the offset
                            ' is (20-16)/2+1 = 3, so row 2 draws at 2*20+8+3 = 51.
                            Draw_Image(8, ii * Line_Height + 8 + ((Line_Height - 16) / 2) + 1, Convert.ToInt32(HeaderData, 16), OwnerPanel, e)
                        End If

                        ' Passing 16 to Draw_Image sets only the bit that selects image 4, drawn
                        ' at x 13 and 3 px above the row top.
                        If ismailNoLink = True Then
                            If Line_Height - 16 < 0 Then
                                Draw_Image(13, ii * Line_Height + 5, 16, OwnerPanel, e)
                            Else
                                Draw_Image(13, ii * Line_Height + 5 + ((Line_Height - 16) / 2) + 1, 16, OwnerPanel, e)
                            End If
                        End If

                        ' Text begins at x 24, past the icon, and 4 px lower than a plain row.
                        Draw_Text(Moji + 8, ii * Line_Height + 8 + 4, FontSize, FontStyle.Regular, LineData, e)
                        ' Cleared here so the flag from one sender row affects no row after the
                        ' next icon row.
                        ismailNoLink = False

                End Select
            Next
        Catch ex As Exception

        Finally
        End Try
    End Sub

    ''' <summary>
    ''' ID holds bit flags: bit 1 picks state image 0 or 1, bit 16 draws image 4 in place of the
    ''' state image, bit 2 adds image 3 at (+4, 0), and bit 8 adds image 2 at (+4, +4); for example,
    ''' 11 (hex B) draws image 1, then images 3 and 2.
    ''' </summary>
    Private Sub Draw_Image(ByVal X As Integer, ByVal Y As Integer, ByVal ID As Integer, ByVal OwnerPanel As Panel, ByVal e As System.Windows.Forms.PaintEventArgs)

        Dim StateNO As Integer = ID And 1
        Dim LinkNo As Integer = ID And 2
        Dim kidokuNo As Integer = ID And 8
        Dim ismailNoLink As Integer = ID And 16


        If ismailNoLink > 0 Then

            Dim ImageNumber As Integer = 4

            Dim objImg As Bitmap = CType(ImageList.Images(ImageNumber), Bitmap)
            ' The top-left pixel's color is taken as the transparent color of each image.
            Dim clr As Color = objImg.GetPixel(0, 0)
            objImg.MakeTransparent(clr)

            ' Draws through a new Graphics taken from the panel, not the paint event's Graphics,
            ' and disposes it after each image.
            Dim g As Graphics = OwnerPanel.CreateGraphics
            g.DrawImage(objImg, X, Y + 0, objImg.Width, objImg.Height)

            objImg.Dispose()
            g.Dispose()
        End If

        If ismailNoLink > 0 Then

        Else

            Dim objImg As Bitmap = CType(ImageList.Images(StateNO), Bitmap)
            Dim clr As Color = objImg.GetPixel(0, 0)
            objImg.MakeTransparent(clr)

            Dim g As Graphics = OwnerPanel.CreateGraphics
            g.DrawImage(objImg, X, Y, objImg.Width, objImg.Height)

            objImg.Dispose()
            g.Dispose()
        End If

        If LinkNo > 0 Then
            LinkNo = 3

            Dim objImg As Bitmap = CType(ImageList.Images(LinkNo), Bitmap)
            Dim clr As Color = objImg.GetPixel(0, 0)
            objImg.MakeTransparent(clr)

            Dim g As Graphics = OwnerPanel.CreateGraphics
            g.DrawImage(objImg, X + 4, Y + 0, objImg.Width, objImg.Height)

            objImg.Dispose()
            g.Dispose()
        End If

        If kidokuNo > 0 Then
            kidokuNo = 2

            Dim objImg As Bitmap = CType(ImageList.Images(kidokuNo), Bitmap)
            Dim clr As Color = objImg.GetPixel(0, 0)
            objImg.MakeTransparent(clr)

            Dim g As Graphics = OwnerPanel.CreateGraphics
            g.DrawImage(objImg, X + 4, Y + 4, objImg.Width, objImg.Height)

            objImg.Dispose()
            g.Dispose()
        End If
    End Sub

    Private Sub Draw_Text(ByVal X As Integer, ByVal Y As Integer, ByVal FontSize As Integer, ByVal FontStyle As FontStyle, ByVal TextData As String, ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Skips text whose bottom would reach the panel's bottom; with Moji_Height 16 and panel
        ' height 80, a row at y 64 is not drawn because 64 + 16 >= 80.
        If Y + Moji_Height >= PanelBalloon.Height Then
            Exit Sub
        End If

        Dim font As System.Drawing.Font
        Try
            ' If the configured font cannot be built, a fixed fallback face of the same size and
            ' style is used.
            font = New System.Drawing.Font(FontName, FontSize, FontStyle)
        Catch ex As Exception
            font = New System.Drawing.Font("MS UI Gothic", FontSize, FontStyle)
        End Try

        Using font
            ' Draws with the balloon's foreground and background colors so the text background
            ' blends with the panel.
            TextRenderer.DrawText(e.Graphics, TextData, font, New Point(X, Y), BalloomForeColor, BalloomBackColor, TextFormatFlags.Default)
        End Using
    End Sub

    ''' <summary>
    ''' Measures on an offscreen 1000x100 bitmap in italic and drops the last character until the
    ''' width is under Max_Form_Width - 60, such as under 290 px for a 350 cap; if trimming reaches
    ''' an empty string, the full text is returned.
    ''' </summary>
    Private Function Fit_Text_Width(ByVal LineData As String) As String
        Dim Bmp_Width As Integer = 1000, Bmp_Height As Integer = 100
        Dim Return_Moji As String = LineData

        '描画先とするImageオブジェクトを作成する
        Using canvas As New Bitmap(Bmp_Width, Bmp_Height)
            Using g As Graphics = Graphics.FromImage(canvas)

                'アンチエイリアス用
                g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

                Dim font As System.Drawing.Font
                Try
                    font = New System.Drawing.Font(FontName, FontSize, FontStyle.Italic)
                    DebugLog.Add("FontName:" & FontName & " FontSize:" & FontSize.ToString)
                Catch ex As Exception
                    font = New System.Drawing.Font("MS UI Gothic", FontSize, FontStyle.Italic)
                    DebugLog.Add("FontName:MS UI Gothic FontSize:" & FontSize.ToString)
                End Try

                Using font
                    Using sf As New StringFormat

                        Do While Return_Moji.Length > 0
                            Try
                                DebugLog.Add("TextData:" & Return_Moji)
                                Dim rect As SizeF = g.MeasureString(Return_Moji, font, Bmp_Width, sf)
                                If rect.Width < Max_Form_Width - 60 Then
                                    Exit Do
                                End If
                            Catch ex As Exception
                                DebugLog.Add("Error:" & ex.Message)
                                ' On a measuring error, the text trimmed so far is returned.
                                Exit Do
                            End Try

                            Return_Moji = Return_Moji.Substring(0, Return_Moji.Length - 1)
                        Loop
                        If Return_Moji.Length = 0 Then
                            Return_Moji = LineData
                        End If
                    End Using
                End Using
            End Using
        End Using

        Return Return_Moji
    End Function

    ''' <summary>
    ''' Returns the widest measured entry, rounded up; entries starting with "2" are measured with
    ''' two ideographic spaces in front, and a result of 0, as with an empty list, becomes 200.
    ''' </summary>
    Private Function Draw_Text_Width() As Integer
        Dim Max_Moji_Width As Single = 0

        Dim Bmp_Width As Integer = 1000, Bmp_Height As Integer = 100
        '描画先とするImageオブジェクトを作成する
        Using canvas As New Bitmap(Bmp_Width, Bmp_Height)
            Using g As Graphics = Graphics.FromImage(canvas)

                'アンチエイリアス用
                g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

                Dim font As System.Drawing.Font
                Try
                    font = New System.Drawing.Font(FontName, FontSize, FontStyle.Regular)
                    DebugLog.Add("FontName:" & FontName & " FontSize:" & FontSize.ToString)
                Catch ex As Exception
                    font = New System.Drawing.Font("MS UI Gothic", FontSize, FontStyle.Regular)
                    DebugLog.Add("FontName:MS UI Gothic FontSize:" & FontSize.ToString)
                End Try
                Dim sf As New StringFormat()
                For ii As Integer = 0 To gMailData.Count - 1
                    Dim Return_Moji As String

                    ' LeftB reads the entry's first unit; only a "2" there gets the extra leading
                    ' width.
                    If LeftB(gMailData(ii), 1) = "2" Then
                        Return_Moji = "　　" & gMailData(ii)
                    Else
                        Return_Moji = gMailData(ii)
                    End If
                    Try
                        DebugLog.Add("TextData:" & Return_Moji)
                        Dim rect As SizeF = g.MeasureString(Return_Moji, font, Bmp_Width, sf)
                        If Max_Moji_Width < rect.Width Then
                            Max_Moji_Width = rect.Width
                        End If
                    Catch ex As Exception
                        DebugLog.Add("Error:" & ex.Message)
                    End Try

                Next
                sf.Dispose()
                font.Dispose()
            End Using
        End Using

        If Max_Moji_Width = 0 Then
            Max_Moji_Width = 200
        End If

        Return CInt(Math.Ceiling(Max_Moji_Width))
    End Function

    ''' <summary>
    ''' Row height is the measured height of one "あ" in the configured font, rounded up, so 15.2
    ''' becomes 16.
    ''' </summary>
    Private Function Draw_Text_Height() As Integer
        Dim Moji_Height As Single = 13.5
        Dim Bmp_Width As Integer = 100, Bmp_Height As Integer = 100

        '描画先とするImageオブジェクトを作成する
        Using canvas As New Bitmap(Bmp_Width, Bmp_Height)
            Using g As Graphics = Graphics.FromImage(canvas)

                'アンチエイリアス用
                g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

                Dim font As System.Drawing.Font
                Try
                    font = New System.Drawing.Font(FontName, FontSize, FontStyle.Regular)
                Catch ex As Exception
                    font = New System.Drawing.Font("MS UI Gothic", FontSize, FontStyle.Regular)
                End Try

                Using font
                    Using sf As New StringFormat

                        Dim rect As SizeF = g.MeasureString("あ", font, Bmp_Width, sf)
                        Moji_Height = rect.Height

                    End Using
                End Using
            End Using
        End Using

        Return CInt(Math.Ceiling(Moji_Height))
    End Function

    ''' <summary>
    ''' Arms frmMain's timer at 1 second (both branches set the same value), then fades out,
    ''' restores opacity and closes, so this fires at most once per balloon.
    ''' </summary>
    Private Sub MailTimer_Tick(sender As System.Object, e As System.EventArgs) Handles MailTimer.Tick
        If DoubleClick_Check = True Then
            SetTimer(frmMain.MailTimer, 1000, "MailTimer_Tick1")
        Else
            SetTimer(frmMain.MailTimer, 1000, "MailTimer_Tick2")
        End If

        'フェードアウト処理
        Fade_Out(Me)

        'Opacityを戻す
        frmMain.Opacity = Save_OpaCity

        Me.Close()
    End Sub

    ''' <summary>
    ''' Moves the balloon with frmMain on each tick by the same side rule as Form_initialize, but
    ''' leaves the Region shape as it is.
    ''' </summary>
    Private Sub TimerOnTheTaskBar_Tick(sender As System.Object, e As System.EventArgs) Handles TimerOnTheTaskBar.Tick
        Dim scr As Screen = Screen.FromControl(frmMain)
        Dim l As Integer = scr.Bounds.Left
        Dim w As Integer = scr.Bounds.Width

        If frmMain.Left - l > w / 2.0 Then

            Me.Top = frmMain.Top - Me.Height + 10
            Me.Left = frmMain.Right - Me.Width - 10

        Else

            Me.Top = frmMain.Top - Me.Height + 10
            Me.Left = frmMain.Left + 10
        End If
        '------------------------------------------------------------------
        'スケジュール機能関連
        '------------------------------------------------------------------
        If chkSchedule = 1 Then Exit Sub
        'おしらせタイマーから呼ばれた場合は終了
        If Biko = "おしらせタイマー" Then Exit Sub
        Dim wYoubiOK As Boolean 

        ' Schedule entries are checked only when the current HH:mm differs from Save_NowTime.
        If Now.ToString("HH:mm", DateFormat) <> Save_NowTime Then

            For Each wSCH As SCH In SchefuleList  
                wYoubiOK = False
                Select Case wSCH.sWeek.Trim
                    Case ""
                        wYoubiOK = True
                    Case "A"
                        wYoubiOK = True
                    Case "B"
                        If Now.DayOfWeek = DayOfWeek.Sunday Then wYoubiOK = True
                    Case "C"
                        If Now.DayOfWeek = DayOfWeek.Monday Then wYoubiOK = True
                    Case "D"
                        If Now.DayOfWeek = DayOfWeek.Tuesday Then wYoubiOK = True
                    Case "E"
                        If Now.DayOfWeek = DayOfWeek.Wednesday Then wYoubiOK = True
                    Case "F"
                        If Now.DayOfWeek = DayOfWeek.Thursday Then wYoubiOK = True
                    Case "G"
                        If Now.DayOfWeek = DayOfWeek.Friday Then wYoubiOK = True
                    Case "H"
                        If Now.DayOfWeek = DayOfWeek.Saturday Then wYoubiOK = True
                    Case "I"
                        If DayOfWeek.Monday <= Now.DayOfWeek And Now.DayOfWeek <= DayOfWeek.Friday Then wYoubiOK = True
                    Case "J"
                        If DayOfWeek.Monday <= Now.DayOfWeek And Now.DayOfWeek <= DayOfWeek.Saturday Then wYoubiOK = True
                    Case "K"
                        If DayOfWeek.Tuesday <= Now.DayOfWeek And Now.DayOfWeek <= DayOfWeek.Saturday Then wYoubiOK = True
                    Case "L"
                        ' And binds before Or, so this reads (Tuesday to Saturday) or Sunday.
                        If DayOfWeek.Tuesday <= Now.DayOfWeek And Now.DayOfWeek <= DayOfWeek.Saturday Or Now.DayOfWeek = DayOfWeek.Sunday Then wYoubiOK = True
                End Select

                If wSCH.sTIME = Now.ToString("HH:mm", DateFormat) And wYoubiOK = True Then
                    ' The balloon closes when an entry's time equals the current minute on a
                    ' matching weekday; FormClosed restores frmMain's opacity.
                    Close()
                End If
            Next
        End If
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' One specific message and key pair is consumed with a zero result and never reaches the
        ' base handler; every other message passes through.
        If m.Msg = &H104 AndAlso m.WParam.ToInt32() = &H73 Then
            m.Result = IntPtr.Zero
        Else
            MyBase.WndProc(m)
        End If
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            ' WinForms reads this when the window handle is created, so the added class style
            ' applies from the first display.
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ClassStyle = cp.ClassStyle Or &H20000 ' CS_DROPSHADOW
            Return cp
        End Get
    End Property

    Private Sub KillTimer_Tick(sender As System.Object, e As System.EventArgs) Handles KillTimer.Tick
        ' Disabled first so the timer cannot fire again while Fade_Out runs.
        KillTimer.Enabled = False
        'フェードアウト処理
        Fade_Out(Me)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Load, MouseUp and TimerOnTheTaskBar_Tick compare this with fixed strings, so it must be set
    ''' before the form loads to choose the timer interval.
    ''' </summary>
    Public Property Biko() As String
        Get
            Return _Biko
        End Get
        Set(value As String)
            _Biko = value
        End Set
    End Property

    ''' <summary>
    ''' Read only by Form_initialize, so it affects the layout only if set before Load.
    ''' </summary>
    Public Property WidthLimitCut() As Boolean
        Get
            Return _WidthLimitCut
        End Get
        Set(value As Boolean)
            _WidthLimitCut = value
        End Set
    End Property
End Class
