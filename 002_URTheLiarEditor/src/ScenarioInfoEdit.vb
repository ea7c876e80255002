''' <summary>
''' シナリオ基本情報（タイトル・作者・コメント・タイトル画像）の編集画面
''' </summary>
Public Class ScenarioInfoEdit

    ''' <summary>
    ''' Each field is filled from the project info under the key that the save writes back, so
    ''' unchanged fields are saved as loaded.
    ''' </summary>
    Private Sub ScenarioInfoEdit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtTitle.Text = ProjData.GetProjectInfo("title")
        txtAuthor.Text = ProjData.GetProjectInfo("author")
        txtComment.Text = ProjData.GetProjectInfo("comment")
        imgselTitle.FileName = ProjData.GetProjectInfo("imageFile")
        imgselTitle.ProjName = ProjName
    End Sub

    Private Sub ScenarioInfoEdit_KeyUp(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyData = Keys.F1 Then
            ' F1 opens this screen's page in the help file.
            Help.ShowHelp(Me, "YouAreTheLiar.chm", "033_scenarioinfo.html")
        End If
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' The values follow the column order of project_info: title, author, comment, imageFile.
        ProjData.UpdateProjectInfo({txtTitle.Text, txtAuthor.Text, txtComment.Text, imgselTitle.FileName})
        ' Save runs before Close, so the updated info is on disk when the screen goes away.
        ProjData.Save(ProjFileName)
        Close()
    End Sub

End Class
