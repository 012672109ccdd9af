' Draws the completed percentage as centred text over the standard progress bar by intercepting
' the control's window messages, so the bar itself is still drawn by the base control.
Imports System.Windows.Forms
Imports System.Drawing

Public Class PercentageProgressBar
    Inherits ProgressBar

    ''' <summary>
    ''' Set in the constructor to &amp;HF, which is the Windows WM_PAINT message number; WndProc
    ''' compares incoming messages against it.
    ''' </summary>
    Private WM_PAINT As Integer

    Public Sub New()
        MyBase.New()

        WM_PAINT = &HF
    End Sub

    <System.Security.Permissions.SecurityPermission( _
        System.Security.Permissions.SecurityAction.Demand, _
        Flags:=System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode)> _
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' The base control paints the bar first, so the text drawn afterwards stays on top of the
        ' fill.
        MyBase.WndProc(m)
        '後から描画する
        If m.Msg = WM_PAINT Then
            ' E.g. Value 30, Minimum 0 and Maximum 120 give 0.25, drawn as "25%". Maximum equal to
            ' Minimum gives 0%.
            Dim pa As Double = If(Maximum = Minimum, 0, (Value - Minimum) / (Maximum - Minimum))

            ' CInt rounds half to even, e.g. 0.125 gives 12.5, shown as "12%".
            Dim s As String = String.Format("{0}%", CInt(pa * 100.0))

            '文字列の色と書式を指定
            Dim clr As Color = SystemColors.ControlText
            Const flags As TextFormatFlags = TextFormatFlags.SingleLine _
                Or TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter

            '文字列を描画
            Dim g As Graphics = CreateGraphics()
            ' WndProc has no PaintEventArgs, so a Graphics is created from the control and
            ' disposed right after drawing.
            TextRenderer.DrawText(g, s, Font, ClientRectangle, clr, flags)
            g.Dispose()
        End If
    End Sub

End Class
