<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.Drawing.ToolboxBitmap(GetType(System.Windows.Forms.Panel))> _
Partial Class NoteBookEx01
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If Not m_UIPanels Is Nothing Then
                For Each Panel As System.Windows.Forms.Panel In m_UIPanels
                    Panel.Dispose()
                Next
            End If
            m_UIPanels = Nothing

            If disposing AndAlso (Not components Is Nothing) Then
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
        Me.SuspendLayout()
        '
        'NoteBook
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Name = "NoteBook"
        Me.Size = New System.Drawing.Size(429, 247)
        Me.ResumeLayout(False)

    End Sub

End Class
