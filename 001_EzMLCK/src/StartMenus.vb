' A context-menu strip drawn as a start menu: its Paint handler draws a gradient side bar, a white
' strip, a thick black border and a vertical title, and the StartMenuRenderer set in the
' constructor draws item text, icons, a "New" badge and a blue selection highlight with a moving
' glow band. The glow's position is _offset, which a 30 ms timer advances while the menu is open
' outside design time; the renderer reads it through CurrentOffset together with the Glow
' properties. ShowNewBadge and BadgeTargetText only forward to the renderer, so they work only
' while Renderer is a StartMenuRenderer.
Option Strict On
Option Explicit On

Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Reflection.Emit

''' <summary>
''' スタートメニュー描画に利用するコンテキストメニューコンポーネント
''' </summary>
''' <remarks>
''' 'System.Windows.Forms.ContextMenuStrip' からクラスを派生している
''' </remarks>
Public Class StartMenus
    Inherits ContextMenuStrip

#Region "フィールド"
    'glow のアニメを管理するフィールド
    Private ReadOnly _animationTimer As Timer
    ''' <summary>
    ''' Glow band position in pixels, measured from x=26 where the highlight begins; it is reset on
    ''' opening and on wrap-around.
    ''' </summary>
    Private _offset As Integer

#End Region

#Region "プロパティ"
    '表示テキスト
    <Browsable(True), Category("Appearance")>
    <DefaultValue("Ez-MailChecker")>
    Public Property VerticalTitle() As String

    ' 拡張プロパティ
    <Browsable(True), Category("Glow")>
    <DefaultValue(True)> Public Property GlowEnabled() As Boolean
    ''' <summary>
    ''' Values below 10 are treated as 10 by the timer, the opening reset and the renderer.
    ''' </summary>
    <Browsable(True), Category("Glow")>
    <DefaultValue(80)> Public Property GlowWidth() As Integer
    ''' <summary>
    ''' Pixels added to the glow position per tick; values below 1 are treated as 1.
    ''' </summary>
    <Browsable(True), Category("Glow")>
    <DefaultValue(6)> Public Property GlowSpeed() As Integer
    ''' <summary>
    ''' Only the RGB part is used: the renderer replaces the alpha with 0 at the band edges and 100
    ''' at its centre.
    ''' </summary>
    <Browsable(True), Category("Glow")>
    <DefaultValue(GetType(Color), "White")> Public Property GlowColor() As Color
    ''' <summary>
    ''' The renderer reads this and clamps it to 0–255.
    ''' </summary>
    <Browsable(True), Category("Glow")>
    <DefaultValue(50)> Public Property GlowBackAlpha() As Integer
#End Region

    ''' <summary>
    ''' 最新調査の NEW バッジ表示を有効にするか
    ''' </summary>
    ''' <remarks>
    ''' 描画処理は StartMenuRenderer クラスにて行う
    ''' True の場合 BadgeTargetText に指定の項目のみ New が表示される
    ''' </remarks>
    <Browsable(True), Category("Appearance")>
    <DefaultValue(False)>
    Public Property ShowNewBadge() As Boolean
        Get
            ' With any other renderer the getter reports False, whatever was set before.
            Dim R As StartMenuRenderer = TryCast(Me.Renderer, StartMenuRenderer)
            If Not R Is Nothing Then
                Return R.ShowNewBadge
            End If
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' The value is kept only in the renderer, so it is dropped when the renderer is not a
            ' StartMenuRenderer and lost if the renderer is replaced later.
            Dim R As StartMenuRenderer = TryCast(Me.Renderer, StartMenuRenderer)
            If Not R Is Nothing Then
                R.ShowNewBadge = value
                Me.Invalidate()
            End If
        End Set
    End Property

    ''' <summary>
    ''' New バッジを表示する対象の文字
    ''' Renderer に BadgeTargetText を渡すだけのプロパティ
    ''' </summary>
    <Browsable(True), Category("Appearance")>
    <DefaultValue("最新バージョンチェック")>
    Public Property BadgeTargetText() As String
        Get
            ' Falls back to the default text when there is no StartMenuRenderer or its text is
            ' Nothing. Setting Nothing stores an empty string, so the getter then returns ""
            ' rather than the default.
            Dim R As StartMenuRenderer = TryCast(Me.Renderer, StartMenuRenderer)
            Dim v As String
            If Not R Is Nothing Then
                v = R.BadgeTargetText
                If v Is Nothing Then
                    Return "最新バージョンチェック"
                End If
                Return v
            End If

            Return "最新バージョンチェック"
        End Get
        Set(ByVal value As String)
            Dim R As StartMenuRenderer = TryCast(Me.Renderer, StartMenuRenderer)

            If Not R Is Nothing Then
                R.BadgeTargetText = If(value, String.Empty)
                Me.Invalidate()
            End If
        End Set
    End Property

#Region "オーナードロー関連"
    ''' <summary>
    ''' Read by StartMenuRenderer on every highlight repaint to place the glow band.
    ''' </summary>
    Friend ReadOnly Property CurrentOffset() As Integer
        Get
            Return Me._offset
        End Get
    End Property

    ''' <summary>
    ''' デザインタイムかどうかを判定
    ''' </summary>
    <Browsable(False)>
    Private ReadOnly Property IsDesignTime() As Boolean
        Get
            ' Any exception during these checks makes the property report run time (False).
            Try
                ' 1. ライセンスマネージャのランタイムUsageMode
                If LicenseManager.UsageMode = LicenseUsageMode.Designtime Then
                    Return True
                End If

                ' 2. このコンポーネント用のサイトへ問い合わせる
                If Me.Site IsNot Nothing AndAlso Me.Site.DesignMode Then
                    Return True
                End If

                ' 3. プロセス名が VS の場合(実行中も True)
                Dim P As Process = System.Diagnostics.Process.GetCurrentProcess()

                If P IsNot Nothing Then
                    Dim N As String = P.ProcessName

                    If String.Compare(N, "devenv", StringComparison.OrdinalIgnoreCase) = 0 Then
                        Return True
                    End If
                End If
            Catch

            End Try

            Return False
        End Get
    End Property

    ''' <summary>
    ''' オーナードロー時の描画プロセス
    ''' </summary>
    Private Sub StartMenu_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        ' The state is saved before the −90° rotation, and the Finally block restores it even if
        ' drawing throws.
        Dim g As Graphics = e.Graphics
        Dim c As Drawing2D.GraphicsState = g.Save()

        Try
            ' 1. メニュー左側を描画(グラデーション付き)
            '  - タイトル描画のため回転するので、描画後は元の GraphicsState に復元する
            Dim mRect As New Rectangle(3, 3, 23, Math.Max(0, Me.Height - 7))
            ' The gradient runs diagonally from the top-left corner to (26, Height), from white to
            ' blue.
            Using glb As New Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(26, Me.Height), Color.White, Color.Blue)
                g.FillRectangle(glb, mRect)
            End Using

            ' 2. メニュー右側を描画
            Dim rRect As New Rectangle(26, 0, 25, Me.Height)

            Using sb As New SolidBrush(Color.White)
                g.FillRectangle(sb, rRect)
            End Using
            Using pn As New Pen(Color.Black, 4.0F)
                g.DrawRectangle(pn, 0, 0, Math.Max(0, Me.Width - 1), Math.Max(0, Me.Height - 1))
            End Using

            ' 3. 縦書きタイトルを描画
            g.RotateTransform(-90.0F)
            Using ft As New Font("Comic Sans MS", 12.0F, FontStyle.Regular, GraphicsUnit.Point)
                ' After the rotation, world (x, y) lands on device (y, −x). With Height 200, x =
                ' −194 puts the text start 194 px down and y = 2 puts it 2 px from the left, so
                ' the title reads upward from near the bottom.
                Dim x As Single = -1 * Me.Height + 6
                Dim y As Single = 2.0F
                g.DrawString(VerticalTitle, ft, Brushes.White, x, y)
            End Using

        Finally
            g.Restore(c)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()
        ' The values below match the DefaultValue attributes, so the designer does not serialize
        ' them unless they are changed.
        MyBase.New()

        Me.VerticalTitle = "Ez-MailChecker"
        ' glow のデフォルト値を設定
        Me.GlowEnabled = True
        Me.GlowWidth = 80
        Me.GlowSpeed = 6
        Me.GlowColor = Color.White
        Me.GlowBackAlpha = 50

        ' The badge properties and the glow drawing depend on this renderer type being installed.
        Me.Renderer = New StartMenuRenderer
        Me.Name = "StartMenu"

        '光アニメ用タイマー(30ms)
        Me._animationTimer = New Timer()
        ' A Windows Forms timer raises Tick on the UI thread, so the handler can call Invalidate
        ' directly.
        Me._animationTimer.Interval = 30
        AddHandler Me._animationTimer.Tick, AddressOf Me.AnimationTimer_Tick
    End Sub

    ' ------------------ アニメ制御（ActiveControl に依存しない）
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The timer is detached and stopped before the base dispose, and the Finally block runs
        ' the base dispose even if timer cleanup throws.
        Try
            If disposing Then
                If Not Me._animationTimer Is Nothing Then
                    RemoveHandler Me._animationTimer.Tick, AddressOf Me.AnimationTimer_Tick
                    Me._animationTimer.Stop()
                    Me._animationTimer.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Protected Overrides Sub OnOpening(ByVal e As CancelEventArgs)
        MyBase.OnOpening(e)

        Try
            ' デザインタイムならタイマーを動かさないようにする
            If Me.IsDesignTime Then
                If Not Me._animationTimer Is Nothing Then
                    Me._animationTimer.Stop()
                End If

                Return
            End If

            ' 実行時: アニメ初期化
            Me._offset = -Math.Max(10, Me.GlowWidth)

            ' With GlowEnabled False the timer stays off, and the renderer skips the glow too.
            If Me.GlowEnabled AndAlso Not Me._animationTimer Is Nothing Then
                Me._animationTimer.Start()
            End If

        Catch ex As Exception
            ' エラーをユーザーに見える形で表示
            MsgBox("メニューオープン時の初期化で例外が発生しました。" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Repaints the whole menu once it is shown so the side bar and title are drawn.
    ''' </summary>
    Protected Overrides Sub OnOpened(ByVal e As EventArgs)
        MyBase.OnOpened(e)

        ' 再描画
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As ToolStripDropDownClosingEventArgs)
        MyBase.OnClosing(e)

        ' メニューが閉じたらタイマーを止める
        If Not Me._animationTimer Is Nothing Then
            ' _offset keeps its last value until the next opening resets it.
            Me._animationTimer.Stop()
        End If
    End Sub

    Private Sub AnimationTimer_Tick(ByVal sender As Object, ByVal e As EventArgs)
        ' デザイナー側で来た場合は無視する（デザインタイムチェック）
        If Me.IsDesignTime Then
            Return
        End If

        Try
            Me._offset += Math.Max(1, Me.GlowSpeed)

            ' The band wraps after its left edge passes Width plus the band width. For example,
            ' Width 180, GlowWidth 80 and GlowSpeed 6 step the offset from −80 by 6 until it
            ' exceeds 260, then reset it to −80.
            Dim maxX As Integer = Me.Width + Math.Max(10, Me.GlowWidth)
            If maxX <= 0 Then maxX = 1

            If Me._offset > maxX Then
                Me._offset = -Math.Max(10, Me.GlowWidth)
            End If

            ' 不可視ならアニメはループ継続させるが描画再スケジュールはしない
            If Me.Visible Then
                Me.Invalidate()
            End If

        Catch ex As Exception
            ' タイマーコールバック内でも例外を握りつぶさないで表示
            MsgBox("アニメーション処理で例外が発生しました。" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class

''' <summary>
''' メニューを描画するレンダラークラス
''' </summary>
''' <remarks>
''' 選択中のメニューアイテムの背景、テキスト、アイコン、New バッジを描画する
''' </remarks>
Public Class StartMenuRenderer
    Inherits System.Windows.Forms.ToolStripProfessionalRenderer

    '' - NEW バッジ用プロパティ
    <Browsable(True), Category("Appearance")>
    <DefaultValue(False)>
    Public Property ShowNewBadge() As Boolean

    ''' <summary>
    ''' Compared with each item's text after trimming both sides, using a case-sensitive ordinal
    ''' comparison.
    ''' </summary>
    <Browsable(True), Category("Appearance")>
    <DefaultValue("最新バージョンチェック")>
    Public Property BadgeTargetText() As String

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' 既定値
        Me.ShowNewBadge = False
        Me.BadgeTargetText = "最新バージョンチェック"
    End Sub

    ''' <summary>
    ''' メニューテキストの描画処理
    ''' </summary>
    Protected Overrides Sub OnRenderItemText(ByVal e As ToolStripItemTextRenderEventArgs)
        ' フォントを作る
        Using DrawFont As Font = New Font("MS UI Gothic", 10, FontStyle.Regular, GraphicsUnit.Point)
            Using Badge As Font = New Font("MS UI Gothic", 9, FontStyle.Regular, GraphicsUnit.Point)
                ' 選択状態に応じた色で描画する
                If e.Item.Selected Then
                    TextRenderer.DrawText(e.Graphics, e.Text, DrawFont, _
                                          New Point(28, 4), Color.White, Color.Transparent, TextFormatFlags.[Default])
                Else
                    TextRenderer.DrawText(e.Graphics, e.Text, DrawFont, _
                                          New Point(28, 4), Color.Black, Color.White, TextFormatFlags.[Default])
                End If

                ' New バッジ(フラットバッジ)
                If Me.ShowNewBadge AndAlso Not e.Text Is Nothing AndAlso Not Me.BadgeTargetText Is Nothing Then
                    If String.Equals(e.Text.Trim(), Me.BadgeTargetText.Trim(), StringComparison.Ordinal) Then
                        ' The badge sits at a fixed x=168, regardless of text width.
                        TextRenderer.DrawText(e.Graphics, "New", Badge, _
                                              New Point(168, 4), Color.Red, Color.Transparent, TextFormatFlags.[Default])
                    End If
                End If
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' メニューの背景描画
    ''' </summary>
    Protected Overrides Sub OnRenderMenuItemBackground(ByVal e As ToolStripItemRenderEventArgs)
        ' Without event data or an item, drawing is left to the base renderer.
        If e Is Nothing OrElse e.Item Is Nothing Then
            MyBase.OnRenderMenuItemBackground(e)
            Exit Sub
        End If

        If e.Item.Selected Then
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
            ' The highlight starts past the 26 px side strip. For example, a 200×22 item gives
            ' (26, 1, 171, 20), and the clamps stop sizes going negative.
            Dim w As Integer = Math.Max(0, e.Item.Size.Width - 29)
            Dim h As Integer = Math.Max(0, e.Item.Size.Height - 2)
            Dim rect As New Rectangle(26, 1, w, h)

            Dim menu As StartMenus = TryCast(e.ToolStrip, StartMenus)
            ' The value is clamped to 0–255, e.g. 300 becomes 255; the fallback of 50 applies on
            ' other strips.
            Dim backAlpha As Integer = 50
            If Not menu Is Nothing Then backAlpha = Math.Max(0, Math.Min(255, menu.GlowBackAlpha))

            Using brush As New SolidBrush(Color.DodgerBlue)
                g.FillRectangle(brush, rect)
            End Using

            Using DrawPen As New Pen(Color.DodgerBlue, 1)
                g.DrawRectangle(DrawPen, rect)
            End Using

            ' glow 部の描画
            If Not menu Is Nothing AndAlso menu.GlowEnabled Then
                Dim glowWidth As Integer = Math.Max(10, menu.GlowWidth)
                ' Offset 0 lines up the band's left edge with the highlight's left edge.
                Dim glowX As Integer = 26 + menu.CurrentOffset
                Dim glowRect As New Rectangle(glowX, rect.Y, glowWidth, rect.Height)

                ' クリッピングして背景矩形付近だけに描画
                Dim prevClip = g.Clip

                Try
                    g.SetClip(rect)

                    ' Both Transparent colours are placeholders; InterpolationColors below
                    ' replaces them.
                    Using lgb As New Drawing2D.LinearGradientBrush(glowRect, Color.Transparent, Color.Transparent, Drawing2D.LinearGradientMode.Horizontal)
                        Dim cb As New Drawing2D.ColorBlend()

                        ' Alpha rises from 0 at the edges to 100 at the centre, e.g. an 80 px band
                        ' peaks at glowX + 40.
                        cb.Positions = New Single() {0.0F, 0.5F, 1.0F}
                        cb.Colors = New Color() {Color.FromArgb(0, menu.GlowColor), _
                                                 Color.FromArgb(100, menu.GlowColor), _
                                                 Color.FromArgb(0, menu.GlowColor)}
                        lgb.InterpolationColors = cb
                        g.FillRectangle(lgb, glowRect)
                    End Using

                Finally
                    g.Clip = prevClip
                    prevClip.Dispose()
                End Try
            End If

        Else
            ' 通常環境の処理を行う
            MyBase.OnRenderMenuItemBackground(e)
        End If
    End Sub

    ''' <summary>
    ''' アイコン描画
    ''' </summary>
    Protected Overrides Sub OnRenderItemImage(ByVal e As ToolStripItemImageRenderEventArgs)
        If e Is Nothing Then Exit Sub
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality

        ' Items without an image draw nothing here.
        If e.Image Is Nothing Then
            ' なにもしない。
            Exit Sub
        Else
            Dim w As Integer = 16
            Dim h As Integer = 16
            ' The image is scaled into a fixed 16×16 box at (27, 4) instead of using
            ' e.ImageRectangle.
            Dim rect As New Rectangle(27, 4, h, w)
            g.DrawImage(e.Image, rect)
        End If
    End Sub
End Class
