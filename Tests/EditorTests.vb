Imports System.IO
Imports URTheLiarEditor

''' <summary>
''' The tests drive the editor's real forms through Helpers. Tests that touch files first empty the
''' EditorProjects folder, so projects left by earlier tests never show in the lists.
''' </summary>
Public Class EditorTests

    ''' <summary>
    ''' The folder beside the exe where the editor keeps its projects; the tests read and write
    ''' project files there directly.
    ''' </summary>
    Private ReadOnly ProjectsDir As String = Path.Combine(Application.StartupPath, "EditorProjects")

    ''' <summary>The Start form the program runs on: Menu hides and shows this instance.</summary>
    Private ReadOnly Property MainForm As URTheLiarEditor.Start
        Get
            ' A New Start would be another object, so the checks on whether Start is hidden or
            ' visible need this default instance.
            Return URTheLiarEditor.My.MyProject.Forms.Start
        End Get
    End Property

    ''' <summary>
    ''' Writes a project as Start does for a new one, with the given stage ids, and opens it as Menu
    ''' does, so the forms' ProjData is this project.
    ''' </summary>
    Private Function OpenProject(Name As String, ParamArray StageIds As String()) As EditorProjects
        ' Emptying the folder first leaves this project as the only one the editor can list.
        EmptyFolder("EditorProjects")
        Dim p As New EditorProjects
        For i = 0 To StageIds.Length - 1
            ' The columns are id, seq, title, class and five empty texts; seq counts from 1, so
            ' stage ids ("ST0001", "ST0002") get seq 1 and 2 and titles 問題1 and 問題2.
            p.DataSet.Tables("stages").Rows.Add(StageIds(i), i + 1, "問題" & (i + 1), 0, "", "", "", "", "")
        Next
        p.Save(Name & ".URTLproj")
        ' Creating a Menu for the name loads the file into the shared Menu.ProjData; the form is
        ' disposed at once, but that data stays for the forms the test opens later.
        Call New URTheLiarEditor.Menu(Name).Dispose()
        Return URTheLiarEditor.Menu.ProjData
    End Function

    ''' <summary>Adds a witness row as VictimEdit does, without the form.</summary>
    Private Sub AddVictim(p As EditorProjects, StageId As String, VictimId As String, Name As String, Optional ImageFile As String = "")
        ' seq is the stage's current witness count plus one, so witnesses added one by one get 1,
        ' 2, 3.
        Dim seq = p.GetAllVictimsByStageId(StageId).Length + 1
        p.DataSet.Tables("victims").Rows.Add(StageId, VictimId, seq, Name, ImageFile)
    End Sub

    <Fact>
    Public Sub StartListsProjects()
        EmptyFolder("EditorProjects")
        Dim p As New EditorProjects
        p.UpdateProjectInfo({"題名", "作者", "", ""})
        p.DataSet.Tables("stages").Rows.Add("ID0001", 1, "問題", 0, "", "", "", "", "")
        p.Save("proj.URTLproj")
        Using f As New URTheLiarEditor.Start
            f.Show()
            ' A row shows the file name, the title and the number of stages, here "1" for the
            ' single stage row.
            Assert.Equal({"proj.URTLproj", "題名", "1"}, Rows(f.lvwProjects)(0))
            ' A copy made after the form has loaded appears only if Refresh reads the folder
            ' again.
            File.Copy(Path.Combine(ProjectsDir, "proj.URTLproj"), Path.Combine(ProjectsDir, "copy.URTLproj"))
            f.btnRefresh.PerformClick()
            Assert.Equal(2, f.lvwProjects.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub NewProjectAsksForAName()
        EmptyFolder("EditorProjects")
        Dim start = MainForm
        start.Show()
        Dim refused As New List(Of String), menuFile = "", startHidden As Boolean

        ' Nothing answers Cancel. No message-box answer is queued for Cancel or the empty name, so
        ' the test expects both to end quietly; "a/b" is refused with exactly one message box, and
        ' no file is written.
        AnswerInputBox(Nothing)
        start.btnNew.PerformClick()
        AnswerInputBox("")
        start.btnNew.PerformClick()
        AnswerInputBox("a/b")
        AnswerMsgBox("OK", refused)
        start.btnNew.PerformClick()
        Assert.Empty(Directory.GetFiles(ProjectsDir))
        Assert.Single(refused)

        AnswerInputBox("quiz")
        ' The handler runs while Menu is open, records its file name and whether Start is hidden,
        ' then presses Back so btnNew's click can return.
        WhenShown(Of URTheLiarEditor.Menu)(Sub(m)
                                               menuFile = m.txtProjFileName.Text
                                               startHidden = Not start.Visible
                                               m.btnBack.PerformClick()
                                           End Sub)
        start.btnNew.PerformClick()
        Assert.Equal("quiz.URTLproj", menuFile)
        Assert.True(startHidden)
        Assert.True(start.Visible)
        ' A new project lists with an empty title and 0 stages.
        Assert.Equal({"quiz.URTLproj", "", "0"}, Rows(start.lvwProjects)(0))

        ' The name of a project that is there already is refused, and that project is kept.
        Dim kept As New EditorProjects("quiz.URTLproj")
        kept.UpdateProjectInfo({"題名", "", "", ""})
        kept.Save("quiz.URTLproj")
        AnswerInputBox("quiz")
        AnswerMsgBox("OK", refused)
        ' If Menu opens anyway, this closes it so the test cannot hang; the timer is stopped
        ' afterwards so it cannot act on a Menu in a later test.
        Dim closeMenu = WhenShown(Of URTheLiarEditor.Menu)(Sub(m) m.btnBack.PerformClick())
        start.btnNew.PerformClick()
        closeMenu.Stop()
        Assert.Equal(2, refused.Count)
        Assert.Equal("題名", New EditorProjects("quiz.URTLproj").GetProjectInfo("title"))
        start.Close()
    End Sub

    <Fact>
    Public Sub EditSavesProjectInfoAndListShowsIt()
        OpenProject("quiz", "ST0001")
        Dim start = MainForm
        start.Show()
        Dim reopened As String() = Nothing
        ' Edit opens the selected project, so a row must be selected first.
        start.lvwProjects.Items(0).Selected = True
        ' Each ScenarioInfoEdit handler is queued just before the click that opens it: a handler
        ' acts on the first visible form of its type, so two queued together could both act on the
        ' first form.
        WhenShown(Of URTheLiarEditor.Menu)(
            Sub(m)
                WhenShown(Of ScenarioInfoEdit)(Sub(i)
                                                   i.txtTitle.Text = "題名"
                                                   i.txtAuthor.Text = "作者"
                                                   i.txtComment.Text = "説明"
                                                   i.btnSave.PerformClick()
                                               End Sub)
                ' picEditProjInfo is a PictureBox with no PerformClick, so ClickOn raises its
                ' Click.
                ClickOn(m.picEditProjInfo)
                WhenShown(Of ScenarioInfoEdit)(Sub(i)
                                                   ' The second opening reads the values back, showing
                                                   ' that the first Save stored them.
                                                   reopened = {i.txtTitle.Text, i.txtAuthor.Text, i.txtComment.Text}
                                                   i.btnSave.PerformClick()
                                               End Sub)
                ClickOn(m.picEditProjInfo)
                m.btnBack.PerformClick()
            End Sub)
        start.btnEdit.PerformClick()
        Assert.False(start.btnEdit.Enabled)
        Assert.Equal({"題名", "作者", "説明"}, reopened)
        ' After Back, the list shows the new title, so Start reloads its rows when Menu closes.
        Assert.Equal({"quiz.URTLproj", "題名", "1"}, Rows(start.lvwProjects)(0))
        Assert.Equal("作者", New EditorProjects("quiz.URTLproj").GetProjectInfo("author"))
        start.Close()
    End Sub

    <Fact>
    Public Sub StageListAddsEditsMovesAndDeletes()
        ' No stage ids are given, so the list starts empty.
        OpenProject("quiz")
        Dim added As String()() = Nothing, moved As String()() = Nothing, kept As String()() = Nothing, deleted As String()() = Nothing
        Using m As New URTheLiarEditor.Menu("quiz")
            m.Show()
            WhenShown(Of StageList)(
                Sub(l)
                    WhenShown(Of StageEdit)(Sub(e)
                                                e.txtTitle.Text = "一"
                                                e.btnSave.PerformClick()
                                            End Sub)
                    l.btnNew.PerformClick()
                    WhenShown(Of StageEdit)(Sub(e)
                                                e.txtTitle.Text = "二"
                                                ' Class index 2 shows as three filled and two empty
                                                ' stars: 2 + 1 = 3 of ★ and 4 - 2 = 2 of ☆.
                                                e.cmbClass.SelectedIndex = 2
                                                e.btnSave.PerformClick()
                                            End Sub)
                    l.btnNew.PerformClick()
                    ' Editing the first row renames 一 to 壱 in place; its seq and class stay.
                    l.lvwStages.Items(0).Selected = True
                    WhenShown(Of StageEdit)(Sub(e)
                                                e.txtTitle.Text = "壱"
                                                e.btnSave.PerformClick()
                                            End Sub)
                    l.btnEdit.PerformClick()
                    added = Rows(l.lvwStages)

                    ' Trace from [壱, 二]: Down on row 0 gives [二, 壱], Up on row 1 gives [壱, 二], and
                    ' Up on row 1 again gives [二, 壱], with seq renumbered 1 and 2.
                    l.lvwStages.Items(0).Selected = True
                    l.btnDown.PerformClick()
                    l.lvwStages.Items(1).Selected = True
                    l.btnUp.PerformClick()
                    l.lvwStages.Items(1).Selected = True
                    l.btnUp.PerformClick()
                    moved = Rows(l.lvwStages)

                    l.lvwStages.Items(0).Selected = True
                    ' Answering No must leave the list as it was; the Yes that follows deletes 二
                    ' and renumbers 壱 to seq 1.
                    AnswerMsgBox("No")
                    l.btnDelete.PerformClick()
                    kept = Rows(l.lvwStages)
                    l.lvwStages.Items(0).Selected = True
                    AnswerMsgBox("Yes")
                    l.btnDelete.PerformClick()
                    deleted = Rows(l.lvwStages)
                    ' Only Save writes the file, which is then read back to find the single stage
                    ' 壱.
                    l.btnSave.PerformClick()
                End Sub)
            ' StageList opens from this picture, and the queued handler runs inside it.
            ClickOn(m.picEditStages)
        End Using
        Assert.Equal({({"1", "壱", "★☆☆☆☆"}), ({"2", "二", "★★★☆☆"})}, added)
        Assert.Equal({({"1", "二", "★★★☆☆"}), ({"2", "壱", "★☆☆☆☆"})}, moved)
        Assert.Equal(moved, kept)
        Assert.Equal({({"1", "壱", "★☆☆☆☆"})}, deleted)
        Dim saved = New EditorProjects("quiz.URTLproj").DataSet.Tables("stages")
        Assert.Equal("壱", saved.Rows.Cast(Of DataRow).Single()("title"))
    End Sub

    <Fact>
    Public Sub StageEditShowsListsAndKeepsExplanationOnlyWhenChecked()
        Dim p = OpenProject("quiz", "ST0001")
        AddVictim(p, "ST0001", "V1", "太郎")
        ' Speech rows hold stage id, seq, witness id and content.
        p.DataSet.Tables("speeches").Rows.Add("ST0001", 1, "V1", "見ていない")
        Dim lists As String() = Nothing, enabledWhenOff As Boolean, enabledWhenOn As Boolean
        Using e As New StageEdit("ST0001")
            e.Show()
            ' The witness list shows names and the statement list shows contents, so the two lists
            ' together read {"太郎", "見ていない"}.
            lists = e.lstVictims.Items.Cast(Of String).Concat(e.lstSpeeches.Items.Cast(Of String)).ToArray
            ' The explanation box is enabled only while the post-answer box is checked.
            enabledWhenOff = e.txtPostText.Enabled
            e.chkPostAnswer.Checked = True
            enabledWhenOn = e.txtPostText.Enabled
            e.txtTitle.Text = "事件"
            e.cmbClass.SelectedIndex = 4
            e.txtIntroduction.Text = "導入"
            e.txtPostText.Text = "解説"
            e.btnSave.PerformClick()
        End Using
        Assert.Equal({"太郎", "見ていない"}, lists)
        Assert.False(enabledWhenOff)
        Assert.True(enabledWhenOn)
        Dim row = New EditorProjects("quiz.URTLproj").GetSingleRowFromStages("ST0001")
        ' cmbClass index 4 is stored as class 4.
        Assert.Equal({"事件", "4", "導入", "解説"}, {row("title"), row("class"), row("introduction"), row("postText")}.Select(Function(v) v.ToString))

        Using e As New StageEdit("ST0001")
            e.Show()
            Assert.True(e.chkPostAnswer.Checked)
            Assert.Equal("解説", e.txtPostText.Text)
            e.chkPostAnswer.Checked = False
            e.btnSave.PerformClick()
        End Using
        ' p is the same object the form edits, so unchecking the box and saving leaves postText
        ' empty in memory, not only in the file.
        Assert.Equal("", p.GetSingleRowFromStages("ST0001")("postText"))
    End Sub

    <Fact>
    Public Sub WitnessesAreAddedMovedMarkedAndDeletedInTheSecondStage()
        Dim p = OpenProject("quiz", "ST0001", "ST0002")
        AddVictim(p, "ST0001", "V1", "一郎")
        AddVictim(p, "ST0001", "V2", "二郎")
        Dim order As New List(Of String()), final As String()() = Nothing, listed As String() = Nothing
        ' A witness left selected in the first stage's editor must not carry over to the second.
        Using e As New StageEdit("ST0001")
            e.Show()
            ' Selecting a witness and saving in the first stage sets up the state that must not
            ' reach the second stage.
            WhenShown(Of VictimEdit)(Sub(v)
                                         v.lvwVictims.Items(1).Selected = True
                                         v.btnSave.PerformClick()
                                     End Sub)
            e.btnEditVictims.PerformClick()
        End Using
        Using e As New StageEdit("ST0002")
            e.Show()
            WhenShown(Of VictimEdit)(
                Sub(v)
                    Dim Names = Function() Rows(v.lvwVictims).Select(Function(r) r(1)).ToArray
                    ' The three names are added in order, giving [A, B, C].
                    For Each name In {"A", "B", "C"}
                        v.txtName.Text = name
                        v.btnNew.PerformClick()
                    Next
                    ' Trace: Up on row 2 gives [A, C, B], Down on row 1 gives [A, B, C], Down on
                    ' row 0 gives [B, A, C]; each step is recorded.
                    v.lvwVictims.Items(2).Selected = True
                    v.btnUp.PerformClick()
                    order.Add(Names())
                    v.lvwVictims.Items(1).Selected = True
                    v.btnDown.PerformClick()
                    order.Add(Names())
                    v.lvwVictims.Items(0).Selected = True
                    v.btnDown.PerformClick()
                    order.Add(Names())

                    v.lvwVictims.Items(0).Selected = True
                    ' B becomes the liar: its row gets ○ in the third column, and its id is saved
                    ' as the stage's correctId.
                    v.btnMakeLiar.PerformClick()
                    v.lvwVictims.Items(2).Selected = True
                    v.txtName.Text = "C2"
                    ' Edit renames the selected row 2 from C to C2.
                    v.btnEdit.PerformClick()
                    v.lvwVictims.Items(1).Selected = True
                    AnswerMsgBox("Yes")
                    ' Row 1 is A; deleting it leaves [B, C2], renumbered 1 and 2.
                    v.btnDelete.PerformClick()
                    final = Rows(v.lvwVictims)
                    v.btnSave.PerformClick()
                End Sub)
            e.btnEditVictims.PerformClick()
            listed = e.lstVictims.Items.Cast(Of String).ToArray
            e.btnSave.PerformClick()
        End Using
        Assert.Equal({({"A", "C", "B"}), ({"A", "B", "C"}), ({"B", "A", "C"})}, order)
        Assert.Equal({({"1", "B", "○"}), ({"2", "C2", ""})}, final)
        Assert.Equal({"B", "C2"}, listed)
        Dim saved As New EditorProjects("quiz.URTLproj")
        Dim liar = saved.GetSingleRowFromStages("ST0002")("correctId")
        Assert.Equal("B", saved.GetSingleRowFromVictims("ST0002", liar)("name"))
        ' The first stage's witnesses stay as they were, in their own order.
        Assert.Equal({"一郎", "二郎"}, saved.GetAllVictimsByStageId("ST0001").Select(Function(r) r("name")))
    End Sub

    <Fact>
    Public Sub StatementsAreAddedMovedUpdatedAndDeleted()
        Dim p = OpenProject("quiz", "ST0001", "ST0002")
        AddVictim(p, "ST0001", "V0", "次郎")
        p.DataSet.Tables("speeches").Rows.Add("ST0001", 1, "V0", "別の問題")
        AddVictim(p, "ST0002", "V1", "太郎")
        AddVictim(p, "ST0002", "V2", "花子")
        Dim moved As String()() = Nothing, final As String()() = Nothing
        Using e As New StageEdit("ST0001")
            e.Show()
            ' A statement left selected in the first stage's editor must not carry over to the
            ' second.
            WhenShown(Of SpeechEdit)(Sub(s)
                                         s.lvwSpeeches.Items(0).Selected = True
                                         s.btnSave.PerformClick()
                                     End Sub)
            e.btnEditSpeeches.PerformClick()
        End Using
        Using e As New StageEdit("ST0002")
            e.Show()
            WhenShown(Of SpeechEdit)(
                Sub(s)
                    ' Each pair is the witness combo index (0 is 太郎, 1 is 花子, in witness order)
                    ' and the content, giving [太郎 一, 花子 二, 太郎 三].
                    For Each t In {({"0", "一"}), ({"1", "二"}), ({"0", "三"})}
                        s.cmbVictim.SelectedIndex = CInt(t(0))
                        s.txtContent.Text = t(1)
                        s.btnNew.PerformClick()
                    Next
                    ' Up on row 2 moves 太郎 三 above 花子 二.
                    s.lvwSpeeches.Items(2).Selected = True
                    s.btnUp.PerformClick()
                    moved = Rows(s.lvwSpeeches)
                    ' Row 0 is changed to 花子 壱, then row 1 (太郎 三) is deleted, leaving [花子 壱, 花子
                    ' 二].
                    s.lvwSpeeches.Items(0).Selected = True
                    s.cmbVictim.SelectedIndex = 1
                    s.txtContent.Text = "壱"
                    s.btnEdit.PerformClick()
                    s.lvwSpeeches.Items(1).Selected = True
                    AnswerMsgBox("Yes")
                    s.btnDelete.PerformClick()
                    final = Rows(s.lvwSpeeches)
                    s.btnSave.PerformClick()
                End Sub)
            e.btnEditSpeeches.PerformClick()
        End Using
        Assert.Equal({({"1", "太郎", "一"}), ({"2", "太郎", "三"}), ({"3", "花子", "二"})}, moved)
        Assert.Equal({({"1", "花子", "壱"}), ({"2", "花子", "二"})}, final)
        ' Only the two remaining statements of the second stage are saved.
        Assert.Equal(2, New EditorProjects("quiz.URTLproj").GetAllSpeechesByStageId("ST0002").Length)
    End Sub

    <Fact>
    Public Sub BrowseCopiesPictureUnderAFreeNameAndPreviewSizesItByKind()
        OpenProject("quiz", "ST0001")
        Dim picture = Path.Combine(Application.StartupPath, "pic.png")
        ' An 8×5 picture, so the preview sizes asserted below cannot come from the picture itself.
        File.WriteAllBytes(picture, PngBytes(8, 5))
        Dim names As New List(Of String), previews As New List(Of Size)
        Using i As New ScenarioInfoEdit, v As New VictimEdit
            ' The same file goes through both selectors: the first copy keeps the name pic.png,
            ' and the second finds that name taken in quiz.files and gets pic[0].png.
            For Each sel In {i.imgselTitle, v.imgselVictim}
                sel.FindForm.Show()
                ' ProjName decides which project's .files folder receives the copy.
                sel.ProjName = "quiz"
                AnswerFileDialog(sel.ofdImageFile, picture)
                sel.btnBrowse.PerformClick()
                names.Add(sel.FileName)
                sel.btnPreview.PerformClick()
                ' The preview window is sized by the kind of picture, 480×300 for a title and
                ' 80×80 for a witness.
                Dim pw = Application.OpenForms.OfType(Of PreviewImage).Single
                previews.Add(pw.picMain.ClientSize)
                pw.Close()
            Next
        End Using
        Assert.Equal({"pic.png", "pic[0].png"}, names)
        Assert.Equal({New Size(480, 300), New Size(80, 80)}, previews)
        Assert.True(File.Exists(Path.Combine(ProjectsDir, "quiz.files", "pic[0].png")))
    End Sub

    <Fact>
    Public Sub ExportIsRefusedWithTheListOfErrors()
        Dim p = OpenProject("quiz", "ST0001")
        p.Save("quiz.URTLproj")
        Dim errors As String()() = Nothing, status = ""
        Dim target = Path.Combine(Application.StartupPath, "refused.URTLSc")
        ' Deleting any earlier output means the final File.Exists check reflects only this run.
        File.Delete(target)
        Using m As New URTheLiarEditor.Menu("quiz")
            m.Show()
            AnswerFileDialog(m.sfdScenarioFile, target)
            ' Match waits until Close is enabled, when conversion has ended, before reading the
            ' error list and the status.
            WhenShown(Of ConvertProgressDialog)(Sub(c)
                                                    errors = Rows(c.lvwErrors)
                                                    status = c.labStatus.Text
                                                    c.btnClose.PerformClick()
                                                End Sub, Function(c) c.btnClose.Enabled)
            ClickOn(m.picExportScenario)
        End Using
        ' The default project lacks basic info, a liar, witnesses and statements, and each lack is
        ' listed against 基本情報 or the stage's title.
        Assert.Equal({({"基本情報", "基本情報が未設定"}),
                      ({"問題1", "正解（嘘つき）が未設定"}),
                      ({"問題1", "証言者が未設定（0件）"}),
                      ({"問題1", "証言が未設定（0件）"})}, errors)
        Assert.Equal("データエラーがあるためファイル出力できませんでした。", status)
        Assert.False(File.Exists(target))
    End Sub

    <Fact>
    Public Sub ExportWritesAScenarioThePlayerReadsWithItsPictures()
        Dim p = OpenProject("quiz", "ST0001")
        ' Pictures go into the project's .files folder, where the export reads them.
        Directory.CreateDirectory(Path.Combine(ProjectsDir, "quiz.files"))
        File.WriteAllBytes(Path.Combine(ProjectsDir, "quiz.files", "title.png"), PngBytes(48, 30))
        File.WriteAllBytes(Path.Combine(ProjectsDir, "quiz.files", "face.png"), PngBytes(8, 8))
        p.UpdateProjectInfo({"題名", "作者", "説明", "title.png"})
        AddVictim(p, "ST0001", "V1", "太郎", "face.png")
        ' 花子 has no picture; the test expects the player to return an 80×80 image for that
        ' witness.
        AddVictim(p, "ST0001", "V2", "花子")
        p.DataSet.Tables("speeches").Rows.Add("ST0001", 1, "V2", "見た")
        ' The liar is set directly on the stage row, in place of VictimEdit's button.
        p.GetSingleRowFromStages("ST0001")("correctId") = "V2"
        ' The output goes into the Scenarios folder, because the player's Scenario opens it by
        ' file name alone.
        Dim target = Path.Combine(EmptyFolder("Scenarios"), "quiz.URTLSc")
        Dim status = ""
        ' The dialog is shown modally, and the queued handler runs inside its message loop once
        ' Close is enabled.
        Using c As New ConvertProgressDialog(target)
            WhenShown(Of ConvertProgressDialog)(Sub(d)
                                                    status = d.labStatus.Text
                                                    d.btnClose.PerformClick()
                                                End Sub, Function(d) d.btnClose.Enabled)
            c.ShowDialog()
        End Using
        Assert.Equal("出力完了", status)

        ' Reading the file with the player's Scenario class checks that both programs agree on the
        ' format.
        Dim sc As New YouAreTheLiar.Scenario("quiz.URTLSc")
        Assert.Equal({"題名", "作者", "説明"}, {"title", "author", "comment"}.Select(Function(c) sc.GetScenarioInfo(c)))
        Assert.Equal(New Size(48, 30), sc.GetScenarioImage.Size)
        Assert.Equal(New Size(8, 8), sc.GetVictimImage("ST0001", "V1").Size)
        Assert.Equal(New Size(80, 80), sc.GetVictimImage("ST0001", "V2").Size)
        Assert.Equal("V2", sc.DataSet.Tables("stages").Rows(0)("correctId"))
        Assert.Equal("見た", sc.DataSet.Tables("speeches").Rows(0)("content"))
    End Sub

    <Fact>
    Public Sub SeqFollowsMovesAndDeletesInASecondStage()
        Dim p As New EditorProjects
        Dim speeches = p.DataSet.Tables("speeches")
        ' The rows of ST0001 and ST0003 surround the stage under test, and must be unchanged at
        ' the end.
        speeches.Rows.Add("ST0001", 1, "V0", "x")
        For i = 1 To 4
            speeches.Rows.Add("ST0002", i, "V1", "s" & i)
        Next
        speeches.Rows.Add("ST0003", 1, "V0", "y")
        Dim Contents = Function(id As String) p.GetAllSpeechesByStageId(id).Select(Function(r) r("seq") & r("content")).ToArray

        ' The first number is the row's 0-based position (3 is s4), and the second is the shift;
        ' ReSeqSpeeches then renumbers seq from 1.
        p.MoveSpeechRow("ST0002", 3, -1)
        p.ReSeqSpeeches("ST0002")
        Assert.Equal({"1s1", "2s2", "3s4", "4s3"}, Contents("ST0002"))
        ' From [s1, s2, s4, s3], shifting s4 down by two from position 2 leaves it last.
        p.MoveSpeechRow("ST0002", 2, 2)
        p.ReSeqSpeeches("ST0002")
        Assert.Equal({"1s1", "2s2", "3s3", "4s4"}, Contents("ST0002"))
        ' Shifting s1 down by two from position 0 is expected to put it second, not third.
        p.MoveSpeechRow("ST0002", 0, 2)
        p.ReSeqSpeeches("ST0002")
        Assert.Equal({"1s2", "2s1", "3s3", "4s4"}, Contents("ST0002"))
        ' The expected result drops s1, the row with seq 2, not the third row s3.
        p.DeleteSingleSpeech("ST0002", 2)
        p.ReSeqSpeeches("ST0002")
        Assert.Equal({"1s2", "2s3", "3s4"}, Contents("ST0002"))
        Assert.Equal({"1x"}, Contents("ST0001"))
        Assert.Equal({"1y"}, Contents("ST0003"))
    End Sub

    <Fact>
    Public Sub GenerateIdStringMakesIdsOfLettersAndDigits()
        Dim ids = Enumerable.Range(1, 50).Select(Function(i) GenerateIdString()).ToList
        ' With no argument, each id is six letters or digits; the argument sets the length.
        Assert.All(ids, Sub(id) Assert.Matches("^[A-Za-z0-9]{6}$", id))
        Assert.Equal(10, GenerateIdString(10).Length)
        Assert.Equal("", GenerateIdString(0))
    End Sub

    <Fact>
    Public Sub SortTableSortsACopyByNumber()
        Dim t As New DataTable
        t.Columns.Add("seq", GetType(Integer))
        For Each n In {10, 2, 9}
            t.Rows.Add(n)
        Next
        ' Sorting is numeric (2, 9, 10 rather than text order), "DESC" reverses it, and the source
        ' table keeps its own order.
        Assert.Equal({2, 9, 10}, SortTable(t, {"seq"}).Rows.Cast(Of DataRow).Select(Function(r) CInt(r("seq"))))
        Assert.Equal({10, 9, 2}, SortTable(t, {"seq", "DESC"}).Rows.Cast(Of DataRow).Select(Function(r) CInt(r("seq"))))
        Assert.Equal({10, 2, 9}, t.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("seq"))))
    End Sub

    <Fact>
    Public Sub F1AsksTheHelpViewerForEachScreensTopic()
        OpenProject("quiz", "ST0001")
        ' Eight screens each press F1 once, so the helper waits for eight logged arguments.
        Dim asked = HelpViewerArguments(8, Sub()
                                               ' ConvertProgressDialog gets a file name but is
                                               ' never shown, so F1 is tested without any export.
                                               Using s As New URTheLiarEditor.Start, m As New URTheLiarEditor.Menu("quiz"), i As New ScenarioInfoEdit, l As New StageList,
                                                     e As New StageEdit("ST0001"), v As New VictimEdit, p As New SpeechEdit, c As New ConvertProgressDialog("x.URTLSc")
                                                   For Each f As Form In {s, m, i, l, e, v, p, c}
                                                       PressKey(f, Keys.F1)
                                                   Next
                                               End Using
                                           End Sub)
        Dim topics = {"031_projectlist.html", "032_menu.html", "033_scenarioinfo.html", "034_stagelist.html",
                      "035_stageedit.html", "036_victimedit.html", "037_speechedit.html", "038_howtodeploy.html"}
        ' The viewer receives the help file and the topic joined by "::/"; the log comes back
        ' sorted, and the topics are listed in that order.
        Assert.Equal(topics.Select(Function(t) "YouAreTheLiar.chm::/" & t), asked)
        ' Every topic the screens ask for must exist as a page in the shipped help file.
        Assert.Subset(HelpFilePages.ToHashSet, topics.ToHashSet)
    End Sub

End Class
