''' <summary>
''' テスト用：モーダルで開いたフォームやメッセージボックスを、タイマーから操作する
''' </summary>
Public Class FormDriver
    Implements IDisposable

    ''' <summary>
    ''' A Windows Forms timer ticks through the message loop, so it keeps firing while a modal
    ''' dialog or message box blocks the calling test.
    ''' </summary>
    Private WithEvents tm As New Timer With {.Interval = 200}
    Private ReadOnly act As Action(Of Form)
    Public Messages As New List(Of String)

    ''' <param name="action">開いているフォームごとに呼ばれる（メッセージボックスは閉じて本文を Messages に残す）</param>
    Public Sub New(action As Action(Of Form))
        act = action
        tm.Start()
    End Sub

    Private Sub tm_Tick(sender As Object, e As EventArgs) Handles tm.Tick
        ' OpenForms is copied first because closing a form inside the loop would change the
        ' collection being enumerated.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType.Name.Contains("MessageBox") Then
                Messages.Add(String.Join(" ", f.Controls.Cast(Of Control).Select(Function(c) c.Text)) & f.Text)
                f.Close()
            ElseIf act IsNot Nothing Then
                act(f)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tm.Stop()
        tm.Dispose()
    End Sub
End Class
