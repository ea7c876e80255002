<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class SpeechLine
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SpeechLine))
        Me.picVictim = New System.Windows.Forms.PictureBox()
        Me.picSpeechContent = New System.Windows.Forms.PictureBox()
        Me.labName = New System.Windows.Forms.Label()
        Me.txtSpeechContent = New System.Windows.Forms.TextBox()
        CType(Me.picVictim, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSpeechContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picVictim
        '
        Me.picVictim.Location = New System.Drawing.Point(0, 0)
        Me.picVictim.Margin = New System.Windows.Forms.Padding(0)
        Me.picVictim.Name = "picVictim"
        Me.picVictim.Size = New System.Drawing.Size(80, 80)
        Me.picVictim.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picVictim.TabIndex = 0
        Me.picVictim.TabStop = False
        '
        'picSpeechContent
        '
        Me.picSpeechContent.Image = CType(resources.GetObject("picSpeechContent.Image"), System.Drawing.Image)
        Me.picSpeechContent.Location = New System.Drawing.Point(80, 0)
        Me.picSpeechContent.Name = "picSpeechContent"
        Me.picSpeechContent.Size = New System.Drawing.Size(360, 110)
        Me.picSpeechContent.TabIndex = 1
        Me.picSpeechContent.TabStop = False
        '
        'labName
        '
        Me.labName.Location = New System.Drawing.Point(0, 80)
        Me.labName.Name = "labName"
        Me.labName.Size = New System.Drawing.Size(90, 30)
        Me.labName.TabIndex = 2
        Me.labName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSpeechContent
        '
        Me.txtSpeechContent.BackColor = System.Drawing.Color.White
        Me.txtSpeechContent.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSpeechContent.Location = New System.Drawing.Point(125, 12)
        Me.txtSpeechContent.Multiline = True
        Me.txtSpeechContent.Name = "txtSpeechContent"
        Me.txtSpeechContent.ReadOnly = True
        Me.txtSpeechContent.Size = New System.Drawing.Size(295, 82)
        Me.txtSpeechContent.TabIndex = 3
        Me.txtSpeechContent.TabStop = False
        '
        'SpeechLine
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.txtSpeechContent)
        Me.Controls.Add(Me.labName)
        Me.Controls.Add(Me.picSpeechContent)
        Me.Controls.Add(Me.picVictim)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "SpeechLine"
        Me.Size = New System.Drawing.Size(440, 110)
        CType(Me.picVictim, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSpeechContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents picVictim As PictureBox
    Friend WithEvents picSpeechContent As PictureBox
    Friend WithEvents labName As Label
    Friend WithEvents txtSpeechContent As TextBox
End Class
