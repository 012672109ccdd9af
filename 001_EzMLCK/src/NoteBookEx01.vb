Option Explicit On
Option Strict On
Imports System.ComponentModel

''' <summary>
''' Pages are the panels in UIPanels. All are docked Fill in this control; the one brought to front
''' is the visible page and the only enabled one.
''' </summary>
Public Class NoteBookEx01
    ''' <summary>
    ''' コンポーネントのバージョンを取得
    ''' </summary>
    <Description("現在のコンポーネントのバージョンです")>
    Public ReadOnly Property _Version_() As String
        Get
            Return My.Application.Info.Version.ToString
        End Get
    End Property

    '自分自身が所持しているパネルを保持しておく
    <Browsable(False)>
    Private m_UIPanels() As Windows.Forms.Panel
    <Browsable(False)>
    Private m_ActiveUI As Windows.Forms.Panel
    <Browsable(False)>
    Private m_ActiveUIIndex As Integer

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        Me.InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub

    ''' <summary>
    ''' 所持パネルが破棄されたら、UIPanels配列からその参照を除く
    ''' </summary>
    Private Sub PanelDisposed(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim source As System.Windows.Forms.Panel = CType(sender, System.Windows.Forms.Panel)
        Dim NewPanels() As Windows.Forms.Panel
        Dim AddIndex As Integer = 0
        If (Me.m_UIPanels Is Nothing) Then Exit Sub
        '前に設定したパネルや、もう除いたパネルなら何もしない
        If Array.IndexOf(Me.m_UIPanels, source) < 0 Then Exit Sub

        ' The new array is one element shorter, so exactly one entry must be the disposed sender.
        ' With a single panel, ReDim(-1) gives an empty array, which becomes Nothing below.
        ReDim NewPanels(Me.m_UIPanels.Length - 2)
        For i As Integer = 0 To Me.m_UIPanels.Length - 1
            If Not m_UIPanels(i) Is source Then
                NewPanels(AddIndex) = m_UIPanels(i)
                AddIndex += 1
            End If
        Next
        ' Nothing rather than an empty array, so OnPaint shows the setup hint again.
        If NewPanels.Length <= 0 Then NewPanels = Nothing
        Me.m_UIPanels = NewPanels
    End Sub

    ''' <summary>
    ''' メソッドオーバーライド (OnPaint)
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)

        ' The hint is drawn only when there are no pages; once panels exist they cover the client
        ' area.
        If Me.m_UIPanels Is Nothing Then
            With e.Graphics
                Dim TargetFont As New System.Drawing.Font("MS GOTHIC", 10)
                Dim TargetText As String = "UIPanelsよりパネルを追加してください。"
                Dim TargetArea As New System.Drawing.Rectangle(0, 0, Me.Width, Me.Height)
                .DrawString(TargetText, TargetFont, System.Drawing.Brushes.MistyRose, TargetArea, System.Drawing.StringFormat.GenericDefault)

                TargetFont.Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' 自分自身が持つUIPanelコレクション
    ''' </summary>
    ''' <remarks>
    ''' UIPanels内に含まれるコントロールは
    ''' Dockプロパティが Fill , AutoScrollプロパティが true = にされる
    ''' </remarks>
    <Browsable(True), ImmutableObject(True)> _
    Public Property UIPanels() As System.Windows.Forms.Panel()
        Get
            Return Me.m_UIPanels
        End Get
        Set(ByVal value As System.Windows.Forms.Panel())
            ' Nothing is ignored and the current pages stay; an empty array clears the page list
            ' and removes the pages from Controls.
            If value Is Nothing Then Exit Property
            If value.Length <= 0 Then
                Me.Controls.Clear()
                Me.m_UIPanels = Nothing
                Exit Property
            End If
            Me.m_UIPanels = value

            If Not Me.m_UIPanels Is Nothing Then
                With Me
                    ' Removes the previous pages from Controls before the new ones are added.
                    .Controls.Clear()
                    For Each Panel As System.Windows.Forms.Panel In Me.m_UIPanels
                        Panel.Dock = Windows.Forms.DockStyle.Fill
                        Panel.AutoScroll = True

                        ' Drops the panel from m_UIPanels when it is disposed, including during
                        ' this control's own Dispose.
                        AddHandler Panel.Disposed, AddressOf Me.PanelDisposed
                        .Controls.Add(Panel)
                    Next
                End With
            End If
        End Set
    End Property

    ''' <summary>
    ''' 表示するUIPanelの指定
    ''' </summary>
    Public Property PageIndex() As Integer
        Get
            Return Me.m_ActiveUIIndex
        End Get
        Set(ByVal value As Integer)
            If Me.m_UIPanels Is Nothing Then Exit Property
            ' An index outside the pages keeps the current page; e.g. with 3 pages, 5 reselects the
            ' current index. A current index left from a longer page list becomes the last page.
            If value < 0 OrElse value >= Me.m_UIPanels.Length Then value = Math.Min(Me.m_ActiveUIIndex, Me.m_UIPanels.Length - 1)

            Me.m_ActiveUI = Me.m_UIPanels(value)
            ' All pages fill the same area, so z-order decides which one shows.
            Me.m_ActiveUI.BringToFront()
            Me.m_ActiveUIIndex = value

            '非表示状態のパネルは機能を動作させない
            For Each Panel As Windows.Forms.Panel In Me.m_UIPanels
                ' Disable every page, then re-enable the active one, so hidden pages take no input
                ' or focus.
                Panel.Enabled = False
            Next
            Me.m_ActiveUI.Enabled = True
        End Set
    End Property

End Class
