' Edits one stage of the project. On Load, SetValues fills the controls from the stage row and
' lists that stage's victims and speeches. The victim and speech dialogs are opened from here, and
' both lists are re-queried once they close. Save writes the controls back to the row, then writes
' the project file and closes the form. StageId and CorrectVictim are Shared, so every instance of
' this form sees the same values.
Imports System.IO

Public Class StageEdit

    ''' <summary>
    ''' Shared, so the constructor overwrites it for every instance; the last StageEdit constructed
    ''' decides which stage all instances read and save.
    ''' </summary>
    Public Shared Property StageId As String
    ''' <summary>
    ''' Filled from correctId in SetValues and written back by btnSave_Click. Since it is Shared and
    ''' Public, any code that runs in between can change what gets saved.
    ''' </summary>
    Public Shared Property CorrectVictim As String

    Public Sub New(id As String)
        InitializeComponent()
        StageId = id
    End Sub

    '-----------------------------------------
    '           Formイベント処理
    '-----------------------------------------
    Private Sub StageEdit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetValues()
    End Sub

    Private Sub StageEdit_KeyUp(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyData = Keys.F1 Then
            Help.ShowHelp(Me, "YouAreTheLiar.chm", "035_stageedit.html")
        End If
    End Sub

    Private Sub btnEditVictims_Click(sender As Object, e As EventArgs) Handles btnEditVictims.Click
        VictimEdit.ShowDialog()
        ' Disposed so the next stage gets a new form: under Mono, showing this one again selects
        ' the row left selected for the previous stage before Load refreshes the list.
        VictimEdit.Dispose()
        ' Re-queried after the dialog closes so victims added or removed there show up here.
        RefreshVictimList(ProjData.GetAllVictimsByStageId(StageId))
    End Sub

    Private Sub btnEditSpeeches_Click(sender As Object, e As EventArgs) Handles btnEditSpeeches.Click
        SpeechEdit.ShowDialog()
        ' Disposed for the same reason as VictimEdit above.
        SpeechEdit.Dispose()
        RefreshSpeechList(ProjData.GetAllSpeechesByStageId(StageId))
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim target = ProjData.GetSingleRowFromStages(StageId)
        target.Item("title") = txtTitle.Text
        ' Stored as the combo index; SetValues restores the selection from this same index.
        target.Item("class") = cmbClass.SelectedIndex
        target.Item("imageFile") = imgselStage.FileName
        target.Item("introduction") = txtIntroduction.Text
        target.Item("correctId") = CorrectVictim

        ' When unchecked, both post fields are cleared. On the next load SetValues finds both
        ' empty and leaves the checkbox unchecked.
        If chkPostAnswer.Checked Then
            target.Item("postText") = txtPostText.Text
            target.Item("postImageFile") = imgselPostImage.FileName
        Else
            target.Item("postText") = String.Empty
            target.Item("postImageFile") = String.Empty
        End If

        ' On failure the form stays open and the project file is not written.
        If ProjData.UpdateSingleStage(target) = False Then
            MsgBox("データの保存がエラーになりました", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ProjData.Save(ProjFileName)
        Close()
    End Sub

    Private Sub chkPostAnswer_CheckedChanged(sender As Object, e As EventArgs) Handles chkPostAnswer.CheckedChanged
        SwitchPostAnswerEnabled()
    End Sub

    '-----------------------------------------
    '           Formのもろもろ
    '-----------------------------------------
    Private Sub SetValues()
        Dim singleRow = ProjData.GetSingleRowFromStages(StageId)
        Dim allVictims = ProjData.GetAllVictimsByStageId(StageId)
        Dim allSpeeches = ProjData.GetAllSpeechesByStageId(StageId)

        txtTitle.Text = singleRow.Item("title")
        cmbClass.SelectedIndex = singleRow.Item("class")
        ' The stored name is kept only if the file exists under the project. Otherwise the
        ' selector is empty, and saving then writes an empty name over it.
        If File.Exists(EditorCommon.GetFullPathOfProjFiles(ProjName, singleRow.Item("imageFile"))) Then
            imgselStage.FileName = singleRow.Item("imageFile")
        Else
            imgselStage.FileName = String.Empty
        End If
        imgselStage.ProjName = ProjName
        txtIntroduction.Text = singleRow.Item("introduction")

        RefreshVictimList(allVictims)
        RefreshSpeechList(allSpeeches)

        ' Checked when either the post text or the post image is set, so an image-only answer
        ' still counts.
        chkPostAnswer.Checked = Not String.IsNullOrEmpty(singleRow.Item("postText")) Or Not String.IsNullOrEmpty(singleRow.Item("postImageFile"))

        If chkPostAnswer.Checked Then
            txtPostText.Text = singleRow.Item("postText")
            If File.Exists(EditorCommon.GetFullPathOfProjFiles(ProjName, singleRow.Item("postImageFile"))) Then
                imgselPostImage.FileName = singleRow.Item("postImageFile")
            Else
                imgselPostImage.FileName = String.Empty
            End If
        Else
            txtPostText.Text = String.Empty
            imgselPostImage.FileName = String.Empty
        End If

        imgselPostImage.ProjName = ProjName
        CorrectVictim = singleRow.Item("correctId")
        ' Needed because setting Checked only raises CheckedChanged when the value changes. A
        ' stage loading unchecked into an unchecked box would otherwise leave the post controls
        ' enabled.
        SwitchPostAnswerEnabled()
    End Sub

    Private Sub RefreshVictimList(rows As DataRow())
        lstVictims.Items.Clear()
        ' Items appear in the order the rows are returned, one name string per row.
        For Each row In rows
            lstVictims.Items.Add(row.Item("name"))
        Next
    End Sub

    Private Sub RefreshSpeechList(rows As DataRow())
        lstSpeeches.Items.Clear()
        For Each row In rows
            lstSpeeches.Items.Add(row.Item("content"))
        Next
    End Sub

    Private Sub SwitchPostAnswerEnabled()
        Dim bEnable = chkPostAnswer.Checked
        txtPostText.Enabled = bEnable
        imgselPostImage.Enabled = bEnable
    End Sub

End Class
