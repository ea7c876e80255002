''' <summary>
''' Edits the victims of the stage identified by StageEdit.StageId, working directly on the
''' "victims" table of ProjData's data set. Each add, edit, delete, move or mark action changes that
''' data and then calls RefreshList, which rebuilds the list view and re-evaluates the buttons.
''' Selecting an item copies its row into the name box and image selector, which the New and Edit
''' buttons read back. Save writes the whole project to ProjFileName and closes the form.
''' </summary>
Public Class VictimEdit
    Private Sub VictimEdit_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The project name is set before the list is filled, so the selector has it before
        ' CopyListData assigns any file name.
        imgselVictim.ProjName = ProjName

        Call RefreshList()
    End Sub

    Private Sub VictimEdit_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyData = Keys.F1 Then Help.ShowHelp(Me, "YouAreTheLiar.chm", "036_victimedit.html")
    End Sub

    Private Sub lvwVictims_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvwVictims.SelectedIndexChanged
        Call SwitchButtonsEnabled()
        Call CopyListData()
    End Sub

    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        'SEQ値を求めておく
        Dim t As Data.DataTable =
            (From r In ProjData.DataSet.Tables("victims")
             Where r("stageId") = StageEdit.StageId).AsDataView.ToTable

        'victimIDを求めておく
        Dim victimId As String = String.Empty
        ' IDs are random, so generation repeats until ProjData reports the ID unused in the
        ' project.
        Do
            victimId = EditorCommon.GenerateIdString(6)
        Loop While ProjData.ExistsVictimId(victimId)

        'データテーブルへのデータの追加
        Dim seq As Integer = t.Rows.Count + 1
        ' Values follow the table's column order; seq is count + 1, so with three victims in the
        ' stage the new one gets 4 and sorts last.
        ProjData.DataSet.Tables("victims").Rows.Add(
            {StageEdit.StageId,
             victimId,
             seq,
             txtName.Text,
             imgselVictim.FileName})

        Call RefreshList()
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        ' The item Tag holds the victimId that RefreshList stored.
        Dim r As DataRow =
            ProjData.GetSingleRowFromVictims(StageEdit.StageId, CType(lvwVictims.SelectedItems(0).Tag, String))

        r.Item("name") = txtName.Text
        r.Item("imageFile") = imgselVictim.FileName

        ' A failed update is reported, but the list is still rebuilt from the data.
        If Not ProjData.UpdateSingleVictim(r) Then
            MsgBox("データの更新がエラーになりました", MsgBoxStyle.Exclamation)
        End If

        Call RefreshList()
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Dim name As String = lvwVictims.SelectedItems(0).SubItems(1).Text
        ' DefaultButton2 makes No the default, so pressing Enter does not delete.
        If MsgBox("「" & name & "」を削除しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            ProjData.DeleteSingleVictim(StageEdit.StageId, CType(lvwVictims.SelectedItems(0).Tag, String))
            ' Renumbering closes the gap, so deleting seq 2 of 1, 2, 3 leaves 1 and 2.
            ProjData.ReSeqVictims(StageEdit.StageId)

            Call RefreshList()
        End If
    End Sub

    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click
        ' Both moves pass the list index, which matches the row order, and seq is renumbered
        ' afterwards.
        ProjData.MoveVictimRow(StageEdit.StageId, lvwVictims.SelectedItems(0).Index, -1)

        ProjData.ReSeqVictims(StageEdit.StageId)

        Call RefreshList()
    End Sub

    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click
        ProjData.MoveVictimRow(StageEdit.StageId, lvwVictims.SelectedItems(0).Index, +2)

        ProjData.ReSeqVictims(StageEdit.StageId)

        Call RefreshList()

    End Sub

    Private Sub btnMakeLiar_Click(sender As Object, e As EventArgs) Handles btnMakeLiar.Click
        ' The choice is stored only on StageEdit; the list shows it as a ○ mark.
        StageEdit.CorrectVictim = CType(lvwVictims.SelectedItems(0).Tag, String)

        Call RefreshList()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ProjData.Save(ProjFileName)

        Me.Close()
    End Sub
    Private Sub SwitchButtonsEnabled()
        btnEdit.Enabled = lvwVictims.SelectedItems.Count > 0
        btnDelete.Enabled = lvwVictims.SelectedItems.Count > 0
        ' Up is off for the first item and Down for the last, so with three items index 2 disables
        ' Down.
        btnUp.Enabled = lvwVictims.SelectedItems.Count > 0 AndAlso
            lvwVictims.SelectedItems(0).Index > 0

        btnDown.Enabled = lvwVictims.SelectedItems.Count > 0 AndAlso
            lvwVictims.SelectedItems(0).Index < lvwVictims.Items.Count - 1

        btnMakeLiar.Enabled = lvwVictims.SelectedItems.Count > 0
    End Sub
    Private Sub CopyListData()
        ' With no selection the fields are cleared, so New starts from empty values.
        If lvwVictims.SelectedItems.Count = 0 Then
            txtName.Text = String.Empty
            imgselVictim.FileName = String.Empty
            Exit Sub
        End If

        Dim r As DataRow =
            ProjData.GetSingleRowFromVictims(StageEdit.StageId, CType(lvwVictims.SelectedItems(0).Tag, String))

        txtName.Text = r.Item("name")
        imgselVictim.FileName = r.Item("imageFile")

    End Sub
    Private Sub RefreshList()
        Dim r As DataRow() = ProjData.GetAllVictimsByStageId(StageEdit.StageId)
        ' Rebuilding drops the selection, which is why the buttons are re-evaluated at the end.
        lvwVictims.Items.Clear()

        For Each row In r
            Dim lvi As ListViewItem = lvwVictims.Items.Add(row("seq"))
            lvi.Tag = row("victimId")
            lvi.SubItems.Add(row("name"))

            If row("victimId") = StageEdit.CorrectVictim Then
                lvi.SubItems.Add("○")
            Else
                lvi.SubItems.Add(String.Empty)
            End If
        Next

        Call SwitchButtonsEnabled()
    End Sub

End Class
