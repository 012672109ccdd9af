' Lets the user pick one mail program from a list and reports its position. Load fills the list
' from gMailSoftName, and the owner-draw handler takes each row's icon from gMailSoftPath at the
' same index, so both must stay in the same order. OK stores the selected index in MailSoftIndex,
' Cancel stores -1, and the caller reads it after the form closes.
Imports System.Runtime.InteropServices

Public Class frmMailSoft
    ''' <summary>
    ''' Passed by reference to SHGetFileInfo; the fixed string sizes of 260 and 80 fix its
    ''' marshalled size, which is sent as cbFileInfo.
    ''' </summary>
    Private Structure SHFILEINFO
        Public hIcon As IntPtr                            ' : file icon
        Public iIcon As IntPtr                            ' : index of icon
        Public dwAttributes As Integer                    ' : SFGAO_ flags
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> Public szDisplayName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public szTypeName As String
    End Structure

    Private Declare Function SHGetFileInfo Lib "shell32.dll" Alias "SHGetFileInfo" (ByVal pszPath As String, ByVal dwFileAttributes As Integer, ByRef psfi As SHFILEINFO, ByVal cbFileInfo As Integer, ByVal uFlags As Integer) As IntPtr
    Private Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Boolean
    Private Const SHGFI_ICON As Integer = &H100
    Private Const SHGFI_LARGEICON As Integer = &H0
    Private Const SHGFI_SMALLICON As Integer = &H1

    Private _MailSoftIndex As Integer

    Public Property MailSoftIndex() As Integer
        Get
            Return _MailSoftIndex
        End Get
        Set(ByVal value As Integer)
            _MailSoftIndex = value
        End Set
    End Property

    Private Sub frmMailSoft_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lstMailSoft.Items.Clear()
        For Each sName As String In gMailSoftName
            Me.lstMailSoft.Items.Add(sName)
        Next
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' With nothing selected the form stays open and MailSoftIndex is left unchanged.
        If lstMailSoft.SelectedItems.Count = 0 Then
            DspMsg("メールソフトを選択して下さい。", "E", New String() {})
            Return
        End If
        MailSoftIndex = lstMailSoft.SelectedIndex
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        MailSoftIndex = -1
        Me.Close()
    End Sub

    Private Sub lstMailSoft_DrawItem(sender As Object, e As DrawItemEventArgs) Handles lstMailSoft.DrawItem
        ' An index of -1 means there is no item to paint, and it would fail as an index into
        ' gMailSoftPath.
        If e.Index = -1 Then
            Return
        End If
        Dim psfi As New SHFILEINFO
        ' Without SHGFI_SMALLICON the shell returns the large icon, which is drawn into a 32 by 32
        ' square.
        Dim hSuccess As IntPtr = SHGetFileInfo(gMailSoftPath(e.Index), 0, psfi, Marshal.SizeOf(psfi), SHGFI_ICON)

        ' A zero result means no icon was returned; the row is then drawn with its name only.
        Dim fonBrush As System.Drawing.Brush = New System.Drawing.SolidBrush(lstMailSoft.ForeColor)
        e.DrawBackground()
        If Not hSuccess.Equals(IntPtr.Zero) Then
            Dim icon As System.Drawing.Icon = System.Drawing.Icon.FromHandle(psfi.hIcon)
            e.Graphics.DrawIcon(icon, New Rectangle(e.Bounds.X, e.Bounds.Y, 32, 32))
            'SHGetFileInfo が作ったアイコンを解放する
            DestroyIcon(psfi.hIcon)
        End If
        ' The text starts 32 pixels right to clear the icon and 2 pixels down, so a row at (0, 64)
        ' puts its text at (32, 66).
        e.Graphics.DrawString(Me.lstMailSoft.Items(e.Index), e.Font, fonBrush, New RectangleF(e.Bounds.X + 32, e.Bounds.Y + 2, e.Bounds.Width, e.Bounds.Height))
        e.DrawFocusRectangle()
        fonBrush.Dispose()
    End Sub
End Class
