Imports System.IO

''' <summary>
''' Setup.exe を別プロセスで動かす（BtnInstall は最後に End するため）。Xvfb の上で、出てくる
''' フォームとメッセージボックスの既定ボタンを xdotool の Enter キーで押す。
''' </summary>
Public Class SetupTest
    Implements IDisposable

    ' 作業フォルダ：配布元 src、インストール先 dest、HOME、Mono のレジストリ reg（カレントもここ）
    Private ReadOnly work As String = Path.Combine(Path.GetTempPath(), "SetupTest_" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' src ends with a slash because file names are joined to it by plain concatenation, and
    ''' ApplicationExe_Path takes it as it is.
    ''' </summary>
    Private ReadOnly src As String = Path.Combine(work, "src") & "/"
    Private ReadOnly dest As String = Path.Combine(work, "dest")
    ''' <summary>
    ''' Mono keeps registry keys as folders under MONO_REGISTRY_PATH. This is the Uninstall key's
    ''' folder, with lowercase names.
    ''' </summary>
    Private ReadOnly uninstallKey As String = Path.Combine(work, "reg/LocalMachine/software/microsoft/windows/currentversion/uninstall")

    Public Sub New()
        ' 配布元は Setup のビルド出力（EzML 一式と Setup.inf）。インストール先だけ書き換える
        Directory.CreateDirectory(src)
        ' The files come from Setup's Debug build output, found relative to the test output
        ' folder.
        For Each f As String In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../002_Setup/src/bin/Debug"))
            File.Copy(f, src & Path.GetFileName(f))
        Next
        ' Setup.inf's InstallPath is pointed at dest, so installing only writes inside the work
        ' folder.
        Call New IniFile(src & "Setup.inf").WriteString("Install", "InstallPath", dest)
        ' Windows には最初からあるもの：デスクトップとアンインストール情報のキー
        Directory.CreateDirectory(Path.Combine(work, "home/Desktop"))
        Directory.CreateDirectory(uninstallKey)
        ' ApplicationExe_Path is set first so Get_INF reads the copied Setup.inf. The tests then
        ' use gFileCopy, gGroup and gUninstallKey from it.
        ApplicationExe_Path = src
        Assert.True(Get_INF())
    End Sub

    Private Sub RunSetup(exe As String, args As String)
        ' The work folder is the current directory, which is where Mono puts the startup shortcut.
        Dim psi As New ProcessStartInfo("mono", exe & " " & args) With {.UseShellExecute = False, .WorkingDirectory = work}
        psi.EnvironmentVariables("HOME") = Path.Combine(work, "home")
        psi.EnvironmentVariables("MONO_REGISTRY_PATH") = Path.Combine(work, "reg")
        ' HOME redirects the desktop shortcut, MONO_REGISTRY_PATH the registry, and MONO_IOMAP
        ' lets Windows-style paths resolve.
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p As Process = Process.Start(psi)
            ' Each second without exit, an Enter key press accepts the default button of whatever
            ' dialog is open. After 60 tries the process is killed and the test fails.
            For i As Integer = 1 To 60
                If p.WaitForExit(1000) Then Exit For
                Process.Start("xdotool", "key Return").WaitForExit()
            Next
            If p.HasExited = False Then p.Kill()
            Assert.True(p.HasExited)
        End Using
    End Sub

    <Fact>
    Public Sub InstallCopiesFilesShortcutsAndUninstallKey()
        RunSetup(src & "Setup.exe", "")
        For Each f As String In gFileCopy
            Assert.True(File.Exists(Path.Combine(dest, f)), f)
        Next
        Assert.True(File.Exists(Path.Combine(work, "home/Desktop/Ez-MailChecker.lnk")))
        Assert.True(File.Exists(Path.Combine(work, "Ez-MailChecker.lnk")))    'スタートアップ（Mono ではカレント）
        Assert.Equal(gGroup.Count, Directory.GetFiles(Path.Combine(work, "Ez-MailChecker")).Length) 'スタートメニュー
        ' The uninstall command kept in values.xml is dest\Setup.exe with /x, and the quotes
        ' around the path are XML-escaped.
        Assert.Contains(">&quot;" & dest & "\Setup.exe&quot; /x<", File.ReadAllText(Path.Combine(uninstallKey, gUninstallKey.ToLower(), "values.xml")))
    End Sub

    <Fact>
    Public Sub UninstallRemovesThemAgain()
        RunSetup(src & "Setup.exe", "")
        ' The uninstall runs the installed copy in dest with /x, the same as the registry entry.
        RunSetup(Path.Combine(dest, "Setup.exe"), "/x")
        Assert.Empty(Directory.GetFiles(dest))
        Assert.False(File.Exists(Path.Combine(work, "home/Desktop/Ez-MailChecker.lnk")))
        Assert.False(File.Exists(Path.Combine(work, "Ez-MailChecker.lnk")))
        Assert.False(Directory.Exists(Path.Combine(work, "Ez-MailChecker")))
        Assert.False(Directory.Exists(Path.Combine(uninstallKey, gUninstallKey.ToLower())))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Removes the whole work folder, including the fake home and registry.
        Directory.Delete(work, True)
    End Sub
End Class
