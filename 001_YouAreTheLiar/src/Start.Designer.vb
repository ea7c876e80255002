<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Start
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Start))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbScenarios = New System.Windows.Forms.ComboBox()
        Me.btnRefreshList = New System.Windows.Forms.Button()
        Me.txtScenarioInfo = New System.Windows.Forms.TextBox()
        Me.btnNext = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(480, 300)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 316)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "問題セットの選択"
        '
        'cmbScenarios
        '
        Me.cmbScenarios.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbScenarios.FormattingEnabled = True
        Me.cmbScenarios.Location = New System.Drawing.Point(131, 313)
        Me.cmbScenarios.Name = "cmbScenarios"
        Me.cmbScenarios.Size = New System.Drawing.Size(211, 28)
        Me.cmbScenarios.TabIndex = 2
        '
        'btnRefreshList
        '
        Me.btnRefreshList.Image = CType(resources.GetObject("btnRefreshList.Image"), System.Drawing.Image)
        Me.btnRefreshList.Location = New System.Drawing.Point(348, 313)
        Me.btnRefreshList.Name = "btnRefreshList"
        Me.btnRefreshList.Size = New System.Drawing.Size(119, 28)
        Me.btnRefreshList.TabIndex = 3
        Me.btnRefreshList.Text = "再読込"
        Me.btnRefreshList.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRefreshList.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnRefreshList.UseVisualStyleBackColor = True
        '
        'txtScenarioInfo
        '
        Me.txtScenarioInfo.Location = New System.Drawing.Point(12, 347)
        Me.txtScenarioInfo.Multiline = True
        Me.txtScenarioInfo.Name = "txtScenarioInfo"
        Me.txtScenarioInfo.ReadOnly = True
        Me.txtScenarioInfo.Size = New System.Drawing.Size(455, 111)
        Me.txtScenarioInfo.TabIndex = 4
        '
        'btnNext
        '
        Me.btnNext.Enabled = False
        Me.btnNext.Image = CType(resources.GetObject("btnNext.Image"), System.Drawing.Image)
        Me.btnNext.Location = New System.Drawing.Point(326, 464)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(141, 34)
        Me.btnNext.TabIndex = 5
        Me.btnNext.Text = "次へ"
        Me.btnNext.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNext.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'Start
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(479, 508)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.txtScenarioInfo)
        Me.Controls.Add(Me.btnRefreshList)
        Me.Controls.Add(Me.cmbScenarios)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Start"
        Me.Text = "嘘つきが一人"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents cmbScenarios As ComboBox
    Friend WithEvents btnRefreshList As Button
    Friend WithEvents txtScenarioInfo As TextBox
    Friend WithEvents btnNext As Button
End Class
