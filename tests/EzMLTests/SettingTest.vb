Imports System.IO
Imports System.Reflection
Imports Xunit

'設定画面（frmSetting）を画面の処理そのもので動かす
Public Class SettingTest

    '作業フォルダを設定の保存先にして、既定値で設定画面を開く
    Private Function Open() As frmSetting
        ' Each test gets its own folder, created before Ini_Read and List_Read, so the form opens
        ' on default settings and lists.
        gAppData_Path = Path.Combine(Path.GetTempPath(), "ezml-setting-" & Guid.NewGuid.ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(gAppData_Path)
        Ini_Read(gAppData_Path & "EzML.ini")
        List_Read()
        Dim frm As New frmSetting
        frm.Show()
        Return frm
    End Function

    '画面の Private なイベント処理を呼ぶ
    Private Sub Run(frm As frmSetting, name As String)
        ' Handlers are looked up by name with the form as sender; a misspelt name gives Nothing
        ' and fails at Invoke.
        GetType(frmSetting).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, {frm, EventArgs.Empty})
    End Sub

    '期間指定と迷惑メールのチェックで、それに従う項目が使えるようになる
    <Fact>
    Public Sub Checks_Enable_Dependents()
        Using frm As frmSetting = Open()
            ' The date pickers start disabled and are enabled together with the period checkbox.
            Assert.False(frm.fromDTP_1.Enabled)
            frm.chkFromTo_1.Checked = True
            Assert.True(frm.fromDTP_1.Enabled And frm.lblFromTo_1.Enabled And frm.toDTP_1.Enabled)

            frm.NoteBookEx.PageIndex = 11            '迷惑メールのページ
            Assert.False(frm.chkMeiwakuArchive.Enabled)
            frm.chkMeiwaku.Checked = True
            Assert.True(frm.chkMeiwakuArchive.Enabled And frm.chkKidokuTaisyougai.Enabled)
        End Using
    End Sub

    '色サンプルとフォントサイズが OK で吹き出しの設定になる
    <Fact>
    Public Sub Balloon_Preset_And_Font_Saved()
        Using frm As frmSetting = Open()
            frm.cboColorSample.SelectedIndex = 3     '真っ黒系
            ' The list items are looked up as Integer values.
            frm.cboFontSize.SelectedIndex = frm.cboFontSize.Items.IndexOf(14)
            ' OK copies the screen into the globals, which are checked after the form is disposed.
            Run(frm, "btnOK_Click")
        End Using
        ' Colors are compared with ToArgb because a named color such as Color.White is not equal
        ' to the same value built from numbers.
        Assert.Equal(Color.White.ToArgb, BalloomForeColor.ToArgb)
        Assert.Equal(Color.Black.ToArgb, BalloomBackColor.ToArgb)
        Assert.Equal(14, FontSize)
    End Sub

    '迷惑・メーリングリスト・ナイショ・お知らせを登録、変更、削除して OK、リストファイルから読み直す
    <Fact>
    Public Sub Lists_Saved_And_Read_Back()
        Using frm As frmSetting = Open()
            For Each s As String In {"spam1", "spam2"}
                frm.txtSubject.Text = s
                ' Two entries are added and then the first is removed, which leaves only spam2.
                Run(frm, "btnSubjectSave_Click")
            Next
            frm.lstSPAM.SelectedIndex = 0            '選んだ物がテキストボックスに入る
            ' Kill acts on the entry selected just before, here spam1.
            Run(frm, "btnSubjectKill_Click")
            frm.txtMailing.Text = "ml@example.com"
            Run(frm, "btnMailingSave_Click")
            frm.txtAddress.Text = "boss@example.com"
            Run(frm, "btnNaisyoSave_Click")

            frm.cboWeek.SelectedIndex = 2            '毎週月 C
            ' Only the time of day is kept, so the date does not matter; 7:30 is stored as 07:30.
            frm.dtpTime.Value = New Date(2024, 1, 1, 7, 30, 0)
            frm.txtOshirase.Text = "朝礼"
            Run(frm, "btnOsiraseSave_Click")
            ' Selecting the row and running the selection handler loads the notice into the edit
            ' fields, so Update changes it instead of adding another.
            frm.ListViewOshirase.Items(0).Selected = True
            Run(frm, "ListViewOshirase_SelectedIndexChanged")
            frm.txtOshirase.Text = "朝礼です"
            Run(frm, "btnOsiraseUpdate_Click")

            Run(frm, "btnOK_Click")
        End Using

        ' These lists are emptied before List_Read, so only what was read back from the files can
        ' pass the checks.
        MeiwakuList.Clear()
        SchefuleList.Clear()
        List_Read()
        Assert.Equal({"spam2"}, MeiwakuList)
        Assert.Equal({"ml@example.com"}, MailingList)
        Assert.Equal({"boss@example.com"}, HimituList)
        Assert.Equal("07:30", SchefuleList(0).sTIME)
        ' Trim ignores any padding around the stored weekday code.
        Assert.Equal("C", SchefuleList(0).sWeek.Trim)
        Assert.Equal("朝礼です", SchefuleList(0).sMessage)
    End Sub

    '設定をファイルに保存し、変えた後でそのファイルを読み込むと保存した値に戻る
    <Fact>
    Public Sub SettingFile_Save_And_Load()
        Dim sFile As String = Path.Combine(Path.GetTempPath(), "ezml-" & Guid.NewGuid.ToString("N") & ".ezml")
        'ファイルの選択画面にファイル名を入れて決める
        Dim choose As Action(Of Form) = Sub(f)
                                            ' The file dialog is recognised by a ComboBox whose
                                            ' text ends in .ezml. Forms without one, such as
                                            ' message boxes, are left alone.
                                            Dim cbo As ComboBox = All_Controls(f).OfType(Of ComboBox).FirstOrDefault(Function(c) c.Text.EndsWith(".ezml"))
                                            If cbo Is Nothing Then Exit Sub
                                            cbo.Text = sFile
                                            ' The file name is typed into that box, and the
                                            ' dialog's accept button confirms it.
                                            CType(f.AcceptButton, Button).PerformClick()
                                        End Sub
        Using drv As New FormDriver(choose)
            Using frm As frmSetting = Open()
                frm.cboFontSize.SelectedIndex = frm.cboFontSize.Items.IndexOf(12)
                ' Size 12 is saved to the file and then 10 is applied with OK, so loading the file
                ' must bring 12 back.
                Run(frm, "btnSave_Click")
                frm.cboFontSize.SelectedIndex = frm.cboFontSize.Items.IndexOf(10)
                Run(frm, "btnOK_Click")
            End Using
            Assert.Equal(10, FontSize)
            Using frm As New frmSetting
                frm.Show()
                ' A second settings form is used to load the file. Its font box must show 12, and
                ' FontSize is 12 once it is disposed.
                Run(frm, "btnLoad_Click")
                Assert.Equal("12", frm.cboFontSize.Text)
            End Using
        End Using
        Assert.Equal(12, FontSize)
        ' Exactly one EzML.ini, in any case spelling, may be in the settings folder after saving
        ' and loading a settings file.
        Assert.Equal({"EzML.ini"}, Directory.GetFiles(gAppData_Path).Select(Function(s) Path.GetFileName(s)).Where(Function(s) s.ToUpper = "EZML.INI"))
    End Sub

    Private Shared Function All_Controls(ByVal c As Control) As IEnumerable(Of Control)
        ' Walks the control tree depth-first, with each control followed by its descendants, so
        ' controls nested in panels are found.
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(All_Controls(x)))
    End Function

End Class
