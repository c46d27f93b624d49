Partial Public Class mychecksums
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle2 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle3 = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mychecksums))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.clear_all = New System.Windows.Forms.Button
        Me.ListBox2 = New System.Windows.Forms.ListBox
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExpandSizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RestoreSizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearSelectedItemsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GetFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GetFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GetAllSubFoldersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowInNotepadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lookup_from_files = New System.Windows.Forms.Button
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.generated = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column40 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column42 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ContextMenuStrip5 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.JumpToViewDBUsingFoldernameOfCurrentRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFoldernameOfCurrentRowInWindowsExplorerToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.lookup_from_clipboard = New System.Windows.Forms.Button
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.label_file = New System.Windows.Forms.Label
        Me.label_fld = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.cncl = New System.Windows.Forms.Button
        Me.DataGridView3 = New System.Windows.Forms.DataGridView
        Me.Column8 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column21 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column15 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Column35 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column19 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column20 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.JumpToViewDBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFolderInWindowsExplorerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetSelectToOnlyFoldersMissingAGeneratedFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetSelectToOnlyFoldersWithAGeneratedFileNotMatchingTheFolderNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetSelectToOnlyFoldersWhereTheFolderNameIsNotInTheDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetSelectToOnlyFoldersWithVolumeOfCurrentRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetSelectToOnlyFoldersWithNoMessageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToggleSelectValueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Update_sel_loc = New System.Windows.Forms.Button
        Me.Update_all_loc = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.ovr_vol = New System.Windows.Forms.TextBox
        Me.ovr_subfld = New System.Windows.Forms.TextBox
        Me.load_for_folder_rename = New System.Windows.Forms.CheckBox
        Me.load_gen_only = New System.Windows.Forms.CheckBox
        Me.load_by_filename = New System.Windows.Forms.CheckBox
        Me.load_sel = New System.Windows.Forms.Button
        Me.load_all = New System.Windows.Forms.Button
        Me.gen_sel = New System.Windows.Forms.Button
        Me.gen_all = New System.Windows.Forms.Button
        Me.get_fld = New System.Windows.Forms.Button
        Me.get_all = New System.Windows.Forms.Button
        Me.sel_none = New System.Windows.Forms.Button
        Me.sel_all = New System.Windows.Forms.Button
        Me.clr_sel = New System.Windows.Forms.Button
        Me.clr_all = New System.Windows.Forms.Button
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.cncl_view_volume = New System.Windows.Forms.Button
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.volume_tot = New System.Windows.Forms.Label
        Me.volume_cnt = New System.Windows.Forms.Label
        Me.DataGridView7 = New System.Windows.Forms.DataGridView
        Me.Column38 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column39 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ContextMenuStrip4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ShowAllFoldersInDatabaseForThisVolumeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteAllFoldersInDatabaseForThisVolumeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.load_by_volume = New System.Windows.Forms.Button
        Me.DataGridView4 = New System.Windows.Forms.DataGridView
        Me.Column22 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column23 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column24 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column26 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column27 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column28 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Column36 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column41 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column37 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column25 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column29 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenFoldernameOfCurrentRowInWindowsExplorerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteCurrentRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.view_db_prev = New System.Windows.Forms.Button
        Me.view_db_nxt = New System.Windows.Forms.Button
        Me.view_db_max = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.view_db_from = New System.Windows.Forms.TextBox
        Me.view_db = New System.Windows.Forms.Button
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.date_fmt_combo = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.show_advanced_options_on_tabs = New System.Windows.Forms.CheckBox
        Me.save_pos_siz = New System.Windows.Forms.CheckBox
        Me.repair_info = New System.Windows.Forms.Button
        Me.repair = New System.Windows.Forms.Button
        Me.put_gen_in_other_folder = New System.Windows.Forms.CheckBox
        Me.view_db_max_setting = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.test_utf = New System.Windows.Forms.Button
        Me.show_last_id = New System.Windows.Forms.Button
        Me.last_id = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Help_File = New System.Windows.Forms.Button
        Me.reloadfromfile = New System.Windows.Forms.Button
        Me.savetofile = New System.Windows.Forms.Button
        Me.cancelsettings = New System.Windows.Forms.Button
        Me.savesettings = New System.Windows.Forms.Button
        Me.browse_getfilestart = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.getfilestart = New System.Windows.Forms.TextBox
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.cancl_advanced = New System.Windows.Forms.Button
        Me.DataGridView5 = New System.Windows.Forms.DataGridView
        Me.Column30 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Column31 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column32 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column33 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.ext_process = New System.Windows.Forms.Button
        Me.ext_transfer = New System.Windows.Forms.Button
        Me.ext_scan = New System.Windows.Forms.Button
        Me.save_settings_2 = New System.Windows.Forms.Button
        Me.DataGridView6 = New System.Windows.Forms.DataGridView
        Me.Column34 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Timer_lb2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_dgv3 = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip5.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.DataGridView7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip4.SuspendLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(949, 446)
        Me.TabControl1.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.clear_all)
        Me.TabPage1.Controls.Add(Me.ListBox2)
        Me.TabPage1.Controls.Add(Me.lookup_from_files)
        Me.TabPage1.Controls.Add(Me.DataGridView2)
        Me.TabPage1.Controls.Add(Me.DataGridView1)
        Me.TabPage1.Controls.Add(Me.lookup_from_clipboard)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(941, 417)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Lookup"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'clear_all
        '
        Me.clear_all.Location = New System.Drawing.Point(403, 57)
        Me.clear_all.Margin = New System.Windows.Forms.Padding(4)
        Me.clear_all.Name = "clear_all"
        Me.clear_all.Size = New System.Drawing.Size(76, 30)
        Me.clear_all.TabIndex = 3
        Me.clear_all.Text = "Clear &All"
        Me.clear_all.UseVisualStyleBackColor = True
        '
        'ListBox2
        '
        Me.ListBox2.AllowDrop = True
        Me.ListBox2.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.HorizontalScrollbar = True
        Me.ListBox2.ItemHeight = 16
        Me.ListBox2.Location = New System.Drawing.Point(487, 7)
        Me.ListBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListBox2.Size = New System.Drawing.Size(449, 84)
        Me.ListBox2.Sorted = True
        Me.ListBox2.TabIndex = 4
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExpandSizeToolStripMenuItem, Me.RestoreSizeToolStripMenuItem, Me.ClearAllToolStripMenuItem, Me.ClearSelectedItemsToolStripMenuItem, Me.GetFileToolStripMenuItem, Me.GetFolderToolStripMenuItem, Me.GetAllSubFoldersToolStripMenuItem, Me.ShowInNotepadToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(205, 180)
        '
        'ExpandSizeToolStripMenuItem
        '
        Me.ExpandSizeToolStripMenuItem.Name = "ExpandSizeToolStripMenuItem"
        Me.ExpandSizeToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.ExpandSizeToolStripMenuItem.Text = "expand listbox size"
        '
        'RestoreSizeToolStripMenuItem
        '
        Me.RestoreSizeToolStripMenuItem.Enabled = False
        Me.RestoreSizeToolStripMenuItem.Name = "RestoreSizeToolStripMenuItem"
        Me.RestoreSizeToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.RestoreSizeToolStripMenuItem.Text = "restore listbox size"
        '
        'ClearAllToolStripMenuItem
        '
        Me.ClearAllToolStripMenuItem.Name = "ClearAllToolStripMenuItem"
        Me.ClearAllToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.ClearAllToolStripMenuItem.Text = "clear all items"
        '
        'ClearSelectedItemsToolStripMenuItem
        '
        Me.ClearSelectedItemsToolStripMenuItem.Name = "ClearSelectedItemsToolStripMenuItem"
        Me.ClearSelectedItemsToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.ClearSelectedItemsToolStripMenuItem.Text = "clear selected items"
        '
        'GetFileToolStripMenuItem
        '
        Me.GetFileToolStripMenuItem.Name = "GetFileToolStripMenuItem"
        Me.GetFileToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.GetFileToolStripMenuItem.Text = "get file"
        '
        'GetFolderToolStripMenuItem
        '
        Me.GetFolderToolStripMenuItem.Name = "GetFolderToolStripMenuItem"
        Me.GetFolderToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.GetFolderToolStripMenuItem.Text = "get folder"
        '
        'GetAllSubFoldersToolStripMenuItem
        '
        Me.GetAllSubFoldersToolStripMenuItem.Name = "GetAllSubFoldersToolStripMenuItem"
        Me.GetAllSubFoldersToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.GetAllSubFoldersToolStripMenuItem.Text = "get all sub folders"
        '
        'ShowInNotepadToolStripMenuItem
        '
        Me.ShowInNotepadToolStripMenuItem.Name = "ShowInNotepadToolStripMenuItem"
        Me.ShowInNotepadToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.ShowInNotepadToolStripMenuItem.Text = "show in notepad"
        '
        'lookup_from_files
        '
        Me.lookup_from_files.Location = New System.Drawing.Point(403, 6)
        Me.lookup_from_files.Margin = New System.Windows.Forms.Padding(4)
        Me.lookup_from_files.Name = "lookup_from_files"
        Me.lookup_from_files.Size = New System.Drawing.Size(76, 43)
        Me.lookup_from_files.TabIndex = 2
        Me.lookup_from_files.Text = "Lookup &Listbox"
        Me.lookup_from_files.UseVisualStyleBackColor = True
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeColumns = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column9, Me.Column10, Me.Column11, Me.Column13})
        Me.DataGridView2.Location = New System.Drawing.Point(93, 7)
        Me.DataGridView2.Margin = New System.Windows.Forms.Padding(4)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowTemplate.Height = 24
        Me.DataGridView2.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView2.Size = New System.Drawing.Size(301, 79)
        Me.DataGridView2.TabIndex = 1
        Me.DataGridView2.TabStop = False
        '
        'Column9
        '
        Me.Column9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column9.HeaderText = "type"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column9.Width = 41
        '
        'Column10
        '
        Me.Column10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Column10.HeaderText = "given  "
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column10.Width = 56
        '
        'Column11
        '
        Me.Column11.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Column11.HeaderText = "matched"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column11.Width = 68
        '
        'Column13
        '
        Me.Column13.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Column13.HeaderText = "missing "
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column13.Width = 65
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.generated, Me.Column7, Me.Column14, Me.Column40, Me.Column42})
        Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip5
        Me.DataGridView1.Location = New System.Drawing.Point(8, 94)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(4)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.Size = New System.Drawing.Size(928, 318)
        Me.DataGridView1.TabIndex = 5
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Column1.HeaderText = "checksum"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 96
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column2.HeaderText = "filename"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 86
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Column3.HeaderText = "typ"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 52
        '
        'Column4
        '
        Me.Column4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Column4.HeaderText = "checksum"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 96
        '
        'Column5
        '
        Me.Column5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column5.HeaderText = "filename"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 86
        '
        'Column6
        '
        Me.Column6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Column6.HeaderText = "typ"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 52
        '
        'generated
        '
        Me.generated.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.generated.HeaderText = "gen"
        Me.generated.Name = "generated"
        Me.generated.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.generated.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.generated.Width = 57
        '
        'Column7
        '
        Me.Column7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Blue
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column7.HeaderText = "folder name"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 108
        '
        'Column14
        '
        Me.Column14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column14.HeaderText = "from date"
        Me.Column14.Name = "Column14"
        Me.Column14.Width = 93
        '
        'Column40
        '
        Me.Column40.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column40.HeaderText = "volume"
        Me.Column40.Name = "Column40"
        Me.Column40.Width = 78
        '
        'Column42
        '
        Me.Column42.HeaderText = "subfolder"
        Me.Column42.Name = "Column42"
        Me.Column42.Visible = False
        '
        'ContextMenuStrip5
        '
        Me.ContextMenuStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.JumpToViewDBUsingFoldernameOfCurrentRowToolStripMenuItem, Me.OpenFoldernameOfCurrentRowInWindowsExplorerToolStripMenuItem1})
        Me.ContextMenuStrip5.Name = "ContextMenuStrip5"
        Me.ContextMenuStrip5.Size = New System.Drawing.Size(417, 48)
        '
        'JumpToViewDBUsingFoldernameOfCurrentRowToolStripMenuItem
        '
        Me.JumpToViewDBUsingFoldernameOfCurrentRowToolStripMenuItem.Name = "JumpToViewDBUsingFoldernameOfCurrentRowToolStripMenuItem"
        Me.JumpToViewDBUsingFoldernameOfCurrentRowToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.JumpToViewDBUsingFoldernameOfCurrentRowToolStripMenuItem.Text = "Jump to View DB using foldername of current row"
        '
        'OpenFoldernameOfCurrentRowInWindowsExplorerToolStripMenuItem1
        '
        Me.OpenFoldernameOfCurrentRowInWindowsExplorerToolStripMenuItem1.Name = "OpenFoldernameOfCurrentRowInWindowsExplorerToolStripMenuItem1"
        Me.OpenFoldernameOfCurrentRowInWindowsExplorerToolStripMenuItem1.Size = New System.Drawing.Size(416, 22)
        Me.OpenFoldernameOfCurrentRowInWindowsExplorerToolStripMenuItem1.Text = "Open foldername of current row in windows explorer"
        '
        'lookup_from_clipboard
        '
        Me.lookup_from_clipboard.Location = New System.Drawing.Point(8, 10)
        Me.lookup_from_clipboard.Margin = New System.Windows.Forms.Padding(4)
        Me.lookup_from_clipboard.Name = "lookup_from_clipboard"
        Me.lookup_from_clipboard.Size = New System.Drawing.Size(81, 76)
        Me.lookup_from_clipboard.TabIndex = 0
        Me.lookup_from_clipboard.Text = "Lookup From &Clipboard"
        Me.lookup_from_clipboard.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.label_file)
        Me.TabPage3.Controls.Add(Me.label_fld)
        Me.TabPage3.Controls.Add(Me.ProgressBar1)
        Me.TabPage3.Controls.Add(Me.cncl)
        Me.TabPage3.Controls.Add(Me.DataGridView3)
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Size = New System.Drawing.Size(941, 417)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Load Folders"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'label_file
        '
        Me.label_file.AutoSize = True
        Me.label_file.Location = New System.Drawing.Point(864, 68)
        Me.label_file.Name = "label_file"
        Me.label_file.Size = New System.Drawing.Size(26, 17)
        Me.label_file.TabIndex = 13
        Me.label_file.Text = "file"
        '
        'label_fld
        '
        Me.label_fld.AutoSize = True
        Me.label_fld.Location = New System.Drawing.Point(864, 48)
        Me.label_fld.Name = "label_fld"
        Me.label_fld.Size = New System.Drawing.Size(44, 17)
        Me.label_fld.TabIndex = 12
        Me.label_fld.Text = "folder"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(9, 92)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(851, 24)
        Me.ProgressBar1.TabIndex = 11
        '
        'cncl
        '
        Me.cncl.Enabled = False
        Me.cncl.Location = New System.Drawing.Point(864, 16)
        Me.cncl.Name = "cncl"
        Me.cncl.Size = New System.Drawing.Size(72, 28)
        Me.cncl.TabIndex = 15
        Me.cncl.Text = "Cancel"
        Me.cncl.UseVisualStyleBackColor = True
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowDrop = True
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column8, Me.DataGridViewTextBoxColumn2, Me.Column17, Me.DataGridViewTextBoxColumn5, Me.Column18, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.Column21, Me.Column16, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn8, Me.Column12, Me.Column15, Me.Column35, Me.DataGridViewTextBoxColumn7, Me.Column19, Me.Column20})
        Me.DataGridView3.ContextMenuStrip = Me.ContextMenuStrip3
        Me.DataGridView3.Location = New System.Drawing.Point(9, 116)
        Me.DataGridView3.Margin = New System.Windows.Forms.Padding(4)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.RowTemplate.Height = 24
        Me.DataGridView3.Size = New System.Drawing.Size(927, 296)
        Me.DataGridView3.TabIndex = 16
        '
        'Column8
        '
        Me.Column8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column8.HeaderText = "sel"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 32
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn2.HeaderText = "folder"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 69
        '
        'Column17
        '
        Me.Column17.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column17.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column17.HeaderText = "from"
        Me.Column17.Name = "Column17"
        Me.Column17.ReadOnly = True
        Me.Column17.Width = 61
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Blue
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn5.HeaderText = "info"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 56
        '
        'Column18
        '
        Me.Column18.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column18.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column18.HeaderText = "files"
        Me.Column18.Name = "Column18"
        Me.Column18.ReadOnly = True
        Me.Column18.Width = 58
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn3.HeaderText = "ffp"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 49
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn4.HeaderText = "md5"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 60
        '
        'Column21
        '
        Me.Column21.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Column21.HeaderText = "gen"
        Me.Column21.Name = "Column21"
        Me.Column21.Width = 38
        '
        'Column16
        '
        Me.Column16.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column16.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column16.HeaderText = "db-from"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        Me.Column16.Width = 82
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Blue
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn6.HeaderText = "db-info"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 77
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn8.HeaderText = "db-ffp"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn8.Width = 70
        '
        'Column12
        '
        Me.Column12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column12.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column12.HeaderText = "db-md5"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.Width = 81
        '
        'Column15
        '
        Me.Column15.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Column15.HeaderText = "gen"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        Me.Column15.Width = 38
        '
        'Column35
        '
        Me.Column35.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column35.HeaderText = "vol"
        Me.Column35.Name = "Column35"
        Me.Column35.Width = 51
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn7.HeaderText = "msg"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 59
        '
        'Column19
        '
        Me.Column19.HeaderText = "folderfullpath"
        Me.Column19.Name = "Column19"
        Me.Column19.Visible = False
        '
        'Column20
        '
        Me.Column20.HeaderText = "discarded info files"
        Me.Column20.Name = "Column20"
        Me.Column20.Visible = False
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.JumpToViewDBToolStripMenuItem, Me.OpenFolderInWindowsExplorerToolStripMenuItem, Me.SetSelectToOnlyFoldersMissingAGeneratedFileToolStripMenuItem, Me.SetSelectToOnlyFoldersWithAGeneratedFileNotMatchingTheFolderNameToolStripMenuItem, Me.SetSelectToOnlyFoldersWhereTheFolderNameIsNotInTheDatabaseToolStripMenuItem, Me.SetSelectToOnlyFoldersWithVolumeOfCurrentRowToolStripMenuItem, Me.SetSelectToOnlyFoldersWithNoMessageToolStripMenuItem, Me.ToggleSelectValueToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(573, 180)
        '
        'JumpToViewDBToolStripMenuItem
        '
        Me.JumpToViewDBToolStripMenuItem.Name = "JumpToViewDBToolStripMenuItem"
        Me.JumpToViewDBToolStripMenuItem.Size = New System.Drawing.Size(572, 22)
        Me.JumpToViewDBToolStripMenuItem.Text = "Jump to View DB using foldername of current row"
        '
        'OpenFolderInWindowsExplorerToolStripMenuItem
        '
        Me.OpenFolderInWindowsExplorerToolStripMenuItem.Name = "OpenFolderInWindowsExplorerToolStripMenuItem"
        Me.OpenFolderInWindowsExplorerToolStripMenuItem.Size = New System.Drawing.Size(572, 22)
        Me.OpenFolderInWindowsExplorerToolStripMenuItem.Text = "Open foldername of current row in windows explorer"
        '
        'SetSelectToOnlyFoldersMissingAGeneratedFileToolStripMenuItem
        '
        Me.SetSelectToOnlyFoldersMissingAGeneratedFileToolStripMenuItem.Name = "SetSelectToOnlyFoldersMissingAGeneratedFileToolStripMenuItem"
        Me.SetSelectToOnlyFoldersMissingAGeneratedFileToolStripMenuItem.Size = New System.Drawing.Size(572, 22)
        Me.SetSelectToOnlyFoldersMissingAGeneratedFileToolStripMenuItem.Text = "Set Select to only folders missing a generated file"
        '
        'SetSelectToOnlyFoldersWithAGeneratedFileNotMatchingTheFolderNameToolStripMenuItem
        '
        Me.SetSelectToOnlyFoldersWithAGeneratedFileNotMatchingTheFolderNameToolStripMenuItem.Name = "SetSelectToOnlyFoldersWithAGeneratedFileNotMatchingTheFolderNameToolStripMenuItem"
        Me.SetSelectToOnlyFoldersWithAGeneratedFileNotMatchingTheFolderNameToolStripMenuItem.Size = New System.Drawing.Size(572, 22)
        Me.SetSelectToOnlyFoldersWithAGeneratedFileNotMatchingTheFolderNameToolStripMenuItem.Text = "Set Select to only folders with a generated file not matching the folder name"
        '
        'SetSelectToOnlyFoldersWhereTheFolderNameIsNotInTheDatabaseToolStripMenuItem
        '
        Me.SetSelectToOnlyFoldersWhereTheFolderNameIsNotInTheDatabaseToolStripMenuItem.Name = "SetSelectToOnlyFoldersWhereTheFolderNameIsNotInTheDatabaseToolStripMenuItem"
        Me.SetSelectToOnlyFoldersWhereTheFolderNameIsNotInTheDatabaseToolStripMenuItem.Size = New System.Drawing.Size(572, 22)
        Me.SetSelectToOnlyFoldersWhereTheFolderNameIsNotInTheDatabaseToolStripMenuItem.Text = "Set Select to only folders where the folder name is not in the database"
        '
        'SetSelectToOnlyFoldersWithVolumeOfCurrentRowToolStripMenuItem
        '
        Me.SetSelectToOnlyFoldersWithVolumeOfCurrentRowToolStripMenuItem.Name = "SetSelectToOnlyFoldersWithVolumeOfCurrentRowToolStripMenuItem"
        Me.SetSelectToOnlyFoldersWithVolumeOfCurrentRowToolStripMenuItem.Size = New System.Drawing.Size(572, 22)
        Me.SetSelectToOnlyFoldersWithVolumeOfCurrentRowToolStripMenuItem.Text = "Set Select to only folders with volume of current row"
        '
        'SetSelectToOnlyFoldersWithNoMessageToolStripMenuItem
        '
        Me.SetSelectToOnlyFoldersWithNoMessageToolStripMenuItem.Name = "SetSelectToOnlyFoldersWithNoMessageToolStripMenuItem"
        Me.SetSelectToOnlyFoldersWithNoMessageToolStripMenuItem.Size = New System.Drawing.Size(572, 22)
        Me.SetSelectToOnlyFoldersWithNoMessageToolStripMenuItem.Text = "Set Select to only folders with no message"
        '
        'ToggleSelectValueToolStripMenuItem
        '
        Me.ToggleSelectValueToolStripMenuItem.Name = "ToggleSelectValueToolStripMenuItem"
        Me.ToggleSelectValueToolStripMenuItem.Size = New System.Drawing.Size(572, 22)
        Me.ToggleSelectValueToolStripMenuItem.Text = "Toggle Select Value"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Update_sel_loc)
        Me.GroupBox1.Controls.Add(Me.Update_all_loc)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.load_sel)
        Me.GroupBox1.Controls.Add(Me.load_all)
        Me.GroupBox1.Controls.Add(Me.gen_sel)
        Me.GroupBox1.Controls.Add(Me.gen_all)
        Me.GroupBox1.Controls.Add(Me.get_fld)
        Me.GroupBox1.Controls.Add(Me.get_all)
        Me.GroupBox1.Controls.Add(Me.sel_none)
        Me.GroupBox1.Controls.Add(Me.sel_all)
        Me.GroupBox1.Controls.Add(Me.clr_sel)
        Me.GroupBox1.Controls.Add(Me.clr_all)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(852, 88)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Update_sel_loc
        '
        Me.Update_sel_loc.Location = New System.Drawing.Point(456, 53)
        Me.Update_sel_loc.Name = "Update_sel_loc"
        Me.Update_sel_loc.Size = New System.Drawing.Size(109, 30)
        Me.Update_sel_loc.TabIndex = 14
        Me.Update_sel_loc.Text = "Update Sel Vol"
        Me.Update_sel_loc.UseVisualStyleBackColor = True
        '
        'Update_all_loc
        '
        Me.Update_all_loc.Location = New System.Drawing.Point(456, 16)
        Me.Update_all_loc.Name = "Update_all_loc"
        Me.Update_all_loc.Size = New System.Drawing.Size(109, 30)
        Me.Update_all_loc.TabIndex = 13
        Me.Update_all_loc.Text = "Update All Vol"
        Me.Update_all_loc.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.ovr_vol)
        Me.GroupBox4.Controls.Add(Me.ovr_subfld)
        Me.GroupBox4.Controls.Add(Me.load_for_folder_rename)
        Me.GroupBox4.Controls.Add(Me.load_gen_only)
        Me.GroupBox4.Controls.Add(Me.load_by_filename)
        Me.GroupBox4.Location = New System.Drawing.Point(576, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(272, 84)
        Me.GroupBox4.TabIndex = 12
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Advanced Features"
        Me.GroupBox4.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(184, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 17)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Ovr Vol/Sub"
        '
        'ovr_vol
        '
        Me.ovr_vol.Location = New System.Drawing.Point(188, 28)
        Me.ovr_vol.Name = "ovr_vol"
        Me.ovr_vol.Size = New System.Drawing.Size(72, 22)
        Me.ovr_vol.TabIndex = 13
        '
        'ovr_subfld
        '
        Me.ovr_subfld.Location = New System.Drawing.Point(188, 56)
        Me.ovr_subfld.Name = "ovr_subfld"
        Me.ovr_subfld.Size = New System.Drawing.Size(72, 22)
        Me.ovr_subfld.TabIndex = 14
        '
        'load_for_folder_rename
        '
        Me.load_for_folder_rename.AutoSize = True
        Me.load_for_folder_rename.Location = New System.Drawing.Point(4, 56)
        Me.load_for_folder_rename.Name = "load_for_folder_rename"
        Me.load_for_folder_rename.Size = New System.Drawing.Size(181, 21)
        Me.load_for_folder_rename.TabIndex = 12
        Me.load_for_folder_rename.Text = "Load for Folder Rename"
        Me.load_for_folder_rename.UseVisualStyleBackColor = True
        '
        'load_gen_only
        '
        Me.load_gen_only.AutoSize = True
        Me.load_gen_only.Location = New System.Drawing.Point(4, 16)
        Me.load_gen_only.Name = "load_gen_only"
        Me.load_gen_only.Size = New System.Drawing.Size(156, 21)
        Me.load_gen_only.TabIndex = 10
        Me.load_gen_only.Text = "Load only Gen to db"
        Me.load_gen_only.UseVisualStyleBackColor = True
        '
        'load_by_filename
        '
        Me.load_by_filename.AutoSize = True
        Me.load_by_filename.Location = New System.Drawing.Point(4, 36)
        Me.load_by_filename.Name = "load_by_filename"
        Me.load_by_filename.Size = New System.Drawing.Size(139, 21)
        Me.load_by_filename.TabIndex = 11
        Me.load_by_filename.Text = "Load by Filename"
        Me.load_by_filename.UseVisualStyleBackColor = True
        '
        'load_sel
        '
        Me.load_sel.Location = New System.Drawing.Point(352, 53)
        Me.load_sel.Name = "load_sel"
        Me.load_sel.Size = New System.Drawing.Size(97, 30)
        Me.load_sel.TabIndex = 9
        Me.load_sel.Text = "Load Sel db"
        Me.load_sel.UseVisualStyleBackColor = True
        '
        'load_all
        '
        Me.load_all.Location = New System.Drawing.Point(352, 16)
        Me.load_all.Name = "load_all"
        Me.load_all.Size = New System.Drawing.Size(97, 30)
        Me.load_all.TabIndex = 8
        Me.load_all.Text = "Load All db"
        Me.load_all.UseVisualStyleBackColor = True
        '
        'gen_sel
        '
        Me.gen_sel.Location = New System.Drawing.Point(249, 53)
        Me.gen_sel.Name = "gen_sel"
        Me.gen_sel.Size = New System.Drawing.Size(99, 30)
        Me.gen_sel.TabIndex = 7
        Me.gen_sel.Text = "Gen Sel sums"
        Me.gen_sel.UseVisualStyleBackColor = True
        '
        'gen_all
        '
        Me.gen_all.Location = New System.Drawing.Point(249, 16)
        Me.gen_all.Name = "gen_all"
        Me.gen_all.Size = New System.Drawing.Size(99, 30)
        Me.gen_all.TabIndex = 6
        Me.gen_all.Text = "Gen All sums"
        Me.gen_all.UseVisualStyleBackColor = True
        '
        'get_fld
        '
        Me.get_fld.Location = New System.Drawing.Point(167, 53)
        Me.get_fld.Name = "get_fld"
        Me.get_fld.Size = New System.Drawing.Size(75, 30)
        Me.get_fld.TabIndex = 5
        Me.get_fld.Text = "Get Fld"
        Me.get_fld.UseVisualStyleBackColor = True
        '
        'get_all
        '
        Me.get_all.Location = New System.Drawing.Point(167, 16)
        Me.get_all.Name = "get_all"
        Me.get_all.Size = New System.Drawing.Size(75, 30)
        Me.get_all.TabIndex = 4
        Me.get_all.Text = "Get All"
        Me.get_all.UseVisualStyleBackColor = True
        '
        'sel_none
        '
        Me.sel_none.Location = New System.Drawing.Point(88, 53)
        Me.sel_none.Name = "sel_none"
        Me.sel_none.Size = New System.Drawing.Size(75, 30)
        Me.sel_none.TabIndex = 3
        Me.sel_none.Text = "Sel None"
        Me.sel_none.UseVisualStyleBackColor = True
        '
        'sel_all
        '
        Me.sel_all.Location = New System.Drawing.Point(88, 16)
        Me.sel_all.Name = "sel_all"
        Me.sel_all.Size = New System.Drawing.Size(75, 30)
        Me.sel_all.TabIndex = 2
        Me.sel_all.Text = "Sel All"
        Me.sel_all.UseVisualStyleBackColor = True
        '
        'clr_sel
        '
        Me.clr_sel.Location = New System.Drawing.Point(7, 53)
        Me.clr_sel.Name = "clr_sel"
        Me.clr_sel.Size = New System.Drawing.Size(75, 30)
        Me.clr_sel.TabIndex = 1
        Me.clr_sel.Text = "Clear Sel"
        Me.clr_sel.UseVisualStyleBackColor = True
        '
        'clr_all
        '
        Me.clr_all.Location = New System.Drawing.Point(7, 16)
        Me.clr_all.Name = "clr_all"
        Me.clr_all.Size = New System.Drawing.Size(75, 30)
        Me.clr_all.TabIndex = 0
        Me.clr_all.Text = "Clear All"
        Me.clr_all.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.cncl_view_volume)
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Controls.Add(Me.DataGridView4)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Size = New System.Drawing.Size(941, 417)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "View DataBase"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'cncl_view_volume
        '
        Me.cncl_view_volume.Enabled = False
        Me.cncl_view_volume.Location = New System.Drawing.Point(864, 8)
        Me.cncl_view_volume.Name = "cncl_view_volume"
        Me.cncl_view_volume.Size = New System.Drawing.Size(64, 31)
        Me.cncl_view_volume.TabIndex = 7
        Me.cncl_view_volume.Text = "Cancel"
        Me.cncl_view_volume.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.volume_tot)
        Me.GroupBox6.Controls.Add(Me.volume_cnt)
        Me.GroupBox6.Controls.Add(Me.DataGridView7)
        Me.GroupBox6.Controls.Add(Me.load_by_volume)
        Me.GroupBox6.Location = New System.Drawing.Point(488, 0)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(372, 108)
        Me.GroupBox6.TabIndex = 6
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Visible = False
        '
        'volume_tot
        '
        Me.volume_tot.AutoSize = True
        Me.volume_tot.Location = New System.Drawing.Point(8, 84)
        Me.volume_tot.Name = "volume_tot"
        Me.volume_tot.Size = New System.Drawing.Size(0, 17)
        Me.volume_tot.TabIndex = 7
        '
        'volume_cnt
        '
        Me.volume_cnt.AutoSize = True
        Me.volume_cnt.Location = New System.Drawing.Point(8, 64)
        Me.volume_cnt.Name = "volume_cnt"
        Me.volume_cnt.Size = New System.Drawing.Size(0, 17)
        Me.volume_cnt.TabIndex = 6
        '
        'DataGridView7
        '
        Me.DataGridView7.AllowUserToAddRows = False
        Me.DataGridView7.AllowUserToDeleteRows = False
        Me.DataGridView7.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView7.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column38, Me.Column39})
        Me.DataGridView7.ContextMenuStrip = Me.ContextMenuStrip4
        Me.DataGridView7.Location = New System.Drawing.Point(92, 8)
        Me.DataGridView7.Name = "DataGridView7"
        Me.DataGridView7.RowTemplate.Height = 24
        Me.DataGridView7.Size = New System.Drawing.Size(272, 100)
        Me.DataGridView7.TabIndex = 5
        '
        'Column38
        '
        Me.Column38.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column38.HeaderText = "Volume"
        Me.Column38.Name = "Column38"
        Me.Column38.Width = 80
        '
        'Column39
        '
        Me.Column39.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column39.HeaderText = "Count"
        Me.Column39.Name = "Column39"
        Me.Column39.Width = 70
        '
        'ContextMenuStrip4
        '
        Me.ContextMenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowAllFoldersInDatabaseForThisVolumeToolStripMenuItem, Me.DeleteAllFoldersInDatabaseForThisVolumeToolStripMenuItem})
        Me.ContextMenuStrip4.Name = "ContextMenuStrip4"
        Me.ContextMenuStrip4.Size = New System.Drawing.Size(369, 48)
        '
        'ShowAllFoldersInDatabaseForThisVolumeToolStripMenuItem
        '
        Me.ShowAllFoldersInDatabaseForThisVolumeToolStripMenuItem.Name = "ShowAllFoldersInDatabaseForThisVolumeToolStripMenuItem"
        Me.ShowAllFoldersInDatabaseForThisVolumeToolStripMenuItem.Size = New System.Drawing.Size(368, 22)
        Me.ShowAllFoldersInDatabaseForThisVolumeToolStripMenuItem.Text = "Show All Folders in database for this volume"
        '
        'DeleteAllFoldersInDatabaseForThisVolumeToolStripMenuItem
        '
        Me.DeleteAllFoldersInDatabaseForThisVolumeToolStripMenuItem.Name = "DeleteAllFoldersInDatabaseForThisVolumeToolStripMenuItem"
        Me.DeleteAllFoldersInDatabaseForThisVolumeToolStripMenuItem.Size = New System.Drawing.Size(368, 22)
        Me.DeleteAllFoldersInDatabaseForThisVolumeToolStripMenuItem.Text = "Delete All Folders in database for this volume"
        '
        'load_by_volume
        '
        Me.load_by_volume.Location = New System.Drawing.Point(8, 12)
        Me.load_by_volume.Name = "load_by_volume"
        Me.load_by_volume.Size = New System.Drawing.Size(72, 48)
        Me.load_by_volume.TabIndex = 4
        Me.load_by_volume.Text = "Load by Volume"
        Me.load_by_volume.UseVisualStyleBackColor = True
        '
        'DataGridView4
        '
        Me.DataGridView4.AllowUserToAddRows = False
        Me.DataGridView4.AllowUserToDeleteRows = False
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column22, Me.Column23, Me.Column24, Me.Column26, Me.Column27, Me.Column28, Me.Column36, Me.Column41, Me.Column37, Me.Column25, Me.Column29})
        Me.DataGridView4.ContextMenuStrip = Me.ContextMenuStrip2
        Me.DataGridView4.Location = New System.Drawing.Point(12, 110)
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.RowTemplate.Height = 24
        Me.DataGridView4.Size = New System.Drawing.Size(924, 299)
        Me.DataGridView4.TabIndex = 5
        '
        'Column22
        '
        Me.Column22.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column22.HeaderText = "folder name"
        Me.Column22.Name = "Column22"
        Me.Column22.Width = 108
        '
        'Column23
        '
        Me.Column23.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column23.HeaderText = "from date"
        Me.Column23.Name = "Column23"
        Me.Column23.Width = 93
        '
        'Column24
        '
        Me.Column24.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Blue
        Me.Column24.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column24.HeaderText = "info"
        Me.Column24.Name = "Column24"
        Me.Column24.Width = 56
        '
        'Column26
        '
        Me.Column26.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column26.HeaderText = "ffp"
        Me.Column26.Name = "Column26"
        Me.Column26.Width = 49
        '
        'Column27
        '
        Me.Column27.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column27.HeaderText = "md5"
        Me.Column27.Name = "Column27"
        Me.Column27.Width = 60
        '
        'Column28
        '
        Me.Column28.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Column28.HeaderText = "gen"
        Me.Column28.Name = "Column28"
        Me.Column28.Width = 38
        '
        'Column36
        '
        Me.Column36.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column36.HeaderText = "vol"
        Me.Column36.Name = "Column36"
        Me.Column36.Width = 51
        '
        'Column41
        '
        Me.Column41.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column41.HeaderText = "subfolder"
        Me.Column41.Name = "Column41"
        Me.Column41.Width = 92
        '
        'Column37
        '
        Me.Column37.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column37.HeaderText = "last seen"
        Me.Column37.Name = "Column37"
        Me.Column37.Width = 90
        '
        'Column25
        '
        Me.Column25.HeaderText = "id"
        Me.Column25.Name = "Column25"
        Me.Column25.Visible = False
        '
        'Column29
        '
        Me.Column29.HeaderText = "orig_folder"
        Me.Column29.Name = "Column29"
        Me.Column29.Visible = False
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenFoldernameOfCurrentRowInWindowsExplorerToolStripMenuItem, Me.DeleteCurrentRowToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(417, 48)
        '
        'OpenFoldernameOfCurrentRowInWindowsExplorerToolStripMenuItem
        '
        Me.OpenFoldernameOfCurrentRowInWindowsExplorerToolStripMenuItem.Name = "OpenFoldernameOfCurrentRowInWindowsExplorerToolStripMenuItem"
        Me.OpenFoldernameOfCurrentRowInWindowsExplorerToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.OpenFoldernameOfCurrentRowInWindowsExplorerToolStripMenuItem.Text = "Open foldername of current row in windows explorer"
        '
        'DeleteCurrentRowToolStripMenuItem
        '
        Me.DeleteCurrentRowToolStripMenuItem.Name = "DeleteCurrentRowToolStripMenuItem"
        Me.DeleteCurrentRowToolStripMenuItem.Size = New System.Drawing.Size(416, 22)
        Me.DeleteCurrentRowToolStripMenuItem.Text = "Delete foldername of current row from DB"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.view_db_prev)
        Me.GroupBox2.Controls.Add(Me.view_db_nxt)
        Me.GroupBox2.Controls.Add(Me.view_db_max)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.view_db_from)
        Me.GroupBox2.Controls.Add(Me.view_db)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(472, 88)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'view_db_prev
        '
        Me.view_db_prev.Location = New System.Drawing.Point(344, 48)
        Me.view_db_prev.Name = "view_db_prev"
        Me.view_db_prev.Size = New System.Drawing.Size(55, 30)
        Me.view_db_prev.TabIndex = 3
        Me.view_db_prev.Text = "Prev"
        Me.view_db_prev.UseVisualStyleBackColor = True
        '
        'view_db_nxt
        '
        Me.view_db_nxt.Location = New System.Drawing.Point(404, 48)
        Me.view_db_nxt.Name = "view_db_nxt"
        Me.view_db_nxt.Size = New System.Drawing.Size(55, 30)
        Me.view_db_nxt.TabIndex = 4
        Me.view_db_nxt.Text = "Next"
        Me.view_db_nxt.UseVisualStyleBackColor = True
        '
        'view_db_max
        '
        Me.view_db_max.Location = New System.Drawing.Point(67, 50)
        Me.view_db_max.Name = "view_db_max"
        Me.view_db_max.Size = New System.Drawing.Size(58, 22)
        Me.view_db_max.TabIndex = 1
        Me.view_db_max.WordWrap = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(28, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 17)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Max"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Start at"
        '
        'view_db_from
        '
        Me.view_db_from.Location = New System.Drawing.Point(68, 16)
        Me.view_db_from.Name = "view_db_from"
        Me.view_db_from.Size = New System.Drawing.Size(392, 22)
        Me.view_db_from.TabIndex = 0
        Me.view_db_from.WordWrap = False
        '
        'view_db
        '
        Me.view_db.Location = New System.Drawing.Point(136, 48)
        Me.view_db.Name = "view_db"
        Me.view_db.Size = New System.Drawing.Size(99, 30)
        Me.view_db.TabIndex = 2
        Me.view_db.Text = "View db"
        Me.view_db.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.date_fmt_combo)
        Me.TabPage4.Controls.Add(Me.Label6)
        Me.TabPage4.Controls.Add(Me.show_advanced_options_on_tabs)
        Me.TabPage4.Controls.Add(Me.save_pos_siz)
        Me.TabPage4.Controls.Add(Me.repair_info)
        Me.TabPage4.Controls.Add(Me.repair)
        Me.TabPage4.Controls.Add(Me.put_gen_in_other_folder)
        Me.TabPage4.Controls.Add(Me.view_db_max_setting)
        Me.TabPage4.Controls.Add(Me.Label4)
        Me.TabPage4.Controls.Add(Me.test_utf)
        Me.TabPage4.Controls.Add(Me.show_last_id)
        Me.TabPage4.Controls.Add(Me.last_id)
        Me.TabPage4.Controls.Add(Me.Label5)
        Me.TabPage4.Controls.Add(Me.Help_File)
        Me.TabPage4.Controls.Add(Me.reloadfromfile)
        Me.TabPage4.Controls.Add(Me.savetofile)
        Me.TabPage4.Controls.Add(Me.cancelsettings)
        Me.TabPage4.Controls.Add(Me.savesettings)
        Me.TabPage4.Controls.Add(Me.browse_getfilestart)
        Me.TabPage4.Controls.Add(Me.Label1)
        Me.TabPage4.Controls.Add(Me.getfilestart)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(941, 417)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Settings"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'date_fmt_combo
        '
        Me.date_fmt_combo.FormattingEnabled = True
        Me.date_fmt_combo.Location = New System.Drawing.Point(428, 64)
        Me.date_fmt_combo.Name = "date_fmt_combo"
        Me.date_fmt_combo.Size = New System.Drawing.Size(116, 24)
        Me.date_fmt_combo.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(340, 68)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 17)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "Date Format"
        '
        'show_advanced_options_on_tabs
        '
        Me.show_advanced_options_on_tabs.AutoSize = True
        Me.show_advanced_options_on_tabs.Location = New System.Drawing.Point(16, 128)
        Me.show_advanced_options_on_tabs.Name = "show_advanced_options_on_tabs"
        Me.show_advanced_options_on_tabs.Size = New System.Drawing.Size(188, 21)
        Me.show_advanced_options_on_tabs.TabIndex = 8
        Me.show_advanced_options_on_tabs.Text = "Show Advanced Features"
        Me.show_advanced_options_on_tabs.UseVisualStyleBackColor = True
        '
        'save_pos_siz
        '
        Me.save_pos_siz.AutoSize = True
        Me.save_pos_siz.Location = New System.Drawing.Point(16, 220)
        Me.save_pos_siz.Name = "save_pos_siz"
        Me.save_pos_siz.Size = New System.Drawing.Size(466, 21)
        Me.save_pos_siz.TabIndex = 11
        Me.save_pos_siz.Text = "Save forms positions and sizes when saving (this setting is not saved)"
        Me.save_pos_siz.UseVisualStyleBackColor = True
        '
        'repair_info
        '
        Me.repair_info.Location = New System.Drawing.Point(284, 164)
        Me.repair_info.Margin = New System.Windows.Forms.Padding(4)
        Me.repair_info.Name = "repair_info"
        Me.repair_info.Size = New System.Drawing.Size(260, 32)
        Me.repair_info.TabIndex = 10
        Me.repair_info.Text = "Repair mychecksum info file database"
        Me.repair_info.UseVisualStyleBackColor = True
        '
        'repair
        '
        Me.repair.Location = New System.Drawing.Point(14, 164)
        Me.repair.Margin = New System.Windows.Forms.Padding(4)
        Me.repair.Name = "repair"
        Me.repair.Size = New System.Drawing.Size(260, 32)
        Me.repair.TabIndex = 9
        Me.repair.Text = "Repair mychecksum database"
        Me.repair.UseVisualStyleBackColor = True
        '
        'put_gen_in_other_folder
        '
        Me.put_gen_in_other_folder.AutoSize = True
        Me.put_gen_in_other_folder.Location = New System.Drawing.Point(16, 102)
        Me.put_gen_in_other_folder.Name = "put_gen_in_other_folder"
        Me.put_gen_in_other_folder.Size = New System.Drawing.Size(529, 21)
        Me.put_gen_in_other_folder.TabIndex = 6
        Me.put_gen_in_other_folder.Text = "Always put all generated checksum files in generated folder (not recommended)"
        Me.put_gen_in_other_folder.UseVisualStyleBackColor = True
        '
        'view_db_max_setting
        '
        Me.view_db_max_setting.Location = New System.Drawing.Point(276, 68)
        Me.view_db_max_setting.Name = "view_db_max_setting"
        Me.view_db_max_setting.Size = New System.Drawing.Size(56, 22)
        Me.view_db_max_setting.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(263, 17)
        Me.Label4.TabIndex = 50
        Me.Label4.Text = "View Database maximum (default is 100)"
        '
        'test_utf
        '
        Me.test_utf.Location = New System.Drawing.Point(725, 18)
        Me.test_utf.Margin = New System.Windows.Forms.Padding(4)
        Me.test_utf.Name = "test_utf"
        Me.test_utf.Size = New System.Drawing.Size(120, 39)
        Me.test_utf.TabIndex = 3
        Me.test_utf.Text = "Test UTF in db"
        Me.test_utf.UseVisualStyleBackColor = True
        Me.test_utf.Visible = False
        '
        'show_last_id
        '
        Me.show_last_id.Location = New System.Drawing.Point(582, 98)
        Me.show_last_id.Margin = New System.Windows.Forms.Padding(4)
        Me.show_last_id.Name = "show_last_id"
        Me.show_last_id.Size = New System.Drawing.Size(120, 26)
        Me.show_last_id.TabIndex = 7
        Me.show_last_id.Text = "Show Counts"
        Me.show_last_id.UseVisualStyleBackColor = True
        '
        'last_id
        '
        Me.last_id.AutoSize = True
        Me.last_id.Location = New System.Drawing.Point(586, 136)
        Me.last_id.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.last_id.Name = "last_id"
        Me.last_id.Size = New System.Drawing.Size(0, 17)
        Me.last_id.TabIndex = 47
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(585, 67)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 17)
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "Version 1.02"
        '
        'Help_File
        '
        Me.Help_File.Location = New System.Drawing.Point(582, 18)
        Me.Help_File.Margin = New System.Windows.Forms.Padding(4)
        Me.Help_File.Name = "Help_File"
        Me.Help_File.Size = New System.Drawing.Size(120, 39)
        Me.Help_File.TabIndex = 2
        Me.Help_File.Text = "&Help File"
        Me.Help_File.UseVisualStyleBackColor = True
        '
        'reloadfromfile
        '
        Me.reloadfromfile.Location = New System.Drawing.Point(372, 248)
        Me.reloadfromfile.Margin = New System.Windows.Forms.Padding(4)
        Me.reloadfromfile.Name = "reloadfromfile"
        Me.reloadfromfile.Size = New System.Drawing.Size(104, 39)
        Me.reloadfromfile.TabIndex = 15
        Me.reloadfromfile.Text = "Reload File"
        Me.reloadfromfile.UseVisualStyleBackColor = True
        '
        'savetofile
        '
        Me.savetofile.Location = New System.Drawing.Point(266, 248)
        Me.savetofile.Margin = New System.Windows.Forms.Padding(4)
        Me.savetofile.Name = "savetofile"
        Me.savetofile.Size = New System.Drawing.Size(99, 39)
        Me.savetofile.TabIndex = 14
        Me.savetofile.Text = "Save to File"
        Me.savetofile.UseVisualStyleBackColor = True
        '
        'cancelsettings
        '
        Me.cancelsettings.Location = New System.Drawing.Point(138, 248)
        Me.cancelsettings.Margin = New System.Windows.Forms.Padding(4)
        Me.cancelsettings.Name = "cancelsettings"
        Me.cancelsettings.Size = New System.Drawing.Size(120, 39)
        Me.cancelsettings.TabIndex = 13
        Me.cancelsettings.Text = "Cancel Settings"
        Me.cancelsettings.UseVisualStyleBackColor = True
        '
        'savesettings
        '
        Me.savesettings.Location = New System.Drawing.Point(10, 248)
        Me.savesettings.Margin = New System.Windows.Forms.Padding(4)
        Me.savesettings.Name = "savesettings"
        Me.savesettings.Size = New System.Drawing.Size(120, 39)
        Me.savesettings.TabIndex = 12
        Me.savesettings.Text = "Save Settings"
        Me.savesettings.UseVisualStyleBackColor = True
        '
        'browse_getfilestart
        '
        Me.browse_getfilestart.Location = New System.Drawing.Point(410, 26)
        Me.browse_getfilestart.Margin = New System.Windows.Forms.Padding(4)
        Me.browse_getfilestart.Name = "browse_getfilestart"
        Me.browse_getfilestart.Size = New System.Drawing.Size(72, 23)
        Me.browse_getfilestart.TabIndex = 1
        Me.browse_getfilestart.Text = "Browse"
        Me.browse_getfilestart.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 7)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(202, 17)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "Get Files/Folders/All start from:"
        '
        'getfilestart
        '
        Me.getfilestart.Cursor = System.Windows.Forms.Cursors.Default
        Me.getfilestart.Location = New System.Drawing.Point(9, 26)
        Me.getfilestart.Margin = New System.Windows.Forms.Padding(4)
        Me.getfilestart.Name = "getfilestart"
        Me.getfilestart.ReadOnly = True
        Me.getfilestart.Size = New System.Drawing.Size(392, 22)
        Me.getfilestart.TabIndex = 0
        Me.getfilestart.TabStop = False
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.cancl_advanced)
        Me.TabPage5.Controls.Add(Me.DataGridView5)
        Me.TabPage5.Controls.Add(Me.GroupBox3)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(941, 417)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Extension Settings"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'cancl_advanced
        '
        Me.cancl_advanced.Enabled = False
        Me.cancl_advanced.Location = New System.Drawing.Point(868, 28)
        Me.cancl_advanced.Name = "cancl_advanced"
        Me.cancl_advanced.Size = New System.Drawing.Size(60, 31)
        Me.cancl_advanced.TabIndex = 5
        Me.cancl_advanced.Text = "Cancel"
        Me.cancl_advanced.UseVisualStyleBackColor = True
        '
        'DataGridView5
        '
        Me.DataGridView5.AllowUserToAddRows = False
        Me.DataGridView5.AllowUserToDeleteRows = False
        Me.DataGridView5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView5.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column30, Me.Column31, Me.Column32, Me.Column33})
        Me.DataGridView5.Location = New System.Drawing.Point(8, 172)
        Me.DataGridView5.Name = "DataGridView5"
        Me.DataGridView5.RowTemplate.Height = 24
        Me.DataGridView5.Size = New System.Drawing.Size(928, 239)
        Me.DataGridView5.TabIndex = 6
        Me.DataGridView5.Visible = False
        '
        'Column30
        '
        Me.Column30.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Column30.HeaderText = "Sel"
        Me.Column30.Name = "Column30"
        Me.Column30.Width = 34
        '
        'Column31
        '
        Me.Column31.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column31.HeaderText = "Extension"
        Me.Column31.Name = "Column31"
        Me.Column31.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column31.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column31.Width = 75
        '
        'Column32
        '
        Me.Column32.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column32.HeaderText = "Count"
        Me.Column32.Name = "Column32"
        Me.Column32.Width = 70
        '
        'Column33
        '
        Me.Column33.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column33.HeaderText = "First Example"
        Me.Column33.Name = "Column33"
        Me.Column33.Width = 117
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox5)
        Me.GroupBox3.Controls.Add(Me.save_settings_2)
        Me.GroupBox3.Controls.Add(Me.DataGridView6)
        Me.GroupBox3.Controls.Add(Me.ProgressBar2)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 13)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(858, 158)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.ext_process)
        Me.GroupBox5.Controls.Add(Me.ext_transfer)
        Me.GroupBox5.Controls.Add(Me.ext_scan)
        Me.GroupBox5.Location = New System.Drawing.Point(180, 16)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(564, 118)
        Me.GroupBox5.TabIndex = 13
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Advanced Features"
        Me.GroupBox5.Visible = False
        '
        'ext_process
        '
        Me.ext_process.Location = New System.Drawing.Point(8, 84)
        Me.ext_process.Name = "ext_process"
        Me.ext_process.Size = New System.Drawing.Size(548, 26)
        Me.ext_process.TabIndex = 3
        Me.ext_process.Text = "Process selected lower grid extensions to load checksums for them into db"
        Me.ext_process.UseVisualStyleBackColor = True
        '
        'ext_transfer
        '
        Me.ext_transfer.Location = New System.Drawing.Point(8, 52)
        Me.ext_transfer.Name = "ext_transfer"
        Me.ext_transfer.Size = New System.Drawing.Size(548, 26)
        Me.ext_transfer.TabIndex = 2
        Me.ext_transfer.Text = "Transfer selected lower grid extensions to upper grid for saving in Settings Tab"
        Me.ext_transfer.UseVisualStyleBackColor = True
        '
        'ext_scan
        '
        Me.ext_scan.Location = New System.Drawing.Point(8, 20)
        Me.ext_scan.Name = "ext_scan"
        Me.ext_scan.Size = New System.Drawing.Size(548, 26)
        Me.ext_scan.TabIndex = 1
        Me.ext_scan.Text = "Load lower grid with extensions from db within captured _mychecksum.txt info fil" & _
            "es"
        Me.ext_scan.UseVisualStyleBackColor = True
        '
        'save_settings_2
        '
        Me.save_settings_2.Location = New System.Drawing.Point(748, 16)
        Me.save_settings_2.Margin = New System.Windows.Forms.Padding(4)
        Me.save_settings_2.Name = "save_settings_2"
        Me.save_settings_2.Size = New System.Drawing.Size(105, 33)
        Me.save_settings_2.TabIndex = 4
        Me.save_settings_2.Text = "Save Settings"
        Me.save_settings_2.UseVisualStyleBackColor = True
        '
        'DataGridView6
        '
        Me.DataGridView6.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView6.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column34})
        Me.DataGridView6.Location = New System.Drawing.Point(6, 12)
        Me.DataGridView6.Name = "DataGridView6"
        Me.DataGridView6.RowTemplate.Height = 24
        Me.DataGridView6.Size = New System.Drawing.Size(166, 122)
        Me.DataGridView6.TabIndex = 0
        '
        'Column34
        '
        Me.Column34.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column34.HeaderText = "Ext"
        Me.Column34.Name = "Column34"
        Me.Column34.Width = 52
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(-3, 134)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(747, 24)
        Me.ProgressBar2.TabIndex = 12
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Timer_lb2
        '
        Me.Timer_lb2.Interval = 1
        '
        'Timer_dgv3
        '
        Me.Timer_dgv3.Interval = 1
        '
        'mychecksums
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(949, 446)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "mychecksums"
        Me.Text = "MyChecksums"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip5.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.DataGridView7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip4.ResumeLayout(False)
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
