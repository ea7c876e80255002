<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class PostAnswer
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
        Me.labResult = New System.Windows.Forms.Label()
        Me.picPost = New System.Windows.Forms.PictureBox()
        Me.txtPostText = New System.Windows.Forms.TextBox()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnRetry = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        CType(Me.picPost, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'labResult
        '
        Me.labResult.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.labResult.Font = New System.Drawing.Font("メイリオ", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
        Me.labResult.Location = New System.Drawing.Point(12, 9)
        Me.labResult.Name = "labResult"
        Me.labResult.Size = New System.Drawing.Size(480, 40)
        Me.labResult.TabIndex = 0
        Me.labResult.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picPost
        '
        Me.picPost.Location = New System.Drawing.Point(12, 55)
        Me.picPost.Name = "picPost"
        Me.picPost.Size = New System.Drawing.Size(480, 300)
        Me.picPost.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPost.TabIndex = 1
        Me.picPost.TabStop = False
        '
        'txtPostText
        '
        Me.txtPostText.Location = New System.Drawing.Point(12, 361)
        Me.txtPostText.Multiline = True
        Me.txtPostText.Name = "txtPostText"
        Me.txtPostText.ReadOnly = True
        Me.txtPostText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPostText.Size = New System.Drawing.Size(480, 86)
        Me.txtPostText.TabIndex = 2
        Me.txtPostText.TabStop = False
        '
        'btnBack
        '
        Me.btnBack.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnBack.Location = New System.Drawing.Point(12, 453)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(160, 33)
        Me.btnBack.TabIndex = 3
        Me.btnBack.Text = "問題選択へ戻る"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnRetry
        '
        Me.btnRetry.DialogResult = System.Windows.Forms.DialogResult.Retry
        Me.btnRetry.Location = New System.Drawing.Point(178, 453)
        Me.btnRetry.Name = "btnRetry"
        Me.btnRetry.Size = New System.Drawing.Size(150, 33)
        Me.btnRetry.TabIndex = 4
        Me.btnRetry.Text = "もう一度"
        Me.btnRetry.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnNext.Location = New System.Drawing.Point(334, 453)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(158, 33)
        Me.btnNext.TabIndex = 5
        Me.btnNext.Text = "次の問題へ"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'PostAnswer
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(504, 496)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnRetry)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.txtPostText)
        Me.Controls.Add(Me.picPost)
        Me.Controls.Add(Me.labResult)
        Me.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "PostAnswer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "嘘つきが一人"
        CType(Me.picPost, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents labResult As Label
    Friend WithEvents picPost As PictureBox
    Friend WithEvents txtPostText As TextBox
    Friend WithEvents btnBack As Button
    Friend WithEvents btnRetry As Button
    Friend WithEvents btnNext As Button
End Class
