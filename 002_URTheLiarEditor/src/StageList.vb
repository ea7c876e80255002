''' <summary>
''' Shows the stages of the "stages" table in ProjData's DataSet, ordered by seq, and lets the user
''' add, edit, delete, reorder and save them. Each action changes the data through ProjData and then
''' rebuilds the list with RefreshList, which also resets the button states. Every list item's Tag
''' holds the stage id, which edit and delete pass on, while moves pass the item's list index.
''' Saving writes the project to ProjFileName and closes the form.
''' </summary>
Public Class StageList


    Private Sub StageList_Load(sender As Object, e As EventArgs) Handles Me.Load
        RefreshList()
    End Sub


    Private Sub StageList_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyData = Keys.F1 Then
            Help.ShowHelp(Me, "YouAreTheLiar.chm",
                          "034_stagelist.html")
        End If
    End Sub


    Private Sub lvwStages_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvwStages.SelectedIndexChanged
        SwitchButtonsEnabled()
    End Sub


    ''' <summary>
    ''' 新規追加ボタンのClickイベント
    ''' </summary>
    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        Dim table As DataTable = ProjData.DataSet.Tables("stages")
        Dim newId As String = String.Empty

        Do
            ' Six-character ids are drawn until ProjData reports one that no stage uses yet, so
            ' the new row's id is unique.
            newId = GenerateIdString(6)
        Loop While ProjData.ExistsStageId(newId)


        '入力エリアを追加
        Dim newSeq As Integer = table.Rows.Count + 1

        ' The new row gets seq one past the current row count, e.g. with 4 rows it gets seq 5; the
        ' values are positional and must follow the table's column order.
        table.Rows.Add(newId, newSeq, "未設定", 0, "", "", "", "", "")
        OpenStageEdit(newId)

        RefreshList()

    End Sub


    ''' <summary>
    ''' 編集ボタンのClickイベント
    ''' </summary>
    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        ' Edit, delete and move read SelectedItems(0) without checking, relying on
        ' SwitchButtonsEnabled to disable these buttons when nothing is selected.
        OpenStageEdit(lvwStages.SelectedItems(0).Tag)
        RefreshList()
    End Sub


    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Dim title As String = lvwStages.SelectedItems(0).SubItems(1).Text
        Dim ans As MsgBoxResult = MsgBox("「" & title & "」を削除しますか？",
                                         MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2)

        If ans = MsgBoxResult.Yes Then
            ProjData.DeleteSingleStage(lvwStages.SelectedItems(0).Tag)
            ProjData.ReSeqStages()
            RefreshList()
        End If
    End Sub


    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click
        ProjData.MoveStageRow(lvwStages.SelectedItems(0).Index, -1)
        ' ReSeqStages runs after every move and delete, before the list is rebuilt from seq.
        ProjData.ReSeqStages()
        RefreshList()
    End Sub


    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click
        ProjData.MoveStageRow(lvwStages.SelectedItems(0).Index, 2)
        ProjData.ReSeqStages()
        RefreshList()
    End Sub


    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ProjData.Save(ProjFileName)
        Me.Close()
    End Sub


    Private Sub SwitchButtonsEnabled()
        '編集・削除・上・下ボタンの有効・無効を設定
        Dim enableButton As Boolean = (lvwStages.SelectedItems.Count > 0)

        btnEdit.Enabled = enableButton
        btnDelete.Enabled = enableButton
        ' AndAlso keeps SelectedItems(0) from being read with no selection; Up is off for the
        ' first item and Down for the last.
        btnUp.Enabled = enableButton AndAlso (lvwStages.SelectedItems(0).Index > 0)
        btnDown.Enabled = enableButton AndAlso (lvwStages.SelectedItems(0).Index < lvwStages.Items.Count - 1)
    End Sub


    Private Sub RefreshList()
        Dim newTable As DataTable

        newTable = SortTable(ProjData.DataSet.Tables("stages"), {"seq"})
        ' Clearing drops the selection, so the call to SwitchButtonsEnabled below leaves edit,
        ' delete and move disabled after every refresh.
        lvwStages.Items.Clear()

        For Each orgRow As DataRow In newTable.Rows
            With lvwStages.Items.Add(orgRow("seq"))
                .Tag = orgRow("id")
                .SubItems.Add(orgRow("title"))
                .SubItems.Add(ClassString(orgRow("class")))
            End With
        Next

        SwitchButtonsEnabled()
    End Sub


    ''' <summary>
    ''' 問題編集画面を開き、表示されるまで待機する
    ''' </summary>
    ''' <param name="StageId">問題ID</param>
    Private Sub OpenStageEdit(StageId As String)
        With New StageEdit(StageId)
            .ShowDialog()
            ' A form shown with ShowDialog is not disposed when closed, so it is disposed here
            ' once the dialog returns.
            .Dispose()
        End With

    End Sub

End Class
