Imports System.IO
Imports Microsoft.Win32

Public Class frmDelete

    ''' <summary>
    ''' Setup.exe /x で開かれる。確認のあと、インストールしたファイル、ショートカット、
    ''' アンインストール用レジストリを削除して終わる。
    ''' </summary>
    Private Sub frmDelete_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' When Get_INF returns False, the form closes before the confirmation, so nothing is
        ' deleted.
        If Get_INF() = False Then
            Me.Close()
            Exit Sub
        End If
        If DspMsgRet("{0}をアンインストールしますか？", MessageBoxButtons.YesNo, "Q", gUninstallKey) <> DialogResult.Yes Then
            Me.Close()
            Exit Sub
        End If

        'インストール先はアンインストール情報の UninstallString（"<インストール先>Setup.exe" /x）から取り出す。
        '/r ではテンポラリフォルダから起動されるため、実行ファイルのパスは使えない。無いときは実行ファイルのパス
        Install_Path = ApplicationExe_Path
        ' With a single argument OpenSubKey opens the key read-only and returns Nothing when the
        ' uninstall entry is absent; Install_Path then stays at the executable's folder.
        Dim setupReg As RegistryKey = Registry.LocalMachine.OpenSubKey(szUninstallKey & gUninstallKey)
        If setupReg IsNot Nothing Then
            ' Quotes are removed first, so a stored "C:\App\Setup.exe" /x becomes C:\App\Setup.exe
            ' /x, and cutting the 12-character suffix leaves C:\App\, which already ends in a
            ' separator for appending the gFileCopy names.
            Dim uninstallString As String = Replace(setupReg.GetValue("UninstallString", "").ToString(), Chr(34), "")
            If uninstallString.EndsWith("Setup.exe /x") = True Then
                Install_Path = uninstallString.Substring(0, uninstallString.Length - "Setup.exe /x".Length)
            End If
            setupReg.Close()
        End If

        'コピーしたファイルを削除する
        Try
            ProgressBar1.Minimum = 0
            ProgressBar1.Maximum = gFileCopy.Count
            ' File.Exists skips files that are already gone, so a second run does not fail on
            ' them; any exception stops the loop and closes the form before the registry entry is
            ' touched.
            For i As Integer = 0 To gFileCopy.Count - 1
                ProgressBar1.Value = i
                If File.Exists(Install_Path + gFileCopy(i)) = True Then
                    File.Delete(Install_Path + gFileCopy(i))
                End If
            Next
        Catch ex As System.Exception
            'ファイル削除に失敗
            DspMsg("アンインストール作業ができませんでした。", "E")
            Me.Close()
            Exit Sub
        End Try

        'ショートカットを削除する（失敗したときは各関数がメッセージを出す）
        Delete_DeskTopShortCut()
        Delete_StartUpShortCut()

        'アンインストール情報のレジストリを削除する
        Try
            ' DeleteSubKeyTree throws when the key does not exist, and the empty Catch lets the
            ' completion message appear anyway.
            Registry.LocalMachine.DeleteSubKeyTree(szUninstallKey & gUninstallKey)
        Catch ex As Exception
            'レジストリが無い、または削除に失敗。でも気にしない
        End Try

        DspMsg("アンインストールは終わりました。", "I")
        Me.Close()
    End Sub
End Class
