' A ContextMenuStrip subclass that draws its own frame and uses a companion
' ToolStripProfessionalRenderer for its items. InitializeComponent attaches the renderer. The
' Paint handler then draws a white-to-blue strip down the left column, a white band beside it, a
' thick black border, and the name "Ez-MailChecker" rotated to read upward. The renderer draws
' each item's text at a fixed offset and fills selected items in DodgerBlue. It adds a red "New"
' tag to the version-check item when gblnNewVersion is set, and scales item images to 16x16.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel

''' <summary>
''' スタートメニュー用コントロール
''' </summary>
<ToolboxItemFilter("System.Windows.Forms"), Description("スタートメニュー"), _
 ToolboxItem(True), ToolboxBitmap(GetType(StartMenu), "StartMenu.StartMenu.bmp")>
Public Class StartMenu
    Inherits ContextMenuStrip
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' コントロール初期化
    ''' </summary>
    Public Sub InitializeComponent()
        Me.Name = "StartMenu"
        Me.Renderer = New StartMenuRendere()
    End Sub

    ''' <summary>
    ''' メニュー描画処理
    ''' </summary>
    Private Sub StartMenu_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        '***************************
        'アイコン列に縦線（グラデーション）
        '***************************
        '縦線のグラデーションの開始色
        Dim XsysBrushR As Brush = New SolidBrush(Color.Blue)
        ' The strip covers x 3 to 26 and stops 4 pixels above the bottom edge; for Height 200 it
        ' is 3,3,23,193.
        Dim XsysRectR As Rectangle = New Rectangle(3, 3, 23, Me.Height - 7) '縦線
        ' The gradient runs from the top-left corner to (26, Height), so the strip goes from white
        ' at the top to blue at the bottom.
        Dim XsysBlushR = New LinearGradientBrush(New Point(0, 0), _
                         New Point(26, Me.Height), Color.White, Color.Blue)
        e.Graphics.FillRectangle(XsysBlushR, XsysRectR)
        '**************
        '縦線画像（白）
        '**************
        Dim msysBrush As Brush = New SolidBrush(Color.White)
        ' The white band covers x 26 to 51, beside the strip; item text drawn at x 28 lands on
        ' this band.
        Dim msysRect As New Rectangle(26, 0, 25, Me.Height)
        e.Graphics.FillRectangle(msysBrush, msysRect)
        '*****************
        'メニュー全体線画像
        '*****************
        Dim sysPen As Pen = New Pen(Color.Black, 4)
        ' The 4-pixel pen is centred on the edge, so about half the stroke falls outside the
        ' control.
        e.Graphics.DrawRectangle(sysPen, 0, 0, Me.Width - 1, Me.Height - 1)
        '****************
        'グラデーション文字列
        '****************
        'アプリケーション名
        Dim sysFontApp As Font = New Drawing.Font("Comic Sans MS", 12, FontStyle.Regular)
        ' A -90 degree rotation maps drawing point (x, y) to screen point (y, -x). With Height 200
        ' the text starts at screen (2, 194) and runs upward along the strip.
        e.Graphics.RotateTransform(-90)
        e.Graphics.DrawString("Ez-MailChecker", sysFontApp, Brushes.White, -1 * Me.Height + 6, 2)
        sysFontApp.Dispose()
        XsysBrushR.Dispose()
        XsysBlushR.Dispose()
        msysBrush.Dispose()
        sysPen.Dispose()
    End Sub
End Class

''' <summary>
''' スタートメニュー描画用
''' </summary>
Public Class StartMenuRendere
    Inherits ToolStripProfessionalRenderer

    ''' <summary>
    ''' メニューテキスト
    ''' </summary>
    Protected Overrides Sub OnRenderItemText(e As ToolStripItemTextRenderEventArgs)
        'フォント定義
        Dim sysFontMain As Drawing.Font = New Drawing.Font("MS UI Gothic", 10, FontStyle.Regular)
        Dim sysFontSub As Drawing.Font = New Drawing.Font("MS UI Gothic", 9, FontStyle.Regular)
        '選択の時
        If e.Item.Selected Then
            ' Selected items get white text on DodgerBlue, matching the fill from
            ' OnRenderMenuItemBackground.
            TextRenderer.DrawText(e.Graphics, e.Text, sysFontMain, _
                                          New Point(28, 4), Color.White, Color.DodgerBlue, _
                                          TextFormatFlags.Default)
        Else
            '選択されていない時
            e.Graphics.DrawString(e.Text, sysFontMain, Brushes.Black, 28, 4)
            ' TextRenderer draws black text on a white background at the same spot as unselected
            ' item text.
            TextRenderer.DrawText(e.Graphics, e.Text, sysFontMain, _
                                          New Point(28, 4), Color.Black, Color.White, _
                                          TextFormatFlags.Default)
        End If
        ' Trim lets the match succeed even if the item text has leading or trailing spaces; the
        ' red tag sits at x 168 in the item.
        If gblnNewVersion Then
            If Trim(e.Text) = "最新バージョンチェック" Then
                TextRenderer.DrawText(e.Graphics, "New", sysFontSub, _
                                    New Point(168, 4), Color.Red, Color.Transparent, _
                                    TextFormatFlags.Default)
            End If
        End If
        sysFontMain.Dispose()
        sysFontSub.Dispose()
    End Sub

    ''' <summary>
    ''' メニューアイテム背景
    ''' </summary>
    Protected Overrides Sub OnRenderMenuItemBackground(e As ToolStripItemRenderEventArgs)
        '選択の時
        If e.Item.Selected Then
            '青色の枠を表示
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode.HighQuality
            Dim sysGraphics As New GraphicsPath
            ' The box starts right of the icon column and leaves 3 pixels on the right; a 200x22
            ' item gives 26,1,171,20.
            Dim sysRectangle As New Rectangle(26, 1, _
                                                e.Item.Size.Width - 29, e.Item.Size.Height - 2)
            '枠の色
            Dim sysPen As New Pen(Color.DodgerBlue, 1)
            g.DrawRectangle(sysPen, sysRectangle)
            g.FillRectangle(Brushes.DodgerBlue, sysRectangle)
            sysPen.Dispose()
            sysGraphics.Dispose()
        Else
            ' Unselected items fall back to the standard professional background.
            MyBase.OnRenderMenuItemBackground(e)
        End If
    End Sub

    ''' <summary>
    ''' メニューアイコン表示
    ''' </summary>
    Protected Overrides Sub OnRenderItemImage(e As System.Windows.Forms.ToolStripItemImageRenderEventArgs)

        ' A non-null image is scaled to 16x16 at (27, 4), whatever its original size.
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        '取得したイメージのサイズを定義
        Dim height, width As Integer
        '画像取得
        If Not e.Image Is Nothing Then
            height = 16
            width = 16
        End If
        'アイテムの開始点から
        e.Graphics.DrawImage(e.Image, New Rectangle(27, 4, width, height))

    End Sub
End Class
