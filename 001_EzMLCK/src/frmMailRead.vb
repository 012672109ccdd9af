''' <summary>
''' Downloads mail from up to six configured accounts, saves each raw message and its attachments
''' under a temp folder, and lists them. Selecting a row shows its body as text or, once WebView2 is
''' ready, as HTML. Each row's Tag is an index into two parallel lists, MailContentType and
''' MailMessageID, filled in download order. The message id, passed through FileNameToMail, names
''' both the saved .txt file and the attachment folder, so later handlers reopen the files by it.
''' Deleting checked rows reconnects to each account, removes the server messages whose id matches a
''' checked row, then reloads the list. Window size and splitter position are kept in EzML.ini, and
''' a per-process browser-emulation registry value exists only while the form is open.
''' </summary>
Public Class frmMailRead

    Private Const FEATURE_BROWSER_EMULATION As String = "Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION"
    ''' <summary>
    ''' The key is opened, and created if missing, under the current user when the form instance is
    ''' constructed. It stays open until FormClosing closes it.
    ''' </summary>
    Dim regkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(FEATURE_BROWSER_EMULATION)
    ''' <summary>
    ''' The value name is the running executable's name plus ".exe", so the setting applies only to
    ''' this process.
    ''' </summary>
    Dim process_name As String = System.Diagnostics.Process.GetCurrentProcess().ProcessName & ".exe"


    ''' <summary>
    ''' MailContentType and MailMessageID are parallel. Index n in both belongs to the nth mail
    ''' downloaded in the current MailCheck run, and that same n is stored in the row's Tag.
    ''' </summary>
    Private MailContentType As New List(Of String)
    Private MailMessageID As New List(Of String)
    ''' <summary>
    ''' Holds the next free index into the parallel lists. It is reset to 0 at the start of each
    ''' MailCheck run.
    ''' </summary>
    Private MailCount As Integer = 0
    ''' <summary>
    ''' Declared WithEvents so pop_Progress receives Progress from the client that MailCheck
    ''' creates. DeleteMailCheck uses its own local client, whose events are not handled here.
    ''' </summary>
    Private WithEvents pop As PopClient
    ''' <summary>
    ''' Becomes True only after InitializeAsync finishes successfully. Until then every body is
    ''' shown in the RichTextBox.
    ''' </summary>
    Private blnBrowser As Boolean = False

    Private Sub frmMailRead_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' Writes a DWORD under this process's name. FormClosing deletes the value again.
        regkey.SetValue(process_name, 11001, Microsoft.Win32.RegistryValueKind.DWord)


        RichTextBox.Text = ""
        RichTextBox.Visible = True
        'WebView2が使えるまで隠す（Monoでは描画(BeginPaint)で落ちる）
        WebViewBrowser.Visible = False

        ' CreateDirectory does nothing if the folder already exists. Every saved message and
        ' attachment folder lives under this path.
        System.IO.Directory.CreateDirectory(modCommon.gTempPath & "EzML_MailData\")

        ReadSize()

        ' InitializeAsync is an Async Sub and is not awaited, so Load returns before blnBrowser
        ' can become True. A mail selected before then is shown as plain text.
        InitializeAsync()

    End Sub

    ''' <summary>
    ''' A caller sets this before showing the form. Shown then starts a download by clicking
    ''' btnRead.
    ''' </summary>
    Public OPEN_AND_MAILREAD As Boolean

    Private Sub frmMailRead_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        If OPEN_AND_MAILREAD = True Then
            btnRead.PerformClick()
        End If
    End Sub

    Private Sub frmMailRead_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        SaveSize()

        Try
            ' Deletes the whole temp mail folder, archives included. The next Load recreates it.
            System.IO.Directory.Delete(modCommon.gTempPath & "EzML_MailData\", True)
        Catch ex As Exception
            '開いたままの添付ファイルがあって消せなくても閉じる
        End Try
        RichTextBox.Text = ""

        ' Removes the value written in Load, so the emulation setting does not outlive the form.
        regkey.DeleteValue(process_name)
        regkey.Close()
    End Sub

    'ファイルから読む
    Private Sub ReadSize()
        ' Each value is read with a default and then raised to a minimum. For example, a stored
        ' width of 800 becomes 1003, and a splitter of 90 becomes 112.
        Dim inpFile As New IniFile(modCommon.gAppData_Path & "EzML.ini")

        Me.Width = inpFile.ReadInteger("OriginalMailSoft", "Width", 1003)
        Me.Height = inpFile.ReadInteger("OriginalMailSoft", "Height", 500)

        SplitContainer1.SplitterDistance = inpFile.ReadInteger("OriginalMailSoft", "Split", 112)

        Me.Width = IIf(Me.Width < 1003, 1003, Me.Width)
        Me.Height = IIf(Me.Height < 500, 500, Me.Height)

        SplitContainer1.SplitterDistance = IIf(SplitContainer1.SplitterDistance < 112, 112, SplitContainer1.SplitterDistance)

        ' Centres the form on the primary screen. With a 1920-wide screen and width 1003, X =
        ' (1920-1003)/2 = 458.5, which is converted to Integer as 458.
        Me.Location = New Point((Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2, (Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2)

    End Sub

    Private Sub SaveSize()
        ' Sizes are saved only in the Normal state, so a maximized or minimized window does not
        ' overwrite the last normal size.
        If Me.WindowState <> FormWindowState.Normal Then Exit Sub
        Dim OutFile As New IniFile(modCommon.gAppData_Path & "EzML.ini")
        OutFile.WriteInteger("OriginalMailSoft", "Width", Me.Width)
        OutFile.WriteInteger("OriginalMailSoft", "Height", Me.Height)
        OutFile.WriteInteger("OriginalMailSoft", "Split", SplitContainer1.SplitterDistance)
    End Sub


    ''' <summary>
    ''' The button is disabled while mail is read, so a second click cannot start another run.
    ''' Finally always re-enables it, and any exception is swallowed by the empty Catch.
    ''' </summary>
    Private Sub btnRead_Click(sender As Object, e As EventArgs) Handles btnRead.Click
        Try
            btnRead.Enabled = False

            RichTextBox.Text = ""
            WebViewBrowser.Visible = False
            RichTextBox.Visible = True
            ' Clearing the rows here matters because MailCheck restarts the Tag indexes at 0.
            ListView.Items.Clear()

            ToolStripProgressBar.Visible = True
            ToolStripProgressBar1.Visible = True

            Call MailCheck()

            ToolStripProgressBar.Visible = False
            ToolStripProgressBar1.Visible = False
        Catch ex As Exception

        Finally
            btnRead.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' For each usable account, connects, logs in and fetches every message. Each one is written to
    ''' WORK.txt and parsed by MailReader, then saved under its id-based file name with its
    ''' attachments, and listed at the top of the ListView.
    ''' </summary>
    Private Sub MailCheck()

        Dim UserName As String
        Dim Host As String
        Dim DspName As String
        Dim Pass As String
        Dim MailPort As Integer
        Dim SSLMode As Integer

        Dim strErr As String = ""


        Dim msgSize As New Hashtable()


        ' Resets the index counter and the parallel lists together, so each new row's Tag matches
        ' positions in both lists.
        MailCount = 0
        MailContentType.Clear()
        MailMessageID.Clear()

        '一旦消しておく
        modCommon.DebugLog.Clear()

        Try
            modCommon.set_Screen_MousePointer(Cursors.WaitCursor, True)

            ' When OriginalKidoku is 1, the database stays open for the whole run. The outer
            ' Finally closes it.
            If OriginalKidoku = 1 Then
                modSQLite.DB_Open()
            End If

            ToolStripProgressBar.Value = 0

            ' Removes attachment folders from earlier runs. Each listed mail gets its folder
            ' recreated below.
            If System.IO.Directory.Exists(gTempPath & "EzML_MailData\Archive\") Then
                System.IO.Directory.Delete(gTempPath & "EzML_MailData\Archive\", True)
            End If

            ' Accounts are the module arrays at indexes 1 to 6. An account whose Siyou_data is 1,
            ' or whose ID is empty, is skipped.
            For i As Integer = 1 To 6

                ToolStripProgressBar.Minimum = 0

                If Siyou_data(i) = 1 Then GoTo Next_i
                If ID_data(i) = "" Then GoTo Next_i

                UserName = ID_data(i).Trim
                Host = Host_data(i).Trim
                DspName = Name_data(i).Trim
                Pass = Pass_data(i).Trim
                MailPort = modCommon.MailPort(i)

                ' SSLMode is built as 0 plus 2 for IMAP plus 1 for SSL. For example, IMAP=1 and
                ' SSL=1 give 3, while SSL alone gives 1.
                SSLMode = 0

                If IMAP(i) = 1 Then
                    SSLMode = 2
                End If
                If SSL(i) = 1 Then
                    If SSLMode = 0 Then SSLMode = 1
                    If SSLMode = 2 Then SSLMode = 3
                End If

                REM TLS設定
                Dim strTLSVer As String
                ' The string holds four comma-separated flags in the order TLS10, TLS11, TLS12,
                ' TLS13. Without SSL all four are "0".
                If SSL(i) = 0 Then
                    strTLSVer = "0,0,0,0"
                Else
                    strTLSVer = TLS10(i) & "," & TLS11(i) & "," & TLS12(i) & "," & TLS13(i)
                End If

                ' The constructor reports failure through strErr instead of throwing. A non-empty
                ' value skips the account.
                pop = New PopClient(UserName, Host, MailPort, SSLMode, strTLSVer, strErr)
                If strErr <> "" Then GoTo Next_i

                Dim strSubject As String = ""


                Try
                    pop.Login(DspName, Pass, strErr, 3)
                    ' A GoTo out of this Try still runs Finally, so the connection is closed
                    ' before moving on to the next account.
                    If strErr <> "" Then GoTo Next_i

                    ' HeaderList and SizeList are read with the same index j, so both must have
                    ' the same order and length.
                    Dim HeaderList As ArrayList = pop.GetList(strErr)
                    Dim SizeList As List(Of Integer) = pop.GetListSize(strErr)

                    ToolStripProgressBar.Maximum = HeaderList.Count
                    ToolStripProgressBar1.Value = 0

                    For j As Integer = 0 To HeaderList.Count - 1

                        ToolStripProgressBar.Value = j + 1

                        ' The second progress bar tracks bytes of the current message through
                        ' pop_Progress. Its maximum is this message's size.
                        ToolStripProgressBar1.Maximum = SizeList(j)

                        ' Empty list entries are skipped, but the first progress bar has already
                        ' advanced for them.
                        If HeaderList(j) = "" Then Continue For

                        Dim msgBuf As String = ""
                        Dim str As String = pop.GetMail2(HeaderList(j), msgBuf, strErr)

                        If strErr <> "" Then Continue For

                        ' Guarantees a blank line between header and body, for example for a
                        ' header-only message, so Mail can find the header end.
                        If InStr(str, vbCrLf & vbCrLf) = 0 Then
                            str = str & vbCrLf & vbCrLf
                        End If

                        Dim mailData As New Mail(str)

                        ' Header(name)(0) takes the first value of that header, which is then
                        ' decoded.
                        Dim FROM As String = MailHeader.Decode(mailData.Header("From:")(0))
                        Dim TO_mail As String = MailHeader.Decode(mailData.Header("To:")(0))
                        strSubject = MailHeader.Decode(mailData.Header("Subject:")(0))
                        Dim CC As String = MailHeader.Decode(mailData.Header("CC:")(0))
                        Dim REPLYTO As String = MailHeader.Decode(mailData.Header("Reply-To:")(0))
                        Dim kakkoInt As Integer = InStr(REPLYTO, "<")
                        If kakkoInt > 0 Then
                            REPLYTO = Mid(REPLYTO, kakkoInt)
                            REPLYTO = REPLYTO.Replace("<", "")
                            REPLYTO = REPLYTO.Replace(">", "")
                        End If

                        ' DateHeader_ToDate returns "NG:" plus the original text when parsing
                        ' fails, and that text is what the Date column then shows.
                        Dim DATE_mail As String = DateHeader_ToDate(MailHeader.Decode(mailData.Header("Date:")(0)))
                        Dim ContentType As String = MailHeader.Decode(mailData.Header("Content-Type")(0))

                        Dim DATA As String = FROM
                        kakkoInt = InStr(DATA, "<")
                        If kakkoInt > 0 Then
                            DATA = Mid(DATA, kakkoInt)
                            DATA = DATA.Replace("<", "")
                            DATA = DATA.Replace(">", "")
                        End If
                        DATA = Trim(DATA)

                        '一旦メールを書き込む

                        Using sw As System.IO.StreamWriter = New System.IO.StreamWriter(gTempPath & "EzML_MailData\WORK.txt", False, System.Text.Encoding.GetEncoding("shift_jis"))
                            ' WORK.txt is rewritten in Shift_JIS for every message so MailReader
                            ' can parse it from a file. It therefore only ever holds the latest
                            ' message.
                            sw.Write(str)
                        End Using

                        '書き込んだ状態を"tmpFili"に
                        Dim tmpFili As New TKMP.Reader.MailReader(gTempPath & "EzML_MailData\WORK.txt", False)
                        ' Without a Message-Id, an MD5 of the decoded subject plus the raw Date
                        ' header is used. The same mail downloaded again gets the same id, but two
                        ' mails sharing subject and date get the same file and folder.
                        Dim MessageId_Header As String = tmpFili.HeaderCollection("Message-Id")
                        If MessageId_Header = "" Then
                            MessageId_Header = modCommon.CreateMD5(strSubject & mailData.Header("Date:")(0))
                        End If
                        ' The same FileNameToMail conversion is repeated in SelectedIndexChanged
                        ' and both DoubleClick handlers to find these files again.
                        Dim MailFileName As String = FileNameToMail(MessageId_Header)

                        ' This per-mail copy is what later selection and double-click read. A
                        ' repeated id overwrites the earlier copy.
                        Using sw As System.IO.StreamWriter = New System.IO.StreamWriter(gTempPath & "EzML_MailData\" & MailFileName & ".txt", False, System.Text.Encoding.GetEncoding("shift_jis"))
                            sw.Write(str)
                        End Using

                        str = ""

                        ' The folder is created even when there are no attachments, so
                        ' SelectedIndexChanged always has a folder to list.
                        If System.IO.Directory.Exists(gTempPath & "EzML_MailData\Archive\" & MailFileName & "\") = False Then
                            MkDir(gTempPath & "EzML_MailData\Archive\" & MailFileName & "\")
                        End If

                        '添付ファイル読込"tmpFili"
                        If tmpFili.FileCount > 0 Then
                            '保存できないファイルがあっても、残りの添付ファイルは保存する
                            For Each attachFile As TKMP.Reader.File In tmpFili.FileCollection
                                Try
                                    ' Each attachment is saved in its own Try, so one failing file
                                    ' does not stop the remaining ones from being saved.
                                    attachFile.FileSave(gTempPath & "EzML_MailData\Archive\" & MailFileName & "\")
                                Catch ex As Exception
                                End Try
                            Next
                        End If

                        Dim strBody As String = ""
                        '添付ファイル読込 ここまで
                        If tmpFili.PartCollection.Count = 0 Then
                            strBody = strBody & tmpFili.MainText
                        Else
                            For ii As Integer = 0 To tmpFili.PartCollection.Count - 1
                                Select Case tmpFili.PartCollection(ii).ContentType.SubType.ToLower
                                    Case "html", "alternative"
                                        If Trim(strBody) <> "" Then strBody = strBody & vbCrLf
                                        strBody = strBody & tmpFili.PartCollection(ii).MainText
                                End Select
                            Next
                            If strBody = "" Then
                                ContentType = "text"
                                strBody = strBody & tmpFili.MainText
                            End If
                        End If

                        ' Records this message id in the database, opening and closing the
                        ' connection around each write.
                        Call DB_Open()
                        Call Write_MessageeID(MessageId_Header)
                        Call DB_Close()

                        ' Six cells indexed by colIndex, so array positions match the column
                        ' order.
                        Dim lvitem(5) As String
                        lvitem(colIndex.colSubject) = strSubject
                        lvitem(colIndex.colFrom) = FROM
                        lvitem(colIndex.colDate) = DATE_mail
                        ' The size is formatted with thousands separators. For example, 12345
                        ' becomes "12,345".
                        lvitem(colIndex.colSize) = SizeList(j).ToString("#,##0")
                        lvitem(colIndex.colAccount) = UserName
                        lvitem(colIndex.colMesssageID) = MessageId_Header


                        ' Inserting at index 0 puts the latest downloaded mail first. The Tag
                        ' keeps the mail's list index regardless of where the row ends up.
                        ListView.Items.Insert(0, New ListViewItem(lvitem))

                        ListView.Items(0).Tag = MailCount

                        MailContentType.Add(ContentType)
                        MailMessageID.Add(MessageId_Header)

                        MailCount += 1

                    Next

                    ' Runs once per account after all its messages have been read.
                    pop.Del_Execute(strErr)

                Catch ex As Exception
                    ' The subject of the last message handled is appended to help find the failing
                    ' mail.
                    modCommon.DspMsg(ex.Message & vbCrLf & strSubject, "E")
                Finally
                    ' Always runs, including after a GoTo out of the Try.
                    pop.Close(strErr)
                End Try

Next_i:
            Next

        Catch ex As Exception
            modCommon.DspMsg(ex.Message, "E")
        Finally

            If OriginalKidoku = 1 Then
                DB_Close()
            End If

            set_Screen_MousePointer(Cursors.Hand, False)
            ' Shown when no mail was listed from any account.
            If MailCount = 0 Then
                modCommon.DspMsg("メールはありません。", "I")
            End If
        End Try


    End Sub
    ''' <summary>
    ''' Reconnects to each account and fetches every message again. It rebuilds each message id
    ''' exactly as MailCheck does, calls Del for each message whose id matches a checked row, then
    ''' runs Del_Execute once per account.
    ''' </summary>
    Private Sub DeleteMailCheck()
        Dim UserName As String
        Dim Host As String
        Dim DspName As String
        Dim Pass As String
        Dim MailPort As Integer
        Dim SSLMode As Integer
        Dim strErr As String = ""
        Dim msgSize As New Hashtable()
        Dim strSubject As String = ""

        Try
            set_Screen_MousePointer(Cursors.WaitCursor, True)

            ToolStripProgressBar.Value = 0

            For i As Integer = 1 To 6

                ToolStripProgressBar.Minimum = 0

                If Siyou_data(i) = 1 Then GoTo NextIT
                If ID_data(i) = "" Then GoTo NExtIT

                UserName = ID_data(i)
                Host = Host_data(i)
                DspName = Name_data(i)
                Pass = Pass_data(i)
                MailPort = modCommon.MailPort(i)

                SSLMode = 0

                If IMAP(i) = 1 Then
                    SSLMode = 2
                End If

                If SSL(i) = 1 Then
                    If SSLMode = 0 Then SSLMode = 1
                    If SSLMode = 2 Then SSLMode = 3
                End If

                REM TLS設定
                Dim strTLSVer As String
                If SSL(i) = 0 Then
                    strTLSVer = "0,0,0,0"
                Else
                    strTLSVer = TLS10(i) & "," & TLS11(i) & "," & TLS12(i) & "," & TLS13(i)
                End If

                Dim pop As New PopClient(UserName, Host, MailPort, SSLMode, strTLSVer, strErr)

                ' A constructor error skips this account without closing the client.
                If strErr <> "" Then GoTo NextIT

                strSubject = ""

                Try
                    pop.Login(DspName, Pass, strErr, 3)
                    If strErr <> "" Then GoTo NextIT

                    Dim HeaderList As ArrayList = pop.GetList(strErr)

                    ToolStripProgressBar.Maximum = HeaderList.Count

                    For j As Integer = 0 To HeaderList.Count - 1

                        ToolStripProgressBar.Value = j + 1

                        If HeaderList(j) = "" Then Continue For

                        Dim msgBuf As String = ""
                        Dim str As String = pop.GetMail2(HeaderList(j), msgBuf, strErr)
                        If strErr <> "" Then Continue For

                        Dim mailData As New Mail(str)

                        Dim Subject As String = MailHeader.Decode(mailData.Header("Subject:")(0))
                        strSubject = Subject

                        Using mfile As New IO.StreamWriter(gTempPath & "EzML_MailData\WORK.txt", False, System.Text.Encoding.GetEncoding("shift_jis"))
                            mfile.Write(str)
                        End Using

                        Dim tmpFili As New TKMP.Reader.MailReader(gTempPath & "EzML_MailData\WORK.txt", False)
                        ' The id must come out the same as in MailCheck, or the match against the
                        ' checked rows fails and the message stays on the server.
                        Dim MessageId_Header As String = tmpFili.HeaderCollection("Message-Id")
                        If MessageId_Header = "" Then
                            MessageId_Header = modCommon.CreateMD5(Subject & mailData.Header("Date:")(0))
                        End If

                        ' A message is compared against every checked row. Del is called once per
                        ' matching row.
                        For Each li As ListViewItem In ListView.CheckedItems
                            If li.SubItems(colIndex.colMesssageID).Text = MessageId_Header Then
                                pop.Del(HeaderList(j), strErr)
                            End If
                        Next

                    Next

                    pop.Del_Execute(strErr)

                Catch ex As Exception
                    modCommon.DspMsg(ex.Message & vbCrLf & strSubject, "E")
                Finally
                    pop.Close(strErr)
                End Try

NextIT:
            Next

            ' Drops the checked rows locally. DeleteMail then reloads the list from the server
            ' anyway.
            For Each li As ListViewItem In ListView.CheckedItems
                ListView.Items.Remove(li)
                RichTextBox.Text = ""
                RichTextBox.Visible = True
            Next

        Catch ex As Exception

        Finally
            set_Screen_MousePointer(Cursors.Hand, False)
        End Try

    End Sub
    ''' <summary>
    ''' Owner-drawn header: fills the background, outlines each cell, and centres the text. The last
    ''' column's rectangle is one pixel narrower so its right border stays inside the bounds.
    ''' </summary>
    Private Sub ListView_DrawColumnHeader(sender As Object, e As DrawListViewColumnHeaderEventArgs) Handles ListView.DrawColumnHeader

        Dim sf As New StringFormat()
        Try

            'ヘッダーの文字を中央に表示
            sf.Alignment = StringAlignment.Center

            e.DrawBackground()
            e.Graphics.FillRectangle(SystemBrushes.Control, e.Bounds)

            'すべての列にヘッダーの境界線が表示されるようにする
            e.Graphics.DrawRectangle(Pens.Black, _
                e.Bounds.X, _
                e.Bounds.Y, _
                e.Bounds.Width - IIf(e.ColumnIndex = ListView.Columns.Count - 1, 1, 0), _
                e.Bounds.Height - 1 _
            )
            Dim r As Rectangle = e.Bounds
            ' Text is drawn at a fixed Y of 5 instead of the header's own top.
            r.Y = 5
            e.Graphics.DrawString(e.Header.Text, ListView.Font, Brushes.Black, r, sf)

        Finally
            sf.Dispose()
        End Try
    End Sub

    Private Sub ListView_DrawItem(sender As Object, e As DrawListViewItemEventArgs) Handles ListView.DrawItem
        ' Items use default drawing. Only DrawSubItem adds the selection colour.
        e.DrawDefault = True
    End Sub

    Private Sub ListView_DrawSubItem(sender As Object, e As DrawListViewSubItemEventArgs) Handles ListView.DrawSubItem
        If e.Item.Selected Then
            ' The selected row gets a light sky blue fill before default drawing paints the text
            ' over it.
            e.Graphics.FillRectangle(Brushes.LightSkyBlue, e.Bounds)
        End If
        e.DrawDefault = True
    End Sub

    ''' <summary>
    ''' Reopens the saved copy of the selected mail, rebuilds its body the same way MailCheck does,
    ''' and picks the browser or the text box from the stored content type. It then fills the
    ''' attachment list from the mail's archive folder.
    ''' </summary>
    Private Sub ListView_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView.SelectedIndexChanged

        If ListView.SelectedIndices.Count > 0 Then

            Dim LVItem As System.Windows.Forms.ListViewItem = ListView.SelectedItems(0)
            ' The Tag is the index into the parallel lists set when the row was inserted.
            Dim nowSelect As Integer = LVItem.Tag

            Dim MessageId_Header As String = MailMessageID(nowSelect)
            Dim ContentType As String = MailContentType(nowSelect)
            ' Reads the per-mail copy, because WORK.txt only holds the last downloaded message.
            Dim tmpFili As New TKMP.Reader.MailReader(gTempPath & "EzML_MailData\" & FileNameToMail(MessageId_Header) & ".txt", False)

            Dim strBody As String = ""

            If tmpFili.PartCollection.Count = 0 Then
                strBody = strBody & tmpFili.MainText
            Else
                For ii As Integer = 0 To tmpFili.PartCollection.Count - 1
                    Select Case tmpFili.PartCollection(ii).ContentType.SubType.ToLower
                        Case "html", "alternative"
                            If Trim(strBody) <> "" Then strBody = strBody & vbCrLf
                            strBody = strBody & tmpFili.PartCollection(ii).MainText
                    End Select
                Next
                If strBody = "" Then
                    strBody = strBody & tmpFili.MainText
                End If
            End If

            RichTextBox.Text = ""

            If blnBrowser = True Then
                ' The content type stored at download time decides the view. For example,
                ' "multipart/alternative; boundary=..." goes to the browser, while "text" goes to
                ' the text box.
                If (InStr(LCase(ContentType), "html") > 0) Or InStr(LCase(ContentType), "multipart/alternative") Then
                    WebViewBrowser.NavigateToString(strBody)
                    WebViewBrowser.Visible = True
                    RichTextBox.Visible = False
                Else
                    WebViewBrowser.Visible = False
                    RichTextBox.Visible = True
                End If
            Else
                WebViewBrowser.Visible = False
                RichTextBox.Visible = True

            End If


            ' The text box is always filled, even when the browser is the visible view.
            RichTextBox.Text = strBody
            RichTextBox.SelectionStart = 0
            RichTextBox.ScrollToCaret()

            strBody = ""

            ' The icons are keyed by file extension, so each extension is extracted once from its
            ' first file. The list is cleared on every selection.
            ImageList1.Images.Clear()

            Dim dir_info As New System.IO.DirectoryInfo(gTempPath & "EzML_MailData\Archive\" & FileNameToMail(MessageId_Header) & "\")

            ListView1.Items.Clear()
            ListView1.BeginUpdate()

            ' Lists the files saved for this mail. The folder was created at download time even
            ' when the mail had no attachments.
            Dim di As New System.IO.DirectoryInfo(gTempPath & "EzML_MailData\Archive\" & FileNameToMail(MessageId_Header) & "\")
            For Each fi As System.IO.FileInfo In di.GetFiles()
                Dim ic As Icon = SystemIcons.WinLogo

                Dim lvi As New ListViewItem(fi.Name, 1)
                If ImageList1.Images.ContainsKey(fi.Extension) = False Then
                    ImageList1.Images.Add(fi.Extension, Icon.ExtractAssociatedIcon(fi.FullName).ToBitmap)
                End If
                lvi.ImageKey = fi.Extension
                ListView1.Items.Add(lvi)

            Next

            ListView1.EndUpdate()

            ' The attachment panel appears only when there is at least one file.
            If ListView1.Items.Count > 0 Then
                Panel1.Visible = True
            Else
                Panel1.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Matches a date header such as "ddd, d MMM yyyy HH:mm:ss" with an optional offset, GMT, or a
    ''' "(GMT)" suffix, and ignores anything after the match. It returns the result as "yyyy/MM/dd
    ''' HH:mm:ss" in the header's own offset, or "NG:" plus the input on failure.
    ''' </summary>
    Private Function DateHeader_ToDate(strdate As String) As String

        Dim pattern As String = "^[A-Za-z]{3},\s\d{1,2}\s[A-Za-z]{3}\s\d{4}\s\d{2}:\d{2}:\d{2}(?:\s[\+\-]\d{4}|\sGMT|\s[\+\-]\d{4}\s?\(GMT\)?)?"

        Dim m As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(strdate, pattern)
        If Not m.Success Then
            Return "NG:" & strdate
        End If

        Dim s As String = m.Value.Trim()

        If s.EndsWith("GMT") Then
            ' "GMT" becomes "+0000" so that every match ends in a numeric offset.
            s = s.Replace("GMT", "+0000")
        End If
        s = System.Text.RegularExpressions.Regex.Replace(s, "\s?\(GMT\)", "")
        ' Inserts a colon into the offset, for example "+0900" becomes "+09:00", as required by
        ' the zzz specifier.
        s = System.Text.RegularExpressions.Regex.Replace(s, "([\+\-]\d{2})(\d{2})$", "$1:$2")

        ' Both one-digit and two-digit day forms are accepted.
        Dim formats As String() = {"ddd, d MMM yyyy HH:mm:ss zzz", "ddd, dd MMM yyyy HH:mm:ss zzz"}
        Dim provider As System.Globalization.CultureInfo = System.Globalization.CultureInfo.InvariantCulture
        Dim d As DateTimeOffset
        Try
            d = DateTimeOffset.ParseExact(s, formats, provider, System.Globalization.DateTimeStyles.None)
            Return d.ToString("yyyy/MM/dd HH:mm:ss")
        Catch ex As Exception
            Return "NG:" & strdate
        End Try

    End Function

    ''' <summary>
    ''' The menu item shares the same check-and-confirm flow as btnDelete.
    ''' </summary>
    Private Sub menuDelete_Click(sender As Object, e As EventArgs) Handles menuDelete.Click
        Call DeleteMail()
    End Sub

    ''' <summary>
    ''' Shows the whole saved source of the mail, headers included, always in the text box.
    ''' </summary>
    Private Sub ListView_DoubleClick(sender As Object, e As EventArgs) Handles ListView.DoubleClick

        If ListView.SelectedIndices.Count = 0 Then Exit Sub
        Dim LVItem As System.Windows.Forms.ListViewItem = ListView.SelectedItems(0)
        Dim nowSelect As Integer = LVItem.Tag

        Dim MessageId_Header As String = MailMessageID(nowSelect)
        Dim str_rtf As String = ""

        Using sr As New System.IO.StreamReader(gTempPath & "EzML_MailData\" & FileNameToMail(MessageId_Header) & ".txt", System.Text.Encoding.GetEncoding("shift_jis"))
            str_rtf = sr.ReadToEnd()
        End Using
        RichTextBox.Text = ""
        WebViewBrowser.Visible = False
        RichTextBox.Visible = True
        RichTextBox.Text = str_rtf
        RichTextBox.SelectionStart = 0
        RichTextBox.ScrollToCaret()
    End Sub

    Private Sub pop_Progress(i As Integer) Handles pop.Progress

        ' ProgressBar.Value throws if set above Maximum, so reported byte counts are capped at
        ' this message's size.
        If i > ToolStripProgressBar1.Maximum Then
            i = ToolStripProgressBar1.Maximum
        End If

        ToolStripProgressBar1.Value = i

    End Sub

    ''' <summary>
    ''' Opens the chosen attachment with its associated program. The folder comes from the mail
    ''' selected in ListView, and the file name comes from ListView1.
    ''' </summary>
    Private Sub ListView1_DoubleClick(sender As Object, e As EventArgs) Handles ListView1.DoubleClick
        Dim LVItem As System.Windows.Forms.ListViewItem = ListView.SelectedItems(0)
        Dim nowSelect As Integer = LVItem.Tag

        Dim MessageId_Header As String = MailMessageID(nowSelect)

        Dim sFileName As String = ListView1.SelectedItems(0).Text

        System.Diagnostics.Process.Start(gTempPath & "EzML_MailData\Archive\" & FileNameToMail(MessageId_Header) & "\" & sFileName)

    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Try
            ' The button is disabled during the delete and reload, then re-enabled in Finally.
            btnDelete.Enabled = False

            DeleteMail()

        Catch ex As Exception

        Finally
            btnDelete.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' Requires at least one checked row and a Yes answer. It then deletes on the server and clicks
    ''' btnRead, which clears the list and downloads again.
    ''' </summary>
    Private Sub DeleteMail()
        If ListView.CheckedItems.Count = 0 Then
            modCommon.DspMsg("削除する項目にチェックを付けて下さい。", "E")
            Return
        End If
        Dim ret As System.Windows.Forms.DialogResult = modCommon.DspMsgRet("チェックした項目を削除しますか？", MessageBoxButtons.YesNo, "Q")
        If ret = Windows.Forms.DialogResult.Yes Then
            DeleteMailCheck()
            Me.btnRead.PerformClick()
        End If

    End Sub

    ''' <summary>
    ''' Creates a WebView2 environment whose user data is kept in "webview2cache" under the system
    ''' temp path. On success the browser becomes usable for HTML mail; on failure the form stays
    ''' text-only and Renaraku_URL is cleared.
    ''' </summary>
    Private Async Sub InitializeAsync()
        Try
            Dim newUserDataPath As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "webview2cache")
            Dim webViewEnv = Await Microsoft.Web.WebView2.Core.CoreWebView2Environment.CreateAsync(
            userDataFolder:=newUserDataPath)

            Await Me.WebViewBrowser.EnsureCoreWebView2Async(webViewEnv)
            '受信したメールの HTML のスクリプトは動かさない
            Me.WebViewBrowser.CoreWebView2.Settings.IsScriptEnabled = False
            blnBrowser = True
        Catch ex As Exception
            blnBrowser = False
            Renaraku_URL = ""
        End Try


    End Sub

    ''' <summary>
    ''' Column positions of the mail list, used both to fill rows and, through colMesssageID, to
    ''' match checked rows when deleting.
    ''' </summary>
    Public Enum colIndex
        colSubject = 0
        colFrom = 1
        colDate = 2
        colSize = 3
        colAccount = 4
        colMesssageID = 5
    End Enum

End Class
