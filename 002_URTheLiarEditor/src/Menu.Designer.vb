<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Menu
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Menu))
        Label1 = New Label()
        txtProjFileName = New TextBox()
        picEditProjInfo = New PictureBox()
        picEditStages = New PictureBox()
        picExportScenario = New PictureBox()
        btnBack = New Button()
        sfdScenarioFile = New SaveFileDialog()
        CType(picEditProjInfo, ComponentModel.ISupportInitialize).BeginInit()
        CType(picEditStages, ComponentModel.ISupportInitialize).BeginInit()
        CType(picExportScenario, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New Point(12, 9)
        Label1.Name = "Label1"
        Label1.Size = New Size(152, 20)
        Label1.TabIndex = 0
        Label1.Text = "プロジェクトファイル："
        ' 
        ' txtProjFileName
        ' 
        txtProjFileName.Location = New Point(170, 6)
        txtProjFileName.Name = "txtProjFileName"
        txtProjFileName.ReadOnly = True
        txtProjFileName.Size = New Size(309, 27)
        txtProjFileName.TabIndex = 1
        ' 
        ' picEditProjInfo
        ' 
        picEditProjInfo.BackColor = Color.Gray
        picEditProjInfo.BorderStyle = BorderStyle.FixedSingle
        picEditProjInfo.Cursor = Cursors.Hand
        picEditProjInfo.Image = CType(resources.GetObject("picEditProjInfo.Image"), Image)
        picEditProjInfo.Location = New Point(12, 55)
        picEditProjInfo.Name = "picEditProjInfo"
        picEditProjInfo.Size = New Size(152, 152)
        picEditProjInfo.TabIndex = 2
        picEditProjInfo.TabStop = False
        ' 
        ' picEditStages
        ' 
        picEditStages.BackColor = Color.Gray
        picEditStages.BorderStyle = BorderStyle.FixedSingle
        picEditStages.Cursor = Cursors.Hand
        picEditStages.Image = CType(resources.GetObject("picEditStages.Image"), Image)
        picEditStages.Location = New Point(170, 55)
        picEditStages.Name = "picEditStages"
        picEditStages.Size = New Size(152, 152)
        picEditStages.TabIndex = 3
        picEditStages.TabStop = False
        ' 
        ' picExportScenario
        ' 
        picExportScenario.BackColor = Color.Gray
        picExportScenario.BorderStyle = BorderStyle.FixedSingle
        picExportScenario.Cursor = Cursors.Hand
        picExportScenario.Image = CType(resources.GetObject("picExportScenario.Image"), Image)
        picExportScenario.Location = New Point(328, 55)
        picExportScenario.Name = "picExportScenario"
        picExportScenario.Size = New Size(152, 152)
        picExportScenario.TabIndex = 4
        picExportScenario.TabStop = False
        ' 
        ' btnBack
        ' 
        btnBack.Location = New Point(275, 228)
        btnBack.Name = "btnBack"
        btnBack.Size = New Size(205, 38)
        btnBack.TabIndex = 5
        btnBack.Text = "プロジェクト選択に戻る"
        btnBack.UseVisualStyleBackColor = True
        ' 
        ' sfdScenarioFile
        ' 
        sfdScenarioFile.DefaultExt = "URTLSc"
        sfdScenarioFile.Filter = "嘘つきが一人シナリオファイル(*.URTLSc)|*.URTLSc"
        sfdScenarioFile.Title = "シナリオファイル出力"
        ' 
        ' Menu
        ' 
        AutoScaleMode = AutoScaleMode.None
        ClientSize = New Size(491, 278)
        ControlBox = False
        Controls.Add(btnBack)
        Controls.Add(picExportScenario)
        Controls.Add(picEditStages)
        Controls.Add(picEditProjInfo)
        Controls.Add(txtProjFileName)
        Controls.Add(Label1)
        Font = New Font("メイリオ", 9.75F, FontStyle.Regular, GraphicsUnit.Point)
        FormBorderStyle = FormBorderStyle.FixedSingle
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        KeyPreview = True
        MaximizeBox = False
        Name = "Menu"
        Text = "編集メインメニュー"
        CType(picEditProjInfo, ComponentModel.ISupportInitialize).EndInit()
        CType(picEditStages, ComponentModel.ISupportInitialize).EndInit()
        CType(picExportScenario, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents txtProjFileName As TextBox
    Friend WithEvents picEditProjInfo As PictureBox
    Friend WithEvents picEditStages As PictureBox
    Friend WithEvents picExportScenario As PictureBox
    Friend WithEvents btnBack As Button
    Friend WithEvents sfdScenarioFile As SaveFileDialog
End Class
