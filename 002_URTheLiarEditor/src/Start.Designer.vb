<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Start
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Start))
        lvwProjects = New ListView()
        ColumnHeader1 = CType(New ColumnHeader(), ColumnHeader)
        ColumnHeader2 = CType(New ColumnHeader(), ColumnHeader)
        ColumnHeader3 = CType(New ColumnHeader(), ColumnHeader)
        btnRefresh = New Button()
        btnEdit = New Button()
        btnNew = New Button()
        SuspendLayout()
        ' 
        ' lvwProjects
        ' 
        lvwProjects.AutoArrange = False
        lvwProjects.Columns.AddRange(New ColumnHeader() {ColumnHeader1, ColumnHeader2, ColumnHeader3})
        lvwProjects.FullRowSelect = True
        lvwProjects.HideSelection = False
        lvwProjects.Location = New Point(12, 12)
        lvwProjects.MultiSelect = False
        lvwProjects.Name = "lvwProjects"
        lvwProjects.Size = New Size(428, 177)
        lvwProjects.TabIndex = 0
        lvwProjects.UseCompatibleStateImageBehavior = False
        lvwProjects.View = View.Details
        ' 
        ' ColumnHeader1
        ' 
        ColumnHeader1.Text = "ファイル名"
        ColumnHeader1.Width = 120
        ' 
        ' ColumnHeader2
        ' 
        ColumnHeader2.Text = "タイトル"
        ColumnHeader2.Width = 200
        ' 
        ' ColumnHeader3
        ' 
        ColumnHeader3.Text = "問題数"
        ColumnHeader3.Width = 90
        ' 
        ' btnRefresh
        ' 
        btnRefresh.Location = New Point(12, 195)
        btnRefresh.Name = "btnRefresh"
        btnRefresh.Size = New Size(126, 32)
        btnRefresh.TabIndex = 1
        btnRefresh.Text = "リスト再読込"
        btnRefresh.UseVisualStyleBackColor = True
        ' 
        ' btnEdit
        ' 
        btnEdit.Enabled = False
        btnEdit.Location = New Point(144, 195)
        btnEdit.Name = "btnEdit"
        btnEdit.Size = New Size(88, 32)
        btnEdit.TabIndex = 2
        btnEdit.Text = "編集..."
        btnEdit.UseVisualStyleBackColor = True
        ' 
        ' btnNew
        ' 
        btnNew.Location = New Point(238, 195)
        btnNew.Name = "btnNew"
        btnNew.Size = New Size(202, 32)
        btnNew.TabIndex = 3
        btnNew.Text = "新規プロジェクト作成..."
        btnNew.UseVisualStyleBackColor = True
        ' 
        ' Start
        ' 
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        ClientSize = New Size(452, 239)
        Controls.Add(btnNew)
        Controls.Add(btnEdit)
        Controls.Add(btnRefresh)
        Controls.Add(lvwProjects)
        Font = New Font("メイリオ", 9.75F, FontStyle.Regular, GraphicsUnit.Point)
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        KeyPreview = True
        MaximizeBox = False
        Name = "Start"
        Text = "嘘つきが一人 エディター"
        ResumeLayout(False)
    End Sub

    Friend WithEvents lvwProjects As System.Windows.Forms.ListView
    Friend WithEvents btnRefresh As Button
    Friend WithEvents btnEdit As Button
    Friend WithEvents btnNew As Button
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents ColumnHeader3 As ColumnHeader
    Friend WithEvents ColumnHeader1 As ColumnHeader
End Class
