''' <summary>
''' Checks the project data held in ProjData when the dialog is first shown, and lists each problem
''' in lvwErrors. Only if that list ends up empty does it copy project_info, stages, victims and
''' speeches into a new Scenario, turning each picture file into a byte array, and save it to
''' OutputFilePath. IsDataError has to run before ConvertAndOutput, because the conversion reads
''' pi.Rows(0) and opens image files without checking them itself. Both methods call Refresh between
''' steps so the label and list repaint while the work runs on the UI thread. The close button is
''' enabled only after either path finishes.
''' </summary>
Public Class ConvertProgressDialog
    '出力ファイルパス
    Public OutputFilePath As String

    ''' <summary>
    ''' The path is only stored here; the file is written later by the Shown handler, so the caller
    ''' must supply it at construction.
    ''' </summary>
    Public Sub New(Path As String)
        Me.InitializeComponent()

        '出力ファイルパス設定
        Me.OutputFilePath = Path
    End Sub

    'データエラーチェック
    Sub ConvertProgressDialog_Shown(sender As Object, e As EventArgs) _
                                   Handles MyBase.Shown
        '（最初に）データエラーチェックする
        If Me.IsDataError() = False Then
            '（エラーなし）
            Me.labStatus.Text = "データ変換出力中..."

            'シナリオファイルデータ変換／シナリオファイル出力
            Me.ConvertAndOutput()

            ' This line is reached only when ConvertAndOutput returns without throwing.
            Me.labStatus.Text = "出力完了"

        Else
            '（エラーあり）
            Me.labStatus.Text = "データエラーがあるためファイル出力できませんでした。"
            ' &HFFFF8080 is an opaque light red, so the failure message stands out.
            Me.labStatus.BackColor = Color.FromArgb(&HFFFF8080)
        End If

        'プログレスアニメーション非表示
        Me.picProgress.Visible = False
        'OKボタン有効
        Me.btnClose.Enabled = True
    End Sub

    Private Sub ConvertProgressDialog_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        ' Pressing F1 opens the deployment page of the compiled help file.
        If e.KeyData = Keys.F1 Then
            'ヘルプ呼び出し
            Help.ShowHelp(Me, "YouAreTheLiar.chm", "038_howtodeploy.html")
        End If
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


    'データエラーチェック
    Private Function IsDataError() As Boolean
        Dim pi = ProjData.DataSet.Tables("project_info")
        Dim st = ProjData.DataSet.Tables("stages")

        ' The list is cleared first because the function's result is just the item count at the
        ' end, so earlier entries would count as errors.
        Me.lvwErrors.Items.Clear()

        '件数チェック
        If pi.Rows.Count = 0 Then
            ' The two count checks are independent, so a project with no info row and no stages
            ' gets both entries.
            Me.lvwErrors.Items.Add("基本情報").SubItems.Add("基本情報が未設定")
        End If

        If st.Rows.Count = 0 Then
            Me.lvwErrors.Items.Add("問題").SubItems.Add("問題が未作成（0件）")
        End If

        'イベント処理を受け付ける
        Me.Refresh()

        ' The checks of the info row need the row, which is listed above when missing.
        If pi.Rows.Count > 0 Then
            'タイトル名未設定
            If String.IsNullOrEmpty(pi.Rows(0)("title")) = True Then
                Me.lvwErrors.Items.Add("基本情報").SubItems.Add("タイトルが未設定")
            End If

            'イベント処理を受け付ける
            Me.Refresh()

            '作成者名未設定
            If String.IsNullOrEmpty(pi.Rows(0)("author")) = True Then
                Me.lvwErrors.Items.Add("基本情報").SubItems.Add("作者名が未設定")
            End If

            'イベント処理を受け付ける
            Me.Refresh()

            'タイトルイメージ無し
            If Me.FileExists(pi.Rows(0)("imageFile")) = False Then
                Me.lvwErrors.Items.Add("基本情報").SubItems.Add("タイトルイメージファイルが存在しない")
            End If
        End If

        'イベント処理を受け付ける
        Me.Refresh()

        ' Error labels use the stage's seq, not its id, so a problem in the third stage reads
        ' "問題3".
        For Each r As DataRow In st.Rows
            'イベント処理を受け付ける
            Me.Refresh()

            '問題名未設定
            If String.IsNullOrEmpty(r.Item("title")) = True Then
                Me.lvwErrors.Items.Add("問題" & r("seq").ToString()).SubItems.Add("タイトルが未設定")
            End If

            'イベント処理を受け付ける
            Me.Refresh()

            '難易度未設定／不正
            If r.Item("class") < 0 Or r.Item("class") > 4 Then
                ' Difficulty must be in the range 0 to 4 inclusive. For example, 5 or -1 is
                ' listed. Or evaluates both comparisons.
                Me.lvwErrors.Items.Add("問題" & r("seq").ToString()).SubItems.Add("難易度が不正")
            End If

            'イベント処理を受け付ける
            Me.Refresh()

            '問題画像無し
            If Me.FileExists(r.Item("imageFile")) = False Then
                Me.lvwErrors.Items.Add("問題" & r("seq").ToString()).SubItems.Add("画像ファイルが存在しない")
            End If

            'イベント処理を受け付ける
            Me.Refresh()

            '嘘つき未設定
            If String.IsNullOrEmpty(r.Item("correctId")) = True Then
                Me.lvwErrors.Items.Add("問題" & r("seq").ToString()).SubItems.Add("正解（嘘つき）が未設定")
            End If

            'イベント処理を受け付ける
            Me.Refresh()

            '嘘つき処理後画像無し
            If Me.FileExists(r.Item("postImageFile")) = False Then
                Me.lvwErrors.Items.Add("問題" & r("seq").ToString()).SubItems.Add("正解後解説画像ファイルが存在しない")
            End If

            'イベント処理を受け付ける
            Me.Refresh()

            ' When a stage has no victims, a single entry is listed for it instead of the
            ' per-victim checks.
            Dim vc = ProjData.GetAllVictimsByStageId(r.Item("id"))

            '証言者
            If vc.Length = 0 Then
                Me.lvwErrors.Items.Add("問題" & r("seq").ToString()).SubItems.Add("証言者が未設定（0件）")

            Else

                For Each v In vc
                    'イベント処理を受け付ける
                    Me.Refresh()

                    '証言者名未設定
                    If String.IsNullOrEmpty(v.Item("name")) = True Then
                        ' The label joins the stage and victim seq, for example "問題2: 証言者1", so
                        ' the same message can be told apart between victims.
                        Me.lvwErrors.Items.Add("問題" & r("seq").ToString() & ": 証言者" & v("seq").ToString()).SubItems.Add("名前が未設定")
                    End If

                    '証言者画像無し
                    If Me.FileExists(v.Item("imageFile")) = False Then
                        Me.lvwErrors.Items.Add("問題" & r("seq").ToString() & ": 証言者" & v("seq").ToString()).SubItems.Add("画像ファイルが存在しない")
                    End If

                Next

            End If

            'イベント処理を受け付ける
            Me.Refresh()

            Dim sps = ProjData.GetAllSpeechesByStageId(r.Item("id"))

            '証言
            If sps.Length = 0 Then
                Me.lvwErrors.Items.Add("問題" & r("seq").ToString()).SubItems.Add("証言が未設定（0件）")

            Else

                For Each sp In sps
                    'イベント処理を受け付ける
                    Me.Refresh()

                    '証言者未設定
                    If String.IsNullOrEmpty(sp.Item("victimId")) = True Then
                        Me.lvwErrors.Items.Add("問題" & r("seq").ToString() & ": 証言" & sp("seq").ToString()).SubItems.Add("証言者が未設定")
                    End If

                    '発言内容未設定
                    If String.IsNullOrEmpty(sp.Item("content")) = True Then
                        Me.lvwErrors.Items.Add("問題" & r("seq").ToString() & ": 証言" & sp("seq").ToString()).SubItems.Add("発言内容が未設定")
                    End If

                Next

            End If
        Next


        Me.Refresh()
        ' Returns True if any check added at least one row, counting the two count checks at the
        ' top.
        Return (Me.lvwErrors.Items.Count > 0)
    End Function

    'データ変換／ファイル出力
    Private Sub ConvertAndOutput()
        ' These are the editor's source tables; the Scenario below has its own tables with
        ' matching names.
        Dim pi = ProjData.DataSet.Tables("project_info")
        Dim st = ProjData.DataSet.Tables("stages")
        Dim vc = ProjData.DataSet.Tables("victims")
        Dim sp = ProjData.DataSet.Tables("speeches")

        Dim sc As New Scenario()
        Dim scin = sc.DataSet.Tables("scenario_info")
        Dim scst = sc.DataSet.Tables("stages")
        Dim scvc = sc.DataSet.Tables("victims")
        Dim scsp = sc.DataSet.Tables("speeches")

        'イベント処理を受け付ける
        Me.Refresh()
        '【0】基本情報

        Dim p = pi.Rows(0)

        ' The values are added positionally, so their order must match the column order of
        ' scenario_info. The image file name is replaced by its bytes.
        scin.Rows.Add(New Object() {
            p("title"),
            p("author"),
            p("comment"),
            Me.FileNameToByteArray(p("imageFile"))
        })


        'イベント処理を受け付ける
        Me.Refresh()
        '【1】問題情報

        '問題
        For Each r As DataRow In st.Rows
            ' Same positional rule for stages. Both the question image and the post-answer image
            ' are embedded as bytes.
            scst.Rows.Add(New Object() {
                r("id"),
                r("seq"),
                r("title"),
                r("class"),
                Me.FileNameToByteArray(r("imageFile")),
                r("introduction"),
                r("correctId"),
                r("postText"),
                Me.FileNameToByteArray(r("postImageFile"))
            })

            'イベント処理を受け付ける
            Me.Refresh()
        Next


        '証言者
        For Each r As DataRow In vc.Rows
            ' Victims are copied from the whole table, not per stage. stageId keeps each row tied
            ' to its stage.
            scvc.Rows.Add(New Object() {
                r("stageId"),
                r("victimId"),
                r("seq"),
                r("name"),
                Me.FileNameToByteArray(r("imageFile"))
            })

            'イベント処理を受け付ける
            Me.Refresh()
        Next

        '証言
        For Each r As DataRow In sp.Rows
            ' Speeches are copied column for column through ItemArray, so the two speeches tables
            ' must have the same column layout.
            scsp.Rows.Add(r.ItemArray)

            'イベント処理を受け付ける
            Me.Refresh()
        Next

        'イベント処理を受け付ける
        Me.Refresh()

        'ファイルに出力
        sc.Save(Me.OutputFilePath)

        'イベント処理を受け付ける
        Me.Refresh()

    End Sub

    'ファイル存在チェック
    Private Function FileExists(FileName As String) As Boolean
        'ファイル名未設定の場合はOK(True)
        If String.IsNullOrEmpty(FileName) = True Then
            ' An empty name counts as present, so an unset picture passes validation.
            ' FileNameToByteArray returns Nothing for the same case.
            Return True
        End If

        'ファイルチェック
        Return IO.File.Exists(GetFullPathOfProjFiles(ProjName, FileName))
    End Function

    ''' <summary>
    ''' ファイル名からByte配列取得
    ''' </summary>
    ''' <param name="FileName">ファイル名</param>
    ''' <returns>Byte配列</returns>
    Private Function FileNameToByteArray(FileName As String) As Byte()
        If String.IsNullOrEmpty(FileName) = True Then
            Return Nothing
        End If

        ' Using disposes the image after conversion, which releases the lock Image.FromFile holds
        ' on the file.
        Using di = Image.FromFile(GetFullPathOfProjFiles(ProjName, FileName))
            Dim ic As New ImageConverter()
            ' ImageConverter yields the image's encoded bytes, which the Scenario stores in place
            ' of the file name.
            Return CType(ic.ConvertTo(di, GetType(Byte())), Byte())
        End Using
    End Function

End Class
