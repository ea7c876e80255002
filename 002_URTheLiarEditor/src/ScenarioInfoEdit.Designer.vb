<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ScenarioInfoEdit
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ScenarioInfoEdit))
        Me.Label1 = New Label()
        Me.Label2 = New Label()
        Me.Label3 = New Label()
        Me.Label4 = New Label()
        Me.txtTitle = New TextBox()
        Me.txtAuthor = New TextBox()
        Me.txtComment = New TextBox()
        Me.imgselTitle = New ImageSelector()
        Me.btnSave = New Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New Size(150, 33)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "タイトル"
        Me.Label1.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label2.Location = New Point(12, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New Size(150, 33)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "作者"
        Me.Label2.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New Point(12, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New Size(150, 105)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "コメント"
        Me.Label3.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label4.Location = New Point(12, 183)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New Size(150, 33)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "タイトル画像"
        Me.Label4.TextAlign = ContentAlignment.MiddleLeft
        '
        'txtTitle
        '
        Me.txtTitle.Location = New Point(168, 15)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New Size(370, 27)
        Me.txtTitle.TabIndex = 1
        '
        'txtAuthor
        '
        Me.txtAuthor.Location = New Point(168, 48)
        Me.txtAuthor.Name = "txtAuthor"
        Me.txtAuthor.Size = New Size(370, 27)
        Me.txtAuthor.TabIndex = 3
        '
        'txtComment
        '
        Me.txtComment.Location = New Point(168, 81)
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New Size(370, 99)
        Me.txtComment.TabIndex = 5
        '
        'imgselTitle
        '
        Me.imgselTitle.FileName = ""
        Me.imgselTitle.Font = New Font("メイリオ", 9.75!, FontStyle.Regular, GraphicsUnit.Point)
        Me.imgselTitle.ImageType = EditorCommon.ImageTypes.Title
        Me.imgselTitle.Location = New Point(168, 186)
        Me.imgselTitle.Name = "imgselTitle"
        Me.imgselTitle.ProjName = ""
        Me.imgselTitle.Size = New Size(370, 27)
        Me.imgselTitle.TabIndex = 7
        '
        'btnSave
        '
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), Image)
        Me.btnSave.Location = New Point(420, 228)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New Size(118, 31)
        Me.btnSave.TabIndex = 8
        Me.btnSave.Text = "保存"
        Me.btnSave.TextAlign = ContentAlignment.MiddleRight
        Me.btnSave.TextImageRelation = TextImageRelation.ImageBeforeText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'ScenarioInfoEdit
        '
        Me.AutoScaleMode = AutoScaleMode.None
        Me.ClientSize = New Size(552, 270)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.imgselTitle)
        Me.Controls.Add(Me.txtComment)
        Me.Controls.Add(Me.txtAuthor)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New Font("メイリオ", 9.75!, FontStyle.Regular, GraphicsUnit.Point)
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "ScenarioInfoEdit"
        Me.Text = "基本情報編集"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents txtTitle As TextBox
    Friend WithEvents txtAuthor As TextBox
    Friend WithEvents txtComment As TextBox
    Friend WithEvents imgselTitle As ImageSelector
    Friend WithEvents btnSave As Button
End Class
