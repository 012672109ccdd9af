''' <summary>
''' Modal dialog that returns the typed password through RetPassWord. OK stores txtPassWord's text
''' and Cancel stores "", and both close the form. Callers read RetPassWord after ShowDialog and
''' treat "" as cancelled.
''' </summary>
Public Class frmPassWord

    Private _RetPassWord As String = ""

    ''' <summary>
    ''' 入力されたパスワード（キャンセルのときは""）
    ''' </summary>
    Public Property RetPassWord() As String
        Get
            Return _RetPassWord
        End Get
        Set(value As String)
            _RetPassWord = value
        End Set
    End Property

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        RetPassWord = txtPassWord.Text
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        RetPassWord = ""
        Me.Close()
    End Sub
End Class
