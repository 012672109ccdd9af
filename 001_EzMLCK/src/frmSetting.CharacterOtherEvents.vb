Imports System.IO

Partial Public Class frmSetting
    Inherits Form

    '期間指定のチェックで時刻を使えるようにする
    Private Sub chkFromTo_CheckedChanged(sender As Object, e As EventArgs) Handles chkFromTo_1.CheckedChanged, chkFromTo_2.CheckedChanged, chkFromTo_3.CheckedChanged, chkFromTo_4.CheckedChanged, chkFromTo_5.CheckedChanged, chkFromTo_6.CheckedChanged
        ' RightB(name, 1) supplies the trailing index, so chkFromTo_3 is expected to give 3. That
        ' index rebuilds the names of its matching pickers and label, which is why this handler
        ' serves only names ending in a single digit.
        Dim iIndex As Integer = CInt(RightB(CType(sender, CheckBox).Name, 1))

        ' The checkbox is looked up again by its built name rather than through sender. The from
        ' picker, the label and the to picker are always switched together, so a range is never
        ' half enabled.
        If Array_CheckBox("chkFromTo_" & iIndex.ToString).Checked Then
            Array_DTP("fromDTP_" & iIndex.ToString).Enabled = True
            Array_Label("lblFromTo_" & iIndex.ToString).Enabled = True
            Array_DTP("toDTP_" & iIndex.ToString).Enabled = True
        Else
            Array_DTP("fromDTP_" & iIndex.ToString).Enabled = False
            Array_Label("lblFromTo_" & iIndex.ToString).Enabled = False
            Array_DTP("toDTP_" & iIndex.ToString).Enabled = False
        End If
    End Sub

    '吹き出しの色とフォントをサンプルに表示する
    Private Sub SettingBalloom()
        Try
            ' If pFontSize is zero or negative, the Font constructor throws ArgumentException and
            ' the fixed fallback font is used instead.
            pnlFukidashi.Font = New Font(pFontName, pFontSize)
        Catch ex As Exception
            pnlFukidashi.Font = New Font("MS UI Gothic", 9)
        End Try
        pnlFukidashi.ForeColor = pBalloomForeColor
        ' Invalidate raises Paint, so pnlFukidashi_Paint redraws the sample with the new colours
        ' and font.
        pnlFukidashi.Invalidate()
    End Sub

    '吹き出しのサンプルを描く
    Private Sub pnlFukidashi_Paint(sender As Object, e As PaintEventArgs) Handles pnlFukidashi.Paint
        ' The width is reduced by 2 to keep the 2-pixel pen inside the panel. The height is
        ' reduced by 12 to leave room for the 10-pixel tail. For a 200x80 panel, w=198 and h=68,
        ' so the tail tip lands at (30,78).
        Dim w As Integer = pnlFukidashi.Width - 2
        Dim h As Integer = pnlFukidashi.Height - 12

        Using gp As New System.Drawing.Drawing2D.GraphicsPath()
            '角の丸い吹き出し（下に口）
            gp.AddArc(1, 1, 20, 20, 180, 90)
            ' Each corner is a 20x20 arc (radius 10), and the path runs clockwise. GraphicsPath
            ' joins each arc to the previous segment with a straight line.
            gp.AddArc(w - 20, 1, 20, 20, -90, 90)
            gp.AddArc(w - 20, h - 20, 20, 20, 0, 90)
            ' The tail leaves the bottom edge at x=40, drops to a tip at x=30, h+10, and returns
            ' at x=20. The tail therefore must stay between the two bottom corner arcs.
            gp.AddLine(40, h, 30, h + 10)
            gp.AddLine(30, h + 10, 20, h)
            gp.AddArc(1, h - 20, 20, 20, 90, 90)
            gp.CloseFigure()

            ' The path is filled before the outline is drawn, so the outline sits on top of the
            ' fill.
            Using aBrush As New SolidBrush(pBalloomBackColor)
                e.Graphics.FillPath(aBrush, gp)
            End Using
            Using aPen As New Pen(pBalloomForeColor, 2)
                e.Graphics.DrawPath(aPen, gp)
            End Using
        End Using

        TextRenderer.DrawText(e.Graphics, "着信メールはありません", pnlFukidashi.Font, New Point(15, 15), pBalloomForeColor, pBalloomBackColor)
    End Sub

    Private Sub btnKensu_Click(sender As Object, e As EventArgs) Handles btnKensu.Click
        ' Overwrites whatever the user typed with the default wording, which contains a {0}
        ' marker.
        txtKensu.Text = "{0}件のメールが届いています"
    End Sub

    Private Sub btnKidoku_Click(sender As Object, e As EventArgs) Handles btnKidoku.Click
        txtKidoku.Text = "既読メールが{0}件あります"
    End Sub

    ''' <summary>
    ''' This handles Click rather than CheckedChanged, so it runs only on user clicks. Setting
    ''' chkKidoku_Mail.Checked in code does not update chkOriginalKidoku here.
    ''' </summary>
    Private Sub chkKidoku_Mail_Click(sender As Object, e As EventArgs) Handles chkKidoku_Mail.Click
        If chkKidoku_Mail.Checked Then
            chkOriginalKidoku.Visible = True
        Else
            '隠した設定が残らないように外す
            chkOriginalKidoku.Visible = False
            chkOriginalKidoku.Checked = False
        End If
    End Sub

    Private Sub chkMeiwaku_CheckedChanged(sender As Object, e As EventArgs) Handles chkMeiwaku.CheckedChanged
        ' CheckedChanged also fires when Checked is set in code, so the two dependent boxes follow
        ' the loaded value too.
        chkMeiwakuArchive.Enabled = chkMeiwaku.Checked
        chkKidokuTaisyougai.Enabled = chkMeiwaku.Checked
    End Sub

    '吹き出しの文字色
    Private Sub btnForeColor_Click(sender As Object, e As EventArgs) Handles btnForeColor.Click
        ' The dialog is preloaded with the current colour, so cancelling leaves the colour and the
        ' sample unchanged.
        ColorDialog.Color = pBalloomForeColor
        If ColorDialog.ShowDialog() = DialogResult.OK Then
            pBalloomForeColor = ColorDialog.Color
            SettingBalloom()
        End If
    End Sub

    '吹き出しの背景色
    Private Sub btnBackColor_Click(sender As Object, e As EventArgs) Handles btnBackColor.Click
        ColorDialog.Color = pBalloomBackColor
        If ColorDialog.ShowDialog() = DialogResult.OK Then
            pBalloomBackColor = ColorDialog.Color
            SettingBalloom()
        End If
    End Sub

    '吹き出しの色サンプル（文字色、背景色）
    Private Sub cboColorSample_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboColorSample.SelectedIndexChanged
        ' Case Else covers -1 and any later index. It leaves by Exit Sub, so the colours and
        ' sample stay as they were.
        Select Case cboColorSample.SelectedIndex
            Case 0  '標準
                pBalloomForeColor = Color.Black
                pBalloomBackColor = Color.White
            Case 1  '可愛い系
                pBalloomForeColor = Color.DeepPink
                pBalloomBackColor = Color.LavenderBlush
            Case 2  '爽やか系
                pBalloomForeColor = Color.Navy
                pBalloomBackColor = Color.LightCyan
            Case 3  '真っ黒系
                pBalloomForeColor = Color.White
                pBalloomBackColor = Color.Black
            Case 4  '目に優しい系
                pBalloomForeColor = Color.DarkGreen
                pBalloomBackColor = Color.Honeydew
            Case Else
                Exit Sub
        End Select
        SettingBalloom()
    End Sub

    Private Sub cboFontName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFontName.SelectedIndexChanged
        ' SelectedIndex is -1 when the selection is cleared. In that case the stored font name is
        ' left untouched.
        If cboFontName.SelectedIndex = -1 Then Exit Sub
        pFontName = cboFontName.Text
        SettingBalloom()
    End Sub

    Private Sub cboFontSize_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFontSize.SelectedIndexChanged
        If cboFontSize.SelectedIndex = -1 Then Exit Sub
        ' The items in cboFontSize must be numeric text, because CInt throws on anything else.
        pFontSize = CInt(cboFontSize.Text)
        SettingBalloom()
    End Sub

    'テキストボックスの文字をリストに登録する（空、登録済みは登録しない）
    Private Sub List_Add(lst As ListBox, txt As TextBox)
        ' All checks and the stored value use the trimmed text, so " abc " is stored as "abc".
        ' Contains compares strings exactly, so "ABC" and "abc" can both be added.
        If Trim(txt.Text) = "" Then
            DspMsg("登録する文字を入力して下さい。", "E")
        ElseIf lst.Items.Contains(Trim(txt.Text)) Then
            DspMsg("既に登録されています。", "E")
        Else
            lst.Items.Add(Trim(txt.Text))
            ' The box is cleared only after a successful add, so a rejected entry stays in place
            ' for correction.
            txt.Text = ""
        End If
    End Sub

    'テキストボックスの文字をリストから削除する
    Private Sub List_Del(lst As ListBox, txt As TextBox)
        ' Deletion matches the trimmed text in the box, not the list selection. The
        ' SelectedIndexChanged handlers below copy a selected item into the box, which is how a
        ' selection becomes deletable. List_Add prevents duplicates, so IndexOf finds the only
        ' match.
        Dim iIndex As Integer = lst.Items.IndexOf(Trim(txt.Text))
        If iIndex = -1 Then
            DspMsg("削除する項目を選択して下さい。", "E")
        Else
            lst.Items.RemoveAt(iIndex)
            txt.Text = ""
        End If
    End Sub

    '迷惑メール（件名、差出人）
    Private Sub btnSubjectSave_Click(sender As Object, e As EventArgs) Handles btnSubjectSave.Click
        ' Each list works with one text box: Save, Kill/Del and the selection handler all use the
        ' same pair.
        List_Add(lstSPAM, txtSubject)
    End Sub

    Private Sub btnSubjectKill_Click(sender As Object, e As EventArgs) Handles btnSubjectKill.Click
        List_Del(lstSPAM, txtSubject)
    End Sub

    Private Sub lstSPAM_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstSPAM.SelectedIndexChanged
        If lstSPAM.SelectedIndex = -1 Then Exit Sub
        txtSubject.Text = lstSPAM.Text
    End Sub

    'メーリングリスト（返信先）
    Private Sub btnMailingSave_Click(sender As Object, e As EventArgs) Handles btnMailingSave.Click
        List_Add(lstMailing, txtMailing)
    End Sub

    Private Sub btnMailingDel_Click(sender As Object, e As EventArgs) Handles btnMailingDel.Click
        List_Del(lstMailing, txtMailing)
    End Sub

    Private Sub lstMailing_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstMailing.SelectedIndexChanged
        If lstMailing.SelectedIndex = -1 Then Exit Sub
        txtMailing.Text = lstMailing.Text
    End Sub

    'ナイショメール（メールアドレス、送信者名）
    Private Sub btnNaisyoSave_Click(sender As Object, e As EventArgs) Handles btnNaisyoSave.Click
        List_Add(lstNaisyo, txtAddress)
    End Sub

    Private Sub btnNaisyoDel_Click(sender As Object, e As EventArgs) Handles btnNaisyoDel.Click
        List_Del(lstNaisyo, txtAddress)
    End Sub

    Private Sub lstNaisyo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstNaisyo.SelectedIndexChanged
        If lstNaisyo.SelectedIndex = -1 Then Exit Sub
        txtAddress.Text = lstNaisyo.Text
    End Sub

    'お知らせの行（コード、時刻、名前、内容）を画面の入力から作る
    Private Function Oshirase_Item() As ListViewItem
        ' The day is validated before the message, so only the first missing input is reported.
        If cboWeek.SelectedIndex = -1 Then
            DspMsg("お知らせする曜日を選択して下さい。", "E")
            Return Nothing
        End If
        If Trim(txtOshirase.Text) = "" Then
            DspMsg("お知らせ内容を入力して下さい。", "E")
            Return Nothing
        End If
        ' The code letter is the last character of the entry and the name is the text before the
        ' padding. The message is kept on one line, because Schedule.lst holds one entry a line.
        Dim sCode As String = RightB(cboWeek.Text, 1)
        Dim sName As String = Trim(cboWeek.Text.Substring(0, cboWeek.Text.Length - 1))
        Dim sMessage As String = Trim(txtOshirase.Text).Replace(vbCrLf, " ").Replace(vbLf, " ")
        ' The column order is code, HH:mm time, name, message.
        ' ListViewOshirase_SelectedIndexChanged reads SubItems(1) and (3) back by these positions,
        ' and the time is kept only to the minute.
        Dim elm1() As String = {sCode, dtpTime.Value.ToString("HH:mm"), sName, sMessage}
        Return New ListViewItem(elm1)
    End Function

    Private Sub btnOsiraseSave_Click(sender As Object, e As EventArgs) Handles btnOsiraseSave.Click
        Dim itm As ListViewItem = Oshirase_Item()
        If itm Is Nothing Then Exit Sub
        ListViewOshirase.Items.Add(itm)
    End Sub

    Private Sub btnOsiraseUpdate_Click(sender As Object, e As EventArgs) Handles btnOsiraseUpdate.Click
        If ListViewOshirase.SelectedItems.Count = 0 Then
            DspMsg("変更するお知らせを選択して下さい。", "E")
            Exit Sub
        End If
        Dim itm As ListViewItem = Oshirase_Item()
        If itm Is Nothing Then Exit Sub
        ' Only the first selected row is replaced, and the whole row is replaced with the newly
        ' built item.
        ListViewOshirase.Items(ListViewOshirase.SelectedIndices(0)) = itm
    End Sub

    Private Sub btnOsiraseDel_Click(sender As Object, e As EventArgs) Handles btnOsiraseDel.Click
        If ListViewOshirase.SelectedItems.Count = 0 Then
            DspMsg("削除するお知らせを選択して下さい。", "E")
            Exit Sub
        End If
        ' Only the first selected row is removed, even when several are selected.
        ListViewOshirase.Items.RemoveAt(ListViewOshirase.SelectedIndices(0))
    End Sub

    '選んだお知らせを入力欄に表示する
    Private Sub ListViewOshirase_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListViewOshirase.SelectedIndexChanged
        If ListViewOshirase.SelectedItems.Count = 0 Then Exit Sub
        Dim itm As ListViewItem = ListViewOshirase.SelectedItems(0)

        ' The selection is cleared first, so a code that matches no entry leaves the day blank
        ' rather than showing the previous day.
        cboWeek.SelectedIndex = -1
        For i As Integer = 0 To cboWeek.Items.Count - 1
            ' The loop does not stop at a match, so if several entries end in the same code, the
            ' last one wins.
            If RightB(cboWeek.Items(i).ToString, 1) = Trim(itm.Text) Then cboWeek.SelectedIndex = i
        Next
        ' The picker's value is rebuilt from today's date, the stored HH:mm and ":00" seconds.
        ' Only the time part comes from the selected row.
        dtpTime.Value = Now.ToString("yyyy/MM/dd ", DateFormat) & itm.SubItems(1).Text & ":00"
        txtOshirase.Text = itm.SubItems(3).Text
    End Sub

    Private Sub btnOshirasePlay_Click(sender As Object, e As EventArgs) Handles btnOshirasePlay.Click
        ' A blank path is reported separately from a path that points to a missing file.
        If txtOshiraseMusic.Text.Trim = "" Then
            DspMsg("ファイルを設定して下さい。", "E")
        Else
            If File.Exists(txtOshiraseMusic.Text) Then
                Play_Sound(txtOshiraseMusic.Text)
            Else
                DspMsg(txtOshiraseMusic.Text & "にファイルが存在しません。" & vbCrLf & "ファイルの場所を確認し再設定して下さい。", "E")
            End If
        End If
    End Sub

    Private Sub btnOshiraseRef_Click(sender As Object, e As EventArgs) Handles btnOshiraseRef.Click
        ' Any sound that is playing is stopped before the file dialog opens.
        Stop_Sound()

        Dim sExePath As String = txtOshiraseMusic.Text
        OpenFileDialog.FileName = Path.GetFileName(sExePath)
        ' For a bare file name, GetDirectoryName returns an empty string and Directory.Exists is
        ' false, so the dialog starts at C:\.
        If sExePath <> "" AndAlso Directory.Exists(Path.GetDirectoryName(sExePath)) Then
            OpenFileDialog.InitialDirectory = Path.GetDirectoryName(sExePath)
        Else
            OpenFileDialog.InitialDirectory = "C:\"
        End If

        OpenFileDialog.Filter = "音声ファイル(*.mp3;*.wav)|*.mp3;*.wav|すべてのファイル(*.*)|*.*"
        OpenFileDialog.FilterIndex = 0
        OpenFileDialog.Title = "お知らせの音を選択してください"
        ' With RestoreDirectory set, the process's current directory is put back after the dialog
        ' closes.
        OpenFileDialog.RestoreDirectory = True
        OpenFileDialog.CheckFileExists = True
        OpenFileDialog.CheckPathExists = True

        ' vbOK has the same value as DialogResult.OK, so this comparison detects the OK button.
        If OpenFileDialog.ShowDialog() = vbOK Then
            txtOshiraseMusic.Text = OpenFileDialog.FileName
        End If
    End Sub

    '保存したSPAM（迷惑メールの本文を追記したファイル）
    Private ReadOnly Property SpamFilePath As String
        Get
            ' The path is built by plain concatenation, so gAppData_Path must end with a path
            ' separator.
            Return gAppData_Path & "Meiwaku.txt"
        End Get
    End Property

    '保存したSPAMを見る
    Private Sub btnSPAMRead_Click(sender As Object, e As EventArgs) Handles btnSPAMRead.Click
        If File.Exists(SpamFilePath) = False Then
            DspMsg("保存したSPAMはありません。", "I")
            Exit Sub
        End If
        ' The file is read with the encoding that FileCode returns, and its whole content is shown
        ' in one message.
        DspMsg(File.ReadAllText(SpamFilePath, FileCode(SpamFilePath)), "I")
    End Sub

    '保存したSPAMを関連付けられたソフトで開く
    Private Sub btnSPAMOpen_Click(sender As Object, e As EventArgs) Handles btnSPAMOpen.Click
        If File.Exists(SpamFilePath) = False Then
            DspMsg("保存したSPAMはありません。", "I")
            Exit Sub
        End If
        Try
            ' Any failure to start the associated program is caught and reported together with the
            ' path.
            Process.Start(SpamFilePath)
        Catch ex As Exception
            DspMsg("ファイルを開けませんでした。" & vbCrLf & SpamFilePath, "E")
        End Try
    End Sub

    '保存したSPAMの削除
    Private Sub btnSpamDel_Click(sender As Object, e As EventArgs) Handles btnSpamDel.Click
        If File.Exists(SpamFilePath) = False Then
            DspMsg("保存したSPAMはありません。", "I")
            Exit Sub
        End If
        ' With YesNo buttons, only No cancels; any other result goes on to delete the file.
        If DspMsgRet("保存したSPAMを削除します。よろしいですか？", MessageBoxButtons.YesNo, "Q") = DialogResult.No Then Exit Sub
        File.Delete(SpamFilePath)
        DspMsg("保存したSPAMを削除しました。", "I")
    End Sub

    '開発中バージョンの保存先（デスクトップ）
    Private ReadOnly Property DevelopFilePath As String
        Get
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory), "EzML_Develop.zip")
        End Get
    End Property

    '最新の開発中バージョンをダウンロードする
    Private Sub btnDevelop_Click(sender As Object, e As EventArgs) Handles btnDevelop.Click
        ' The file name is appended directly to gWebURL, so the address must end with "/".
        If gWebURL = "" Then
            DspMsg("ホームページのアドレスが設定されていません。", "I")
            Exit Sub
        End If

        ' The button stays disabled until DownloadFileCompleted runs. This prevents a second click
        ' from replacing downloadClient while a download is still running.
        btnDevelop.Enabled = False
        lblMessage.Text = "ダウンロード中..."
        lblMessage.Visible = True
        PercentageProgressBar.Value = 0
        PercentageProgressBar.Visible = True

        ' The Handles clauses below require downloadClient to be a WithEvents field. Assigning a
        ' new instance attaches the progress and completion handlers to it.
        downloadClient = New System.Net.WebClient
        ' DownloadFileAsync returns at once, and the progress and completion events report the
        ' rest.
        downloadClient.DownloadFileAsync(New Uri(gWebURL & "EzML_Develop.zip"), DevelopFilePath)
    End Sub

    Private Sub downloadClient_DownloadProgressChanged(sender As Object, e As System.Net.DownloadProgressChangedEventArgs) Handles downloadClient.DownloadProgressChanged
        ' ProgressPercentage runs from 0 to 100, matching the bar's range.
        PercentageProgressBar.Value = e.ProgressPercentage
    End Sub

    Private Sub downloadClient_DownloadFileCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs) Handles downloadClient.DownloadFileCompleted
        ' Setting the WithEvents field to Nothing detaches the handlers from the disposed client.
        downloadClient.Dispose()
        downloadClient = Nothing
        btnDevelop.Enabled = True

        ' e.Error is set when the download fails. GetBaseException gives the innermost exception's
        ' message.
        If e.Error IsNot Nothing Then
            lblMessage.Text = "ダウンロードに失敗しました。"
            DspMsg("ダウンロードに失敗しました。" & vbCrLf & e.Error.GetBaseException.Message, "E")
        Else
            ' The bar is forced to 100 on success, whatever the last progress event reported.
            PercentageProgressBar.Value = 100
            lblMessage.Text = "ダウンロード完了"
            DspMsg(DevelopFilePath & "に、ダウンロードしました。", "I")
        End If
    End Sub

End Class
