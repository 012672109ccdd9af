Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' キャラクターの右クリックメニュー（frmMain）の「メールソフト起動」と「通信レポート」
''' </summary>
Public Class MenuTest

    '設定の保存先を新しくして frmMain を開く（Load で設定とメールソフトの一覧を読む）
    Private Shared Function Open_Main() As frmMain
        gAppData_Path = Path.Combine(Path.GetTempPath(), "ezml_menu_" & Guid.NewGuid.ToString("N")) & Path.DirectorySeparatorChar
        Dim frm As New frmMain
        frm.Show()
        Return frm
    End Function

    Private Shared Function Menu(ByVal frm As frmMain, ByVal sText As String) As ToolStripItem
        ' Captions are trimmed before comparing, so padding around a menu text does not matter.
        ' First throws if no item matches.
        Return frm.ContextMenuStrip.Items.Cast(Of ToolStripItem).First(Function(m) m.Text.Trim = sText)
    End Function

    'レジストリのメールソフトが設定画面の選択に出て、「メールソフト起動」がアカウントのソフトを引数付きで起動する
    <Fact>
    Public Sub MailSoft_ListedAndStarted()
        ' The fake mailer is a shell script that writes its arguments to a .args file next to it,
        ' so the test can see how it was started.
        Dim sScript As String = Path.Combine(Path.GetTempPath(), "ezml_mailer_" & Guid.NewGuid.ToString("N") & ".sh")
        Dim sArgs As String = sScript & ".args"
        File.WriteAllText(sScript, "#!/bin/sh" & vbLf & "echo ""$@"" > """ & sArgs & """" & vbLf)
        ' The script must be executable to be started directly.
        Process.Start("chmod", "+x " & sScript).WaitForExit()
        ' The mail software list is read from the Clients\Mail entries in HKLM. The default value
        ' is the display name, and shell\open\command holds the command line with /mail.
        Using key As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\Clients\Mail\EzMLTestMailer")
            key.SetValue("", "テストメーラー")
            key.CreateSubKey("shell\open\command").SetValue("", """" & sScript & """ /mail")
        End Using
        Dim lstName As New List(Of String)
        ' The action records every name in the mail software list, then picks the test mailer and
        ' confirms.
        Dim pick As Action(Of Form) = Sub(f)
                                          If TypeOf f Is frmMailSoft Then
                                              Dim frmSoft As frmMailSoft = CType(f, frmMailSoft)
                                              lstName.AddRange(frmSoft.lstMailSoft.Items.Cast(Of String))
                                              frmSoft.lstMailSoft.SelectedItem = "テストメーラー"
                                              frmSoft.btnOK.PerformClick()
                                          End If
                                      End Sub
        Try
            Using frm As frmMain = Open_Main()
                Using frmSet As New frmSetting, drv As New FormDriver(pick)
                    frmSet.Show()
                    ' The click handler is private, so it is invoked through reflection with the
                    ' first account's mail software button as sender.
                    GetType(frmSetting).GetMethod("btnMailSoft_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frmSet, {frmSet.btnMailSoft_1, EventArgs.Empty})
                    ' EzML itself comes first in the list, ahead of the registry entries.
                    Assert.Equal("EzML", lstName(0))
                    Assert.Contains("テストメーラー", lstName)
                    ' Only the program path goes into the text box; the /mail argument from the
                    ' registry is not kept.
                    Assert.Equal(sScript, frmSet.txtMailSoft_1.Text)
                End Using
                MailerPath(1) = sScript
                ' The menu starts account 1's MailerPath with MailParam, so the script must
                ' receive exactly -a 1.
                MailParam(1) = "-a 1"
                Menu(frm, "メールソフト起動").PerformClick()
                ' The started process runs on its own, so the test polls up to 50 times at 100 ms,
                ' about 5 seconds, for the .args file.
                For i As Integer = 1 To 50
                    If File.Exists(sArgs) Then Exit For
                    Threading.Thread.Sleep(100)
                Next
                Assert.Equal("-a 1", File.ReadAllText(sArgs).Trim)
            End Using
        Finally
            ' The key is deleted in Finally so the test mailer is removed even when an assertion
            ' fails.
            Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\Clients\Mail\EzMLTestMailer")
        End Try
    End Sub

    'メールソフトが EZML.EXE の時は、２回選んでも簡易メールソフトは１つだけ
    <Fact>
    Public Sub MailSoft_Twice_OneMailRead()
        Using frm As frmMain = Open_Main()
            MailerPath(1) = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "EzML.exe")
            Menu(frm, "メールソフト起動").PerformClick()
            Menu(frm, "メールソフト起動").PerformClick()
            ' Choosing the menu twice must reuse the reader that is already open.
            Assert.Single(Application.OpenForms.OfType(Of frmMailRead))
            Application.OpenForms.OfType(Of frmMailRead).Single().Close()
        End Using
    End Sub

    '通信レポートは直前のメールチェックのログを出す
    <Fact>
    Public Sub Report_ShowsLastCheck()
        Dim sReport As String = Nothing
        Dim read As Action(Of Form) = Sub(f)
                                          ' The report is found by its title. Its single TextBox
                                          ' holds the log, and closing the form lets the menu
                                          ' click return.
                                          If f.Text = "通信レポート" Then
                                              sReport = f.Controls.OfType(Of TextBox).Single().Text
                                              f.Close()
                                          End If
                                      End Sub
        Using frm As frmMain = Open_Main(), drv As New FormDriver(read)
            ' An older line is put in the log first, to show that the report holds only the latest
            ' check.
            gDebugLog.Add("前回のログ")
            ' Port 1 makes the check for account rep_down fail, and the report must name that
            ' account in brackets.
            ID_data(1) = "rep_down" : Host_data(1) = "127.0.0.1" : MailPort(1) = 1 : Siyou_data(1) = 0
            frmMain.Mail_Read()
            Menu(frm, "通信レポート").PerformClick()
            Assert.Contains("[rep_down]", sReport)
            Assert.DoesNotContain("前回のログ", sReport)
        End Using
    End Sub
End Class
