' Keeps a small per-stage score for each scenario and persists it as an XML file next to the
' application, with the schema included so column types survive a reload. The constructor either
' loads that file or builds an empty user_stats table and writes it at once. Rows are keyed by
' scenario id and stage id. ExistsDataForScenario decides whether MakeDataForNewScenario must
' first create rows, since GetStat and UpdateStat expect exactly one row per pair. Changes stay in
' memory until Save is called.
Option Explicit On
Imports System.IO
Public Class Statistics
    Private Const StatFileName As String = "Statistics.URTLstat"
    Public Property DataSet As DataSet

    ''' <summary>
    ''' When the file is missing, the blank table is saved immediately, so the file exists after the
    ''' first construction.
    ''' </summary>
    Public Sub New()
        Dim fileName As String = Path.Combine(Application.StartupPath, StatFileName)
        If File.Exists(fileName) Then
            DataSet = New DataSet("Statistics")
            DataSet.ReadXml(fileName, XmlReadMode.ReadSchema)
        Else
            CreateBlankDataset()
            Me.Save()
        End If
    End Sub

    Public Sub Save()
        Dim fileName As String = Path.Combine(Application.StartupPath, StatFileName)
        DataSet.WriteXml(fileName, XmlWriteMode.WriteSchema)
    End Sub

    ''' <summary>
    ''' True only when the row count equals the stage count and each stage id has a row. For
    ''' example, 3 rows against 3 stages where one stage id is new gives False.
    ''' </summary>
    Public Function ExistsDataForScenario(ScenarioId As String, StageData As DataTable) As Boolean
        Dim res = DataSet.Tables("user_stats").AsEnumerable.Where(Function(r)
                                                               Return r("scenarioId") = ScenarioId
                                                           End Function).ToList
        ' The stage ids are compared as well as the counts, so a changed stage list is made anew.
        Return res.Count = StageData.Rows.Count AndAlso StageData.AsEnumerable.All(Function(s) res.Any(Function(r) r("stageId") = s("id")))
    End Function

    Public Function GetAllForScenario(ScenarioId As String) As DataRow()
        Return DataSet.Tables("user_stats").AsEnumerable.Where(Function(r)
                                                                   Return r("scenarioId") = ScenarioId
                                                               End Function).ToArray
    End Function

    ''' <summary>
    ''' Afterwards each stage in tStages has a row with stat 0. Existing rows are reset as well, so
    ''' earlier results for the scenario are cleared. SingleOrDefault throws if a pair already has
    ''' two rows.
    ''' </summary>
    Public Sub MakeDataForNewScenario(ScenarioId As String, tStages As DataTable)
        ' Rows of stages that the scenario no longer holds are dropped.
        For Each r In GetAllForScenario(ScenarioId).Where(Function(x) Not tStages.AsEnumerable.Any(Function(s) s("id") = x("stageId")))
            DataSet.Tables("user_stats").Rows.Remove(r)
        Next
        For Each dr As DataRow In tStages.Rows
            Dim res = DataSet.Tables("user_stats").AsEnumerable.SingleOrDefault(Function(r)
                                                                                    Return r("scenarioId") = ScenarioId And r("stageId") = dr("id")
                                                                                End Function)
            If res Is Nothing Then
                Dim tRow As DataRow
                tRow = DataSet.Tables("user_stats").NewRow
                tRow.Item("scenarioId") = ScenarioId
                tRow.Item("stageId") = dr("id")
                tRow.Item("stat") = 0
                DataSet.Tables("user_stats").Rows.Add(tRow)
            Else
                res("stat") = 0
            End If
        Next
    End Sub

    ''' <summary>
    ''' Single throws when the pair has no row or more than one, so rows must exist for the scenario
    ''' before this is called.
    ''' </summary>
    Public Function GetStat(ScenarioId As String, StageId As String) As Integer
        Dim CurrentStat = DataSet.Tables("user_stats").AsEnumerable.Where(Function(r)
                                                                              Return r("scenarioId") = ScenarioId And r("stageId") = StageId
                                                                          End Function).Single
        Return CInt(CurrentStat("stat"))
    End Function

    Public Sub UpdateStat(ScenarioId As String, StageId As String, Correct As Boolean)

        Dim currentStat = DataSet.Tables("user_stats").AsEnumerable.Where(Function(r)
                                                                              Return r("scenarioId") = ScenarioId And r("stageId") = StageId
                                                                          End Function).Single

        ' A stat of 2 never changes. 0 or 1 becomes 2 on a correct answer and 1 otherwise, so 0,
        ' then wrong, gives 1, and a later correct answer gives 2.
        If currentStat("stat") < 2 Then
            currentStat("stat") = If(Correct, 2, 1)
        End If

    End Sub

    Private Sub CreateBlankDataset()
        Dim tDataSet As DataSet = New DataSet("Statistics")
        Dim tDataTable_UserStats As DataTable = New DataTable("user_stats")
        tDataTable_UserStats.Columns.Add("scenarioId", Type.GetType("System.String"))
        tDataTable_UserStats.Columns.Add("stageId", Type.GetType("System.String"))
        tDataTable_UserStats.Columns.Add("stat", Type.GetType("System.Int32"))
        tDataSet.Tables.Add(tDataTable_UserStats)

        DataSet = tDataSet.Copy
    End Sub


End Class
