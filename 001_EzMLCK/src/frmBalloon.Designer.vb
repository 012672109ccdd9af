<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBalloon
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBalloon))
        Me.PanelBalloon = New System.Windows.Forms.Panel()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.MailTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TimerOnTheTaskBar = New System.Windows.Forms.Timer(Me.components)
        Me.KillTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'PanelBalloon
        '
        Me.PanelBalloon.BackColor = System.Drawing.Color.Transparent
        Me.PanelBalloon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PanelBalloon.Location = New System.Drawing.Point(12, 12)
        Me.PanelBalloon.Name = "PanelBalloon"
        Me.PanelBalloon.Size = New System.Drawing.Size(221, 57)
        Me.PanelBalloon.TabIndex = 0
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "m1.bmp")
        Me.ImageList.Images.SetKeyName(1, "m3.bmp")
        Me.ImageList.Images.SetKeyName(2, "CC.bmp")
        Me.ImageList.Images.SetKeyName(3, "Clip.bmp")
        Me.ImageList.Images.SetKeyName(4, "星.bmp")
        '
        'MailTimer
        '
        Me.MailTimer.Enabled = True
        Me.MailTimer.Interval = 6000
        '
        'TimerOnTheTaskBar
        '
        Me.TimerOnTheTaskBar.Enabled = True
        '
        'KillTimer
        '
        Me.KillTimer.Interval = 500
        '
        'frmBalloon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(247, 116)
        Me.Controls.Add(Me.PanelBalloon)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBalloon"
        Me.Opacity = 0R
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "吹き出し"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelBalloon As System.Windows.Forms.Panel
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents MailTimer As System.Windows.Forms.Timer
    Friend WithEvents TimerOnTheTaskBar As System.Windows.Forms.Timer
    Friend WithEvents KillTimer As System.Windows.Forms.Timer
End Class
