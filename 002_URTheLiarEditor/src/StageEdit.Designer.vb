<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class StageEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StageEdit))
        Me.TableLayoutPanel1 = New TableLayoutPanel()
        Me.Label8 = New Label()
        Me.Label7 = New Label()
        Me.Label6 = New Label()
        Me.Label5 = New Label()
        Me.Label4 = New Label()
        Me.Label3 = New Label()
        Me.Label2 = New Label()
        Me.Label1 = New Label()
        Me.txtTitle = New TextBox()
        Me.cmbClass = New ComboBox()
        Me.imgselStage = New ImageSelector()
        Me.txtIntroduction = New TextBox()
        Me.lstVictims = New ListBox()
        Me.btnEditVictims = New Button()
        Me.chkPostAnswer = New CheckBox()
        Me.btnEditSpeeches = New Button()
        Me.lstSpeeches = New ListBox()
        Me.txtPostText = New TextBox()
        Me.imgselPostImage = New ImageSelector()
        Me.btnSave = New Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTitle, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbClass, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.imgselStage, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtIntroduction, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lstVictims, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.btnEditVictims, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.chkPostAnswer, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.btnEditSpeeches, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lstSpeeches, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPostText, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.imgselPostImage, 1, 8)
        Me.TableLayoutPanel1.Location = New Point(12, 12)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 9
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Absolute, 105.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Absolute, 105.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.Size = New Size(529, 518)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label8.Dock = DockStyle.Fill
        Me.Label8.Location = New Point(0, 482)
        Me.Label8.Margin = New Padding(0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New Size(200, 36)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "解説画像"
        Me.Label8.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label7.Dock = DockStyle.Fill
        Me.Label7.Location = New Point(0, 377)
        Me.Label7.Margin = New Padding(0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New Size(200, 105)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "解説文"
        Me.Label7.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Dock = DockStyle.Fill
        Me.Label6.Location = New Point(0, 274)
        Me.Label6.Margin = New Padding(0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New Size(200, 70)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "証言"
        Me.Label6.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Dock = DockStyle.Fill
        Me.Label5.Location = New Point(0, 204)
        Me.Label5.Margin = New Padding(0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New Size(200, 70)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "証言者"
        Me.Label5.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label4.Dock = DockStyle.Fill
        Me.Label4.Location = New Point(0, 99)
        Me.Label4.Margin = New Padding(0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New Size(200, 105)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "導入文"
        Me.Label4.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label3.Dock = DockStyle.Fill
        Me.Label3.Location = New Point(0, 66)
        Me.Label3.Margin = New Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New Size(200, 33)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "画像"
        Me.Label3.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Dock = DockStyle.Fill
        Me.Label2.Location = New Point(0, 33)
        Me.Label2.Margin = New Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New Size(200, 33)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "難易度"
        Me.Label2.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Dock = DockStyle.Fill
        Me.Label1.Location = New Point(0, 0)
        Me.Label1.Margin = New Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New Size(200, 33)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "タイトル"
        Me.Label1.TextAlign = ContentAlignment.MiddleLeft
        '
        'txtTitle
        '
        Me.txtTitle.Location = New Point(203, 3)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New Size(194, 27)
        Me.txtTitle.TabIndex = 1
        '
        'cmbClass
        '
        Me.cmbClass.DropDownStyle = ComboBoxStyle.DropDownList
        Me.cmbClass.FormattingEnabled = True
        Me.cmbClass.Items.AddRange(New Object() {"★☆☆☆☆", "★★☆☆☆", "★★★☆☆", "★★★★☆", "★★★★★"})
        Me.cmbClass.Location = New Point(203, 36)
        Me.cmbClass.Name = "cmbClass"
        Me.cmbClass.Size = New Size(136, 28)
        Me.cmbClass.TabIndex = 3
        '
        'imgselStage
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.imgselStage, 2)
        Me.imgselStage.FileName = ""
        Me.imgselStage.Font = New Font("メイリオ", 9.75!, FontStyle.Regular, GraphicsUnit.Point)
        Me.imgselStage.ImageType = URTheLiarEditor.EditorCommon.ImageTypes.Title
        Me.imgselStage.Location = New Point(203, 69)
        Me.imgselStage.Name = "imgselStage"
        Me.imgselStage.ProjName = ""
        Me.imgselStage.Size = New Size(317, 27)
        Me.imgselStage.TabIndex = 5
        '
        'txtIntroduction
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtIntroduction, 2)
        Me.txtIntroduction.Location = New Point(203, 102)
        Me.txtIntroduction.Multiline = True
        Me.txtIntroduction.Name = "txtIntroduction"
        Me.txtIntroduction.Size = New Size(317, 99)
        Me.txtIntroduction.TabIndex = 7
        '
        'lstVictims
        '
        Me.lstVictims.FormattingEnabled = True
        Me.lstVictims.ItemHeight = 20
        Me.lstVictims.Location = New Point(203, 207)
        Me.lstVictims.Name = "lstVictims"
        Me.lstVictims.Size = New Size(194, 64)
        Me.lstVictims.TabIndex = 9
        '
        'btnEditVictims
        '
        Me.btnEditVictims.Anchor = AnchorStyles.Top
        Me.btnEditVictims.Location = New Point(420, 207)
        Me.btnEditVictims.Name = "btnEditVictims"
        Me.btnEditVictims.Size = New Size(88, 31)
        Me.btnEditVictims.TabIndex = 10
        Me.btnEditVictims.Text = "編集..."
        Me.btnEditVictims.UseVisualStyleBackColor = True
        '
        'chkPostAnswer
        '
        Me.chkPostAnswer.AutoSize = True
        Me.chkPostAnswer.Location = New Point(3, 347)
        Me.chkPostAnswer.Name = "chkPostAnswer"
        Me.chkPostAnswer.Size = New Size(171, 24)
        Me.chkPostAnswer.TabIndex = 14
        Me.chkPostAnswer.Text = "正解後に解説を表示する"
        Me.chkPostAnswer.UseVisualStyleBackColor = True
        '
        'btnEditSpeeches
        '
        Me.btnEditSpeeches.Anchor = AnchorStyles.Top
        Me.btnEditSpeeches.Location = New Point(420, 277)
        Me.btnEditSpeeches.Name = "btnEditSpeeches"
        Me.btnEditSpeeches.Size = New Size(88, 31)
        Me.btnEditSpeeches.TabIndex = 13
        Me.btnEditSpeeches.Text = "編集..."
        Me.btnEditSpeeches.UseVisualStyleBackColor = True
        '
        'lstSpeeches
        '
        Me.lstSpeeches.FormattingEnabled = True
        Me.lstSpeeches.ItemHeight = 20
        Me.lstSpeeches.Location = New Point(203, 277)
        Me.lstSpeeches.Name = "lstSpeeches"
        Me.lstSpeeches.Size = New Size(194, 64)
        Me.lstSpeeches.TabIndex = 12
        '
        'txtPostText
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtPostText, 2)
        Me.txtPostText.Location = New Point(203, 380)
        Me.txtPostText.Multiline = True
        Me.txtPostText.Name = "txtPostText"
        Me.txtPostText.Size = New Size(317, 99)
        Me.txtPostText.TabIndex = 16
        '
        'imgselPostImage
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.imgselPostImage, 2)
        Me.imgselPostImage.FileName = ""
        Me.imgselPostImage.Font = New Font("メイリオ", 9.75!, FontStyle.Regular, GraphicsUnit.Point)
        Me.imgselPostImage.ImageType = URTheLiarEditor.EditorCommon.ImageTypes.Title
        Me.imgselPostImage.Location = New Point(203, 485)
        Me.imgselPostImage.Name = "imgselPostImage"
        Me.imgselPostImage.ProjName = ""
        Me.imgselPostImage.Size = New Size(317, 27)
        Me.imgselPostImage.TabIndex = 18
        '
        'btnSave
        '
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), Image)
        Me.btnSave.Location = New Point(423, 536)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New Size(118, 31)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "保存"
        Me.btnSave.TextAlign = ContentAlignment.MiddleRight
        Me.btnSave.TextImageRelation = TextImageRelation.ImageBeforeText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'StageEdit
        '
        Me.AutoScaleMode = AutoScaleMode.None
        Me.ClientSize = New Size(552, 575)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New Font("メイリオ", 9.75!, FontStyle.Regular, GraphicsUnit.Point)
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "StageEdit"
        Me.Text = "問題編集"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents txtTitle As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents cmbClass As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents imgselStage As ImageSelector
    Friend WithEvents Label4 As Label
    Friend WithEvents txtIntroduction As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents lstVictims As ListBox
    Friend WithEvents btnEditSpeeches As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents lstSpeeches As ListBox
    Friend WithEvents chkPostAnswer As CheckBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents txtPostText As TextBox
    Friend WithEvents imgselPostImage As ImageSelector
    Friend WithEvents btnSave As Button
    Friend WithEvents btnEditVictims As Button
End Class
