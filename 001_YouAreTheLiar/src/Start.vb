' Searches the Scenarios folder under the startup directory for scenario files and lists each
' file's title in a combo box. When a scenario is chosen, it shows that scenario's author, stage
' count and comment, and opens the stage selection dialog for it. RefreshScenarioList binds a
' DataTable of file name and title to the combo. The selection handler then enables Next and fills
' the info box. Every Scenario here is built from the bare file name, not the full path.
Option Strict On
Imports System.IO
''' <summary>
''' まず最初に出てくる画面
''' </summary>
Public Class Start

    Private Sub Start_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.RefreshScenarioList()

    End Sub

    Private Sub Start_KeyUp(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp

        If e.KeyData = Keys.F1 Then
            System.Windows.Forms.Help.ShowHelp(Me, "YouAreTheLiar.chm",
                                                "022_scenarioselect.html")
        End If

    End Sub

    Private Sub cmbScenarios_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbScenarios.SelectedIndexChanged

        Me.btnNext.Enabled = Me.cmbScenarios.SelectedIndex > -1
        ' Assigning DataSource in RefreshScenarioList can raise this event before DisplayMember
        ' and ValueMember are set, and SelectedValue would not yet be a file name then. This check
        ' skips the info display until binding is complete.
        If Not String.IsNullOrEmpty(Me.cmbScenarios.DisplayMember) And
                        Not String.IsNullOrEmpty(Me.cmbScenarios.ValueMember) Then
            Me.DispScenarioInfo()
        End If

    End Sub

    Private Sub btnRefreshList_Click(sender As Object, e As EventArgs) Handles btnRefreshList.Click

        Me.RefreshScenarioList()

    End Sub

    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click

        ' SelectedValue is the "filename" column of the bound table. Next is enabled only when an
        ' item is selected.
        Dim frmSs As New StageSelect(CType(Me.cmbScenarios.SelectedValue, String))
        frmSs.ShowDialog()

    End Sub

    ''' <summary>
    ''' #起動ディレクトリ階層下の「Scenarios」内のシナリオ（.urtlsc）を検索し、シナリオタイトルを一覧にする
    ''' </summary>
    Private Sub RefreshScenarioList()

        ' Matches only files directly inside the Scenarios folder, since GetFiles with a pattern
        ' and no search option does not recurse.
        Dim files As String() = IO.Directory.GetFiles(Path.Combine(Application.StartupPath, "Scenarios"), "*.URTLSc")

        Me.cmbScenarios.Items.Clear()

        Dim DataList As New DataTable()

        DataList.Columns.Add("filename", Type.GetType("System.String"))
        DataList.Columns.Add("title", Type.GetType("System.String"))

        For Each filepath As String In files
            Dim filename As String = Path.GetFileName(filepath)
            ' A Scenario is loaded for every file just to read its title.
            Dim scenario As New Scenario(filename)
            Dim row As DataRow = DataList.NewRow()

            row("filename") = filename
            row("title") = scenario.GetScenarioInfo("title")

            DataList.Rows.Add(row)
        Next filepath

        Me.cmbScenarios.DataSource = DataList
        Me.cmbScenarios.DisplayMember = "title"
        Me.cmbScenarios.ValueMember = "filename"
        ' Setting the index to -1 leaves nothing chosen, so Next stays disabled and
        ' DispScenarioInfo empties the info box if the event fires.
        Me.cmbScenarios.SelectedIndex = -1

    End Sub

    ''' <summary>
    ''' シナリオの基本情報を表示します
    ''' </summary>
    Private Sub DispScenarioInfo()

        If Me.cmbScenarios.SelectedIndex = -1 Then
            Me.txtScenarioInfo.Text = String.Empty
            Exit Sub
        End If

        Dim filename As String = CStr(Me.cmbScenarios.SelectedValue)
        Dim sc As New Scenario(filename)

        ' {1} is CrLf and is used twice. An author X with 5 stage rows gives "作者：X", "問題数：5問" and
        ' the comment on three lines.
        Me.txtScenarioInfo.Text = String.Format("作者：{0}{1}問題数：{2}問{1}{3}",
                                                sc.GetScenarioInfo("author"), ControlChars.CrLf, sc.DataSet.Tables("stages").Rows.Count, sc.GetScenarioInfo("comment"))

    End Sub

End Class
