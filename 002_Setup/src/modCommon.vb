' Holds the shared state and helpers for a self-contained installer. Main reads the command line
' and picks install, relaunch or uninstall; Get_INF fills the global lists from Setup.inf next to
' the exe; the shortcut functions build or remove .lnk files from the Group entries. Paths are
' joined by plain concatenation, so ApplicationExe_Path and Install_Path always end in a
' backslash. The shortcut functions read gGroup(0) unchecked, so Get_INF must first load at least
' one Group entry containing a comma.
Imports System.IO
Imports System.Runtime.InteropServices

Module modCommon
    ''' <summary>
    ''' Parent key under HKLM; BtnInstall_Click creates the gUninstallKey subkey beneath it.
    ''' </summary>
    Public Const szUninstallKey As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\"
    Public ApplicationExe_Path As String = ""
    Public Install_Path As String = ""
    Public Temp_Path As String = ""
    ''' <summary>
    ''' Names relative to both the exe folder and Install_Path; Get_INF appends Setup.exe and
    ''' Setup.inf, so the UninstallString target is installed too.
    ''' </summary>
    Public gFileCopy As New List(Of String)    'ファイルコピーリスト
    ''' <summary>
    ''' Each entry is Name,Exe or Name,Exe,Arguments; entry 0 also names the start menu folder and
    ''' the desktop and startup links.
    ''' </summary>
    Public gGroup As New List(Of String)       'スタートメニュー登録リスト
    Public gUninstallKey As String = ""        'アンインストール用キー
    Public gOpenFile As String = ""            'OpenFile（メイン実行ファイル）
    Public gVersion As String = ""             'バージョン番号
    Public gInstallPath As String = ""         'インストール先

    Sub Main()
        ' Lowercased and trimmed, so /R matches /r; any other value falls through every case to
        ' the exit.
        Dim param As String = Trim(LCase(Command()))

        ' Runs before every mode, so the main program's process is killed even for a plain
        ' install.
        Ez_MailChecker_Close()                               'EzMLが確実に開放されていることを確認する

        ApplicationExe_Path = Get_ApplicationExe_Path()
        Temp_Path = Path.GetTempPath()
        Application.EnableVisualStyles()

        Select Case param
            Case ""
                ' Exact string match on the file version at a fixed path, so only that one build
                ' blocks setup; Exit Sub ends Main and the program.
                If File.Exists("C:\Program Files\Ez_MailChecker\EzML.exe") = True AndAlso
            Diagnostics.FileVersionInfo.GetVersionInfo("C:\Program Files\Ez_MailChecker\EzML.exe").FileVersion = "1.8.0.0" Then
                    'Ver1.80が残っている事を考慮する
                    DspMsg("Ez-MailChecker Ver1.80をアンインストールしてください。", "I")
                    Exit Sub
                End If

                'メインウィンドウは表示しない(Me.Visible = False)
                'パラメータなしで起動された場合は、インストール処理とする
                'フォームを表示するには、通常の方法とは異なり Application.Run を使用する必要があります。
                'Me.Visible = True のみでフォームを表示しようとしても、アプリケーションのウィンドウは
                'まったく表示されません。
                ' frmSetup here is the default form instance. Finally disposes it only if
                ' Application.Run has not already done so.
                Dim frm As Form = frmSetup
                Try
                    Application.Run(frm)
                Finally
                    If frm.IsDisposed = False Then
                        frm.Dispose()
                    End If
                End Try

            ' Relaunch mode copies itself and its INF to the temp folder and starts that copy with
            ' /x, then this process reaches Application.Exit and ends.
            Case "/r"
                '一旦、テンポラリパスにsetup.exe,setup.infをコピーする
                Try
                    File.Copy(ApplicationExe_Path & "Setup.exe", Temp_Path & "Setup.exe", True)
                    File.Copy(ApplicationExe_Path & "Setup.inf", Temp_Path & "Setup.inf", True)
                Catch ex As System.Exception
                    '*******************************************************************
                    'アンインストール用プログラムのコピーに失敗してもあきらめない。（現在のファイル名で実行してみる）
                    '本体のプロセス破棄を速やかにかつ連続に実行するため、一旦、ファイル
                    'コピーを行う必要があり、その処理をしている。
                    'しかしコピーに失敗した場合、すでにセットアップが動作している等
                    '想定されるエラーは、再度、本体からsetup.exeプログラムが起動された場合等
                    '考えにくい事象が発生したとき以外は、無事に処理が行われることを期待して
                    Dim exceptionNumber As Integer =
                    Runtime.InteropServices.Marshal.GetHRForException(ex) And
                    &HFFFF
                    ' The mask keeps the low 16 bits of the HRESULT, where the Win32 code sits;
                    ' e.g. &H80070020 And &HFFFF gives 32, which takes the already-running
                    ' message.
                    Select Case exceptionNumber
                        Case 32, 33
                            DspMsg("アンインストール用プログラムが実行中です。", "E") 'Err:11
                        Case Else
                            DspMsg("アンインストール用プログラムのコピーに失敗しました。", "E") 'Err:12
                    End Select
                    Application.Exit()
                    End
                    '*******************************************************************
                End Try

                'テンポラリフォルダから再度起動する（パスに空白があっても起動できるように " で囲む）
                '起動できずに例外になった時も、戻り値 0 として同じメッセージを出す
                Dim iShell As Integer = 0
                Try
                    iShell = Shell(Chr(34) & Temp_Path & "Setup.exe" & Chr(34) & " /x", AppWinStyle.NormalFocus)
                Catch ex As Exception
                End Try
                If iShell < 32 Then
                    DspMsg("アンインストール用プログラムの起動に失敗しました。手動で削除してください。", "E") 'Err:31
                End If
            ' Reached from the temp copy or directly through UninstallString; frmDelete's default
            ' instance is run the same way as the install form.
            Case "/x"
                'メインウィンドウは表示しない(Me.Visible = False)
                'フォームを表示するには、通常の方法とは異なり Application.Run を使用する必要があります。
                'Me.Visible = True のみでフォームを表示しようとしても、アプリケーションのウィンドウは
                'まったく表示されません。

                'アンインストール処理を行う
                Dim frmDel As Form = frmDelete
                Try
                    Application.Run(frmDel)
                Finally
                    If frmDel.IsDisposed = False Then
                        frmDel.Dispose()
                    End If
                End Try
        End Select
        ' End stops the process at once, even if other forms or threads remain.
        Application.Exit()
        End
    End Sub
    ''' <summary>
    ''' Builds one desktop link from gGroup(0): e.g. App,App.exe gives Desktop\App.lnk pointing at
    ''' Install_Path &amp; App.exe with that exe's first icon. Returns False after showing an error
    ''' if setting or saving the link fails.
    ''' </summary>
    Public Function Create_DeskTopShortCut() As Boolean
        'デスクトップ用ショートカットを作成する
        Dim ShortCutName As String = "" 'ショートカットファイル名
        Dim ExecuteName As String = ""  'リンク（実行）ファイル
        Dim ShortCutFile As String = "" 'ショートカットファイル名（フルパス）
        Dim ExecuteFile As String = ""  'リンク（実行）ファイル（フルパス）

        ShortCutName = Split(gGroup(0), ",")(0)
        ExecuteName = Split(gGroup(0), ",")(1)
        ShortCutFile = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), ShortCutName & ".lnk")
        ExecuteFile = Install_Path & ExecuteName

        ' Late-bound COM, so the property names below are checked only at run time; Finally
        ' releases both objects whether Save succeeded or not.
        Dim WshShell As Object = CreateObject("WScript.Shell")
        Dim newShortcut As Object
        Dim retVal As Boolean = True
        newShortcut = WshShell.CreateShortcut(ShortCutFile)
        Try
            newShortcut.Description = ShortCutName
            newShortcut.TargetPath = ExecuteFile
            newShortcut.Arguments = ""
            newShortcut.IconLocation = ExecuteFile & ",0" 'アイコン
            ' UCase makes the Setup.exe test case-insensitive; a Setup.exe link gets a blank
            ' working directory while other targets start in Install_Path.
            If UCase(ExecuteName) = "SETUP.EXE" Then
                newShortcut.WorkingDirectory = ""
            Else
                newShortcut.WorkingDirectory = Install_Path
            End If
            newShortcut.Save()
        Catch ex As System.Exception
            DspMsg("デスクトップのショートカット作成に失敗しました。", "E")
            retVal = False
        Finally
            If Marshal.IsComObject(newShortcut) Then Marshal.FinalReleaseComObject(newShortcut)
            If Marshal.IsComObject(WshShell) Then Marshal.FinalReleaseComObject(WshShell)
        End Try
        Return retVal
    End Function
    ''' <summary>
    ''' Removes the desktop link named by gGroup(0); a missing file counts as success, so a second
    ''' uninstall reports no error.
    ''' </summary>
    Public Function Delete_DeskTopShortCut() As Boolean
        'デスクトップ用ショートカットを削除する
        Dim ShortCutName As String = "" 'ショートカットファイル名
        Dim ExecuteName As String = ""  'リンク（実行）ファイル
        Dim ShortCutFile As String = "" 'ショートカットファイル名（フルパス）

        ShortCutName = Split(gGroup(0), ",")(0)
        ExecuteName = Split(gGroup(0), ",")(1)
        ShortCutFile = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), ShortCutName & ".lnk")

        Dim retVal As Boolean = True
        Try
            If File.Exists(ShortCutFile) = True Then
                'ファイルを削除する
                File.Delete(ShortCutFile)
            End If
        Catch ex As System.Exception
            DspMsg("デスクトップのショートカット削除に失敗しました。", "E")
            retVal = False
        End Try
        Return retVal
    End Function
    ''' <summary>
    ''' Writes the same link as the desktop one into the current user's Startup folder, with the
    ''' same failure handling.
    ''' </summary>
    Public Function Create_StartUpShortCut() As Boolean
        'スタートアップに登録する

        Dim ShortCutName As String = "" 'ショートカットファイル名
        Dim ExecuteName As String = ""  'リンク（実行）ファイル
        Dim ShortCutFile As String = "" 'ショートカットファイル名（フルパス）
        Dim retVal As Boolean = True
        Dim ExecuteFile As String = ""  'リンク（実行）ファイル（フルパス）

        ShortCutName = Split(gGroup(0), ",")(0)
        ExecuteName = Split(gGroup(0), ",")(1)
        ShortCutFile = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Startup), ShortCutName & ".lnk")
        ExecuteFile = Install_Path & ExecuteName

        Dim WshShell As Object = CreateObject("WScript.Shell")
        Dim newShortcut As Object
        newShortcut = WshShell.CreateShortcut(ShortCutFile)
        Try
            newShortcut.Description = ShortCutName
            newShortcut.TargetPath = ExecuteFile
            newShortcut.Arguments = ""
            newShortcut.IconLocation = ExecuteFile & ",0" 'アイコン
            If UCase(ExecuteName) = "SETUP.EXE" Then
                newShortcut.WorkingDirectory = ""
            Else
                newShortcut.WorkingDirectory = Install_Path
            End If
            newShortcut.Save()
        Catch ex As System.Exception
            DspMsg("スタートアップのショートカット作成に失敗しました。", "E")
            retVal = False
        Finally
            If Marshal.IsComObject(newShortcut) Then Marshal.FinalReleaseComObject(newShortcut)
            If Marshal.IsComObject(WshShell) Then Marshal.FinalReleaseComObject(WshShell)
        End Try
        If retVal = False Then
            Return False
        End If

        Return retVal
    End Function
    ''' <summary>
    ''' Creates a folder under the user's Programs menu named after the first entry, then one link
    ''' per gGroup entry inside it. Stops at the first failed save and returns False; links saved
    ''' before it stay on disk.
    ''' </summary>
    Public Function Create_StartMenuShortCut() As Boolean
        '*************************************************************
        'スタートメニュー用ショートカットを作成する
        '*************************************************************
        ' ショートカットの作成
        Dim ShortCutName As String = "" 'ショートカットファイル名
        Dim ExecuteName As String = ""  'リンク（実行）ファイル
        Dim Arguments As String = ""    'パラメータ
        Dim ShortCutFile As String = "" 'ショートカットファイル名（フルパス）
        Dim retVal As Boolean = True
        Dim ExecuteFile As String = ""  'リンク（実行）ファイル（フルパス）

        ShortCutName = Split(gGroup(0), ",")(0)
        ExecuteName = Split(gGroup(0), ",")(1)


        '対象となる、スタートメニューの、大項目を作る
        Dim GroupFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Programs), ShortCutName)
        'フォルダが無ければ作成する。
        If Directory.Exists(GroupFolder) = False Then
            Directory.CreateDirectory(GroupFolder)
        End If

        'メニューグループを１つずつショートカットを作る
        For i As Integer = 0 To gGroup.Count - 1
            ShortCutName = Split(gGroup(i), ",")(0)
            ExecuteName = Split(gGroup(i), ",")(1)
            ' A third field becomes the link's arguments, e.g. App,Setup.exe,/r gives Setup.exe
            ' /r; with four or more fields Arguments stays blank.
            If Split(gGroup(i), ",").Length = 3 Then
                Arguments = Split(gGroup(i), ",")(2)
            Else
                Arguments = ""
            End If
            ' The culture name, e.g. ja-JP, is uppercased before the test, so only non-Japanese
            ' cultures rename this one Japanese entry to UnInstall.
            If UCase(System.Globalization.CultureInfo.CurrentCulture.Name) <> "JA-JP" AndAlso ShortCutName = "アンインストール" Then
                ShortCutName = "UnInstall"
            End If
            ShortCutFile = Path.Combine(GroupFolder, ShortCutName & ".lnk")
            ExecuteFile = Install_Path & ExecuteName

            ' A fresh shell object per entry, released in Finally on each pass, including the pass
            ' that leaves by Exit For.
            Dim WshShell As Object = CreateObject("WScript.Shell")
            Dim newShortcut As Object
            newShortcut = WshShell.CreateShortcut(ShortCutFile)
            Try
                newShortcut.Description = ShortCutName
                newShortcut.TargetPath = ExecuteFile
                newShortcut.Arguments = Arguments
                newShortcut.IconLocation = ExecuteFile & ",0" 'アイコン
                If UCase(ExecuteName) = "SETUP.EXE" Then
                    newShortcut.WorkingDirectory = ""
                Else
                    newShortcut.WorkingDirectory = Install_Path
                End If
                newShortcut.Save()
            Catch ex As System.Exception
                DspMsg("スタートメニューショートカット作成に失敗しました。", "E")
                retVal = False
                Exit For
            Finally
                If Marshal.IsComObject(newShortcut) Then Marshal.FinalReleaseComObject(newShortcut)
                If Marshal.IsComObject(WshShell) Then Marshal.FinalReleaseComObject(WshShell)
            End Try
        Next
        Return retVal
    End Function
    ''' <summary>
    ''' Also removes start menu folders: clears the link from the all-users and per-user Startup
    ''' folders, then deletes the group folder under the all-users and per-user Programs menus. The
    ''' first step that throws returns False and skips the rest; missing items are simply passed
    ''' over.
    ''' </summary>
    Public Function Delete_StartUpShortCut() As Boolean
        'スタートアップに登録されているショートカットを削除
        Dim ShortCutName As String = "" 'ショートカットファイル名
        Dim ExecuteName As String = ""  'リンク（実行）ファイル
        Dim ShortCutFile As String = "" 'ショートカットファイル名（フルパス）

        Dim retVal As Boolean = True

        ShortCutName = Split(gGroup(0), ",")(0)
        ExecuteName = Split(gGroup(0), ",")(1)

        ShortCutFile = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonStartup), ShortCutName & ".lnk")
        Try
            If File.Exists(ShortCutFile) = True Then
                'ファイルを削除する
                File.Delete(ShortCutFile)
            End If
        Catch ex As System.Exception
            DspMsg("スタートアップのショートカット削除に失敗しました。", "E")
            retVal = False
        End Try
        If retVal = False Then
            Return False
        End If
        ShortCutFile = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Startup), ShortCutName & ".lnk")
        Try
            If File.Exists(ShortCutFile) = True Then
                'ファイルを削除する
                File.Delete(ShortCutFile)
            End If
        Catch ex As System.Exception
            DspMsg("スタートアップのショートカット削除に失敗しました。", "E")
            retVal = False
        End Try
        If retVal = False Then
            Return False
        End If

        Dim GroupFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonPrograms), ShortCutName)
        'フォルダが有れば削除する。
        Try
            If Directory.Exists(GroupFolder) = True Then
                Dim di As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(GroupFolder)
                ' Delete(True) removes the folder with every link inside it, including any not
                ' listed in gGroup.
                di.Delete(True)
            End If
        Catch ex As System.Exception
            DspMsg("スタートメニューのショートカット削除に失敗しました。", "E")
            retVal = False
        End Try
        If retVal = False Then
            Return False
        End If

        GroupFolder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Programs), ShortCutName)
        'フォルダが有れば削除する。
        Try
            If Directory.Exists(GroupFolder) = True Then
                Dim di As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(GroupFolder)
                di.Delete(True)
            End If
        Catch ex As System.Exception
            DspMsg("スタートメニューのショートカット削除に失敗しました。", "E")
            retVal = False
        End Try

        If retVal = False Then
            Return False
        End If
        Return retVal
    End Function
    ''' <summary>
    ''' E.g. C:\Temp\Setup.exe gives C:\Temp\; GetDirectoryName omits the backslash except at a
    ''' drive root such as C:\, hence the EndsWith check.
    ''' </summary>
    Public Function Get_ApplicationExe_Path() As String
        'プログラムファイルパスを返す
        Dim exePath As String = ""
        exePath = System.IO.Path.GetDirectoryName(Application.ExecutablePath)
        If exePath.EndsWith("\") = False Then
            exePath = exePath + "\"
        End If
        Return exePath
    End Function
    ''' <summary>
    ''' Maps the one-letter code to icon and title; the match is case-sensitive, so "e" gives no
    ''' icon and an empty title. Extra arguments fill {0}-style placeholders, e.g. ("{0}
    ''' missing","E","a.txt") shows a.txt missing; with none the text is shown as is, so literal
    ''' braces are fine.
    ''' </summary>
    Public Sub DspMsg(msg As String, SetIcon As String, ParamArray ReplaceMessage() As String)
        Dim Title As String = ""
        Dim Icon As MessageBoxIcon
        Dim oldCurs As Cursor

        Select Case SetIcon
            Case "W"
                Icon = MessageBoxIcon.Exclamation
                Title = "警告"
            Case "E"
                Icon = MessageBoxIcon.Error
                Title = "エラー"
            Case "I"
                Icon = MessageBoxIcon.Information
                Title = "情報"
            Case "Q"
                Icon = MessageBoxIcon.Question
                Title = "問い合わせ"
            Case Else
                Icon = MessageBoxIcon.None
                Title = ""
        End Select
        If ReplaceMessage.Length > 0 Then
            msg = String.Format(msg, ReplaceMessage)
        End If
        ' The arrow cursor is forced while the modal box is up, so a wait cursor set by the caller
        ' does not show over it, then restored.
        oldCurs = Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        MessageBox.Show(msg, Title, MessageBoxButtons.OK, Icon)
        System.Windows.Forms.Cursor.Current = oldCurs
    End Sub
    ''' <summary>
    ''' Same scheme as DspMsg, but the code is uppercased first and the pressed button is returned.
    ''' </summary>
    Public Function DspMsgRet(msg As String, msgtype As MessageBoxButtons, SetIcon As String, ParamArray ReplaceMessage() As String) As DialogResult
        Dim Title As String = ""
        Dim Icon As MessageBoxIcon
        Dim RetMsg As DialogResult

        Select Case SetIcon.ToUpper()
            Case "W"
                Icon = MessageBoxIcon.Warning
                Title = "警告"
            Case "E"
                Icon = MessageBoxIcon.Error
                Title = "エラー"
            Case "I"
                Icon = MessageBoxIcon.Information
                Title = "情報"
            Case "Q"
                Icon = MessageBoxIcon.Question
                Title = "問い合わせ"
            Case Else
                Icon = MessageBoxIcon.None
                Title = ""
        End Select
        If ReplaceMessage.Length > 0 Then
            msg = String.Format(msg, ReplaceMessage)
        End If

        Dim oldCurs As Cursor
        oldCurs = Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' Adding the enums works because their values match MsgBoxStyle flags, e.g. YesNo 4 plus
        ' Question 32 gives 36; the MsgBoxResult carries the same numbers as DialogResult.
        RetMsg = MsgBox(msg, msgtype + Icon, Title)
        System.Windows.Forms.Cursor.Current = oldCurs

        Select Case RetMsg
            Case DialogResult.None
            Case DialogResult.OK
            Case DialogResult.Cancel
            Case DialogResult.Abort
            Case DialogResult.Retry
            Case DialogResult.Ignore
            Case DialogResult.Yes
            Case DialogResult.No
        End Select
        Return RetMsg
    End Function
    ''' <summary>
    ''' Reads Setup.inf from the exe's own folder into the globals, returning False only when
    ''' UninstallKey reads back empty.
    ''' </summary>
    Public Function Get_INF() As Boolean
        'ファイルをコピーしたディレクトリからセットアップ用設定ファイルを読み込む
        Dim READ_BUF As String = ""         'ファイルから読み込んだ情報を格納
        Dim i As Integer = 1                'ファイルコピーリストインデックスに利用

        Dim infFile As New IniFile(ApplicationExe_Path & "Setup.inf")
        gOpenFile = infFile.ReadString("Install", "Open", "")
        gVersion = infFile.ReadString("Install", "Version", "")
        gInstallPath = infFile.ReadString("Install", "InstallPath", "")
        gUninstallKey = infFile.ReadString("Install", "UninstallKey", "")
        If gUninstallKey = "" Then
            Call DspMsg("設定ファイルが壊れているか、または見つかりません。", "E")
            Return False
        End If

        'コピーリストのロード
        gFileCopy.Clear()
        i = 1
        Do
            READ_BUF = infFile.ReadString("Install", i.ToString, "") 'Err:xx
            If READ_BUF = "" Then
                Exit Do
            End If
            gFileCopy.Add(READ_BUF)
            i += 1
        Loop
        gFileCopy.Add("Setup.exe")
        gFileCopy.Add("Setup.inf")

        'スタートメニュー登録リストロード
        gGroup.Clear()
        i = 1
        Do
            READ_BUF = infFile.ReadString("Group", i.ToString, "") 'Err:xx
            If READ_BUF = "" Then
                Exit Do
            End If
            gGroup.Add(READ_BUF)
            i += 1
        Loop
        Return True
    End Function
    ''' <summary>
    ''' Kills every process whose name equals tagetProcessName (a name without .exe) and disposes
    ''' each handle; with none running it does nothing.
    ''' </summary>
    Public Sub Ez_MailChecker_Close()
        Dim TargetProcess() As Process  '検索されたプロセスがいくつでも入る配列
        Dim tagetProcessName As String = "EzML"

        TargetProcess = Process.GetProcessesByName(tagetProcessName)
        For Each P As System.Diagnostics.Process In TargetProcess
            P.Kill()
            P.Dispose()
        Next
    End Sub

End Module
