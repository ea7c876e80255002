' Shows one stage of a scenario and takes the player's pick of the liar. The constructor pulls the
' stage row and that stage's witness and speech rows from the DataSet of StageSelect.ScData, and
' Load then fills the form through InitControls. InitControls builds the speech list and a row of
' clickable witness pictures. Clicking a picture stores its Tag as UserAnswer and enables the
' answer button, which opens PostAnswer. On OK, ReloadData swaps in the next stage by seq and
' rebuilds the same form. ScenarioId, StageId and StageData are Shared, so every instance of this
' form reads and overwrites the same values.
Imports System.Windows.Forms

Public Class StagePlay

    ' PROPERTIES '
    ''' <summary>プレイするシナリオID</summary>
    Public Shared Property ScenarioId As String

    ''' <summary>プレイするステージID</summary>
    Public Shared Property StageId As String

    ''' <summary>プレイするステージのデータ</summary>
    Public Shared Property StageData As DataRow

    ''' <summary>該当ステージに登場する人物のデータ</summary>
    Public Property VictimData As DataTable

    ''' <summary>該当ステージに登場するせりふのデータ</summary>
    Public Property SpeechData As DataTable

    ''' <summary>犯人と思う人物のID</summary>
    Public Property UserAnswer As String

    ''' <summary>The witness picture under the pointer, drawn with a border by VictimImage_Paint</summary>
    Private HoverVictim As PictureBox

    ' CONSTRUCTOR '
    ''' <summary>コンストラクタ</summary>
    ''' <param name="ScId">シナリオID</param>
    ''' <param name="StgId">ステージID</param>
    Public Sub New(ScId As String, StgId As String)

        ' この呼び出しは必須です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        ScenarioId = ScId
        StageId = StgId
        ' Single throws unless exactly one stage row has this id; the Object comparisons are
        ' late-bound.
        StageData = StageSelect.ScData.DataSet.Tables("stages").AsEnumerable.Where(Function(r) r("id") = StgId).Single
        VictimData = StageSelect.ScData.DataSet.Tables("victims").AsEnumerable.Where(Function(r) r("stageId") = StgId).AsDataView.ToTable
        SpeechData = StageSelect.ScData.DataSet.Tables("speeches").AsEnumerable.Where(Function(r) r("stageId") = StgId).AsDataView.ToTable

    End Sub

    ' FORM EVENTS '
    Private Sub StagePlay_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Runs after the constructor, so the stage, witness and speech data it reads are already
        ' loaded.
        InitControls()

    End Sub

    Private Sub StagePlay_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp

        ' ヘルプ表示 : F1キー押下
        If e.KeyData = Keys.F1 Then Help.ShowHelp(Me, "YouAreTheLiar.chm", "024_stage.html")

    End Sub

    ' CONTROL EVENTS '
    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click

        Me.Close()

    End Sub

    Private Sub btnAnswer_Click(sender As Object, e As EventArgs) Handles btnAnswer.Click

        ' The dialog receives the chosen witness ID, and its result decides what happens next.
        Dim Dr As DialogResult = New PostAnswer(UserAnswer).ShowDialog()

        Select Case Dr
            Case DialogResult.OK
                ' Requires exactly one stage whose seq is one higher; for example, a stage with
                ' seq 3 moves on to the stage with seq 4.
                Dim NextStageId As String = StageSelect.ScData.DataSet.Tables("stages").AsEnumerable.Where(Function(r) r("seq") = StageData("seq") + 1).Single()("id")
                ReloadData(NextStageId)
            Case DialogResult.Cancel
                Me.Close()
            ' Abort and Retry keep the current stage and the current selection, so the player can
            ' choose again.
            Case DialogResult.Abort, DialogResult.Retry
        End Select

    End Sub

    Private Sub VictimImage_MouseEnter(sender As Object, e As EventArgs)

        ' The border is painted: under Mono a change of BorderStyle recreates the window, which
        ' raises leave and enter again and loses clicks.
        HoverVictim = sender
        ' Invalidate forces a repaint, so VictimImage_Paint adds or removes the border.
        CType(sender, PictureBox).Invalidate()

    End Sub

    Private Sub VictimImage_MouseLeave(sender As Object, e As EventArgs)

        HoverVictim = Nothing
        CType(sender, PictureBox).Invalidate()

    End Sub

    Private Sub VictimImage_Paint(sender As Object, e As PaintEventArgs)

        ' Only the picture recorded by MouseEnter gets the black frame; every other picture paints
        ' without one.
        If sender Is HoverVictim Then ControlPaint.DrawBorder(e.Graphics, CType(sender, PictureBox).ClientRectangle, Color.Black, ButtonBorderStyle.Solid)

    End Sub

    Private Sub VictimImage_Click(sender As Object, e As EventArgs)

        ' 解答ボタンを押せるようにする
        btnAnswer.Enabled = True

        With CType(sender, PictureBox)

            ' "UserAnswer"へ選択した人物のIDを代入
            UserAnswer = .Tag

            ' 全ての写真の背景色を「Transparent」にする 
            For Each Cc In pnlVictims.Controls
                ' Only pictures are reset, so the name labels in the same panel keep their colour
                ' and just one picture stays yellow.
                If Cc.GetType = GetType(PictureBox) Then CType(Cc, PictureBox).BackColor = Color.Transparent
            Next

            ' クリックされた写真の背景色を「Yellow」にする 
            .BackColor = Color.Yellow

        End With

    End Sub

    ' METHODS '
    ''' <summary>画面初期化時の処理</summary>
    Private Sub InitControls()

        ' タイトル
        labTitle.Text = String.Format("No.{0}　{1}", StageData("seq"), StageData("title"))

        ' クラス
        labClass.Text = PlayerCommon.ClassString(StageData("class"))

        ' 写真
        picStage.Image = StageSelect.ScData.GetStageImage(StageId)

        ' 事件の説明
        txtIntroduction.Text = StageData("introduction")

        ' せりふの一覧
        MakeSpeechList()

        ' 容疑者の一覧
        MakeVictimList()

        ' フォーカスを設定
        btnBack.Focus()

    End Sub

    ''' <summary>せりふの一覧を作成</summary>
    Private Sub MakeSpeechList()
        ' A VB array declaration gives the upper bound, so there are Count+1 slots. Speech seq
        ' values must run from 1 to Count, each placed at seq-1.
        Dim SpeechLines(SpeechData.Rows.Count) As SpeechLine
        For Each R As DataRow In SpeechData.Rows
            Dim n As Integer = R("seq") - 1
            SpeechLines(n) = New SpeechLine
            SpeechLines(n).VictimImage = StageSelect.ScData.GetVictimImage(StageId, R("victimId"))
            ' Each speech's victimId must match exactly one witness row of this stage, or Single
            ' throws.
            Dim Victim = VictimData.AsEnumerable.Where(Function(v) v("victimId") = R("victimId")).Single
            SpeechLines(n).VictimName = Victim("name")
            SpeechLines(n).SpeechContent = R("content")
            ' Lines are stacked by seq. With a line height of 40, seq 3 (n = 2) sits at Top 80.
            SpeechLines(n).Top = n * SpeechLines(n).Height
            SpeechLines(n).Left = 0
            pnlSpeechLists.Controls.Add(SpeechLines(n))
            ' Repaints after each line is added, so the list appears one row at a time.
            Me.Refresh()
        Next
    End Sub

    ''' <summary>容疑者一覧を作成</summary>
    Private Sub MakeVictimList()
        ' Sized and indexed like the speech array, so witness seq values must run from 1 to Count.
        Dim Victims(VictimData.Rows.Count) As PictureBox
        Dim Lbls(VictimData.Rows.Count) As Label
        For Each R As DataRow In VictimData.Rows
            Dim n As Integer = R("seq") - 1
            Victims(n) = New PictureBox
            Lbls(n) = New Label

            ' 写真プロパティの設定
            With Victims(n)
                .Width = 80
                .Height = 80
                .SizeMode = PictureBoxSizeMode.Zoom
                .Cursor = Cursors.Hand
                ' The Tag carries the witness ID, which VictimImage_Click copies into UserAnswer.
                .Tag = R("victimId")
            End With

            ' ラベルプロパティの設定
            With Lbls(n)
                .AutoSize = False
                .Width = 80
                .Height = 30
                .TextAlign = ContentAlignment.MiddleLeft
            End With

            ' イベントハンドラの設定
            AddHandler Victims(n).MouseEnter, AddressOf VictimImage_MouseEnter
            AddHandler Victims(n).MouseLeave, AddressOf VictimImage_MouseLeave
            AddHandler Victims(n).Paint, AddressOf VictimImage_Paint
            AddHandler Victims(n).Click, AddressOf VictimImage_Click

            ' 初期値の設定
            Victims(n).Image = StageSelect.ScData.GetVictimImage(StageId, R("victimId"))
            Lbls(n).Text = R("name")

            ' 座標の設定
            Victims(n).Top = 0
            ' Each column is an 80-pixel picture plus a 10-pixel gap. For example, seq 2 (n = 1)
            ' starts at Left 90.
            Victims(n).Left = n * 90
            ' Each label sits directly under its 80-pixel-high picture.
            Lbls(n).Top = 80
            Lbls(n).Left = n * 90

            ' パネルへの追加
            pnlVictims.Controls.Add(Victims(n))
            pnlVictims.Controls.Add(Lbls(n))

            ' Viewの更新
            Me.Refresh()
        Next
    End Sub

    ''' <summary>指定されたIDのデータで改めて画面を表示する</summary>
    ''' <param name="StgId">新しいステージID</param>
    Private Sub ReloadData(StgId As String)

        ' 初期化
        StageId = StgId
        ' Repeats the constructor's lookups for the new stage ID; ScenarioId stays unchanged.
        StageData = StageSelect.ScData.DataSet.Tables("stages").AsEnumerable.Where(Function(r) r("id") = StgId).Single
        VictimData = StageSelect.ScData.DataSet.Tables("victims").AsEnumerable.Where(Function(r) r("stageId") = StgId).AsDataView.ToTable
        SpeechData = StageSelect.ScData.DataSet.Tables("speeches").AsEnumerable.Where(Function(r) r("stageId") = StgId).AsDataView.ToTable

        ' パネルクリア
        ' Clear only takes the old stage's controls out of the panels, so they and their pictures
        ' are disposed here.
        For Each Old In pnlSpeechLists.Controls.OfType(Of SpeechLine).ToArray()
            Old.VictimImage.Dispose()
            Old.Dispose()
        Next
        ' This loop disposes labels as well as pictures; only pictures own an image to release
        ' first.
        For Each Old In pnlVictims.Controls.OfType(Of Control).ToArray()
            If TypeOf Old Is PictureBox Then CType(Old, PictureBox).Image.Dispose()
            Old.Dispose()
        Next
        pnlSpeechLists.Controls.Clear()
        pnlVictims.Controls.Clear()
        ' No witness of the new stage is picked yet, so 解答 waits for a picture click again.
        btnAnswer.Enabled = False

        ' コントロール初期処理呼出し
        InitControls()

    End Sub

End Class
