Module EditorCommon
    Public Const ProjectsFolder As String = "EditorProjects"

    '画像タイプ
    Public Enum ImageTypes As Integer
        Title = 1
        Victim = 2
    End Enum

    '画像サイズ
    Public TitleImageSize As New Size(480, 300)
    ''' <summary>
    ''' ImagePreview uses TitleImageSize only when ImageType is ImageTypes.Title. Any other
    ''' value gets VictimImageSize.
    ''' </summary>
    Public VictimImageSize As New Size(80, 80)

    ''' <summary>
    ''' イメージプレビュー
    ''' </summary>
    ''' <param name="FileName">画像ファイル名</param>
    ''' <param name="ImageType">画像タイプ（1=タイトルイメージ，2=証言者イメージ）</param>
    Public Sub ImagePreview(ProjName As String, FileName As String, ImageType As Integer)
        'フルパス取得
        Dim path As String = GetFullPathOfProjFiles(ProjName, FileName)
        'サイズ取得
        Dim size As Size = If(ImageType = ImageTypes.Title, TitleImageSize, VictimImageSize)

        'プレビューウィンドウ生成
        Dim pw As New PreviewImage(path, size)
        ' Modeless window, so each call opens another preview.
        pw.Show()
    End Sub

    ''' <summary>
    ''' データフルパス取得
    ''' </summary>
    ''' <param name="ProjName">プロジェクト名</param>
    ''' <param name="FileName">ファイル名</param>
    ''' <returns>フルパス</returns>
    Public Function GetFullPathOfProjFiles(ProjName As String, FileName As String)
        ' ConvertProgressDialog reads the pictures through this too. For example, project "A" and
        ' "t.png" end in "EditorProjects/A.files/t.png".
        Return IO.Path.Combine(Application.StartupPath, ProjectsFolder, ProjName & ".files", FileName)
    End Function

    ''' <summary>
    ''' データソート
    ''' </summary>
    ''' <param name="Table">ソートするデータテーブル</param>
    ''' <param name="SortCols">ソートするカラム名の配列</param>
    ''' <returns>ソート後のデータテーブル</returns>
    Public Function SortTable(Table As DataTable, SortCols() As String) As DataTable
        'IDカラムの文字列をソート
        Dim ResultTable = Table.Clone()
        Dim dvSorted As New DataView(Table)
        ' Entries are joined with spaces, not commas. {"seq", "DESC"} becomes "seq DESC".
        dvSorted.Sort = String.Join(" ", SortCols)
        '1行づつResultTable（戻り値用テーブル）に出力
        For Each Data As DataRowView In dvSorted
            ' Rows are copied into the cloned table, and the original Table is left unchanged.
            ResultTable.ImportRow(Data.Row)
        Next

        Return ResultTable
    End Function

    ''' <summary>
    ''' データの文字列ID生成
    ''' </summary>
    ''' <param name="Length">（オプション）文字列の長さ</param>
    ''' <returns>生成された文字列</returns>
    Public Function GenerateIdString(Optional Length As Integer = 6) As String
        '作成する文字の候補
        Dim strs As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789"

        Dim ResultString As String = String.Empty
        Dim loopCount As Integer
        ' Static keeps one generator for all calls: a new one per call is seeded from the clock
        ' and gives the same id to calls within one tick.
        Static rnd As New Random()
        ' Length of 0 or less runs no iterations and returns an empty string.
        For loopCount = 1 To Length
            ' 62 candidates each time. The default 6 characters give 62^6 = 56,800,235,584
            ' combinations. Nothing here checks against existing ids.
            ResultString = ResultString & strs.Substring(rnd.Next(strs.Length), 1)
        Next

        Return ResultString
    End Function

End Module
