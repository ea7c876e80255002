''' <summary>
''' 解答後の画面：正誤を表示して実績を記録し、次の問題・もう一度・問題選択へ戻るを選ばせる
''' </summary>
Public Class PostAnswer

    ''' <summary>選択された人物のID</summary>
    Public Property UserAnswer As String

    ''' <summary>
    ''' Answer is the id of the person the player chose; it is stored before Load runs, and Load
    ''' compares it with the stage's correct id.
    ''' </summary>
    Public Sub New(ByVal Answer As String)

        InitializeComponent()
        UserAnswer = Answer

    End Sub

    Private Sub PostAnswer_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The answer is right only when the chosen id equals the stage's correctId, compared as
        ' strings.
        Dim correct As Boolean = (UserAnswer = CStr(StagePlay.StageData("correctId")))

        ' 実績を記録して保存（正解は確定で、後の不正解で下がらない）
        Dim stats As New Statistics
        ' The stat is written to disk before any result is shown, so the record is kept whichever
        ' button the player presses next.
        stats.UpdateStat(StagePlay.ScenarioId, StagePlay.StageId, correct)
        stats.Save()

        If correct Then
            labResult.Text = "正解！"
            txtPostText.Text = StagePlay.StageData("postText").ToString
            picPost.Image = StageSelect.ScData.GetPostAnswerImage(StagePlay.StageId)
        Else
            labResult.Text = "不正解…"
            ' The ARGB value FF,FF,80,80 is an opaque light red that marks the wrong answer.
            labResult.BackColor = Color.FromArgb(&HFFFF8080)
            ' A wrong answer shows neither the explanation text nor its picture.
            txtPostText.Visible = False
            picPost.Visible = False
        End If

        ' StagePlay goes on to the stage whose seq is one higher, so it is offered only when one exists.
        btnNext.Enabled = StageSelect.ScData.DataSet.Tables("stages").AsEnumerable.Any(Function(r) r("seq") = StagePlay.StageData("seq") + 1)

    End Sub

    Private Sub PostAnswer_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp

        ' ヘルプ表示 : F1キー押下
        If e.KeyData = Keys.F1 Then Help.ShowHelp(Me, "YouAreTheLiar.chm", "024_stage.html")

    End Sub

End Class
