' Runs the install form: loading reads Setup.inf and fills the title and target folder, the folder
' button lets the user pick another target, and the install button copies the listed files,
' creates shortcuts and writes the uninstall registry entry. All state is shared through
' modCommon's globals, so Get_INF must succeed before any copy or shortcut step. It runs again on
' install, and its Clear calls keep the lists from doubling. Every exit path ends the whole
' process with End.
Imports System.IO
Imports Microsoft.Win32

Public Class frmSetup

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        FolderBrowserDialog1.SelectedPath = lblFolder.Text.Trim()
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lblFolder.Text = FolderBrowserDialog1.SelectedPath
            ' The trailing backslash puts the label in the same form as ApplicationExe_Path, so
            ' the equality test below compares like with like; e.g. choosing C:\App gives C:\App\.
            If lblFolder.Text.EndsWith("\") = False Then
                lblFolder.Text = lblFolder.Text + "\"
            End If
            ' The message does not reset the label, so the chosen folder stays shown.
            If ApplicationExe_Path = lblFolder.Text Then
                'インストール先が実行ファイルのパスと同じでは駄目
                DspMsg("インストール作業ができませんでした。", "E")
                Exit Sub
            End If
        End If
    End Sub

    Private Sub BtnInstall_Click(sender As Object, e As EventArgs) Handles BtnInstall.Click
        If Get_INF() = False Then
            End
        End If
        Install_Path = lblFolder.Text
        If Install_Path.EndsWith("\") = False Then
            Install_Path = Install_Path + "\"
        End If
        Try
            ' CreateDirectory builds missing parents, but only Install_Path itself is created, so
            ' a list entry such as sub\a.dll needs that subfolder to exist already.
            If Directory.Exists(Install_Path) = False Then
                Directory.CreateDirectory(Install_Path)
            End If
            Dim srcPath As String
            Dim destPath As String

            ProgressBar1.Minimum = 0
            ProgressBar1.Maximum = gFileCopy.Count
            For i As Integer = 0 To gFileCopy.Count - 1
                ProgressBar1.Value = i
                srcPath = ApplicationExe_Path + gFileCopy(i)
                destPath = Install_Path + gFileCopy(i)
                File.Copy(srcPath, destPath, True)
            Next
        Catch ex As System.Exception
            'ファイルコピーに失敗
            DspMsg("インストール作業ができませんでした。", "E")
            Exit Sub
        End Try

        ' Order is start menu, desktop, startup; each function shows its own error, and a failure
        ' returns here with copied files and earlier shortcuts left in place and no registry
        ' entry.
        If Create_StartMenuShortCut() = False Then
            Exit Sub
        End If
        If Create_DeskTopShortCut() = False Then
            Exit Sub
        End If
        If Create_StartUpShortCut() = False Then
            Exit Sub
        End If
        Dim uninstallReg As RegistryKey
        Try
            ' Writing under HKLM needs administrator rights, and OpenSubKey returns Nothing for a
            ' missing key; either failure lands in the empty Catch, so setup still reports
            ' success.
            uninstallReg = Registry.LocalMachine.OpenSubKey(szUninstallKey, True)

            'アンインストール情報のレジストリ作成
            Dim setupReg As RegistryKey = uninstallReg.CreateSubKey(gUninstallKey)
            setupReg.SetValue("DisplayName", gUninstallKey + " " + gVersion)
            setupReg.SetValue("DisplayVersion", gVersion)
            ' Gives e.g. "C:\App\Setup.exe" /x, quoted so a path with spaces still starts the
            ' installed copy in uninstall mode.
            setupReg.SetValue("UninstallString", Chr(34) + Install_Path & "Setup.exe" + Chr(34) + " /x")
            setupReg.SetValue("NoModify", 1)
            setupReg.SetValue("NoRepair", 1)
            setupReg.Close()
            uninstallReg.Close()
        Catch ex As Exception
            'レジストリへの情報書き込み失敗。でも気にしない
        End Try


        MsgBox("インストールは終わりました。")
        End
    End Sub

    Private Sub Setup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '****************************************************************************
        'タイトルバーは、EzMLから取得したINFファイルを読み出し、その中の"UninstallKey"
        'の値と、"Version"の値を取得し、"UninstallKey" + _ + "Version"文字列を作成して利用する。
        'UninstallKeyはアンインストール用レジストリ作成時にも利用する。
        '****************************************************************************
        If Get_INF() = False Then
            End
        End If
        Me.Text = gUninstallKey + "_" + gVersion + "(" + My.Application.Info.Version.ToString() + ")をインストールします"
        lblFolder.Text = gInstallPath.Trim()

        If lblFolder.Text.EndsWith("\") = False Then
            lblFolder.Text = lblFolder.Text + "\"
        End If

        If ApplicationExe_Path = lblFolder.Text Then
            'インストール先が実行ファイルのパスと同じでは駄目
            DspMsg("インストール作業ができませんでした。", "E")
            Exit Sub
        End If
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        MsgBox("セットアップを終了します。")
        End
    End Sub
End Class
