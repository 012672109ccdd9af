' Handles the settings form's events: choosing a page from the navigation tree, editing six
' mail-account rows, and picking or previewing the arrival and no-mail sounds and speech. Every
' account handler takes a row number from the end of the sender's name and rebuilds sibling
' control names such as "txtPort_" & row, resolving them at run time through the Array_* lookups.
' Port, protocol and SSL controls keep each other in step through Setteing_Port and
' txtPort_TextChanged, which share the PortFG flag to stop their change events from feeding back.
' MailCheck validates the form through Settei_Check, then logs in through PopClient to test one
' row.
Imports System.IO
Imports System.Data.SQLite
Imports Microsoft.Web.WebView2.Core

Partial Public Class frmSetting
    Inherits Form

    ''' <summary>
    ''' Maps the selected node's Name to a notebook page and copies the node's text into the title
    ''' label. The mapping is not in order: Node01 to Node09 give pages 1 to 9, Node10 gives page 0,
    ''' and Node11 to Node15 give pages 10 to 14. Node17 gives page 16. A node name not listed
    ''' changes only the title.
    ''' </summary>
    Private Sub TreeView_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView.AfterSelect
        ' With no selected node there is no text for the title, so the handler stops before
        ' touching the label or the page.
        If TreeView.SelectedNode Is Nothing Then Exit Sub
        lbltitle.Text = TreeView.SelectedNode.Text

        'frmMainのサイトメニューのメンテ
        Select Case TreeView.SelectedNode.Name
            Case "Node01"
                NoteBookEx.PageIndex = 1
            Case "Node02"
                NoteBookEx.PageIndex = 2
            Case "Node03"
                NoteBookEx.PageIndex = 3
            Case "Node04"
                NoteBookEx.PageIndex = 4
            Case "Node05"
                NoteBookEx.PageIndex = 5
            Case "Node06"
                NoteBookEx.PageIndex = 6
            Case "Node07"
                NoteBookEx.PageIndex = 7
            Case "Node08"
                NoteBookEx.PageIndex = 8
            Case "Node09"
                NoteBookEx.PageIndex = 9
            Case "Node10"
                NoteBookEx.PageIndex = 0
            Case "Node11"
                NoteBookEx.PageIndex = 10
            Case "Node12"
                NoteBookEx.PageIndex = 11
            Case "Node13"
                NoteBookEx.PageIndex = 12
            Case "Node14"
                NoteBookEx.PageIndex = 13
            Case "Node15"
                NoteBookEx.PageIndex = 14
            Case "Node16"
                ' Node16 shows page 15 only after a Yes answer. On No, selecting Node01 raises
                ' AfterSelect again, so the title and page switch to Node01's page 1 and the user
                ' does not stay on Node16.
                If DspMsgRet("開発中モードです。表示しますか？", MessageBoxButtons.YesNo, "Q") = vbYes Then
                    lblMessage.Visible = False
                    lblMessage.Text = "ダウンロード中..."
                    NoteBookEx.PageIndex = 15
                Else
                    TreeView.SelectedNode = TreeView.Nodes("Node01")
                End If
            Case "Node17"
                NoteBookEx.PageIndex = 16
        End Select

    End Sub

    ''' <summary>
    ''' Shared by the six password buttons. The row number from the button's name picks the
    ''' txtPassWord_ box to fill.
    ''' </summary>
    Private Sub btnPassWord_Click(sender As Object, e As EventArgs) Handles btnPassWord_1.Click, btnPassWord_2.Click, btnPassWord_3.Click, btnPassWord_4.Click, btnPassWord_5.Click, btnPassWord_6.Click
        Dim iIndex As Integer = CInt(RightB(CType(sender, Button).Name, 1))
        Dim oFrmPassWord As New frmPassWord()
        oFrmPassWord.ShowDialog()
        ' The field is overwritten only when the dialog returns a non-empty password. Closing the
        ' dialog without one keeps the existing text.
        If oFrmPassWord.RetPassWord <> "" Then
            Array_TextBox("txtPassWord_" & iIndex.ToString).Text = oFrmPassWord.RetPassWord
        End If
        ' RetPassWord is read before Dispose, because the dialog is released right after it
        ' closes.
        oFrmPassWord.Dispose()
        oFrmPassWord = Nothing
    End Sub

    ''' <summary>
    ''' Searches the whole control tree, nested containers included, for the first control with this
    ''' name and casts it to Panel. With no match it shows a name error and returns Nothing. If the
    ''' match is some other control type, CType throws InvalidCastException. The typed lookups below
    ''' follow the same pattern.
    ''' </summary>
    Private Function Array_Panel(ControlName As String) As Panel
        Dim CnAry As Control() = Controls.Find(ControlName, True)
        If CnAry.Length > 0 Then
            Return CType(CnAry(0), Panel)
        Else
            DspMsg("コントロール名エラー[" & ControlName & "]", "E")
            Return Nothing
        End If
    End Function

    Private Function Array_CheckBox(ControlName As String) As CheckBox
        Dim CnAry As Control() = Controls.Find(ControlName, True)
        If CnAry.Length > 0 Then
            Return CType(CnAry(0), CheckBox)
        Else
            DspMsg("コントロール名エラー[" & ControlName & "]", "E")
            Return Nothing
        End If
    End Function

    Private Function Array_TextBox(ControlName As String) As TextBox
        Dim CnAry As Control() = Controls.Find(ControlName, True)
        If CnAry.Length > 0 Then
            Return CType(CnAry(0), TextBox)
        Else
            DspMsg("コントロール名エラー[" & ControlName & "]", "E")
            Return Nothing
        End If
    End Function

    Private Function Array_RadioButton(ControlName As String) As RadioButton
        Dim CnAry As Control() = Controls.Find(ControlName, True)
        If CnAry.Length > 0 Then
            Return CType(CnAry(0), RadioButton)
        Else
            DspMsg("コントロール名エラー[" & ControlName & "]", "E")
            Return Nothing
        End If
    End Function


    Private Function Array_Button(ControlName As String) As Button
        Dim CnAry As Control() = Controls.Find(ControlName, True)
        If CnAry.Length > 0 Then
            Return CType(CnAry(0), Button)
        Else
            DspMsg("コントロール名エラー[" & ControlName & "]", "E")
            Return Nothing
        End If
    End Function


    Private Function Array_Label(ControlName As String) As Label
        Dim CnAry As Control() = Controls.Find(ControlName, True)
        If CnAry.Length > 0 Then
            Return CType(CnAry(0), Label)
        Else
            DspMsg("コントロール名エラー[" & ControlName & "]", "E")
            Return Nothing
        End If
    End Function

    Private Function Array_DTP(ControlName As String) As DateTimePicker
        Dim CnAry As Control() = Controls.Find(ControlName, True)
        If CnAry.Length > 0 Then
            Return CType(CnAry(0), DateTimePicker)
        Else
            DspMsg("コントロール名エラー[" & ControlName & "]", "E")
            Return Nothing
        End If
    End Function


    ''' <summary>
    ''' Checking a row's account box disables every input, button and date picker in that row, and
    ''' unchecking enables them all again. Both branches name the same twenty controls, so a control
    ''' added to a row has to be added to both lists.
    ''' </summary>
    Private Sub chkAccount_Click(sender As Object, e As EventArgs) Handles chkAccount_1.Click, chkAccount_2.Click, chkAccount_3.Click, chkAccount_4.Click, chkAccount_5.Click, chkAccount_6.Click
        Dim iIndex As Integer = CInt(RightB(CType(sender, CheckBox).Name, 1))

        If Array_CheckBox("chkAccount_" & iIndex.ToString).Checked Then
            Array_TextBox("txtIdentity_" & iIndex.ToString).Enabled = False
            Array_RadioButton("rbtPop3_" & iIndex.ToString).Enabled = False
            Array_RadioButton("rbtIMAP4_" & iIndex.ToString).Enabled = False
            Array_TextBox("txtServer_" & iIndex.ToString).Enabled = False
            Array_TextBox("txtPort_" & iIndex.ToString).Enabled = False
            Array_CheckBox("chkSSL_" & iIndex.ToString).Enabled = False
            Array_Panel("pnlTLS_" & iIndex.ToString).Enabled = False
            Array_TextBox("txtAccount_" & iIndex.ToString).Enabled = False
            Array_TextBox("txtPassWord_" & iIndex.ToString).Enabled = False
            Array_Button("btnPassWord_" & iIndex.ToString).Enabled = False
            Array_TextBox("txtMailSoft_" & iIndex.ToString).Enabled = False
            Array_Button("btnMailSoft_" & iIndex.ToString).Enabled = False
            Array_Button("btnRef_" & iIndex.ToString).Enabled = False
            Array_TextBox("txtParameter_" & iIndex.ToString).Enabled = False
            Array_Button("btnSetteiCheck_" & iIndex.ToString).Enabled = False
            Array_Button("btnMailSoftExecute_" & iIndex.ToString).Enabled = False
            Array_CheckBox("chkFromTo_" & iIndex.ToString).Enabled = False
            Array_DTP("fromDTP_" & iIndex.ToString).Enabled = False
            Array_Label("lblFromTo_" & iIndex.ToString).Enabled = False
            Array_DTP("toDTP_" & iIndex.ToString).Enabled = False
        Else
            Array_TextBox("txtIdentity_" & iIndex.ToString).Enabled = True
            Array_RadioButton("rbtPop3_" & iIndex.ToString).Enabled = True
            Array_RadioButton("rbtIMAP4_" & iIndex.ToString).Enabled = True
            Array_TextBox("txtServer_" & iIndex.ToString).Enabled = True
            Array_TextBox("txtPort_" & iIndex.ToString).Enabled = True
            Array_CheckBox("chkSSL_" & iIndex.ToString).Enabled = True
            Array_Panel("pnlTLS_" & iIndex.ToString).Enabled = True
            Array_TextBox("txtAccount_" & iIndex.ToString).Enabled = True
            Array_TextBox("txtPassWord_" & iIndex.ToString).Enabled = True
            Array_Button("btnPassWord_" & iIndex.ToString).Enabled = True
            Array_TextBox("txtMailSoft_" & iIndex.ToString).Enabled = True
            Array_Button("btnMailSoft_" & iIndex.ToString).Enabled = True
            Array_Button("btnRef_" & iIndex.ToString).Enabled = True
            Array_TextBox("txtParameter_" & iIndex.ToString).Enabled = True
            Array_Button("btnSetteiCheck_" & iIndex.ToString).Enabled = True
            Array_Button("btnMailSoftExecute_" & iIndex.ToString).Enabled = True
            Array_CheckBox("chkFromTo_" & iIndex.ToString).Enabled = True
            Array_DTP("fromDTP_" & iIndex.ToString).Enabled = True
            Array_Label("lblFromTo_" & iIndex.ToString).Enabled = True
            Array_DTP("toDTP_" & iIndex.ToString).Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Opens the mail-software picker as a modal dialog. A MailSoftIndex of -1 means nothing was
    ''' chosen and the row is left unchanged. Any other value indexes gMailSoftPath, and that
    ''' entry's path goes into the clicked row's txtMailSoft_ box.
    ''' </summary>
    Private Sub btnMailSoft_Click(sender As Object, e As EventArgs) Handles btnMailSoft_1.Click, btnMailSoft_2.Click, btnMailSoft_3.Click, btnMailSoft_4.Click, btnMailSoft_5.Click, btnMailSoft_6.Click
        Dim oFrmMailSoft As New frmMailSoft()
        oFrmMailSoft.ShowDialog()
        ' The index is read before the dialog is disposed, and the early exit comes only after
        ' disposal, so the dialog is released on both paths.
        Dim iIndex As Integer = oFrmMailSoft.MailSoftIndex
        oFrmMailSoft.Dispose()
        oFrmMailSoft = Nothing
        If iIndex = -1 Then Exit Sub
        Dim i As Integer = CInt(RightB(CType(sender, Button).Name, 1))

        Array_TextBox("txtMailSoft_" & i.ToString).Text = gMailSoftPath(iIndex)

    End Sub

    ''' <summary>
    ''' Lets the user browse for the mail program of the clicked row. The dialog opens in the folder
    ''' of the current path when that folder exists, and in C:\ otherwise.
    ''' </summary>
    Private Sub btnRef_Click(sender As Object, e As EventArgs) Handles btnRef_1.Click, btnRef_2.Click, btnRef_3.Click, btnRef_4.Click, btnRef_5.Click, btnRef_6.Click
        Dim iIndex As Integer = CInt(RightB(CType(sender, Button).Name, 1))

        Dim sExePath As String = Array_TextBox("txtMailSoft_" & iIndex.ToString()).Text
        OpenFileDialog.FileName = Path.GetFileName(sExePath)
        If sExePath <> "" Then
            ' A bare file name with no folder part gives an empty directory name, Directory.Exists
            ' returns False for it, and the dialog falls back to C:\.
            If Directory.Exists(Path.GetDirectoryName(sExePath)) = True Then
                OpenFileDialog.InitialDirectory = Path.GetDirectoryName(sExePath)
            Else
                OpenFileDialog.InitialDirectory = "C:\"
            End If
        Else
            OpenFileDialog.InitialDirectory = "C:\"
        End If

        OpenFileDialog.Filter = "EXE(LNK)ファイル(*.exe;*.lnk)|*.exe;*.lnk|すべてのファイル(*.*)|*.*"
        OpenFileDialog.FilterIndex = 0
        OpenFileDialog.Title = "メールソフトを選択してください"
        ' RestoreDirectory puts the process's current directory back after the dialog closes, so
        ' browsing does not change where relative paths resolve.
        OpenFileDialog.RestoreDirectory = True
        OpenFileDialog.CheckFileExists = True
        OpenFileDialog.CheckPathExists = True

        ' The text box is updated only on OK. Cancelling keeps the previous path.
        If OpenFileDialog.ShowDialog() = vbOK Then
            Array_TextBox("txtMailSoft_" & iIndex.ToString()).Text = OpenFileDialog.FileName
        End If

    End Sub

    ''' <summary>
    ''' Starts the mail software configured for the clicked row, using three cases. If the path is
    ''' an existing file named EZML.EXE, it opens this program's own mail-read form instead of a new
    ''' process. Any other existing file is started as a process. A path that is not an existing
    ''' file but ends with ":" is started as a protocol target.
    ''' </summary>
    Private Sub BtnMailSoftExecute_Click(sender As Object, e As EventArgs) Handles btnMailSoftExecute_1.Click, btnMailSoftExecute_2.Click, btnMailSoftExecute_3.Click, btnMailSoftExecute_4.Click, btnMailSoftExecute_5.Click, btnMailSoftExecute_6.Click
        Dim iIndex As Integer = CInt(RightB(CType(sender, Button).Name, 1))

        Dim sMailSoftPath As String = Array_TextBox("txtMailSoft_" & iIndex.ToString()).Text
        Dim sParameter As String = Array_TextBox("txtParameter_" & iIndex.ToString()).Text

        'EZML実行時の考慮
        If Trim(sMailSoftPath) <> "" And File.Exists(sMailSoftPath) Then
            ' The name check uses UCase, so any mix of upper and lower case in EZML.EXE matches.
            If UCase(Path.GetFileName(sMailSoftPath)) = "EZML.EXE" Then
                Dim frmType As Type = GetType(frmMailRead)
                Dim isOpen As Boolean = False
                ' Every open frmMailRead is brought to the front, and isOpen stops a second one
                ' from being created.
                For Each frm As Form In Application.OpenForms
                    If frm.GetType() Is frmType Then
                        isOpen = True
                        frm.BringToFront()
                    End If
                Next
                If Not isOpen Then '開いていない場合 操作対象
                    ' The form is built through its parameterless constructor found by reflection.
                    ' This needs frmMailRead to have a public constructor with no parameters.
                    Dim oFrmMailRead As Form = frmType.GetConstructor(Type.EmptyTypes).Invoke(Nothing)
                    oFrmMailRead.Show() ' 開く
                End If

            Else

                Dim psInfo As New ProcessStartInfo
                psInfo.FileName = sMailSoftPath
                psInfo.Arguments = sParameter

                'クリックしたらランチャーからメールソフトを開く
                If UCase(Path.GetExtension(sMailSoftPath)) = ".LNK" Then
                    Process.Start(sMailSoftPath)
                Else
                    Process.Start(psInfo)
                End If
            End If
        Else
            If Trim(sMailSoftPath) <> "" Then
                ' This path is not an existing file, so it must end with a colon to be launched.
                ' For example, a value such as "name:" is handed to Process.Start as the file name
                ' with the row's parameters, and any other non-file text does nothing.
                If sMailSoftPath.EndsWith(":") Then
                    Dim psInfo As New ProcessStartInfo 'WindowsStore-Microsoft Edge
                    psInfo.FileName = sMailSoftPath
                    psInfo.Arguments = sParameter

                    'クリックしたらランチャーからメールソフトを開く
                    If UCase(Path.GetExtension(sMailSoftPath)) = ".LNK" Then
                        Process.Start(sMailSoftPath)
                    Else
                        Process.Start(psInfo)
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Switching a row to POP3 hands the port and TLS-panel logic to Setteing_Port for that row.
    ''' </summary>
    Private Sub rbtPop3_CheckedChanged(sender As Object, e As EventArgs) Handles rbtPop3_1.CheckedChanged, rbtPop3_2.CheckedChanged, rbtPop3_3.CheckedChanged, rbtPop3_4.CheckedChanged, rbtPop3_5.CheckedChanged, rbtPop3_6.CheckedChanged
        Dim iIndex As Integer = CInt(RightB(CType(sender, RadioButton).Name, 1))
        Setteing_Port(iIndex)
    End Sub

    ''' <summary>
    ''' Switching a row to IMAP4 runs the same port logic as the POP3 handler.
    ''' </summary>
    Private Sub rbtIMAP4_CheckedChanged(sender As Object, e As EventArgs) Handles rbtIMAP4_1.CheckedChanged, rbtIMAP4_2.CheckedChanged, rbtIMAP4_3.CheckedChanged, rbtIMAP4_4.CheckedChanged, rbtIMAP4_5.CheckedChanged, rbtIMAP4_6.CheckedChanged
        Dim iIndex As Integer = CInt(RightB(CType(sender, RadioButton).Name, 1))
        Setteing_Port(iIndex)
    End Sub

    ''' <summary>
    ''' Toggling SSL on a row runs Setteing_Port, which shows or hides that row's TLS panel and may
    ''' swap the port.
    ''' </summary>
    Private Sub chkSSL_CheckedChanged(sender As Object, e As EventArgs) Handles chkSSL_1.CheckedChanged, chkSSL_2.CheckedChanged, chkSSL_3.CheckedChanged, chkSSL_4.CheckedChanged, chkSSL_5.CheckedChanged, chkSSL_6.CheckedChanged
        Dim iIndex As Integer = CInt(RightB(CType(sender, CheckBox).Name, 1))
        Setteing_Port(iIndex)
    End Sub

    ''' <summary>
    ''' Keeps a row's port in step with its protocol and SSL choice, changing it only from one
    ''' standard port to its pair. With SSL on, POP3 moves 110 to 995 and IMAP4 moves 143 to 993.
    ''' Any other port is treated as a custom port and left alone. With SSL off, the port is reset
    ''' to 110 or 143 whatever it held, and the TLS panel is hidden.
    ''' </summary>
    Private Sub Setteing_Port(i As Integer)

        '画面表示中連続動作を防ぐ
        If PortFG Then Exit Sub

        ' The TLS panel is shown before any early exit, so it becomes visible even when a custom
        ' port stops the port change.
        If Array_CheckBox("chkSSL_" & i.ToString).Checked Then
            Array_Panel("pnlTLS_" & i.ToString).Visible = True
            If Array_RadioButton("rbtPop3_" & i.ToString).Checked Then
                If Array_TextBox("txtPort_" & i.ToString).Text = "110" Then
                    Array_TextBox("txtPort_" & i.ToString).Text = "995"
                Else
                    ' Exiting here skips the IMAP4 test. That is harmless because only one of the
                    ' two protocol radios can be checked at a time.
                    Exit Sub
                End If
            End If
            If Array_RadioButton("rbtIMAP4_" & i.ToString).Checked Then
                If Array_TextBox("txtPort_" & i.ToString).Text = "143" Then
                    Array_TextBox("txtPort_" & i.ToString).Text = "993"
                Else
                    Exit Sub
                End If
            End If
        Else
            If Array_RadioButton("rbtPop3_" & i.ToString).Checked Then Array_TextBox("txtPort_" & i.ToString).Text = "110"
            If Array_RadioButton("rbtIMAP4_" & i.ToString).Checked Then Array_TextBox("txtPort_" & i.ToString).Text = "143"
            Array_Panel("pnlTLS_" & i.ToString).Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Works backwards from a typed port. 110, 995, 143 and 993 each set the row's SSL box and
    ''' protocol radio, so typing 993 checks SSL and selects IMAP4. Other values change nothing.
    ''' </summary>
    Private Sub txtPort_TextChanged(sender As Object, e As EventArgs) Handles txtPort_1.TextChanged, txtPort_2.TextChanged, txtPort_3.TextChanged, txtPort_4.TextChanged, txtPort_5.TextChanged, txtPort_6.TextChanged

        Dim iIndex As Integer = CInt(RightB(CType(sender, TextBox).Name, 1))

        ' Setting Checked here raises the CheckedChanged handlers, which call Setteing_Port.
        ' PortFG makes that method return at once, so it cannot overwrite the port the user just
        ' typed.
        PortFG = True '処理中
        Select Case Array_TextBox("txtPort_" & iIndex.ToString).Text
            Case "110"
                Array_CheckBox("chkSSL_" & iIndex.ToString).Checked = False
                Array_RadioButton("rbtPop3_" & iIndex.ToString).Checked = True
            Case "995"
                Array_CheckBox("chkSSL_" & iIndex.ToString).Checked = True
                Array_RadioButton("rbtPop3_" & iIndex.ToString).Checked = True
            Case "143"
                Array_CheckBox("chkSSL_" & iIndex.ToString).Checked = False
                Array_RadioButton("rbtIMAP4_" & iIndex.ToString).Checked = True
            Case "993"
                Array_CheckBox("chkSSL_" & iIndex.ToString).Checked = True
                Array_RadioButton("rbtIMAP4_" & iIndex.ToString).Checked = True
        End Select
        PortFG = False '処理完了

    End Sub

    ''' <summary>
    ''' The whole form must pass Settei_Check before a single row's connection is tried.
    ''' </summary>
    Private Sub btnSetteiCheck_Click(sender As Object, e As EventArgs) Handles btnSetteiCheck_1.Click, btnSetteiCheck_2.Click, btnSetteiCheck_3.Click, btnSetteiCheck_4.Click, btnSetteiCheck_5.Click, btnSetteiCheck_6.Click
        Dim iIndex As Integer = CInt(RightB(CType(sender, Button).Name, 1))

        'メールチェック
        If Settei_Check() = False Then Exit Sub
        MailCheck(iIndex)

    End Sub

    ''' <summary>
    ''' Runs a connection test for row i. It builds the connection mode, port and TLS-version string
    ''' from the row, creates a PopClient, logs in with one retry, and closes the client. It reports
    ''' success in a message box, and reports any failure in one error box at the end.
    ''' </summary>
    Private Sub MailCheck(i As Integer)

        Dim SSLMode As Integer
        Dim strErr As String = ""
        Dim sIdentity As String
        Dim sServer As String
        Dim sAccount As String
        Dim sPassword As String

        Try
            'Debugレポート初期化
            DebugLog.Clear()

            ' The wait cursor set here is replaced in Finally, so it is reset even when an
            ' exception is thrown.
            set_Screen_MousePointer(Cursors.WaitCursor, True)

            ' SSLMode is the connection mode: 0 = POP3, 1 = POP3+SSL, 2 = IMAP4, 3 = IMAP4+SSL.
            ' With neither radio checked it stays at its default of 0.
            If Array_RadioButton("rbtPop3_" & i.ToString).Checked Then SSLMode = 0
            If Array_RadioButton("rbtIMAP4_" & i.ToString).Checked Then SSLMode = 2
            ' SSL raises each mode by one. POP3 0 becomes 1 and IMAP4 2 becomes 3. Both If lines
            ' run in order, but a mode that becomes 1 does not match the second test, so it cannot
            ' be raised twice.
            If Array_CheckBox("chkSSL_" & i.ToString).Checked Then
                If SSLMode = 0 Then SSLMode = 1
                If SSLMode = 2 Then SSLMode = 3
            End If

            sIdentity = Array_TextBox("txtIdentity_" & i.ToString).Text
            sServer = Array_TextBox("txtServer_" & i.ToString).Text
            sAccount = Array_TextBox("txtAccount_" & i.ToString).Text
            sPassword = Array_TextBox("txtPassWord_" & i.ToString).Text
            ' CInt throws for a blank or non-numeric port. The Catch below catches that and shows
            ' it in the error box.
            Dim iPort As Integer = CInt(Array_TextBox("txtPort_" & i.ToString).Text)

            Dim TLS10 As String = IIf(Array_CheckBox("chkTLS10_" & i.ToString).Checked, "1", "0")
            Dim TLS11 As String = IIf(Array_CheckBox("chkTLS11_" & i.ToString).Checked, "1", "0")
            Dim TLS12 As String = IIf(Array_CheckBox("chkTLS12_" & i.ToString).Checked, "1", "0")
            Dim TLS13 As String = IIf(Array_CheckBox("chkTLS13_" & i.ToString).Checked, "1", "0")
            ' Each TLS version becomes a 0/1 flag in a fixed order: 1.0, 1.1, 1.2, 1.3. For
            ' example, with only TLS 1.2 and 1.3 checked, sTLS is "0,0,1,1".
            Dim sTLS As String = TLS10 & "," & TLS11 & "," & TLS12 & "," & TLS13

            ' strErr starts empty and is read back as the failure text. A non-empty value after
            ' the constructor or Login is treated as an error, and an empty one as success.
            Dim oPopClient As New PopClient(sIdentity, sServer, iPort, SSLMode, sTLS, strErr)
            If strErr = "" Then

                Const iRetry As Integer = 1
                ' Login is tried only when construction left strErr empty. Close is called on both
                ' the failure and success branches.
                oPopClient.Login(sAccount, sPassword, strErr, iRetry)
                If strErr <> "" Then
                    oPopClient.Close(strErr)
                Else
                    oPopClient.Close(strErr)
                    MessageBox.Show("接続出来ました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If

        Catch ex As Exception
            ' Exceptions are folded into strErr, so every failure, thrown or reported, reaches
            ' the single error box after the Finally.
            strErr = ex.Message
        Finally
            set_Screen_MousePointer(Cursors.Hand, False)
        End Try

        If strErr <> "" Then
            MessageBox.Show("接続に失敗しました。" & vbCrLf & "設定内容を確認して下さい。" & vbCrLf & vbCrLf & strErr, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    ''' <summary>
    ''' CheckedChanged also fires on the radio that was just unchecked. The guard lets only the
    ''' newly checked button act, and this one enables the sound-file controls and disables the
    ''' speech controls for the arrival notice.
    ''' </summary>
    Private Sub rbtOnFile_CheckedChanged(sender As Object, e As EventArgs) Handles rbtOnFile.CheckedChanged
        If Not CType(sender, RadioButton).Checked Then Exit Sub

        If rbtOnFile.Checked Then
            txtOnSoundPath.Enabled = True
            btnOnSoundPath.Enabled = True
            btnOnSoundPathRef.Enabled = True
            txtOnSpeechPath.Enabled = False
            btnOnSpeechPath.Enabled = False
            btnOnSpeechDefault.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Mirror of rbtOnFile for the arrival notice: speech controls on, sound-file controls off.
    ''' </summary>
    Private Sub rbtOnSpeech_CheckedChanged(sender As Object, e As EventArgs) Handles rbtOnSpeech.CheckedChanged
        If Not CType(sender, RadioButton).Checked Then Exit Sub

        If rbtOnSpeech.Checked Then
            txtOnSoundPath.Enabled = False
            btnOnSoundPath.Enabled = False
            btnOnSoundPathRef.Enabled = False
            txtOnSpeechPath.Enabled = True
            btnOnSpeechPath.Enabled = True
            btnOnSpeechDefault.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Previews the arrival sound. It checks for a blank path and then for a missing file, with a
    ''' separate message for each, before calling Play_Sound.
    ''' </summary>
    Private Sub btnOnSoundPath_Click(sender As Object, e As EventArgs) Handles btnOnSoundPath.Click
        If txtOnSoundPath.Text.Trim = "" Then
            DspMsg("ファイルを設定して下さい。", "E")
        Else
            If File.Exists(txtOnSoundPath.Text) Then
                Play_Sound(txtOnSoundPath.Text)
            Else
                DspMsg(txtOnSoundPath.Text & "にファイルが存在しません。" & vbCrLf & "ファイルの場所を確認し再設定して下さい。", "E")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Browses for the arrival sound file, with the same starting-folder fallback to C:\ as the
    ''' mail-software browser. The box changes only on OK.
    ''' </summary>
    Private Sub btnOnSoundPathRef_Click(sender As Object, e As EventArgs) Handles btnOnSoundPathRef.Click
        ' Any preview still playing is stopped before the file dialog opens.
        Stop_Sound()

        Dim sExePath As String = txtOnSoundPath.Text
        OpenFileDialog.FileName = Path.GetFileName(sExePath)
        If sExePath <> "" Then
            If Directory.Exists(Path.GetDirectoryName(sExePath)) = True Then
                OpenFileDialog.InitialDirectory = Path.GetDirectoryName(sExePath)
            Else
                OpenFileDialog.InitialDirectory = "C:\"
            End If
        Else
            OpenFileDialog.InitialDirectory = "C:\"
        End If

        OpenFileDialog.Filter = "音声ファイル(*.mp3;*.wav)|*.mp3;*.wav|すべてのファイル(*.*)|*.*"
        OpenFileDialog.FilterIndex = 0
        OpenFileDialog.Title = "着信音を選択してください"
        OpenFileDialog.RestoreDirectory = True
        OpenFileDialog.CheckFileExists = True
        OpenFileDialog.CheckPathExists = True

        If OpenFileDialog.ShowDialog() = vbOK Then
            txtOnSoundPath.Text = OpenFileDialog.FileName
        End If
    End Sub

    ''' <summary>
    ''' Passes the current arrival phrase to Aquest_Speech for a preview.
    ''' </summary>
    Private Sub btnOnSpeechPath_Click(sender As Object, e As EventArgs) Handles btnOnSpeechPath.Click
        Aquest_Speech(txtOnSpeechPath.Text)
    End Sub

    Private Sub btnOnSpeechDefault_Click(sender As Object, e As EventArgs) Handles btnOnSpeechDefault.Click
        ' Resets the arrival phrase to the fixed default string.
        txtOnSpeechPath.Text = "めーるが とど^いて いま^す。"
    End Sub

    ''' <summary>
    ''' Shows the shared speech note at a fixed spot near the arrival phrase box. The no-mail box
    ''' uses the same note at y = 280, and clicking the note hides it.
    ''' </summary>
    Private Sub txtOnSpeechPath_Click(sender As Object, e As EventArgs) Handles txtOnSpeechPath.Click
        txtSpeechMemo.Location = New Point(78, 146)
        txtSpeechMemo.Visible = True
    End Sub

    ''' <summary>
    ''' Same as the arrival-side handlers, but for the no-mail notice: sound-file controls on and
    ''' speech controls off when this radio becomes checked.
    ''' </summary>
    Private Sub rbtOffFile_CheckedChanged(sender As Object, e As EventArgs) Handles rbtOffFile.CheckedChanged
        If Not CType(sender, RadioButton).Checked Then Exit Sub

        If rbtOffFile.Checked Then
            txtOffSoundPath.Enabled = True
            btnOffSoundPath.Enabled = True
            btnOffSoundPathRef.Enabled = True
            txtOffSpeechPath.Enabled = False
            btnOffSpeechPath.Enabled = False
            btnOffSpeechDefault.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' No-mail notice: speech controls on, sound-file controls off.
    ''' </summary>
    Private Sub rbtOffSpeech_CheckedChanged(sender As Object, e As EventArgs) Handles rbtOffSpeech.CheckedChanged
        If Not CType(sender, RadioButton).Checked Then Exit Sub

        If rbtOffSpeech.Checked Then
            txtOffSoundPath.Enabled = False
            btnOffSoundPath.Enabled = False
            btnOffSoundPathRef.Enabled = False
            txtOffSpeechPath.Enabled = True
            btnOffSpeechPath.Enabled = True
            btnOffSpeechDefault.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Previews the no-mail sound with the same blank-path and missing-file checks as the arrival
    ''' preview.
    ''' </summary>
    Private Sub btnOffSoundPath_Click(sender As Object, e As EventArgs) Handles btnOffSoundPath.Click
        If txtOffSoundPath.Text.Trim = "" Then
            DspMsg("ファイルを設定して下さい。", "E")
        Else
            If File.Exists(txtOffSoundPath.Text) Then
                Play_Sound(txtOffSoundPath.Text)
            Else
                DspMsg(txtOffSoundPath.Text & "にファイルが存在しません。" & vbCrLf & "ファイルの場所を確認し再設定して下さい。", "E")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Browses for the no-mail sound file after stopping any preview. The dialog title is the same
    ''' one used for the arrival sound.
    ''' </summary>
    Private Sub btnOffSoundPathRef_Click(sender As Object, e As EventArgs) Handles btnOffSoundPathRef.Click
        Stop_Sound()

        Dim sExePath As String = txtOffSoundPath.Text
        OpenFileDialog.FileName = Path.GetFileName(sExePath)
        If sExePath <> "" Then
            If Directory.Exists(Path.GetDirectoryName(sExePath)) = True Then
                OpenFileDialog.InitialDirectory = Path.GetDirectoryName(sExePath)
            Else
                OpenFileDialog.InitialDirectory = "C:\"
            End If
        Else
            OpenFileDialog.InitialDirectory = "C:\"
        End If

        OpenFileDialog.Filter = "音声ファイル(*.mp3;*.wav)|*.mp3;*.wav|すべてのファイル(*.*)|*.*"
        OpenFileDialog.FilterIndex = 0
        OpenFileDialog.Title = "着信音を選択してください"
        OpenFileDialog.RestoreDirectory = True
        OpenFileDialog.CheckFileExists = True
        OpenFileDialog.CheckPathExists = True

        If OpenFileDialog.ShowDialog() = vbOK Then
            txtOffSoundPath.Text = OpenFileDialog.FileName
        End If
    End Sub

    ''' <summary>
    ''' Passes the current no-mail phrase to Aquest_Speech for a preview.
    ''' </summary>
    Private Sub btnOffSpeechPath_Click(sender As Object, e As EventArgs) Handles btnOffSpeechPath.Click
        Aquest_Speech(txtOffSpeechPath.Text)
    End Sub

    Private Sub btnOffSpeechDefault_Click(sender As Object, e As EventArgs) Handles btnOffSpeechDefault.Click
        ' Resets the no-mail phrase to its fixed default string.
        txtOffSpeechPath.Text = "めーるは ありま^せん。"
    End Sub

    Private Sub txtOffSpeechPath_Click(sender As Object, e As EventArgs) Handles txtOffSpeechPath.Click
        txtSpeechMemo.Location = New Point(78, 280)
        txtSpeechMemo.Visible = True
    End Sub

    Private Sub chkNoSound_CheckedChanged(sender As Object, e As EventArgs) Handles chkNoSound.CheckedChanged

    End Sub

    Private Sub chkNoMailNoSound_CheckedChanged(sender As Object, e As EventArgs) Handles chkNoMailNoSound.CheckedChanged

    End Sub

    ''' <summary>
    ''' Hides the speech note again after either phrase box has shown it.
    ''' </summary>
    Private Sub txtSpeechMemo_Click(sender As Object, e As EventArgs) Handles txtSpeechMemo.Click
        txtSpeechMemo.Visible = False
    End Sub

    ''' <summary>
    ''' Restores the default mouse actions by selecting combo items 1 and 2. The meaning of each
    ''' action comes from the combos' item lists.
    ''' </summary>
    Private Sub btnMouseDefault_Click(sender As Object, e As EventArgs) Handles btnMouseDefault.Click
        cboLeftClick.SelectedIndex = 1
        cboRightClick.SelectedIndex = 2
    End Sub

    ''' <summary>
    ''' The all-count option is shown only while count display is on. Turning count display off also
    ''' unchecks the option, so a hidden option is never left checked.
    ''' </summary>
    Private Sub chkKensuDisp_Click(sender As Object, e As EventArgs) Handles chkKensuDisp.Click
        If chkKensuDisp.Checked Then
            chkKensuAllDisp.Visible = True
        Else
            chkKensuAllDisp.Visible = False
            chkKensuAllDisp.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Restores the fixed default text for the no-arrival message.
    ''' </summary>
    Private Sub btnCyakusinNasi_Click(sender As Object, e As EventArgs) Handles btnCyakusinNasi.Click
        txtCyakusinNasi.Text = "着信メールはありません"
    End Sub
End Class
