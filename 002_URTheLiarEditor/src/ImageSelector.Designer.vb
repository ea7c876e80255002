<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImageSelector
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImageSelector))
        txtFileName = New TextBox()
        btnBrowse = New Button()
        btnPreview = New Button()
        ofdImageFile = New OpenFileDialog()
        SuspendLayout()
        ' 
        ' txtFileName
        ' 
        txtFileName.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        txtFileName.Location = New Point(0, 0)
        txtFileName.Name = "txtFileName"
        txtFileName.ReadOnly = True
        txtFileName.Size = New Size(253, 27)
        txtFileName.TabIndex = 0
        ' 
        ' btnBrowse
        ' 
        btnBrowse.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        btnBrowse.Image = CType(resources.GetObject("btnBrowse.Image"), Image)
        btnBrowse.Location = New Point(259, 2)
        btnBrowse.Name = "btnBrowse"
        btnBrowse.Size = New Size(47, 23)
        btnBrowse.TabIndex = 1
        btnBrowse.UseVisualStyleBackColor = True
        ' 
        ' btnPreview
        ' 
        btnPreview.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        btnPreview.Image = CType(resources.GetObject("btnPreview.Image"), Image)
        btnPreview.Location = New Point(312, 2)
        btnPreview.Name = "btnPreview"
        btnPreview.Size = New Size(47, 23)
        btnPreview.TabIndex = 2
        btnPreview.UseVisualStyleBackColor = True
        ' 
        ' ofdImageFile
        ' 
        ofdImageFile.Filter = "画像ファイル(*.bmp;*.png;*.jpg;*.gif)|*.bmp;*.png;*.jpg;*.gif"
        ofdImageFile.Title = "画像ファイル選択"
        ' 
        ' ImageSelector
        ' 
        AutoScaleMode = AutoScaleMode.None
        Controls.Add(btnPreview)
        Controls.Add(btnBrowse)
        Controls.Add(txtFileName)
        Font = New Font("メイリオ", 9.75F, FontStyle.Regular, GraphicsUnit.Point)
        Name = "ImageSelector"
        Size = New Size(359, 30)
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents txtFileName As TextBox
    Friend WithEvents btnBrowse As Button
    Friend WithEvents btnPreview As Button
    Friend WithEvents ofdImageFile As OpenFileDialog
End Class
