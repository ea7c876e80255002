''' <summary>
''' Hub form for one open project. The constructor derives the ".URTLproj" file name, loads it into
''' EditorProjects and keeps everything in Shared properties, so the values are reachable without
''' this instance. Loading hides the Start form and Back shows it again. The picture boxes act as
''' buttons that open the info and stage dialogs or export the scenario, and they change colour on
''' hover.
''' </summary>
Public Class Menu
    Public Shared Property ProjFileName As String
    Public Shared Property ProjName As String
    Public Shared Property ProjData As EditorProjects

    Public Sub New(ProjName As String)
        InitializeComponent()
        ProjFileName = ProjName & ".URTLproj"
        ' The parameter shadows the property, so Me is needed to reach the Shared property.
        Me.ProjName = ProjName
        ' ProjFileName has to be assigned before this line because it is what gets loaded.
        ProjData = New EditorProjects(ProjFileName)
        txtProjFileName.Text = ProjFileName
    End Sub

    Private Sub Menu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Start is hidden rather than closed, so btnBack can show the same form again.
        Start.Hide()
    End Sub

    Private Sub Menu_KeyUp(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyData = Keys.F1 Then
            ' KeyData includes modifier keys, so Shift+F1 or Ctrl+F1 does not match.
            Help.ShowHelp(Me, "YouAreTheLiar.chm", "032_menu.html")
        End If
    End Sub

    Private Sub picEditProjInfo_Click(sender As Object, e As EventArgs) Handles picEditProjInfo.Click
        ScenarioInfoEdit.ShowDialog(Me)
    End Sub

    Private Sub picEditStages_Click(sender As Object, e As EventArgs) Handles picEditStages.Click
        StageList.ShowDialog(Me)
    End Sub

    Private Sub picExportScenario_Click(sender As Object, e As EventArgs) Handles picExportScenario.Click
        sfdScenarioFile.InitialDirectory = IO.Path.Combine(Application.StartupPath, "Scenarios")
        sfdScenarioFile.FileName = ProjName & ".URTLSc"
        If sfdScenarioFile.ShowDialog() = DialogResult.OK Then
            ' Only the chosen output path is handed over. A form shown with ShowDialog is not
            ' disposed on close, which is why Dispose follows.
            Dim cpd As New ConvertProgressDialog(sfdScenarioFile.FileName)
            cpd.ShowDialog()
            cpd.Dispose()
        End If
    End Sub

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        ' Start is shown first so that a visible form remains when this one closes.
        Start.Show()
        Close()
    End Sub

    Private Sub buttons_MouseEnter(sender As Object, e As EventArgs) Handles picEditProjInfo.MouseEnter,
                                                                             picEditStages.MouseEnter,
                                                                             picExportScenario.MouseEnter
        ' Hovering highlights the picture box, and MouseLeave restores gray.
        CType(sender, PictureBox).BackColor = Color.White
    End Sub

    Private Sub buttons_MouseLeave(sender As Object, e As EventArgs) Handles picEditProjInfo.MouseLeave,
                                                                             picEditStages.MouseLeave,
                                                                             picExportScenario.MouseLeave
        CType(sender, PictureBox).BackColor = Color.Gray
    End Sub
End Class
