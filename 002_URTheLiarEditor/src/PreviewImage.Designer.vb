<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PreviewImage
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
        picMain = New PictureBox()
        CType(picMain, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' picMain
        ' 
        picMain.Dock = DockStyle.Fill
        picMain.Location = New Point(0, 0)
        picMain.Name = "picMain"
        picMain.Size = New Size(439, 248)
        picMain.SizeMode = PictureBoxSizeMode.Zoom
        picMain.TabIndex = 0
        picMain.TabStop = False
        ' 
        ' PreviewImage
        ' 
        AutoScaleMode = AutoScaleMode.None
        ClientSize = New Size(439, 248)
        Controls.Add(picMain)
        FormBorderStyle = FormBorderStyle.SizableToolWindow
        Name = "PreviewImage"
        CType(picMain, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

    Friend WithEvents picMain As PictureBox
End Class
