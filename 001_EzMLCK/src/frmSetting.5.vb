Imports System.IO

Partial Public Class frmSetting
    Inherits Form

    '期間指定のチェックで時刻を使えるようにする
    Private Sub chkFromTo_CheckedChanged(sender As Object, e As EventArgs) Handles chkFromTo_1.CheckedChanged, chkFromTo_2.CheckedChanged, chkFromTo_3.CheckedChanged, chkFromTo_4.CheckedChanged, chkFromTo_5.CheckedChanged, chkFromTo_6.CheckedChanged
        Dim iIndex As Integer = CInt(RightB(CType(sender, CheckBox).Name, 1))

        If Array_CheckBox("chkFromTo_" & iIndex.ToString).Checked Then
            Array_DTP("fromDTP_" & iIndex.ToString).Enabled = True
            Array_Label("lblFromTo_" & iIndex.ToString).Enabled = True
            Array_DTP("toDTP_" & iIndex.ToString).Enabled = True
        Else
            Array_DTP("fromDTP_" & iIndex.ToString).Enabled = False
            Array_Label("lblFromTo_" & iIndex.ToString).Enabled = False
            Array_DTP("toDTP_" & iIndex.ToString).Enabled = False
        End If
    End Sub

    '吹き出しの色とフォントをサンプルに表示する
    Private Sub SettingBalloom()
        Try
            pnlFukidashi.Font = New Font(pFontName, pFontSize)
        Catch ex As Exception
            pnlFukidashi.Font = New Font("MS UI Gothic", 9)
        End Try
        pnlFukidashi.ForeColor = pBalloomForeColor
        pnlFukidashi.Invalidate()
    End Sub

    '吹き出しのサンプルを描く
    Private Sub pnlFukidashi_Paint(sender As Object, e As PaintEventArgs) Handles pnlFukidashi.Paint
        Dim w As Integer = pnlFukidashi.Width - 2
        Dim h As Integer = pnlFukidashi.Height - 12

        Using gp As New System.Drawing.Drawing2D.GraphicsPath()
            '角の丸い吹き出し（下に口）
            gp.AddArc(1, 1, 20, 20, 180, 90)
            gp.AddArc(w - 20, 1, 20, 20, -90, 90)
            gp.AddArc(w - 20, h - 20, 20, 20, 0, 90)
            gp.AddLine(40, h, 30, h + 10)
            gp.AddLine(30, h + 10, 20, h)
            gp.AddArc(1, h - 20, 20, 20, 90, 90)
            gp.CloseFigure()

            Using aBrush As New SolidBrush(pBalloomBackColor)
                e.Graphics.FillPath(aBrush, gp)
            End Using
            Using aPen As New Pen(pBalloomForeColor, 2)
                e.Graphics.DrawPath(aPen, gp)
            End Using
        End Using

        TextRenderer.DrawText(e.Graphics, "着信メールはありません", pnlFukidashi.Font, New Point(15, 15), pBalloomForeColor, pBalloomBackColor)
    End Sub

End Class
