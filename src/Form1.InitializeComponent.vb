Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Toho_arrange_circle_databaseDataSet = New toho_arrange_circle_database.Toho_arrange_circle_databaseDataSet()
        Me.アレンジサークルリストBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.アレンジサークルリストTableAdapter = New toho_arrange_circle_database.Toho_arrange_circle_databaseDataSetTableAdapters.アレンジサークルリストTableAdapter()
        Me.TableAdapterManager = New toho_arrange_circle_database.Toho_arrange_circle_databaseDataSetTableAdapters.TableAdapterManager()
        Me.アレンジサークルリストBindingNavigator = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorDeleteItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.new_record = New System.Windows.Forms.ToolStripButton()
        Me.アレンジサークルリストBindingNavigatorSaveItem = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.sort = New System.Windows.Forms.ToolStripButton()
        Me.アレンジサークルリストDataGridView = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.コピーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.色変更ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.青ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.赤ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.黄ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.緑ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.その他の色ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.貼り付けToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.all_clear = New System.Windows.Forms.Button()
        Me.search = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.genre_clear = New System.Windows.Forms.Button()
        Me.circle_clear = New System.Windows.Forms.Button()
        Me.original = New System.Windows.Forms.ComboBox()
        Me.Vocal = New System.Windows.Forms.ComboBox()
        Me.genre = New System.Windows.Forms.ComboBox()
        Me.circle = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.all_search_log_clear = New System.Windows.Forms.Button()
        Me.all_search_clear = New System.Windows.Forms.Button()
        Me.all_search = New System.Windows.Forms.ComboBox()
        Me.all_search_button = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.memo_search_clear = New System.Windows.Forms.Button()
        Me.memo = New System.Windows.Forms.ComboBox()
        Me.memo_clear = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.memo_search = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.freeze_check = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.pin_extraction = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.memo_hide = New System.Windows.Forms.CheckBox()
        Me.term_hide = New System.Windows.Forms.CheckBox()
        Me.arrange_hide = New System.Windows.Forms.CheckBox()
        Me.CD_hide = New System.Windows.Forms.CheckBox()
        Me.Vocal_hide = New System.Windows.Forms.CheckBox()
        Me.genre_hide = New System.Windows.Forms.CheckBox()
        Me.URL_hide = New System.Windows.Forms.CheckBox()
        Me.ruby_hide = New System.Windows.Forms.CheckBox()
        Me.circle_hide = New System.Windows.Forms.CheckBox()
        Me.pin_hide = New System.Windows.Forms.CheckBox()
        Me.ID_hide = New System.Windows.Forms.CheckBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.メニューToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.csv出力ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.終了ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewLinkColumn5 = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.Toho_arrange_circle_databaseDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.アレンジサークルリストBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.アレンジサークルリストBindingNavigator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.アレンジサークルリストBindingNavigator.SuspendLayout()
        CType(Me.アレンジサークルリストDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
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
        Me.アレンジサークルリストBindingNavigator.CountItem = Me.BindingNavigatorCountItem
        Me.アレンジサークルリストBindingNavigator.DeleteItem = Me.BindingNavigatorDeleteItem
        Me.アレンジサークルリストBindingNavigator.Dock = System.Windows.Forms.DockStyle.None
        Me.アレンジサークルリストBindingNavigator.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.new_record, Me.BindingNavigatorDeleteItem, Me.アレンジサークルリストBindingNavigatorSaveItem, Me.ToolStripSeparator1, Me.sort})
        Me.アレンジサークルリストBindingNavigator.Location = New System.Drawing.Point(213, 1)
        Me.アレンジサークルリストBindingNavigator.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.アレンジサークルリストBindingNavigator.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.アレンジサークルリストBindingNavigator.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.アレンジサークルリストBindingNavigator.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.アレンジサークルリストBindingNavigator.Name = "アレンジサークルリストBindingNavigator"
        Me.アレンジサークルリストBindingNavigator.PositionItem = Me.BindingNavigatorPositionItem
        Me.アレンジサークルリストBindingNavigator.Size = New System.Drawing.Size(310, 25)
        Me.アレンジサークルリストBindingNavigator.TabIndex = 29
        Me.アレンジサークルリストBindingNavigator.Text = "BindingNavigator1"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(27, 22)
        Me.BindingNavigatorCountItem.Text = "/ {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "項目の総数"
        '
        'BindingNavigatorDeleteItem
        '
        Me.BindingNavigatorDeleteItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorDeleteItem.Image = CType(resources.GetObject("BindingNavigatorDeleteItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorDeleteItem.Name = "BindingNavigatorDeleteItem"
        Me.BindingNavigatorDeleteItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorDeleteItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorDeleteItem.Text = "削除"
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveFirstItem.Text = "最初に移動"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMovePreviousItem.Text = "前に戻る"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorPositionItem
        '
        Me.BindingNavigatorPositionItem.AccessibleName = "位置"
        Me.BindingNavigatorPositionItem.AutoSize = False
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 19)
        Me.BindingNavigatorPositionItem.Text = "0"
        Me.BindingNavigatorPositionItem.ToolTipText = "現在の場所"
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorMoveNextItem
        '
        Me.BindingNavigatorMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveNextItem.Text = "次に移動"
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveLastItem.Text = "最後に移動"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'new_record
        '
        Me.new_record.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.new_record.Image = CType(resources.GetObject("new_record.Image"), System.Drawing.Image)
        Me.new_record.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.new_record.Name = "new_record"
        Me.new_record.Size = New System.Drawing.Size(23, 22)
        Me.new_record.Text = "新規作成"
        '
        'アレンジサークルリストBindingNavigatorSaveItem
        '
        Me.アレンジサークルリストBindingNavigatorSaveItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.アレンジサークルリストBindingNavigatorSaveItem.Image = CType(resources.GetObject("アレンジサークルリストBindingNavigatorSaveItem.Image"), System.Drawing.Image)
        Me.アレンジサークルリストBindingNavigatorSaveItem.Name = "アレンジサークルリストBindingNavigatorSaveItem"
        Me.アレンジサークルリストBindingNavigatorSaveItem.Size = New System.Drawing.Size(23, 22)
        Me.アレンジサークルリストBindingNavigatorSaveItem.Text = "データの保存"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'sort
        '
        Me.sort.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.sort.Image = CType(resources.GetObject("sort.Image"), System.Drawing.Image)
        Me.sort.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.sort.Name = "sort"
        Me.sort.Size = New System.Drawing.Size(36, 22)
        Me.sort.Text = "ソート"
        '
        'アレンジサークルリストDataGridView
        '
        Me.アレンジサークルリストDataGridView.AllowUserToAddRows = False
        Me.アレンジサークルリストDataGridView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.アレンジサークルリストDataGridView.AutoGenerateColumns = False
        Me.アレンジサークルリストDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.アレンジサークルリストDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewCheckBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewLinkColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11})
        Me.アレンジサークルリストDataGridView.ContextMenuStrip = Me.ContextMenuStrip1
        Me.アレンジサークルリストDataGridView.DataSource = Me.アレンジサークルリストBindingSource
        Me.アレンジサークルリストDataGridView.Location = New System.Drawing.Point(213, 28)
        Me.アレンジサークルリストDataGridView.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.アレンジサークルリストDataGridView.Name = "アレンジサークルリストDataGridView"
        Me.アレンジサークルリストDataGridView.RowTemplate.Height = 21
        Me.アレンジサークルリストDataGridView.Size = New System.Drawing.Size(610, 554)
        Me.アレンジサークルリストDataGridView.TabIndex = 1
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.コピーToolStripMenuItem, Me.貼り付けToolStripMenuItem, Me.色変更ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(113, 70)
        '
        'コピーToolStripMenuItem
        '
        Me.コピーToolStripMenuItem.Name = "コピーToolStripMenuItem"
        Me.コピーToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.コピーToolStripMenuItem.Text = "コピー"
        '
        '色変更ToolStripMenuItem
        '
        Me.色変更ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.青ToolStripMenuItem, Me.赤ToolStripMenuItem, Me.黄ToolStripMenuItem, Me.緑ToolStripMenuItem, Me.その他の色ToolStripMenuItem})
        Me.色変更ToolStripMenuItem.Name = "色変更ToolStripMenuItem"
        Me.色変更ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.色変更ToolStripMenuItem.Text = "色変更"
        '
        '青ToolStripMenuItem
        '
        Me.青ToolStripMenuItem.Name = "青ToolStripMenuItem"
        Me.青ToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.青ToolStripMenuItem.Text = "青"
        '
        '赤ToolStripMenuItem
        '
        Me.赤ToolStripMenuItem.Name = "赤ToolStripMenuItem"
        Me.赤ToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.赤ToolStripMenuItem.Text = "赤"
        '
        '黄ToolStripMenuItem
        '
        Me.黄ToolStripMenuItem.Name = "黄ToolStripMenuItem"
        Me.黄ToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.黄ToolStripMenuItem.Text = "黄"
        '
        '緑ToolStripMenuItem
        '
        Me.緑ToolStripMenuItem.Name = "緑ToolStripMenuItem"
        Me.緑ToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.緑ToolStripMenuItem.Text = "緑"
        '
        'その他の色ToolStripMenuItem
        '
        Me.その他の色ToolStripMenuItem.Name = "その他の色ToolStripMenuItem"
        Me.その他の色ToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.その他の色ToolStripMenuItem.Text = "その他の色"
        '
        '貼り付けToolStripMenuItem
        '
        Me.貼り付けToolStripMenuItem.Name = "貼り付けToolStripMenuItem"
        Me.貼り付けToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.貼り付けToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.貼り付けToolStripMenuItem.Text = "貼り付け"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.all_clear)
        Me.Panel1.Controls.Add(Me.search)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.genre_clear)
        Me.Panel1.Controls.Add(Me.circle_clear)
        Me.Panel1.Controls.Add(Me.original)
        Me.Panel1.Controls.Add(Me.Vocal)
        Me.Panel1.Controls.Add(Me.genre)
        Me.Panel1.Controls.Add(Me.circle)
        Me.Panel1.Location = New System.Drawing.Point(0, 28)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(213, 169)
        Me.Panel1.TabIndex = 3
        '
        'all_clear
        '
        Me.all_clear.Location = New System.Drawing.Point(51, 138)
        Me.all_clear.Name = "all_clear"
        Me.all_clear.Size = New System.Drawing.Size(42, 23)
        Me.all_clear.TabIndex = 7
        Me.all_clear.Text = "クリア"
        Me.all_clear.UseVisualStyleBackColor = True
        '
        'search
        '
        Me.search.Location = New System.Drawing.Point(3, 138)
        Me.search.Name = "search"
        Me.search.Size = New System.Drawing.Size(42, 23)
        Me.search.TabIndex = 6
        Me.search.Text = "検索"
        Me.search.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 97)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 12)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Vocal"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(104, 97)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 12)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "原曲アレンジの程度"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 12)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "ジャンル"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 12)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "サークル名"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(2, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "・通常検索"
        '
        'genre_clear
        '
        Me.genre_clear.Location = New System.Drawing.Point(188, 74)
        Me.genre_clear.Name = "genre_clear"
        Me.genre_clear.Size = New System.Drawing.Size(20, 20)
        Me.genre_clear.TabIndex = 3
        Me.genre_clear.Text = "C"
        Me.genre_clear.UseVisualStyleBackColor = True
        '
        'circle_clear
        '
        Me.circle_clear.Location = New System.Drawing.Point(188, 36)
        Me.circle_clear.Name = "circle_clear"
        Me.circle_clear.Size = New System.Drawing.Size(20, 20)
        Me.circle_clear.TabIndex = 1
        Me.circle_clear.Text = "C"
        Me.circle_clear.UseVisualStyleBackColor = True
        '
        'original
        '
        Me.original.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.original.FormattingEnabled = True
        Me.original.Items.AddRange(New Object() {"", "空白", "重視", "維持", "破壊"})
        Me.original.Location = New System.Drawing.Point(106, 112)
        Me.original.Name = "original"
        Me.original.Size = New System.Drawing.Size(102, 20)
        Me.original.TabIndex = 5
        '
        'Vocal
        '
        Me.Vocal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Vocal.FormattingEnabled = True
        Me.Vocal.Items.AddRange(New Object() {"", "Vocalなし", "男", "女", "男女"})
        Me.Vocal.Location = New System.Drawing.Point(4, 112)
        Me.Vocal.Name = "Vocal"
        Me.Vocal.Size = New System.Drawing.Size(102, 20)
        Me.Vocal.TabIndex = 4
        '
        'genre
        '
        Me.genre.FormattingEnabled = True
        Me.genre.Location = New System.Drawing.Point(4, 74)
        Me.genre.Name = "genre"
        Me.genre.Size = New System.Drawing.Size(178, 20)
        Me.genre.TabIndex = 2
        '
        'circle
        '
        Me.circle.FormattingEnabled = True
        Me.circle.Location = New System.Drawing.Point(4, 36)
        Me.circle.Name = "circle"
        Me.circle.Size = New System.Drawing.Size(178, 20)
        Me.circle.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.all_search_log_clear)
        Me.Panel2.Controls.Add(Me.all_search_clear)
        Me.Panel2.Controls.Add(Me.all_search)
        Me.Panel2.Controls.Add(Me.all_search_button)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Location = New System.Drawing.Point(0, 197)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(213, 76)
        Me.Panel2.TabIndex = 4
        '
        'all_search_log_clear
        '
        Me.all_search_log_clear.Location = New System.Drawing.Point(187, 19)
        Me.all_search_log_clear.Name = "all_search_log_clear"
        Me.all_search_log_clear.Size = New System.Drawing.Size(20, 20)
        Me.all_search_log_clear.TabIndex = 9
        Me.all_search_log_clear.Text = "C"
        Me.all_search_log_clear.UseVisualStyleBackColor = True
        '
        'all_search_clear
        '
        Me.all_search_clear.Location = New System.Drawing.Point(52, 45)
        Me.all_search_clear.Name = "all_search_clear"
        Me.all_search_clear.Size = New System.Drawing.Size(42, 23)
        Me.all_search_clear.TabIndex = 11
        Me.all_search_clear.Text = "クリア"
        Me.all_search_clear.UseVisualStyleBackColor = True
        '
        'all_search
        '
        Me.all_search.FormattingEnabled = True
        Me.all_search.Location = New System.Drawing.Point(3, 19)
        Me.all_search.Name = "all_search"
        Me.all_search.Size = New System.Drawing.Size(178, 20)
        Me.all_search.TabIndex = 8
        '
        'all_search_button
        '
        Me.all_search_button.Location = New System.Drawing.Point(4, 45)
        Me.all_search_button.Name = "all_search_button"
        Me.all_search_button.Size = New System.Drawing.Size(42, 23)
        Me.all_search_button.TabIndex = 10
        Me.all_search_button.Text = "検索"
        Me.all_search_button.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(2, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 12)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "・全文検索"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.memo_search_clear)
        Me.Panel3.Controls.Add(Me.memo)
        Me.Panel3.Controls.Add(Me.memo_clear)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.memo_search)
        Me.Panel3.Location = New System.Drawing.Point(0, 273)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(213, 76)
        Me.Panel3.TabIndex = 5
        '
        'memo_search_clear
        '
        Me.memo_search_clear.Location = New System.Drawing.Point(187, 19)
        Me.memo_search_clear.Name = "memo_search_clear"
        Me.memo_search_clear.Size = New System.Drawing.Size(20, 20)
        Me.memo_search_clear.TabIndex = 13
        Me.memo_search_clear.Text = "C"
        Me.memo_search_clear.UseVisualStyleBackColor = True
        '
        'memo
        '
        Me.memo.FormattingEnabled = True
        Me.memo.Location = New System.Drawing.Point(3, 19)
        Me.memo.Name = "memo"
        Me.memo.Size = New System.Drawing.Size(178, 20)
        Me.memo.TabIndex = 12
        '
        'memo_clear
        '
        Me.memo_clear.Location = New System.Drawing.Point(52, 45)
        Me.memo_clear.Name = "memo_clear"
        Me.memo_clear.Size = New System.Drawing.Size(42, 23)
        Me.memo_clear.TabIndex = 15
        Me.memo_clear.Text = "クリア"
        Me.memo_clear.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(2, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 12)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "・memo検索"
        '
        'memo_search
        '
        Me.memo_search.Location = New System.Drawing.Point(4, 45)
        Me.memo_search.Name = "memo_search"
        Me.memo_search.Size = New System.Drawing.Size(42, 23)
        Me.memo_search.TabIndex = 14
        Me.memo_search.Text = "検索"
        Me.memo_search.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.freeze_check)
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Location = New System.Drawing.Point(0, 349)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(213, 43)
        Me.Panel4.TabIndex = 6
        '
        'freeze_check
        '
        Me.freeze_check.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.freeze_check.FormattingEnabled = True
        Me.freeze_check.Items.AddRange(New Object() {"", "ID", "pin", "サークル名", "ふりがな", "URL", "ジャンル", "Vocal", "主な頒布CD", "原曲アレンジの程度", "一言", "memo"})
        Me.freeze_check.Location = New System.Drawing.Point(3, 19)
        Me.freeze_check.Name = "freeze_check"
        Me.freeze_check.Size = New System.Drawing.Size(178, 20)
        Me.freeze_check.TabIndex = 16
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(2, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 12)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "・列固定"
        '
        'Panel5
        '
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.pin_extraction)
        Me.Panel5.Controls.Add(Me.Label9)
        Me.Panel5.Controls.Add(Me.memo_hide)
        Me.Panel5.Controls.Add(Me.term_hide)
        Me.Panel5.Controls.Add(Me.arrange_hide)
        Me.Panel5.Controls.Add(Me.CD_hide)
        Me.Panel5.Controls.Add(Me.Vocal_hide)
        Me.Panel5.Controls.Add(Me.genre_hide)
        Me.Panel5.Controls.Add(Me.URL_hide)
        Me.Panel5.Controls.Add(Me.ruby_hide)
        Me.Panel5.Controls.Add(Me.circle_hide)
        Me.Panel5.Controls.Add(Me.pin_hide)
        Me.Panel5.Controls.Add(Me.ID_hide)
        Me.Panel5.Location = New System.Drawing.Point(0, 392)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(213, 190)
        Me.Panel5.TabIndex = 7
        '
        'pin_extraction
        '
        Me.pin_extraction.Location = New System.Drawing.Point(3, 155)
        Me.pin_extraction.Name = "pin_extraction"
        Me.pin_extraction.Size = New System.Drawing.Size(90, 23)
        Me.pin_extraction.TabIndex = 28
        Me.pin_extraction.Text = "pin抽出/解除"
        Me.pin_extraction.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(2, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 12)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "・列非表示"
        '
        'memo_hide
        '
        Me.memo_hide.AutoSize = True
        Me.memo_hide.Location = New System.Drawing.Point(4, 133)
        Me.memo_hide.Name = "memo_hide"
        Me.memo_hide.Size = New System.Drawing.Size(54, 16)
        Me.memo_hide.TabIndex = 27
        Me.memo_hide.Text = "memo"
        Me.memo_hide.UseVisualStyleBackColor = True
        '
        'term_hide
        '
        Me.term_hide.AutoSize = True
        Me.term_hide.Location = New System.Drawing.Point(124, 111)
        Me.term_hide.Name = "term_hide"
        Me.term_hide.Size = New System.Drawing.Size(48, 16)
        Me.term_hide.TabIndex = 26
        Me.term_hide.Text = "一言"
        Me.term_hide.UseVisualStyleBackColor = True
        '
        'arrange_hide
        '
        Me.arrange_hide.AutoSize = True
        Me.arrange_hide.Location = New System.Drawing.Point(4, 111)
        Me.arrange_hide.Name = "arrange_hide"
        Me.arrange_hide.Size = New System.Drawing.Size(119, 16)
        Me.arrange_hide.TabIndex = 25
        Me.arrange_hide.Text = "原曲アレンジの程度"
        Me.arrange_hide.UseVisualStyleBackColor = True
        '
        'CD_hide
        '
        Me.CD_hide.AutoSize = True
        Me.CD_hide.Location = New System.Drawing.Point(124, 88)
        Me.CD_hide.Name = "CD_hide"
        Me.CD_hide.Size = New System.Drawing.Size(86, 16)
        Me.CD_hide.TabIndex = 24
        Me.CD_hide.Text = "主な頒布CD"
        Me.CD_hide.UseVisualStyleBackColor = True
        '
        'Vocal_hide
        '
        Me.Vocal_hide.AutoSize = True
        Me.Vocal_hide.Location = New System.Drawing.Point(4, 88)
        Me.Vocal_hide.Name = "Vocal_hide"
        Me.Vocal_hide.Size = New System.Drawing.Size(53, 16)
        Me.Vocal_hide.TabIndex = 23
        Me.Vocal_hide.Text = "Vocal"
        Me.Vocal_hide.UseVisualStyleBackColor = True
        '
        'genre_hide
        '
        Me.genre_hide.AutoSize = True
        Me.genre_hide.Location = New System.Drawing.Point(124, 65)
        Me.genre_hide.Name = "genre_hide"
        Me.genre_hide.Size = New System.Drawing.Size(61, 16)
        Me.genre_hide.TabIndex = 22
        Me.genre_hide.Text = "ジャンル"
        Me.genre_hide.UseVisualStyleBackColor = True
        '
        'URL_hide
        '
        Me.URL_hide.AutoSize = True
        Me.URL_hide.Location = New System.Drawing.Point(4, 65)
        Me.URL_hide.Name = "URL_hide"
        Me.URL_hide.Size = New System.Drawing.Size(46, 16)
        Me.URL_hide.TabIndex = 21
        Me.URL_hide.Text = "URL"
        Me.URL_hide.UseVisualStyleBackColor = True
        '
        'ruby_hide
        '
        Me.ruby_hide.AutoSize = True
        Me.ruby_hide.Location = New System.Drawing.Point(124, 41)
        Me.ruby_hide.Name = "ruby_hide"
        Me.ruby_hide.Size = New System.Drawing.Size(62, 16)
        Me.ruby_hide.TabIndex = 20
        Me.ruby_hide.Text = "ふりがな"
        Me.ruby_hide.UseVisualStyleBackColor = True
        '
        'circle_hide
        '
        Me.circle_hide.AutoSize = True
        Me.circle_hide.Location = New System.Drawing.Point(4, 42)
        Me.circle_hide.Name = "circle_hide"
        Me.circle_hide.Size = New System.Drawing.Size(74, 16)
        Me.circle_hide.TabIndex = 19
        Me.circle_hide.Text = "サークル名"
        Me.circle_hide.UseVisualStyleBackColor = True
        '
        'pin_hide
        '
        Me.pin_hide.AutoSize = True
        Me.pin_hide.Location = New System.Drawing.Point(124, 19)
        Me.pin_hide.Name = "pin_hide"
        Me.pin_hide.Size = New System.Drawing.Size(39, 16)
        Me.pin_hide.TabIndex = 18
        Me.pin_hide.Text = "pin"
        Me.pin_hide.UseVisualStyleBackColor = True
        '
        'ID_hide
        '
        Me.ID_hide.AutoSize = True
        Me.ID_hide.Location = New System.Drawing.Point(4, 19)
        Me.ID_hide.Name = "ID_hide"
        Me.ID_hide.Size = New System.Drawing.Size(35, 16)
        Me.ID_hide.TabIndex = 17
        Me.ID_hide.Text = "ID"
        Me.ID_hide.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.MenuStrip1)
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(823, 28)
        Me.Panel6.TabIndex = 8
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.メニューToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(821, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'メニューToolStripMenuItem
        '
        Me.メニューToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.設定ToolStripMenuItem, Me.csv出力ToolStripMenuItem, Me.終了ToolStripMenuItem})
        Me.メニューToolStripMenuItem.Name = "メニューToolStripMenuItem"
        Me.メニューToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.メニューToolStripMenuItem.Text = "メニュー"
        '
        '設定ToolStripMenuItem
        '
        Me.設定ToolStripMenuItem.Name = "設定ToolStripMenuItem"
        Me.設定ToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.設定ToolStripMenuItem.Text = "設定"
        '
        'csv出力ToolStripMenuItem
        '
        Me.csv出力ToolStripMenuItem.Name = "csv出力ToolStripMenuItem"
        Me.csv出力ToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.csv出力ToolStripMenuItem.Text = "csv出力"
        '
        '終了ToolStripMenuItem
        '
        Me.終了ToolStripMenuItem.Name = "終了ToolStripMenuItem"
        Me.終了ToolStripMenuItem.Size = New System.Drawing.Size(112, 22)
        Me.終了ToolStripMenuItem.Text = "終了"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "ID"
        Me.DataGridViewTextBoxColumn1.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn1.MaxInputLength = 255
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 40
        '
        'DataGridViewCheckBoxColumn2
        '
        Me.DataGridViewCheckBoxColumn2.DataPropertyName = "pin"
        Me.DataGridViewCheckBoxColumn2.HeaderText = "pin"
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn2.CellTemplate = New PinCheckBoxCell()
        Me.DataGridViewCheckBoxColumn2.Width = 25
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "サークル名"
        Me.DataGridViewTextBoxColumn3.HeaderText = "サークル名"
        Me.DataGridViewTextBoxColumn3.MaxInputLength = 255
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "ふりがな"
        Me.DataGridViewTextBoxColumn4.HeaderText = "ふりがな"
        Me.DataGridViewTextBoxColumn4.MaxInputLength = 255
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewLinkColumn5
        '
        Me.DataGridViewLinkColumn5.DataPropertyName = "URL"
        Me.DataGridViewLinkColumn5.HeaderText = "URL"
        Me.DataGridViewLinkColumn5.Name = "DataGridViewLinkColumn5"
        Me.DataGridViewLinkColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLinkColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "ジャンル"
        Me.DataGridViewTextBoxColumn6.HeaderText = "ジャンル"
        Me.DataGridViewTextBoxColumn6.MaxInputLength = 255
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "Vocal"
        Me.DataGridViewTextBoxColumn7.HeaderText = "Vocal"
        Me.DataGridViewTextBoxColumn7.MaxInputLength = 255
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "主な頒布CD"
        Me.DataGridViewTextBoxColumn8.HeaderText = "主な頒布CD"
        Me.DataGridViewTextBoxColumn8.MaxInputLength = 255
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "原曲アレンジの程度"
        Me.DataGridViewTextBoxColumn9.HeaderText = "原曲アレンジの程度"
        Me.DataGridViewTextBoxColumn9.MaxInputLength = 255
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "一言"
        Me.DataGridViewTextBoxColumn10.HeaderText = "一言"
        Me.DataGridViewTextBoxColumn10.MaxInputLength = 255
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "memo"
        Me.DataGridViewTextBoxColumn11.HeaderText = "memo"
        Me.DataGridViewTextBoxColumn11.MaxInputLength = 255
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(823, 582)
        Me.Controls.Add(Me.アレンジサークルリストBindingNavigator)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.アレンジサークルリストDataGridView)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "東方アレンジサークルデータベース"
        CType(Me.Toho_arrange_circle_databaseDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.アレンジサークルリストBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.アレンジサークルリストBindingNavigator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.アレンジサークルリストBindingNavigator.ResumeLayout(False)
        Me.アレンジサークルリストBindingNavigator.PerformLayout()
        CType(Me.アレンジサークルリストDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
