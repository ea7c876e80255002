''' <summary>
''' Holds one editor project as an ADO.NET DataSet of four tables, project_info, stages, victims and
''' speeches, which either starts blank from CreateBlankDataset or is read from an XML file with an
''' inline schema and written back the same way by Save. Victim and speech rows point to their stage
''' through a stageId string; a victim is keyed by stageId plus victimId, and a speech by stageId
''' plus seq. Order is held twice, by row position in each table and by the seq column. The Move
''' methods reorder rows, and the ReSeq methods then rewrite seq from the new positions. Fetch,
''' delete and update all find rows with LINQ and Single.
''' </summary>
Public Class EditorProjects

    ''' <summary>
    ''' プロジェクトデータセット
    ''' </summary>
    Public Property DataSet As DataSet

    ''' <summary>
    ''' デフォルトコンストラクタ(空のプロジェクト作成用)
    ''' </summary>
    Public Sub New()
        ' A new project gets the four empty tables with fixed column order, which the
        ' ItemArray-based updates below depend on.
        CreateBlankDataset()
    End Sub

    ''' <summary>
    ''' コンストラクタ(プロジェクトロード用)
    ''' </summary>
    ''' <param name="FileName">プロジェクトファイル名</param>
    Public Sub New(ByVal FileName As String)
        Dim Path As String

        ' Project files live in the ProjectsFolder directory under the executable's startup
        ' folder, so FileName is a bare name, not a full path.
        Path = IO.Path.Combine(Application.StartupPath, ProjectsFolder, FileName)

        DataSet = New DataSet("EditorProjects")

        ' ReadSchema takes the table and column definitions from the schema stored in the file, so
        ' column types such as Int32 for seq survive the round trip that Save's WriteSchema
        ' starts.
        DataSet.ReadXml(Path, System.Data.XmlReadMode.ReadSchema)
    End Sub

    ''' <summary>
    ''' プロジェクトデータを保存する
    ''' </summary>
    ''' <param name="FileName">プロジェクトファイル名</param>
    Public Sub Save(ByVal FileName As String)
        Dim Path As String

        Path = IO.Path.Combine(Application.StartupPath, ProjectsFolder, FileName)

        ' WriteSchema embeds the schema so the loading constructor can rebuild typed columns.
        ' Without it, seq would read back untyped, and numeric comparisons on it would change.
        DataSet.WriteXml(Path, System.Data.XmlWriteMode.WriteSchema)
    End Sub

    ''' <summary>
    ''' プロジェクト情報_単一値取得
    ''' </summary>
    ''' <param name="ColumnName">列名</param>
    ''' <returns>プロジェクト情報</returns>
    ''' <remarks>プロジェクト情報を単一値で取得する</remarks>
    Public Function GetProjectInfo(ByVal ColumnName As String) As String
        Dim InfoTable As DataTable

        ' Only row 0 is read, because UpdateProjectInfo keeps project_info at a single row. With
        ' no row, the result is the empty string instead of an exception.
        GetProjectInfo = ""
        InfoTable = DataSet.Tables("project_info")

        If InfoTable.Rows.Count = 0 Then
            GetProjectInfo = String.Empty
        Else
            GetProjectInfo = CStr(InfoTable.Rows(0).Item(ColumnName))
        End If
    End Function

    ''' <summary>
    ''' プロジェクト情報_単一行更新
    ''' </summary>
    ''' <param name="PInfoData">行データ</param>
    ''' <returns>成否</returns>
    ''' <remarks>単一行を入れ替える</remarks>
    Public Function UpdateProjectInfo(ByVal PInfoData As String()) As Boolean
        Dim InfoTable As DataTable
        Dim NewRow As DataRow

        UpdateProjectInfo = False

        ' The array must hold exactly four values, one per project_info column in order title,
        ' author, comment, imageFile. Any other length returns False and leaves the table
        ' untouched.
        If PInfoData.Length <> 4 Then Exit Function
        InfoTable = DataSet.Tables("project_info")

        ' Clearing first keeps the table at one row, so the new values replace the old ones and
        ' GetProjectInfo always reads them from row 0.
        If InfoTable.Rows.Count > 0 Then InfoTable.Rows.Clear()

        NewRow = InfoTable.NewRow()
        NewRow.ItemArray = PInfoData
        InfoTable.Rows.InsertAt(NewRow, 0)
        UpdateProjectInfo = True
    End Function

    ''' <summary>
    ''' 問題総数取得
    ''' </summary>
    ''' <returns>問題総数</returns>
    Public Function GetStageCount() As Integer
        Dim StageTable As DataTable

        ' The count covers every stage row in the table, with no filtering.
        GetStageCount = 0

        StageTable = DataSet.Tables("stages")
        GetStageCount = StageTable.Rows.Count
    End Function

    ''' <summary>
    ''' 単一問題削除
    ''' </summary>
    ''' <param name="Id">問題ID</param>
    Public Sub DeleteSingleStage(ByVal Id As String)
        Dim Stage As EnumerableRowCollection(Of DataRow)
        Dim StageTable As DataTable

        StageTable = DataSet.Tables("stages")
        ' Single throws when no row or more than one row has this id. A missing or duplicated id
        ' therefore surfaces as an exception rather than a silent no-op.
        Stage = StageTable.AsEnumerable().Where(Function(row) row.Item("id") = Id)
        StageTable.Rows.Remove(Stage.Single())
    End Sub

    ''' <summary>
    ''' 単一問題変更
    ''' </summary>
    ''' <param name="row">問題データ行</param>
    ''' <returns>成否</returns>
    Public Function UpdateSingleStage(ByVal row As DataRow) As Boolean
        Try
            ' The whole ItemArray, id included, is copied onto the stored row found by id. The
            ' source row may be detached, for example from NewRow, as long as its columns follow
            ' the stages order. No match, a duplicate id or a value that won't convert raises an
            ' exception, and the method reports that as False.
            DataSet.Tables("stages").AsEnumerable.Where(Function(col) col.Item("id") = row.Item("id")).Single.ItemArray = row.ItemArray
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 問題ID有無
    ''' </summary>
    ''' <param name="Id">問題ID</param>
    ''' <returns>存在する場合はTrue</returns>
    Public Function ExistsStageId(ByVal Id As String) As Boolean
        Dim StageTable As DataTable
        Dim Stage As EnumerableRowCollection(Of DataRow)

        ExistsStageId = False

        StageTable = DataSet.Tables("stages")
        Stage = StageTable.AsEnumerable().Where(Function(row) row.Item("id") = Id)

        ' Where takes every match, so this is True for one or more rows with the id.
        If Stage.Count > 0 Then ExistsStageId = True
    End Function

    ''' <summary>
    ''' 問題順序再整理
    ''' </summary>
    Public Sub ReSeqStages()
        Dim StageTable As DataTable
        Dim StageCount As Integer

        StageTable = DataSet.Tables("stages")
        StageCount = StageTable.Rows.Count

        ' Numbers seq 1..n by current table position, ignoring old seq values. For example, three
        ' rows after a move get seq 1, 2, 3 top to bottom. Call it after MoveStageRow so that seq
        ' agrees with row order.
        For x As Integer = 1 To StageCount
            StageTable.Rows(x - 1).Item("seq") = x
        Next
    End Sub

    ''' <summary>
    ''' テーブル上で問題行を移動する
    ''' </summary>
    ''' <param name="index">行インデックス</param>
    ''' <param name="direction">移動方向</param>
    ''' <remarks>行の入れ替えは、問題順序はテーブルの行順なので必要</remarks>
    Public Sub MoveStageRow(ByVal index As Integer, ByVal direction As Integer)
        Dim direction_index As Integer
        Dim StageTable As DataTable
        Dim oldRow As DataRow
        Dim newRow As DataRow

        ' The target is computed against the table before the copy is inserted.
        direction_index = index + direction
        StageTable = DataSet.Tables("stages")

        oldRow = StageTable.Rows(index)
        newRow = StageTable.NewRow()
        newRow.ItemArray = StageTable.Rows(index).ItemArray
        ' Inserting the copy and then removing the original shifts later rows up by one. Moving up
        ' lands the row exactly at index+direction: index 2 with direction -1 inserts at 1, and
        ' the original, pushed to 3, is removed. Moving down lands it at index+direction-1: index
        ' 2 with direction +2 inserts at 4, and after the removal the copy sits at 3.
        StageTable.Rows.InsertAt(newRow, direction_index)
        StageTable.Rows.Remove(oldRow)
    End Sub

    ''' <summary>
    ''' 単一問題行取得
    ''' </summary>
    ''' <param name="StageId">問題ID</param>
    ''' <returns>問題データ行</returns>
    Public Function GetSingleRowFromStages(ByVal StageId As String) As DataRow
        Dim StageTable As DataTable
        Dim Stage As EnumerableRowCollection(Of DataRow)

        StageTable = DataSet.Tables("stages")
        ' Like DeleteSingleStage, this throws through Single unless exactly one stage has this id.
        Stage = StageTable.AsEnumerable().Where(Function(row) row.Item("id") = StageId)
        GetSingleRowFromStages = Stage.Single()
    End Function

    ''' <summary>
    ''' 単一問題の人物リスト全行取得
    ''' </summary>
    ''' <param name="StageId">問題ID</param>
    ''' <returns>人物データ行</returns>
    Public Function GetAllVictimsByStageId(ByVal StageId As String) As DataRow()
        Dim VictimTable As DataTable
        Dim Victims As EnumerableRowCollection(Of DataRow)
        Dim SortedVictimTable As DataTable

        VictimTable = DataSet.Tables("victims")
        SortedVictimTable = EditorCommon.SortTable(VictimTable, New String() {"seq"})
        ' Sorting by seq happens before filtering, so the returned rows of this stage come out in
        ' seq order, not in table row order.
        Victims = SortedVictimTable.AsEnumerable().Where(Function(row) row.Item("stageId") = StageId)
        GetAllVictimsByStageId = Victims.ToArray()
    End Function

    ''' <summary>
    ''' 単一被害者削除
    ''' </summary>
    ''' <param name="StageId">問題ID</param>
    ''' <param name="VictimId">被害者ID</param>
    Public Sub DeleteSingleVictim(ByVal StageId As String, ByVal VictimId As String)
        Dim Victim As EnumerableRowCollection(Of DataRow)
        Dim VictimTable As DataTable

        VictimTable = DataSet.Tables("victims")
        ' A victim is matched on both stageId and victimId; Single throws unless exactly one row
        ' matches that pair.
        Victim = VictimTable.AsEnumerable().Where(Function(row) row.Item("stageId") = StageId And row.Item("victimId") = VictimId)
        VictimTable.Rows.Remove(Victim.Single())
    End Sub

    ''' <summary>
    ''' 単一被害者変更
    ''' </summary>
    ''' <param name="row">被害者データ行</param>
    ''' <returns>成否</returns>
    Public Function UpdateSingleVictim(ByVal row As DataRow) As Boolean
        Try
            ' Matching uses the stageId and victimId taken from the given row, so the update
            ' cannot move a victim to another stage or rename its id. Any failure, including zero
            ' or several matches, returns False.
            DataSet.Tables("victims").AsEnumerable.Where(Function(col) col.Item("stageId") = row.Item("stageId") And col.Item("victimId") = row.Item("victimId")).Single.ItemArray = row.ItemArray
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 被害者ID有無
    ''' </summary>
    ''' <param name="Id">被害者ID</param>
    ''' <returns>存在する場合はTrue</returns>
    Public Function ExistsVictimId(ByVal Id As String) As Boolean
        Dim VictimTable As DataTable
        Dim Victim As EnumerableRowCollection(Of DataRow)

        ExistsVictimId = False

        VictimTable = DataSet.Tables("victims")
        ' Unlike the fetch and delete methods, this searches victimId across every stage. A True
        ' result therefore means the id is taken somewhere in the project.
        Victim = VictimTable.AsEnumerable().Where(Function(row) row.Item("victimId") = Id)

        If Victim.Count > 0 Then ExistsVictimId = True
    End Function

    ''' <summary>
    ''' 単一問題内の被害者順序を再整理する
    ''' </summary>
    ''' <param name="StageId">問題ID</param>
    Public Sub ReSeqVictims(ByVal StageId As String)
        Dim VictimTable As DataTable
        Dim Victims As EnumerableRowCollection(Of DataRow)
        Dim VicCount As Integer

        VictimTable = DataSet.Tables("victims")
        ' Victims is a deferred query, so each ToArray below re-runs it. Assigning seq leaves
        ' stageId unchanged, which keeps the set and its table order identical on every pass.
        Victims = VictimTable.AsEnumerable().Where(Function(row) row.Item("stageId") = StageId)
        VicCount = Victims.ToList.Count()

        ' Numbers are assigned by table order of this stage's rows, not by existing seq. For
        ' example, stage rows at table positions 4, 5 and 6 receive seq 1, 2 and 3. Call it after
        ' MoveVictimRow.
        For x As Integer = 1 To VicCount
            Victims.ToArray()(x - 1).Item("seq") = x
        Next
    End Sub

    ''' <summary>
    ''' テーブル上で被害者行を移動する
    ''' </summary>
    ''' <param name="StageId">問題ID</param>
    ''' <param name="index">行インデックス</param>
    ''' <param name="direction">移動方向</param>
    ''' <remarks>行の入れ替えは、被害者順序はテーブルの行順なので必要</remarks>
    Public Sub MoveVictimRow(ByVal StageId As String, ByVal index As Integer, ByVal direction As Integer)
        Dim direction_index As Integer
        Dim VictimTable As DataTable
        Dim oldRow As DataRow
        Dim newRow As DataRow
        Dim Victims As EnumerableRowCollection(Of DataRow)

        direction_index = index + direction

        VictimTable = DataSet.Tables("victims")
        Victims = VictimTable.AsEnumerable().Where(Function(row) row.Item("stageId") = StageId)
        ' index counts only this stage's rows in table order, not positions in the whole table.
        oldRow = Victims.ToArray()(index)
        newRow = VictimTable.NewRow()
        ' The copy carries the old seq value, which stays stale until ReSeqVictims runs.
        newRow.ItemArray = Victims.ToArray()(index).ItemArray
        ' direction_index counts this stage's rows too, so the copy goes before the table row of
        ' this stage's row at direction_index, or at the end of the table past its last row.
        VictimTable.Rows.InsertAt(newRow, If(direction_index < Victims.Count, VictimTable.Rows.IndexOf(Victims.ToArray()(direction_index)), VictimTable.Rows.Count))
        ' For stage rows A, B and C at table positions 4, 5 and 6, index 2 with direction -1
        ' inserts a copy of C before B, giving A C' B C. Removing C leaves A C' B.
        VictimTable.Rows.Remove(oldRow)
    End Sub

    ''' <summary>
    ''' 単一被害者行取得
    ''' </summary>
    ''' <param name="StageId">問題ID</param>
    ''' <param name="VictimId">被害者ID</param>
    ''' <returns>被害者データ行</returns>
    Public Function GetSingleRowFromVictims(ByVal StageId As String, ByVal VictimId As String) As DataRow
        Dim VictimTable As DataTable
        Dim Victim As EnumerableRowCollection(Of DataRow)

        VictimTable = DataSet.Tables("victims")
        ' This throws through Single unless exactly one row has both this stageId and this
        ' victimId.
        Victim = VictimTable.AsEnumerable().Where(Function(row) row.Item("stageId") = StageId And row.Item("victimId") = VictimId)
        GetSingleRowFromVictims = Victim.Single()
    End Function

    ''' <summary>
    ''' 単一問題の発言リスト全行取得
    ''' </summary>
    ''' <param name="StageId">問題ID</param>
    ''' <returns>発言データ行</returns>
    Public Function GetAllSpeechesByStageId(ByVal StageId As String) As DataRow()
        Dim SpeechTable As DataTable
        Dim Speeches As EnumerableRowCollection(Of DataRow)
        Dim SortedSpeechTable As DataTable

        SpeechTable = DataSet.Tables("speeches")
        SortedSpeechTable = EditorCommon.SortTable(SpeechTable, New String() {"seq"})
        ' Filtering follows the seq sort, so the returned speeches are in seq order within the
        ' stage.
        Speeches = SortedSpeechTable.AsEnumerable().Where(Function(row) row.Item("stageId") = StageId)
        GetAllSpeechesByStageId = Speeches.ToArray()
    End Function

    ''' <summary>
    ''' 単一発言削除
    ''' </summary>
    ''' <param name="StageId">問題ID</param>
    ''' <param name="seq">順序</param>
    Public Sub DeleteSingleSpeech(ByVal StageId As String, ByVal seq As Integer)
        Dim Speech As EnumerableRowCollection(Of DataRow)
        Dim SpeechTable As DataTable

        SpeechTable = DataSet.Tables("speeches")
        ' seq identifies a speech inside its stage. Duplicate seq values in one stage make Single
        ' throw, and ReSeqSpeeches keeps them distinct as 1..n.
        Speech = SpeechTable.AsEnumerable().Where(Function(row) row.Item("stageId") = StageId And row.Item("seq") = seq)
        SpeechTable.Rows.Remove(Speech.Single())
    End Sub

    ''' <summary>
    ''' 単一発言変更
    ''' </summary>
    ''' <param name="row">発言データ行</param>
    ''' <returns>成否</returns>
    Public Function UpdateSingleSpeech(ByVal row As DataRow) As Boolean
        Try
            ' The stored row is found by the given row's stageId and seq, so this can change
            ' victimId and content but not a speech's position or stage. Any exception returns
            ' False.
            DataSet.Tables("speeches").AsEnumerable.Where(Function(col) col.Item("stageId") = row.Item("stageId") And col.Item("seq") = row.Item("seq")).Single.ItemArray = row.ItemArray
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 単一問題内の発言順序を再整理する
    ''' </summary>
    ''' <param name="StageId">問題ID</param>
    Public Sub ReSeqSpeeches(ByVal StageId As String)
        Dim SpeechTable As DataTable
        Dim Speeches As EnumerableRowCollection(Of DataRow)
        Dim SpeechCount As Integer

        SpeechTable = DataSet.Tables("speeches")
        Speeches = SpeechTable.AsEnumerable().Where(Function(row) row.Item("stageId") = StageId)
        ' The query is re-run by each ToArray in the loop. Only seq changes, so the stageId filter
        ' keeps the same rows in the same order.
        SpeechCount = Speeches.ToList.Count()

        ' Renumbering follows table order, so after MoveSpeechRow the moved speech takes the seq
        ' of its new position.
        For x As Integer = 1 To SpeechCount
            Speeches.ToArray()(x - 1).Item("seq") = x
        Next
    End Sub

    ''' <summary>
    ''' テーブル上で発言行を移動する
    ''' </summary>
    ''' <param name="StageId">問題ID</param>
    ''' <param name="index">行インデックス</param>
    ''' <param name="direction">移動方向</param>
    ''' <remarks>行の入れ替えは、発言順序はテーブルの行順なので必要</remarks>
    Public Sub MoveSpeechRow(ByVal StageId As String, ByVal index As Integer, ByVal direction As Integer)
        Dim direction_index As Integer
        Dim SpeechTable As DataTable
        Dim oldRow As DataRow
        Dim newRow As DataRow
        Dim Speeches As EnumerableRowCollection(Of DataRow)

        direction_index = index + direction

        SpeechTable = DataSet.Tables("speeches")
        Speeches = SpeechTable.AsEnumerable().Where(Function(row) row.Item("stageId") = StageId)
        ' index is a position among this stage's speeches in table order.
        oldRow = Speeches.ToArray()(index)
        newRow = SpeechTable.NewRow()
        newRow.ItemArray = Speeches.ToArray()(index).ItemArray
        ' As in MoveVictimRow, direction_index counts only this stage's rows.
        SpeechTable.Rows.InsertAt(newRow, If(direction_index < Speeches.Count, SpeechTable.Rows.IndexOf(Speeches.ToArray()(direction_index)), SpeechTable.Rows.Count))
        ' Removing the original after inserting the copy gives the same landing rule as
        ' MoveStageRow, counted within this stage's rows.
        SpeechTable.Rows.Remove(oldRow)
    End Sub

    ''' <summary>
    ''' 単一発言行取得
    ''' </summary>
    ''' <param name="stageId">問題ID</param>
    ''' <param name="seq">順序</param>
    ''' <returns>発言データ行</returns>
    Public Function GetSingleRowFromSpeeches(ByVal stageId As String, ByVal seq As Integer) As DataRow
        Dim SpeechTable As DataTable
        Dim Speech As EnumerableRowCollection(Of DataRow)

        SpeechTable = DataSet.Tables("speeches")
        Speech = SpeechTable.AsEnumerable().Where(Function(row) row.Item("stageId") = stageId And row.Item("seq") = seq)
        ' This throws through Single unless exactly one speech in the stage has this seq.
        GetSingleRowFromSpeeches = Speech.Single()
    End Function


    ''' <summary>
    '''     空のデータセットを作成する プロジェクト作成時に作成される
    ''' </summary>
    Private Sub CreateBlankDataset()
        Dim project_info As DataTable
        Dim stages As DataTable
        Dim victims As DataTable
        Dim speeches As DataTable
        Dim eps As DataSet


        ' The tables are built in a local DataSet and copied into the property. No primary key or
        ' DataRelation is defined, so uniqueness of id, victimId and seq rests on the callers and
        ' the ReSeq methods.
        eps = New DataSet("EditorProjects")

        project_info = New DataTable("project_info")
        ' Column order here fixes the order of values that UpdateProjectInfo's four-element array
        ' must follow.
        project_info.Columns.Add("title", Type.GetType("System.String"))
        project_info.Columns.Add("author", Type.GetType("System.String"))
        project_info.Columns.Add("comment", Type.GetType("System.String"))
        project_info.Columns.Add("imageFile", Type.GetType("System.String"))

        stages = New DataTable("stages")
        stages.Columns.Add("id", Type.GetType("System.String"))
        stages.Columns.Add("seq", Type.GetType("System.Int32"))
        stages.Columns.Add("title", Type.GetType("System.String"))
        stages.Columns.Add("class", Type.GetType("System.Int32"))
        stages.Columns.Add("imageFile", Type.GetType("System.String"))
        stages.Columns.Add("introduction", Type.GetType("System.String"))
        stages.Columns.Add("correctId", Type.GetType("System.String"))
        stages.Columns.Add("postText", Type.GetType("System.String"))
        stages.Columns.Add("postImageFile", Type.GetType("System.String"))

        victims = New DataTable("victims")
        ' stageId links a victim to a stages id by equal string values only.
        victims.Columns.Add("stageId", Type.GetType("System.String"))
        victims.Columns.Add("victimId", Type.GetType("System.String"))
        victims.Columns.Add("seq", Type.GetType("System.Int32"))
        victims.Columns.Add("name", Type.GetType("System.String"))
        victims.Columns.Add("imageFile", Type.GetType("System.String"))

        speeches = New DataTable("speeches")
        ' seq sits second here and third in victims, so ItemArrays cannot be swapped between these
        ' tables.
        speeches.Columns.Add("stageId", Type.GetType("System.String"))
        speeches.Columns.Add("seq", Type.GetType("System.Int32"))
        speeches.Columns.Add("victimId", Type.GetType("System.String"))
        speeches.Columns.Add("content", Type.GetType("System.String"))

        eps.Tables.Add(project_info)
        eps.Tables.Add(stages)
        eps.Tables.Add(victims)
        eps.Tables.Add(speeches)

        ' Copy brings over both schema and the (empty) data.
        DataSet = eps.Copy()
    End Sub
End Class
