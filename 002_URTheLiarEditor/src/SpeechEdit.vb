''' <summary>
''' Edits the speeches of the stage whose id is StageEdit.StageId. The victim combo is filled from
''' that stage's victims, and the list shows each speech's seq, victim name and content. Selecting a
''' row copies its victim and content into the editors and sets which buttons are enabled. New,
''' edit, delete and move change ProjData, and each ends by redrawing the list. Delete and move also
''' call ReSeqSpeeches before the redraw, and Save writes ProjData to ProjFileName and closes the
''' form.
''' </summary>
Public Class SpeechEdit
    Private Sub SpeechEdit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MakeCombo()
        RefreshList()
    End Sub

    Private Sub SpeechEdit_KeyUp(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyData = Keys.F1 Then
            Help.ShowHelp(Me, "YouAreTheLiar.chm", "037_speechedit.html")
        End If
    End Sub

    Private Sub lvwSpeeches_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvwSpeeches.SelectedIndexChanged
        SwitchButtonsEnabled()
        CopyListData()
    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        ' The new seq is this stage's speech count plus one. With 3 speeches the new row gets seq
        ' 4.
        Dim cnt As Integer = ProjData.DataSet.Tables("speeches").AsEnumerable().
        Where(Function(r) r("stageId") = StageEdit.StageId).AsDataView.ToTable.Rows.Count + 1
        ProjData.DataSet.Tables("speeches").Rows.Add(StageEdit.StageId, cnt, cmbVictim.SelectedValue, txtContent.Text)
        RefreshList()
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        ' The list index is 0-based and seq is 1-based, so index+1 picks the selected speech only
        ' while the list shows seq 1..n in order.
        Dim row = ProjData.GetSingleRowFromSpeeches(StageEdit.StageId, lvwSpeeches.SelectedItems(0).Index + 1)
        row!victimId = cmbVictim.SelectedValue
        row!content = txtContent.Text
        If ProjData.UpdateSingleSpeech(row) = False Then
            MsgBox("データの更新がエラーになりました", MsgBoxStyle.Exclamation)
        End If
        RefreshList()

    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Dim nm As String = lvwSpeeches.SelectedItems(0).Text
        If MsgBox("証言No." & nm & " を削除しますか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            ProjData.DeleteSingleSpeech(StageEdit.StageId, lvwSpeeches.SelectedItems(0).Index + 1)
            ' Renumbering runs before the redraw, so the list reflects the new seq values.
            ProjData.ReSeqSpeeches(StageEdit.StageId)
            RefreshList()
        End If
    End Sub

    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click
        ' Passes the 0-based list index of the selected row and an offset to MoveSpeechRow.
        ProjData.MoveSpeechRow(StageEdit.StageId, lvwSpeeches.SelectedItems(0).Index, -1)
        ProjData.ReSeqSpeeches(StageEdit.StageId)
        RefreshList()
    End Sub

    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click
        ProjData.MoveSpeechRow(StageEdit.StageId, lvwSpeeches.SelectedItems(0).Index, 2)
        ProjData.ReSeqSpeeches(StageEdit.StageId)
        RefreshList()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ProjData.Save(ProjFileName)
        Me.Close()
    End Sub

    Private Sub SwitchButtonsEnabled()
        Dim b As Boolean = (lvwSpeeches.SelectedItems.Count > 0)
        btnEdit.Enabled = b
        btnDelete.Enabled = b
        ' Up is disabled on the first row and Down on the last. AndAlso avoids reading
        ' SelectedItems(0) when nothing is selected.
        btnUp.Enabled = b AndAlso lvwSpeeches.SelectedItems(0).Index > 0
        btnDown.Enabled = b AndAlso lvwSpeeches.SelectedItems(0).Index < lvwSpeeches.Items.Count - 1
    End Sub

    Private Sub CopyListData()
        ' With no selection, the victim combo and content box are cleared.
        If lvwSpeeches.SelectedItems.Count = 0 Then
            cmbVictim.SelectedIndex = -1
            txtContent.Text = String.Empty
            Return
        End If
        ' Here the seq is read from the item's first column, not computed from its index.
        Dim row = ProjData.GetSingleRowFromSpeeches(StageEdit.StageId, CInt(lvwSpeeches.SelectedItems(0).Text))
        cmbVictim.SelectedValue = row("victimId")
        txtContent.Text = row("content")
    End Sub

    Private Sub MakeCombo()
        Dim rows = ProjData.GetAllVictimsByStageId(StageEdit.StageId)
        cmbVictim.DataSource = rows.CopyToDataTable
        cmbVictim.DisplayMember = "name"
        cmbVictim.ValueMember = "victimId"
        ' Starts with no victim chosen until a speech is selected.
        cmbVictim.SelectedIndex = -1
    End Sub

    Private Sub RefreshList()
        Dim rows = ProjData.GetAllSpeechesByStageId(StageEdit.StageId)
        lvwSpeeches.Items.Clear()
        For Each row In rows
            With lvwSpeeches.Items.Add(row!seq)
                Dim victimRow = ProjData.GetSingleRowFromVictims(StageEdit.StageId, row!victimId)
                .SubItems.Add(victimRow!name)
                .SubItems.Add(row!content)
            End With
        Next
        ' Items.Clear drops the selection, so button states are recomputed after refilling.
        SwitchButtonsEnabled()
    End Sub
End Class
