<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class StagePlay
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StagePlay))
        Me.labTitle = New System.Windows.Forms.Label()
        Me.labClass = New System.Windows.Forms.Label()
        Me.picStage = New System.Windows.Forms.PictureBox()
        Me.txtIntroduction = New System.Windows.Forms.TextBox()
        Me.pnlSpeechLists = New System.Windows.Forms.Panel()
        Me.pnlVictims = New System.Windows.Forms.Panel()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnAnswer = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.picStage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'labTitle
        '
        Me.labTitle.BackColor = System.Drawing.Color.White
        Me.labTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.labTitle.Location = New System.Drawing.Point(12, 9)
        Me.labTitle.Name = "labTitle"
        Me.labTitle.Size = New System.Drawing.Size(300, 26)
        Me.labTitle.TabIndex = 0
        Me.labTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labClass
        '
        Me.labClass.BackColor = System.Drawing.Color.White
        Me.labClass.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.labClass.Location = New System.Drawing.Point(394, 9)
        Me.labClass.Name = "labClass"
        Me.labClass.Size = New System.Drawing.Size(98, 26)
        Me.labClass.TabIndex = 1
        Me.labClass.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picStage
        '
        Me.picStage.Location = New System.Drawing.Point(12, 38)
        Me.picStage.Name = "picStage"
        Me.picStage.Size = New System.Drawing.Size(480, 300)
        Me.picStage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picStage.TabIndex = 2
        Me.picStage.TabStop = False
        '
        'txtIntroduction
        '
        Me.txtIntroduction.Location = New System.Drawing.Point(12, 344)
        Me.txtIntroduction.Multiline = True
        Me.txtIntroduction.Name = "txtIntroduction"
        Me.txtIntroduction.ReadOnly = True
        Me.txtIntroduction.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtIntroduction.Size = New System.Drawing.Size(480, 86)
        Me.txtIntroduction.TabIndex = 3
        Me.txtIntroduction.TabStop = False
        '
        'pnlSpeechLists
        '
        Me.pnlSpeechLists.AutoScroll = True
        Me.pnlSpeechLists.Location = New System.Drawing.Point(12, 436)
        Me.pnlSpeechLists.Name = "pnlSpeechLists"
        Me.pnlSpeechLists.Size = New System.Drawing.Size(480, 152)
        Me.pnlSpeechLists.TabIndex = 4
        '
        'pnlVictims
        '
        Me.pnlVictims.AutoScroll = True
        Me.pnlVictims.Location = New System.Drawing.Point(12, 623)
        Me.pnlVictims.Name = "pnlVictims"
        Me.pnlVictims.Size = New System.Drawing.Size(480, 110)
        Me.pnlVictims.TabIndex = 5
        '
        'btnBack
        '
        Me.btnBack.Image = CType(resources.GetObject("btnBack.Image"), System.Drawing.Image)
        Me.btnBack.Location = New System.Drawing.Point(151, 739)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(197, 33)
        Me.btnBack.TabIndex = 6
        Me.btnBack.Text = "問題選択へ戻る"
        Me.btnBack.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBack.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnAnswer
        '
        Me.btnAnswer.Enabled = False
        Me.btnAnswer.Image = CType(resources.GetObject("btnAnswer.Image"), System.Drawing.Image)
        Me.btnAnswer.Location = New System.Drawing.Point(354, 739)
        Me.btnAnswer.Name = "btnAnswer"
        Me.btnAnswer.Size = New System.Drawing.Size(139, 33)
        Me.btnAnswer.TabIndex = 7
        Me.btnAnswer.Text = "解答"
        Me.btnAnswer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAnswer.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAnswer.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 591)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(480, 30)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 8
        Me.PictureBox1.TabStop = False
        '
        'StagePlay
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(503, 782)
        Me.ControlBox = False
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnAnswer)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.pnlVictims)
        Me.Controls.Add(Me.pnlSpeechLists)
        Me.Controls.Add(Me.txtIntroduction)
        Me.Controls.Add(Me.picStage)
        Me.Controls.Add(Me.labClass)
        Me.Controls.Add(Me.labTitle)
        Me.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "StagePlay"
        Me.Text = "嘘つきが一人"
        CType(Me.picStage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents labTitle As Label
    Friend WithEvents labClass As Label
    Friend WithEvents picStage As PictureBox
    Friend WithEvents txtIntroduction As TextBox
    Friend WithEvents pnlSpeechLists As Panel
    Friend WithEvents pnlVictims As Panel
    Friend WithEvents btnBack As Button
    Friend WithEvents btnAnswer As Button
    Friend WithEvents PictureBox1 As PictureBox
End Class
