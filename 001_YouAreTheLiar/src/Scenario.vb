' Loads and saves a game scenario held in one DataSet with four tables: scenario info, stages,
' victims and speeches. A scenario file starts with the AES initialization vector as plain bytes,
' followed by the encrypted XML of the DataSet and its schema. The loading constructor reads the
' vector back before decrypting, and Save writes it before encrypting. The parameterless
' constructor builds the same empty schema in memory instead. The Get methods look up rows by the
' ids kept in their columns and fall back to built-in placeholder images when a row or its image
' bytes are missing.
Imports System.Data
Imports System.IO
Imports System.Security.Cryptography
Public Class Scenario
    Public Property DataSet As DataSet

    Public Sub New()
        CreateBlankDataset()
    End Sub

    Public Sub New(ByVal FileName As String)
        ' The name is resolved under the Scenarios folder next to the executable, so callers pass
        ' only the file name.
        Dim filePath As String = Path.Combine(Application.StartupPath, "Scenarios", FileName)
        DataSet = New DataSet("Scenario")
        Using fs = New FileStream(filePath, FileMode.Open)
            Dim csp = Aes.Create()
            ' The array from the new Aes instance only supplies the right length. Its contents are
            ' then replaced by the first bytes of the file, which hold the vector written by Save.
            Dim iv = csp.IV
            fs.Read(iv, 0, iv.Length)
            Using cs = New CryptoStream(fs, csp.CreateDecryptor(PlayerCommon.AesKey, iv), CryptoStreamMode.Read)
                ' VB array bounds are inclusive, so this buffer holds 10241 bytes. Its size only
                ' sets how much is read per chunk.
                Dim bs = New Byte(1024 * 10) {}
                Using ms = New MemoryStream
                    ' Decrypted data is copied chunk by chunk until Read returns zero, which marks
                    ' the end of the stream.
                    While True
                        Dim bytesLen = cs.Read(bs, 0, bs.Length)
                        If bytesLen <= 0 Then
                            Exit While
                        End If
                        ms.Write(bs, 0, bytesLen)
                    End While

                    ' Rewinds the buffer after writing so that ReadXml starts at the first byte
                    ' rather than at the end.
                    ms.Seek(0, SeekOrigin.Begin)
                    ' ReadSchema makes the tables and column types come from the schema that Save
                    ' embedded.
                    DataSet.ReadXml(ms, XmlReadMode.ReadSchema)
                End Using
            End Using
        End Using
    End Sub

    Public Sub Save(ByVal FilePath As String)
        Dim m = New MemoryStream
        DataSet.WriteXml(m, XmlWriteMode.WriteSchema)
        Dim fs = New FileStream(FilePath, FileMode.Create)
        Dim csp = Aes.Create
        csp.Key = PlayerCommon.AesKey
        ' Aes.Create generates a random vector, so each save gets a fresh one. It is stored
        ' unencrypted at the head of the file for the loader.
        Dim iv = csp.IV
        fs.Write(iv, 0, iv.Length)
        Dim cs = New CryptoStream(fs, csp.CreateEncryptor(), CryptoStreamMode.Write)
        cs.Write(m.ToArray, 0, m.ToArray.Length)
        m.Close()
        ' The final padded block is written only when the CryptoStream is closed, so this must
        ' happen before the FileStream closes.
        cs.Close()
        fs.Close()
    End Sub

    Public Function GetScenarioInfo(ByVal ColumnName As String) As String
        Dim dt As DataTable = Me.DataSet.Tables("scenario_info")
        ' Only the first row is used. A dataset with no info row, such as the blank one, yields an
        ' empty string.
        If dt.Rows.Count = 0 Then
            Return String.Empty
        Else
            Return dt.Rows(0)(ColumnName)
        End If
    End Function

    Public Function GetScenarioImage() As Image
        Dim dt As DataTable = Me.DataSet.Tables("scenario_info")
        If dt.Rows.Count = 0 Then
            Return My.Resources.NoImage1
        ElseIf IsDBNull(dt.Rows(0)("image")) Then
            Return My.Resources.NoImage1
        Else
            Return PlayerCommon.ByteArrayToImage(dt.Rows(0)("image"))
        End If
    End Function

    Public Function GetStageImage(ByVal StageId As String) As Image
        ' Takes the first stage row whose id equals StageId. No match or a null image gives the
        ' NoImage1 placeholder.
        Dim dt As DataTable = (From row In DataSet.Tables("stages").AsEnumerable Where row.Item("id") = StageId).AsDataView.ToTable
        If dt.Rows.Count = 0 Then
            Return My.Resources.NoImage1
        ElseIf IsDBNull(dt.Rows(0)("image")) Then
            Return My.Resources.NoImage1
        Else
            Return PlayerCommon.ByteArrayToImage(dt.Rows(0)("image"))
        End If
    End Function

    Public Function GetPostAnswerImage(ByVal StageId As String) As Image
        Dim dt As DataTable = (From row In DataSet.Tables("stages").AsEnumerable Where row.Item("id") = StageId).AsDataView.ToTable
        If dt.Rows.Count = 0 Then
            Return My.Resources.NoImage1
        ElseIf IsDBNull(dt.Rows(0)("postImage")) Then
            Return My.Resources.NoImage1
        Else
            Return PlayerCommon.ByteArrayToImage(dt.Rows(0)("postImage"))
        End If
    End Function

    Public Function GetVictimImage(ByVal StageId As String, ByVal VictimId As String) As Image
        ' A victim is identified by the pair of stage id and victim id. A missing row or missing
        ' image bytes fall back to NoImage2 rather than the stage placeholder.
        Dim dt As DataTable = (From row In DataSet.Tables("victims").AsEnumerable Where row.Item("stageId") = StageId And row.Item("victimId") = VictimId).AsDataView.ToTable
        If dt.Rows.Count = 0 Then
            Return My.Resources.NoImage2
        ElseIf IsDBNull(dt.Rows(0)("image")) Then
            Return My.Resources.NoImage2
        Else
            Return PlayerCommon.ByteArrayToImage(dt.Rows(0)("image"))
        End If
    End Function

    ''' <summary>
    ''' Builds the four empty tables with the names and columns the loader and getters expect.
    ''' Victims and speeches refer to a stage through stageId, and speeches refer to their speaker
    ''' through victimId.
    ''' </summary>
    Private Sub CreateBlankDataset()
        Dim ds As DataSet = New DataSet("Scenario")
        'シナリオ用テーブル
        Dim infoTable As DataTable = New DataTable("scenario_info")
        infoTable.Columns.Add("title", Type.GetType("System.String"))
        infoTable.Columns.Add("author", Type.GetType("System.String"))
        infoTable.Columns.Add("comment", Type.GetType("System.String"))
        infoTable.Columns.Add("image", Type.GetType("System.Byte[]"))
        'ステージ用テーブル
        Dim stageTable As DataTable = New DataTable("stages")
        stageTable.Columns.Add("id", Type.GetType("System.String"))
        stageTable.Columns.Add("seq", Type.GetType("System.Int32"))
        stageTable.Columns.Add("title", Type.GetType("System.String"))
        stageTable.Columns.Add("class", Type.GetType("System.Int32"))
        stageTable.Columns.Add("image", Type.GetType("System.Byte[]"))
        stageTable.Columns.Add("introduction", Type.GetType("System.String"))
        stageTable.Columns.Add("correctId", Type.GetType("System.String"))
        stageTable.Columns.Add("postText", Type.GetType("System.String"))
        stageTable.Columns.Add("postImage", Type.GetType("System.Byte[]"))
        '被害者用テーブル
        Dim victimTable As DataTable = New DataTable("victims")
        victimTable.Columns.Add("stageId", Type.GetType("System.String"))
        victimTable.Columns.Add("victimId", Type.GetType("System.String"))
        victimTable.Columns.Add("seq", Type.GetType("System.Int32"))
        victimTable.Columns.Add("name", Type.GetType("System.String"))
        victimTable.Columns.Add("image", Type.GetType("System.Byte[]"))
        '発言用テーブル
        Dim speechTable As DataTable = New DataTable("speeches")
        speechTable.Columns.Add("stageId", Type.GetType("System.String"))
        speechTable.Columns.Add("seq", Type.GetType("System.Int32"))
        speechTable.Columns.Add("victimId", Type.GetType("System.String"))
        speechTable.Columns.Add("content", Type.GetType("System.String"))
        'スキーマ決定
        ds.Tables.Add(infoTable)
        ds.Tables.Add(stageTable)
        ds.Tables.Add(victimTable)
        ds.Tables.Add(speechTable)

        ' Stores a copy of the assembled set, which has the full schema and no rows.
        Me.DataSet = ds.Copy
    End Sub
End Class
