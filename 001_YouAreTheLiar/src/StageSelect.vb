''' <summary>
''' ステージ選択画面
''' </summary>
Public Class StageSelect

    ''' <summary>
    ''' Both properties are Shared, so opening another StageSelect replaces the file name and
    ''' scenario seen by every instance. The constructor sets them before Load reads them.
    ''' </summary>
    Public Shared Property ScFileName As String
    Public Shared Property ScData As Scenario

    Public Sub New(ByVal FileName As String)

        Me.InitializeComponent()
        Me.ScFileName = FileName

        Me.ScData = New Scenario(FileName)

    End Sub

    Private Sub StageSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.DispData()
        Me.RefreshList()

    End Sub

    Private Sub StageSelect_KeyUp(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp

        If e.KeyData = Keys.F1 Then
            System.Windows.Forms.Help.ShowHelp(Me, "YouAreTheLiar.chm",
                                                "023_stagelist.html")
        End If

    End Sub

    ''' <summary>
    ''' Start is enabled only while a stage is selected. btnStart_Click relies on this when it reads
    ''' SelectedItems(0).
    ''' </summary>
    Private Sub lvwStages_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvwStages.SelectedIndexChanged

        Me.btnStart.Enabled = Me.lvwStages.SelectedItems.Count > 0

    End Sub

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click

        Me.Close()

    End Sub

    Private Sub btnStart_Click(sender As Object, e As EventArgs) Handles btnStart.Click

        ' The Tag holds the stage's "id" column value, stored by RefreshList.
        Dim StageId As String = CType(Me.lvwStages.SelectedItems(0).Tag, String)
        Dim frmP As New StagePlay(Me.ScFileName, StageId)

        ' ShowDialog blocks until the play form closes, so the RefreshList below runs only after
        ' play has finished.
        frmP.ShowDialog()

        ' プレイから戻れば実績が更新されている可能性があるため、リストを更新しておく
        Me.RefreshList()

    End Sub

    ''' <summary>
    ''' シナリオタイトルなどのデータをフォーム上に表示します
    ''' </summary>
    Private Sub DispData()

        Me.Text = "嘘つきが一人 [" & Me.ScData.GetScenarioInfo("title") & "]"
        Me.picScenarioTitle.Image = Me.ScData.GetScenarioImage()

    End Sub

    ''' <summary>
    ''' 選択可能な問題のリストを作成する
    ''' </summary>
    Private Sub RefreshList()

        ' A new Statistics object is created on each refresh and is used both to check and create
        ' the scenario's records and to read each stage's stat.
        Dim stats As New Statistics
        Dim dt As DataTable = Me.ScData.DataSet.Tables("stages")

        ' まだデータがないシナリオならデータを作成
        If Not stats.ExistsDataForScenario(Me.ScFileName, dt) Then
            stats.MakeDataForNewScenario(Me.ScFileName, dt)
            stats.Save()
        End If

        Me.lvwStages.Items.Clear()

        ' Each row of the "stages" table becomes one list entry in table order, with the columns
        ' seq, title, class text and stat text.
        For Each r As DataRow In dt.Rows
            Dim lvi As ListViewItem = Me.lvwStages.Items.Add(r("seq").ToString)
            lvi.SubItems.Add(r("title"))
            lvi.SubItems.Add(PlayerCommon.ClassString(CInt(r("class"))))
            lvi.SubItems.Add(PlayerCommon.StatString(stats.GetStat(Me.ScFileName, CStr(r("id")))))
            lvi.Tag = r("id")
        Next

        ' Rebuilding the list leaves nothing selected, so Start stays disabled until the user
        ' picks a stage again.
        Me.btnStart.Enabled = False

    End Sub

End Class
