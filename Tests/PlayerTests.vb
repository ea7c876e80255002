Imports System.IO
Imports YouAreTheLiar

''' <summary>
''' Drives the player's forms the way a user would: it writes scenario files, opens a form, clicks
''' its controls, and checks the resulting text, colours and records.
''' </summary>
Public Class PlayerTests

    <Fact>
    Public Sub StartListsScenariosShowsInfoAndReloads()
        ' Emptying the folder first means the combo lists only the scenarios this test writes, so
        ' the exact one-item comparison can hold.
        EmptyFolder("Scenarios")
        SaveScenario("a.URTLSc", "タイトルA")
        Using f As New Start
            f.Show()
            ' The combo's items are DataRowView rows read through their "title" column; with
            ' nothing selected yet, Next stays disabled.
            Assert.Equal({"タイトルA"}, f.cmbScenarios.Items.Cast(Of DataRowView).Select(Function(r) r("title")))
            Assert.False(f.btnNext.Enabled)

            f.cmbScenarios.SelectedIndex = 0
            ' The info text joins the author line, the question count and the comment with CRLF.
            ' The default SaveScenario call gives two stages, so the count reads 2問, and the
            ' author and comment values contain the title.
            Assert.Equal("作者：作者タイトルA" & vbCrLf & "問題数：2問" & vbCrLf & "コメントタイトルA", f.txtScenarioInfo.Text)
            Assert.True(f.btnNext.Enabled)

            ' A second file written while the form is open shows up only after Refresh, which
            ' shows the list is read again rather than kept from the first load.
            SaveScenario("b.URTLSc", "タイトルB", 1)
            f.btnRefreshList.PerformClick()
            ' The titles are sorted before comparing because the test does not rely on the order
            ' the refreshed list uses.
            Assert.Equal({"タイトルA", "タイトルB"}, f.cmbScenarios.Items.Cast(Of DataRowView).Select(Function(r) r("title")).OrderBy(Function(t) t))
            ' Refreshing drops the selection, so Next is disabled again and the info box is blank.
            Assert.False(f.btnNext.Enabled)
            Assert.Equal("", f.txtScenarioInfo.Text)
        End Using
    End Sub

    ''' <summary>
    ''' The statistics file sits beside the executable; tests delete it so that they start with no
    ''' record.
    ''' </summary>
    Private ReadOnly StatPath As String = Path.Combine(Application.StartupPath, "Statistics.URTLstat")

    <Fact>
    Public Sub NextOpensStageListWithRecord()
        EmptyFolder("Scenarios")
        ' With the file gone, the final assertion shows that opening the stage list creates it.
        File.Delete(StatPath)
        SaveScenario("a.URTLSc", "タイトルA")
        Dim caption As String = Nothing, list As String()() = Nothing, closed As Boolean
        Using f As New Start
            f.Show()
            f.cmbScenarios.SelectedIndex = 0
            ' The handler is registered before the click that opens the stage list, so the checks
            ' run while that form is shown; closed is captured inside because the form is gone
            ' once the click returns.
            WhenShown(Of StageSelect)(Sub(s)
                                          caption = s.Text
                                          list = Rows(s.lvwStages)
                                          s.btnBack.PerformClick()
                                          closed = Not s.Visible
                                      End Sub)
            f.btnNext.PerformClick()
        End Using
        Assert.Equal("嘘つきが一人 [タイトルA]", caption)
        ' The columns are number, name, difficulty as filled stars out of five, and the record,
        ' which is 未解答 because no statistics exist yet.
        Assert.Equal({"1", "問題1", "★☆☆☆☆", "未解答"}, list(0))
        Assert.Equal({"2", "問題2", "★★☆☆☆", "未解答"}, list(1))
        Assert.True(closed)
        Assert.True(File.Exists(StatPath))
    End Sub

    <Fact>
    Public Sub StartOpensStageWithStatementsAndWitnesses()
        EmptyFolder("Scenarios")
        SaveScenario("a.URTLSc", "タイトルA")
        Dim title = "", stars = "", intro = "", speeches As String() = Nothing, witnesses As String() = Nothing
        Dim picked As Color, others As Color, answerEnabled As Boolean, closed As Boolean
        ' StageSelect is built straight from the file name, so the Start screen is skipped.
        Using s As New StageSelect("a.URTLSc")
            s.Show()
            ' Index 1 is the second stage, which is why the title reads No.2.
            s.lvwStages.Items(1).Selected = True
            WhenShown(Of StagePlay)(Sub(p)
                                        title = p.labTitle.Text
                                        stars = p.labClass.Text
                                        intro = p.txtIntroduction.Text
                                        ' Speech lines are ordered by Top and pictures and labels
                                        ' by Left, so the arrays follow screen order rather than
                                        ' control-collection order.
                                        speeches = p.pnlSpeechLists.Controls.OfType(Of SpeechLine).OrderBy(Function(l) l.Top).Select(Function(l) l.VictimName & ":" & l.SpeechContent).ToArray
                                        Dim pics = p.pnlVictims.Controls.OfType(Of PictureBox).OrderBy(Function(c) c.Left).ToArray
                                        witnesses = p.pnlVictims.Controls.OfType(Of Label).OrderBy(Function(c) c.Left).Select(Function(l) l.Text).ToArray
                                        ' Picking two witnesses in turn leaves only the last one
                                        ' highlighted yellow and returns the first to transparent;
                                        ' any pick enables Answer.
                                        ClickOn(pics(0))
                                        ClickOn(pics(2))
                                        picked = pics(2).BackColor
                                        others = pics(0).BackColor
                                        answerEnabled = p.btnAnswer.Enabled
                                        p.btnBack.PerformClick()
                                        closed = Not p.Visible
                                    End Sub)
            s.btnStart.PerformClick()
        End Using
        Assert.Equal("No.2　問題2", title)
        Assert.Equal("★★☆☆☆", stars)
        Assert.Equal("導入2", intro)
        Assert.Equal({"人物21:発言21", "人物22:発言22", "人物23:発言23"}, speeches)
        Assert.Equal({"人物21", "人物22", "人物23"}, witnesses)
        Assert.Equal(Color.Yellow, picked)
        Assert.Equal(Color.Transparent, others)
        Assert.True(answerEnabled)
        Assert.True(closed)
    End Sub

    <Fact>
    Public Sub AnswerWrongThenRightGoesOnAndRecords()
        EmptyFolder("Scenarios")
        File.Delete(StatPath)
        SaveScenario("a.URTLSc", "タイトルA")
        Dim results As New List(Of String), nextOffered As New List(Of Boolean), explanation = ""
        Dim secondTitle = "", answerAfterNext As Boolean
        Using s As New StageSelect("a.URTLSc")
            s.Show()
            s.lvwStages.Items(0).Selected = True
            WhenShown(Of StagePlay)(
                Sub(p)
                    ' The helper clicks the witness picture whose Tag equals the id, arranges for
                    ' the result dialog to be read and closed with the chosen button, then presses
                    ' Answer.
                    Dim Answer = Sub(VictimId As String, Button As Func(Of PostAnswer, Button))
                                     ClickOn(p.pnlVictims.Controls.OfType(Of PictureBox).Single(Function(c) CStr(c.Tag) = VictimId))
                                     WhenShown(Of PostAnswer)(Sub(a)
                                                                  results.Add(a.labResult.Text)
                                                                  nextOffered.Add(a.btnNext.Enabled)
                                                                  If a.txtPostText.Visible Then explanation = a.txtPostText.Text
                                                                  Button(a).PerformClick()
                                                              End Sub)
                                     p.btnAnswer.PerformClick()
                                 End Sub
                    ' On stage 1, S1V1 is wrong and Retry stays on the stage; S1V2 is right and
                    ' Next moves to stage 2, where S2V3 is wrong and Back returns to the list.
                    Answer("S1V1", Function(a) a.btnRetry)
                    Answer("S1V2", Function(a) a.btnNext)
                    secondTitle = p.labTitle.Text
                    ' After moving to the next stage no witness is picked, so Answer is disabled.
                    answerAfterNext = p.btnAnswer.Enabled
                    Answer("S2V3", Function(a) a.btnBack)
                End Sub)
            s.btnStart.PerformClick()
            ' Stage 1 reads 正解 despite the earlier miss, and stage 2 reads 不正解.
            Assert.Equal({"正解", "不正解"}, Rows(s.lvwStages).Select(Function(r) r(3)))
        End Using
        Assert.Equal({"不正解…", "正解！", "不正解…"}, results)
        ' Next is offered after both stage 1 answers, but not on stage 2, the last stage.
        Assert.Equal({True, True, False}, nextOffered)
        ' The explanation ends as 解説1, so the last time the dialog showed its explanation was on
        ' stage 1.
        Assert.Equal("解説1", explanation)
        Assert.Equal("No.2　問題2", secondTitle)
        Assert.False(answerAfterNext)
    End Sub

    <Fact>
    Public Sub StatisticsKeepsCorrectAndResetsAChangedScenario()
        File.Delete(StatPath)
        Dim stages = SaveScenario("s.URTLSc", "S").DataSet.Tables("stages")
        ' Merely constructing Statistics creates the file.
        Dim st As New Statistics
        Assert.True(File.Exists(StatPath))
        Assert.False(st.ExistsDataForScenario("s.URTLSc", stages))
        st.MakeDataForNewScenario("s.URTLSc", stages)
        ' Two wrong answers leave S1 at 1; for S2, a right answer followed by a wrong one leaves
        ' 2, so a right answer is never downgraded. Zero means no answer, as the reset shows.
        st.UpdateStat("s.URTLSc", "S1", False)
        st.UpdateStat("s.URTLSc", "S1", False)
        st.UpdateStat("s.URTLSc", "S2", True)
        st.UpdateStat("s.URTLSc", "S2", False)
        st.Save()

        ' A new instance reads only the saved file, which shows that Save persisted the records.
        Dim again As New Statistics
        Assert.Equal(1, again.GetStat("s.URTLSc", "S1"))
        Assert.Equal(2, again.GetStat("s.URTLSc", "S2"))
        Assert.True(again.ExistsDataForScenario("s.URTLSc", stages))

        ' The scenario file now holds three stages, so StageSelect makes its record anew.
        Dim three = SaveScenario("s.URTLSc", "S", 3).DataSet.Tables("stages")
        Assert.False(again.ExistsDataForScenario("s.URTLSc", three))
        again.MakeDataForNewScenario("s.URTLSc", three)
        ' Re-making the data resets every stage of the scenario to zero, including those that had
        ' records.
        Assert.Equal({0, 0, 0}, {"S1", "S2", "S3"}.Select(Function(id) again.GetStat("s.URTLSc", id)))
        again.Save()

        ' The record column of the stage list, and a right answer recorded as PostAnswer does.
        Dim listRecord = Function()
                             Using s As New StageSelect("s.URTLSc")
                                 s.Show()
                                 Return Rows(s.lvwStages).Select(Function(r) r(3)).ToArray
                             End Using
                         End Function
        ' Each answer uses its own Statistics instance and saves it, so listRecord sees the
        ' change.
        Dim answerRight = Sub(StageId As String)
                              Dim st2 As New Statistics
                              st2.UpdateStat("s.URTLSc", StageId, True)
                              st2.Save()
                          End Sub

        ' The same file with fewer stages: the third stage's record goes and a right answer stays.
        SaveScenario("s.URTLSc", "S")
        ' Both stages are unanswered because the earlier reset zeroed them before this rewrite.
        Assert.Equal({"未解答", "未解答"}, listRecord())
        answerRight("S2")
        Assert.Equal({"未解答", "正解"}, listRecord())

        ' The same count, but the second stage has a new id, as after a stage is deleted and added.
        Dim changed = SaveScenario("s.URTLSc", "S")
        ' Only the id of the second row changes, so the stage count matches but the id set does
        ' not.
        changed.DataSet.Tables("stages").Rows(1)("id") = "S9"
        changed.Save(Path.Combine(Application.StartupPath, "Scenarios", "s.URTLSc"))
        ' The new id S9 has no record, so it reads 未解答, and a right answer stored under it shows
        ' afterwards.
        Assert.Equal({"未解答", "未解答"}, listRecord())
        answerRight("S9")
        Assert.Equal({"未解答", "正解"}, listRecord())
    End Sub

    <Fact>
    Public Sub ScenarioFileIsEncryptedAndReadsBack()
        Dim sc = SaveScenario("r.URTLSc", "往復")
        Dim raw = File.ReadAllBytes(Path.Combine(Application.StartupPath, "Scenarios", "r.URTLSc"))
        ' The bytes decoded as UTF-8 do not contain the table name, so the saved file is not
        ' readable XML text.
        Assert.DoesNotContain("scenario_info", Text.Encoding.UTF8.GetString(raw))

        Dim back As New Scenario("r.URTLSc")
        Assert.Equal("往復", back.GetScenarioInfo("title"))
        ' Equal XML proves the data round-trips; the column type check below shows the schema
        ' survives too, not only the text.
        Assert.Equal(sc.DataSet.GetXml, back.DataSet.GetXml)
        Assert.Equal(GetType(Integer), back.DataSet.Tables("stages").Columns("seq").DataType)

        ' A damaged file fails to load and is then free again, so it can be written anew.
        File.WriteAllBytes(Path.Combine(Application.StartupPath, "Scenarios", "r.URTLSc"), raw.Take(100).ToArray)
        Assert.ThrowsAny(Of Exception)(Function() New Scenario("r.URTLSc"))
        SaveScenario("r.URTLSc", "往復")
    End Sub

    <Fact>
    Public Sub PicturesFallBackToNoImage()
        Dim sc = SaveScenario("i.URTLSc", "画像")
        ' PngBytes builds images of the given width and height, so the sizes read back identify
        ' the stored pictures.
        sc.DataSet.Tables("stages").Rows(0)("image") = PngBytes(4, 3)
        sc.DataSet.Tables("victims").Rows(0)("image") = PngBytes(2, 2)
        sc.Save(Path.Combine(Application.StartupPath, "Scenarios", "i.URTLSc"))
        Dim back As New Scenario("i.URTLSc")

        Assert.Equal(New Size(4, 3), back.GetStageImage("S1").Size)
        Assert.Equal(New Size(2, 2), back.GetVictimImage("S1", "S1V1").Size)
        ' When no image is stored, scenario, stage and post-answer pictures fall back to 480×300
        ' and witness pictures to 80×80, even for an unknown witness id.
        Assert.Equal(New Size(480, 300), back.GetScenarioImage.Size)
        Assert.Equal(New Size(480, 300), back.GetStageImage("S2").Size)
        Assert.Equal(New Size(480, 300), back.GetPostAnswerImage("S1").Size)
        Assert.Equal(New Size(80, 80), back.GetVictimImage("S1", "S1V2").Size)
        Assert.Equal(New Size(80, 80), back.GetVictimImage("S1", "none").Size)

        ' With scenario_info empty, the image still falls back and the title comes back as an
        ' empty string rather than an error.
        back.DataSet.Tables("scenario_info").Clear()
        Assert.Equal(New Size(480, 300), back.GetScenarioImage.Size)
        Assert.Equal("", back.GetScenarioInfo("title"))
    End Sub

    <Fact>
    Public Sub F1AsksTheHelpViewerForEachScreensTopic()
        SaveScenario("a.URTLSc", "タイトルA")
        ' The first argument is the number of help requests to capture; each of the four forms
        ' gets F1 once.
        Dim asked = HelpViewerArguments(4, Sub()
                                               Using s As New Start, l As New StageSelect("a.URTLSc"), p As New StagePlay("a.URTLSc", "S1"), a As New PostAnswer("S1V1")
                                                   For Each f As Form In {s, l, p, a}
                                                       PressKey(f, Keys.F1)
                                                   Next
                                               End Using
                                           End Sub)
        ' StagePlay and PostAnswer share the 024_stage topic.
        Dim topics = {"022_scenarioselect.html", "023_stagelist.html", "024_stage.html", "024_stage.html"}
        Assert.Equal(topics.Select(Function(t) "YouAreTheLiar.chm::/" & t), asked)
        ' Every requested topic must be one of the help file's pages.
        Assert.Subset(HelpFilePages.ToHashSet, topics.ToHashSet)
    End Sub

End Class
