<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form6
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim IDLabel As System.Windows.Forms.Label
        Dim サークル名Label As System.Windows.Forms.Label
        Dim ふりがなLabel As System.Windows.Forms.Label
        Dim URLLabel As System.Windows.Forms.Label
        Dim ジャンルLabel As System.Windows.Forms.Label
        Dim VocalLabel As System.Windows.Forms.Label
        Dim 主な頒布CDLabel As System.Windows.Forms.Label
        Dim 原曲アレンジの程度Label As System.Windows.Forms.Label
        Dim 一言Label As System.Windows.Forms.Label
        Dim MemoLabel As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form6))
        Me.Toho_arrange_circle_databaseDataSet = New toho_arrange_circle_database.Toho_arrange_circle_databaseDataSet()
        Me.アレンジサークルリストBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.アレンジサークルリストTableAdapter = New toho_arrange_circle_database.Toho_arrange_circle_databaseDataSetTableAdapters.アレンジサークルリストTableAdapter()
        Me.TableAdapterManager = New toho_arrange_circle_database.Toho_arrange_circle_databaseDataSetTableAdapters.TableAdapterManager()
        Me.アレンジサークルリストBindingNavigator = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.アレンジサークルリストBindingNavigatorSaveItem = New System.Windows.Forms.ToolStripButton()
        Me.IDTextBox = New System.Windows.Forms.TextBox()
        Me.サークル名TextBox = New System.Windows.Forms.TextBox()
        Me.ふりがなTextBox = New System.Windows.Forms.TextBox()
        Me.URLTextBox = New System.Windows.Forms.TextBox()
        Me.ジャンルTextBox = New System.Windows.Forms.TextBox()
        Me.VocalTextBox = New System.Windows.Forms.TextBox()
        Me.主な頒布CDTextBox = New System.Windows.Forms.TextBox()
        Me.原曲アレンジの程度TextBox = New System.Windows.Forms.TextBox()
        Me.一言TextBox = New System.Windows.Forms.TextBox()
        Me.MemoTextBox = New System.Windows.Forms.TextBox()
        IDLabel = New System.Windows.Forms.Label()
        サークル名Label = New System.Windows.Forms.Label()
        ふりがなLabel = New System.Windows.Forms.Label()
        URLLabel = New System.Windows.Forms.Label()
        ジャンルLabel = New System.Windows.Forms.Label()
        VocalLabel = New System.Windows.Forms.Label()
        主な頒布CDLabel = New System.Windows.Forms.Label()
        原曲アレンジの程度Label = New System.Windows.Forms.Label()
        一言Label = New System.Windows.Forms.Label()
        MemoLabel = New System.Windows.Forms.Label()
        CType(Me.Toho_arrange_circle_databaseDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.アレンジサークルリストBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.アレンジサークルリストBindingNavigator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.アレンジサークルリストBindingNavigator.SuspendLayout()
        Me.SuspendLayout()
        '
        'IDLabel
        '
        IDLabel.AutoSize = True
        IDLabel.Location = New System.Drawing.Point(96, 9)
        IDLabel.Name = "IDLabel"
        IDLabel.Size = New System.Drawing.Size(18, 12)
        IDLabel.TabIndex = 1
        IDLabel.Text = "ID:"
        '
        'サークル名Label
        '
        サークル名Label.AutoSize = True
        サークル名Label.Location = New System.Drawing.Point(57, 33)
        サークル名Label.Name = "サークル名Label"
        サークル名Label.Size = New System.Drawing.Size(57, 12)
        サークル名Label.TabIndex = 5
        サークル名Label.Text = "サークル名:"
        '
        'ふりがなLabel
        '
        ふりがなLabel.AutoSize = True
        ふりがなLabel.Location = New System.Drawing.Point(69, 58)
        ふりがなLabel.Name = "ふりがなLabel"
        ふりがなLabel.Size = New System.Drawing.Size(45, 12)
        ふりがなLabel.TabIndex = 7
        ふりがなLabel.Text = "ふりがな:"
        '
        'URLLabel
        '
        URLLabel.AutoSize = True
        URLLabel.Location = New System.Drawing.Point(85, 83)
        URLLabel.Name = "URLLabel"
        URLLabel.Size = New System.Drawing.Size(29, 12)
        URLLabel.TabIndex = 9
        URLLabel.Text = "URL:"
        '
        'ジャンルLabel
        '
        ジャンルLabel.AutoSize = True
        ジャンルLabel.Location = New System.Drawing.Point(70, 108)
        ジャンルLabel.Name = "ジャンルLabel"
        ジャンルLabel.Size = New System.Drawing.Size(44, 12)
        ジャンルLabel.TabIndex = 11
        ジャンルLabel.Text = "ジャンル:"
        '
        'VocalLabel
        '
        VocalLabel.AutoSize = True
        VocalLabel.Location = New System.Drawing.Point(78, 133)
        VocalLabel.Name = "VocalLabel"
        VocalLabel.Size = New System.Drawing.Size(36, 12)
        VocalLabel.TabIndex = 13
        VocalLabel.Text = "Vocal:"
        '
        '主な頒布CDLabel
        '
        主な頒布CDLabel.AutoSize = True
        主な頒布CDLabel.Location = New System.Drawing.Point(45, 158)
        主な頒布CDLabel.Name = "主な頒布CDLabel"
        主な頒布CDLabel.Size = New System.Drawing.Size(69, 12)
        主な頒布CDLabel.TabIndex = 15
        主な頒布CDLabel.Text = "主な頒布CD:"
        '
        '原曲アレンジの程度Label
        '
        原曲アレンジの程度Label.AutoSize = True
        原曲アレンジの程度Label.Location = New System.Drawing.Point(12, 183)
        原曲アレンジの程度Label.Name = "原曲アレンジの程度Label"
        原曲アレンジの程度Label.Size = New System.Drawing.Size(102, 12)
        原曲アレンジの程度Label.TabIndex = 17
        原曲アレンジの程度Label.Text = "原曲アレンジの程度:"
        '
        '一言Label
        '
        一言Label.AutoSize = True
        一言Label.Location = New System.Drawing.Point(83, 208)
        一言Label.Name = "一言Label"
        一言Label.Size = New System.Drawing.Size(31, 12)
        一言Label.TabIndex = 19
        一言Label.Text = "一言:"
        '
        'MemoLabel
        '
        MemoLabel.AutoSize = True
        MemoLabel.Location = New System.Drawing.Point(77, 322)
        MemoLabel.Name = "MemoLabel"
        MemoLabel.Size = New System.Drawing.Size(37, 12)
        MemoLabel.TabIndex = 21
        MemoLabel.Text = "memo:"
        '
        'Toho_arrange_circle_databaseDataSet
        '
        Me.Toho_arrange_circle_databaseDataSet.DataSetName = "Toho_arrange_circle_databaseDataSet"
        Me.Toho_arrange_circle_databaseDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'アレンジサークルリストBindingSource
        '
        Me.アレンジサークルリストBindingSource.DataMember = "アレンジサークルリスト"
        Me.アレンジサークルリストBindingSource.DataSource = Me.Toho_arrange_circle_databaseDataSet
        '
        'アレンジサークルリストTableAdapter
        '
        Me.アレンジサークルリストTableAdapter.ClearBeforeFill = True
        '
        'TableAdapterManager
        '
        Me.TableAdapterManager.BackupDataSetBeforeUpdate = False
        Me.TableAdapterManager.UpdateOrder = toho_arrange_circle_database.Toho_arrange_circle_databaseDataSetTableAdapters.TableAdapterManager.UpdateOrderOption.InsertUpdateDelete
        Me.TableAdapterManager.アレンジサークルリストTableAdapter = Me.アレンジサークルリストTableAdapter
        '
        'アレンジサークルリストBindingNavigator
        '
        Me.アレンジサークルリストBindingNavigator.AddNewItem = Nothing
        Me.アレンジサークルリストBindingNavigator.BindingSource = Me.アレンジサークルリストBindingSource
        Me.アレンジサークルリストBindingNavigator.CountItem = Nothing
        Me.アレンジサークルリストBindingNavigator.DeleteItem = Nothing
        Me.アレンジサークルリストBindingNavigator.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.アレンジサークルリストBindingNavigator.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.アレンジサークルリストBindingNavigatorSaveItem})
        Me.アレンジサークルリストBindingNavigator.Location = New System.Drawing.Point(0, 441)
        Me.アレンジサークルリストBindingNavigator.MoveFirstItem = Nothing
        Me.アレンジサークルリストBindingNavigator.MoveLastItem = Nothing
        Me.アレンジサークルリストBindingNavigator.MoveNextItem = Nothing
        Me.アレンジサークルリストBindingNavigator.MovePreviousItem = Nothing
        Me.アレンジサークルリストBindingNavigator.Name = "アレンジサークルリストBindingNavigator"
        Me.アレンジサークルリストBindingNavigator.PositionItem = Nothing
        Me.アレンジサークルリストBindingNavigator.Size = New System.Drawing.Size(332, 25)
        Me.アレンジサークルリストBindingNavigator.TabIndex = 0
        Me.アレンジサークルリストBindingNavigator.Text = "BindingNavigator1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(56, 22)
        Me.ToolStripButton1.Text = "キャンセル"
        '
        'アレンジサークルリストBindingNavigatorSaveItem
        '
        Me.アレンジサークルリストBindingNavigatorSaveItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.アレンジサークルリストBindingNavigatorSaveItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.アレンジサークルリストBindingNavigatorSaveItem.Image = CType(resources.GetObject("アレンジサークルリストBindingNavigatorSaveItem.Image"), System.Drawing.Image)
        Me.アレンジサークルリストBindingNavigatorSaveItem.Name = "アレンジサークルリストBindingNavigatorSaveItem"
        Me.アレンジサークルリストBindingNavigatorSaveItem.Size = New System.Drawing.Size(33, 22)
        Me.アレンジサークルリストBindingNavigatorSaveItem.Text = "保存"
        '
        'IDTextBox
        '
        Me.IDTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.アレンジサークルリストBindingSource, "ID", True))
        Me.IDTextBox.Location = New System.Drawing.Point(120, 6)
        Me.IDTextBox.Name = "IDTextBox"
        Me.IDTextBox.ReadOnly = True
        Me.IDTextBox.Size = New System.Drawing.Size(212, 19)
        Me.IDTextBox.TabIndex = 2
        '
        'サークル名TextBox
        '
        Me.サークル名TextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.アレンジサークルリストBindingSource, "サークル名", True))
        Me.サークル名TextBox.Location = New System.Drawing.Point(120, 30)
        Me.サークル名TextBox.Name = "サークル名TextBox"
        Me.サークル名TextBox.Size = New System.Drawing.Size(212, 19)
        Me.サークル名TextBox.TabIndex = 6
        '
        'ふりがなTextBox
        '
        Me.ふりがなTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.アレンジサークルリストBindingSource, "ふりがな", True))
        Me.ふりがなTextBox.Location = New System.Drawing.Point(120, 55)
        Me.ふりがなTextBox.Name = "ふりがなTextBox"
        Me.ふりがなTextBox.Size = New System.Drawing.Size(212, 19)
        Me.ふりがなTextBox.TabIndex = 8
        '
        'URLTextBox
        '
        Me.URLTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.アレンジサークルリストBindingSource, "URL", True))
        Me.URLTextBox.Location = New System.Drawing.Point(120, 80)
        Me.URLTextBox.Name = "URLTextBox"
        Me.URLTextBox.Size = New System.Drawing.Size(212, 19)
        Me.URLTextBox.TabIndex = 10
        '
        'ジャンルTextBox
        '
        Me.ジャンルTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.アレンジサークルリストBindingSource, "ジャンル", True))
        Me.ジャンルTextBox.Location = New System.Drawing.Point(120, 105)
        Me.ジャンルTextBox.Name = "ジャンルTextBox"
        Me.ジャンルTextBox.Size = New System.Drawing.Size(212, 19)
        Me.ジャンルTextBox.TabIndex = 12
        '
        'VocalTextBox
        '
        Me.VocalTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.アレンジサークルリストBindingSource, "Vocal", True))
        Me.VocalTextBox.Location = New System.Drawing.Point(120, 130)
        Me.VocalTextBox.Name = "VocalTextBox"
        Me.VocalTextBox.Size = New System.Drawing.Size(212, 19)
        Me.VocalTextBox.TabIndex = 14
        '
        '主な頒布CDTextBox
        '
        Me.主な頒布CDTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.アレンジサークルリストBindingSource, "主な頒布CD", True))
        Me.主な頒布CDTextBox.Location = New System.Drawing.Point(120, 155)
        Me.主な頒布CDTextBox.Name = "主な頒布CDTextBox"
        Me.主な頒布CDTextBox.Size = New System.Drawing.Size(212, 19)
        Me.主な頒布CDTextBox.TabIndex = 16
        '
        '原曲アレンジの程度TextBox
        '
        Me.原曲アレンジの程度TextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.アレンジサークルリストBindingSource, "原曲アレンジの程度", True))
        Me.原曲アレンジの程度TextBox.Location = New System.Drawing.Point(120, 180)
        Me.原曲アレンジの程度TextBox.Name = "原曲アレンジの程度TextBox"
        Me.原曲アレンジの程度TextBox.Size = New System.Drawing.Size(212, 19)
        Me.原曲アレンジの程度TextBox.TabIndex = 18
        '
        '一言TextBox
        '
        Me.一言TextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.アレンジサークルリストBindingSource, "一言", True))
        Me.一言TextBox.Location = New System.Drawing.Point(120, 205)
        Me.一言TextBox.Multiline = True
        Me.一言TextBox.Name = "一言TextBox"
        Me.一言TextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.一言TextBox.Size = New System.Drawing.Size(212, 108)
        Me.一言TextBox.TabIndex = 20
        '
        'MemoTextBox
        '
        Me.MemoTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.アレンジサークルリストBindingSource, "memo", True))
        Me.MemoTextBox.Location = New System.Drawing.Point(120, 319)
        Me.MemoTextBox.Multiline = True
        Me.MemoTextBox.Name = "MemoTextBox"
        Me.MemoTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.MemoTextBox.Size = New System.Drawing.Size(212, 108)
        Me.MemoTextBox.TabIndex = 22
        '
        'Form6
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(332, 466)
        Me.Controls.Add(IDLabel)
        Me.Controls.Add(Me.IDTextBox)
        Me.Controls.Add(サークル名Label)
        Me.Controls.Add(Me.サークル名TextBox)
        Me.Controls.Add(ふりがなLabel)
        Me.Controls.Add(Me.ふりがなTextBox)
        Me.Controls.Add(URLLabel)
        Me.Controls.Add(Me.URLTextBox)
        Me.Controls.Add(ジャンルLabel)
        Me.Controls.Add(Me.ジャンルTextBox)
        Me.Controls.Add(VocalLabel)
        Me.Controls.Add(Me.VocalTextBox)
        Me.Controls.Add(主な頒布CDLabel)
        Me.Controls.Add(Me.主な頒布CDTextBox)
        Me.Controls.Add(原曲アレンジの程度Label)
        Me.Controls.Add(Me.原曲アレンジの程度TextBox)
        Me.Controls.Add(一言Label)
        Me.Controls.Add(Me.一言TextBox)
        Me.Controls.Add(MemoLabel)
        Me.Controls.Add(Me.MemoTextBox)
        Me.Controls.Add(Me.アレンジサークルリストBindingNavigator)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(340, 493)
        Me.MinimumSize = New System.Drawing.Size(340, 493)
        Me.Name = "Form6"
        Me.ShowInTaskbar = False
        Me.Text = "新規登録"
        CType(Me.Toho_arrange_circle_databaseDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.アレンジサークルリストBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.アレンジサークルリストBindingNavigator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.アレンジサークルリストBindingNavigator.ResumeLayout(False)
        Me.アレンジサークルリストBindingNavigator.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Toho_arrange_circle_databaseDataSet As toho_arrange_circle_database.Toho_arrange_circle_databaseDataSet
    Friend WithEvents アレンジサークルリストBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents アレンジサークルリストTableAdapter As toho_arrange_circle_database.Toho_arrange_circle_databaseDataSetTableAdapters.アレンジサークルリストTableAdapter
    Friend WithEvents TableAdapterManager As toho_arrange_circle_database.Toho_arrange_circle_databaseDataSetTableAdapters.TableAdapterManager
    Friend WithEvents アレンジサークルリストBindingNavigator As System.Windows.Forms.BindingNavigator
    Friend WithEvents アレンジサークルリストBindingNavigatorSaveItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents IDTextBox As System.Windows.Forms.TextBox
    Friend WithEvents サークル名TextBox As System.Windows.Forms.TextBox
    Friend WithEvents ふりがなTextBox As System.Windows.Forms.TextBox
    Friend WithEvents URLTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ジャンルTextBox As System.Windows.Forms.TextBox
    Friend WithEvents VocalTextBox As System.Windows.Forms.TextBox
    Friend WithEvents 主な頒布CDTextBox As System.Windows.Forms.TextBox
    Friend WithEvents 原曲アレンジの程度TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 一言TextBox As System.Windows.Forms.TextBox
    Friend WithEvents MemoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
End Class
