Public Class Start

    ''' <summary>
    ''' ロード時、一覧の表示を行うなど
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Start_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshList()
    End Sub

    ''' <summary>
    ''' F1でヘルプを表示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Start_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        ' KeyPreview is on, so F1 reaches the form while a control has focus.
        If e.KeyData = Keys.F1 Then
            Help.ShowHelp(Me, "YouAreTheLiar.chm", "031_projectlist.html")
        End If
    End Sub


    ''' <summary>
    ''' 再読込ボタンクリック時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        btnEdit.Enabled = False
        RefreshList()
    End Sub

    ''' <summary>
    ''' 編集するボタンクリック時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        ' SelectedItems(0) is valid only because btnEdit is enabled only while a row is selected.
        Dim fname As String = lvwProjects.SelectedItems(0).Text
        ' Item text always ends in the .URTLproj extension from the search pattern, so only the
        ' text after the last dot is cut, e.g. "quiz.v2.URTLproj" gives "quiz.v2".
        OpenMenu(fname.Substring(0, fname.LastIndexOf(".")))
    End Sub

    ''' <summary>
    ''' 新規プロジェクト作成
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        Dim fname As String = InputBox("プロジェクトファイル名を入力してください", "新規プロジェクト作成")

        ' InputBox returns an empty string on Cancel, so Cancel and blank input both do nothing.
        If Not String.IsNullOrEmpty(fname) Then
            Dim invalidChars As Char() = IO.Path.GetInvalidFileNameChars()
            If fname.IndexOfAny(invalidChars) >= 0 Then
                MsgBox("ファイル名に使用できない文字が含まれています", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' A project of the same name is kept, not overwritten with an empty one.
            If IO.File.Exists(IO.Path.Combine(Application.StartupPath, ProjectsFolder, fname & ".URTLproj")) Then
                MsgBox("同じ名前のプロジェクトが既に存在します", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            Dim p As New EditorProjects
            p.Save(fname & ".URTLproj")

            ' Menu takes the name without extension, the same form as in btnEdit_Click.
            OpenMenu(fname)
        End If

    End Sub

    ''' <summary>
    ''' 一覧を操作したら編集ボタンの制御を
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub lvwProjects_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvwProjects.SelectedIndexChanged
        btnEdit.Enabled = (lvwProjects.SelectedItems.Count > 0)
    End Sub

    ''' <summary>
    ''' プロジェクト一覧を再読込する
    ''' </summary>
    Private Sub RefreshList()
        ' The pattern names the ".URTLproj" extension that new projects are written with; on Linux
        ' the match is case-sensitive.
        Dim files As String() = IO.Directory.GetFiles(IO.Path.Combine(Application.StartupPath, ProjectsFolder), "*.URTLproj")

        lvwProjects.Items.Clear()
        For Each file As String In files
            Dim fname As String = IO.Path.GetFileName(file)
            Dim p As EditorProjects = New EditorProjects(fname)
            Dim li As ListViewItem = lvwProjects.Items.Add(fname)
            li.SubItems.Add(p.GetProjectInfo("title"))
            li.SubItems.Add(p.GetStageCount.ToString)
        Next
    End Sub

    ''' <summary>
    ''' 編集画面を表示する
    ''' </summary>
    ''' <param name="ProjName"></param>
    Private Sub OpenMenu(ProjName As String)
        Dim f As Menu = New Menu(ProjName)
        f.ShowDialog()
        f.Dispose()
        ' The list reloads after the dialog closes so edited titles and counts show.
        btnEdit.Enabled = False
        RefreshList()
    End Sub

End Class
