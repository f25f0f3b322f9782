Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage_Terrain = New System.Windows.Forms.TabPage()
        Me.lblCloudsColors = New System.Windows.Forms.Label()
        Me.grpMM = New System.Windows.Forms.GroupBox()
        Me.grpLH = New System.Windows.Forms.GroupBox()
        Me.TabPage_Monsters = New System.Windows.Forms.TabPage()
        Me.btnClearMonster = New System.Windows.Forms.Button()
        Me.dgMonsters = New System.Windows.Forms.DataGridView()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage_Objects = New System.Windows.Forms.TabPage()
        Me.btnClearObject = New System.Windows.Forms.Button()
        Me.btnRebuildMM = New System.Windows.Forms.Button()
        Me.chkAutoObjMM = New System.Windows.Forms.CheckBox()
        Me.cbDirection = New System.Windows.Forms.ComboBox()
        Me.dgObjects = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage_Flags = New System.Windows.Forms.TabPage()
        Me.grpFlags2 = New System.Windows.Forms.GroupBox()
        Me.btnAutoEventRemove = New System.Windows.Forms.Button()
        Me.btnAutoEvent = New System.Windows.Forms.Button()
        Me.grpFlags = New System.Windows.Forms.GroupBox()
        Me.btnNoSleepFlag_Remove = New System.Windows.Forms.Button()
        Me.btnNoSleepFlag = New System.Windows.Forms.Button()
        Me.btnAutoSleep = New System.Windows.Forms.Button()
        Me.grpFullMap = New System.Windows.Forms.GroupBox()
        Me.TabPage_MapText = New System.Windows.Forms.TabPage()
        Me.btnHex = New System.Windows.Forms.Button()
        Me.dgText = New System.Windows.Forms.DataGridView()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnTextCodes = New System.Windows.Forms.Button()
        Me.TabPage_Events = New System.Windows.Forms.TabPage()
        Me.btnOpCodeSearch = New System.Windows.Forms.Button()
        Me.btnEventAdd = New System.Windows.Forms.Button()
        Me.btnEventClear = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgEventsSummary = New System.Windows.Forms.DataGridView()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgEvents = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btnPrevMap = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.tbMapNumber = New System.Windows.Forms.TextBox()
        Me.tbMapName = New System.Windows.Forms.TextBox()
        Me.pnlMapArea = New System.Windows.Forms.Panel()
        Me.grpTerrain = New System.Windows.Forms.GroupBox()
        Me.contextLL = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnConnect = New System.Windows.Forms.Button()
        Me.tbOtherMaps = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblCategory = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblValue = New System.Windows.Forms.Label()
        Me.cbShowEvents = New System.Windows.Forms.CheckBox()
        Me.cbShowMonsters = New System.Windows.Forms.CheckBox()
        Me.cbShowObjects = New System.Windows.Forms.CheckBox()
        Me.cbShowSleep = New System.Windows.Forms.CheckBox()
        Me.contextLH = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem27 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem28 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem29 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem32 = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblModified = New System.Windows.Forms.Label()
        Me.contextLHc = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem33 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem34 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem35 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem36 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem37 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem38 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem39 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem40 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem41 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem42 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem43 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem44 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem45 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem46 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem47 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem48 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cbTemplate = New System.Windows.Forms.ComboBox()
        Me.grpShow = New System.Windows.Forms.GroupBox()
        Me.lblAbout = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage_Terrain.SuspendLayout()
        Me.TabPage_Monsters.SuspendLayout()
        CType(Me.dgMonsters, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Objects.SuspendLayout()
        CType(Me.dgObjects, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Flags.SuspendLayout()
        Me.grpFlags2.SuspendLayout()
        Me.grpFlags.SuspendLayout()
        Me.TabPage_MapText.SuspendLayout()
        CType(Me.dgText, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Events.SuspendLayout()
        CType(Me.dgEventsSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgEvents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.contextLL.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.contextLH.SuspendLayout()
        Me.contextLHc.SuspendLayout()
        Me.grpShow.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage_Terrain)
        Me.TabControl1.Controls.Add(Me.TabPage_Monsters)
        Me.TabControl1.Controls.Add(Me.TabPage_Objects)
        Me.TabControl1.Controls.Add(Me.TabPage_Flags)
        Me.TabControl1.Controls.Add(Me.TabPage_MapText)
        Me.TabControl1.Controls.Add(Me.TabPage_Events)
        Me.TabControl1.Location = New System.Drawing.Point(411, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(556, 363)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage_Terrain
        '
        Me.TabPage_Terrain.Controls.Add(Me.lblCloudsColors)
        Me.TabPage_Terrain.Controls.Add(Me.grpMM)
        Me.TabPage_Terrain.Controls.Add(Me.grpLH)
        Me.TabPage_Terrain.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Terrain.Name = "TabPage_Terrain"
        Me.TabPage_Terrain.Size = New System.Drawing.Size(548, 337)
        Me.TabPage_Terrain.TabIndex = 4
        Me.TabPage_Terrain.Text = "Terrain (LH)/MiniMap (H)"
        Me.TabPage_Terrain.UseVisualStyleBackColor = True
        '
        'lblCloudsColors
        '
        Me.lblCloudsColors.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCloudsColors.Location = New System.Drawing.Point(3, 285)
        Me.lblCloudsColors.Name = "lblCloudsColors"
        Me.lblCloudsColors.Size = New System.Drawing.Size(542, 52)
        Me.lblCloudsColors.TabIndex = 2
        Me.lblCloudsColors.Text = resources.GetString("lblCloudsColors.Text")
        Me.lblCloudsColors.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpMM
        '
        Me.grpMM.Location = New System.Drawing.Point(3, 118)
        Me.grpMM.Name = "grpMM"
        Me.grpMM.Size = New System.Drawing.Size(535, 100)
        Me.grpMM.TabIndex = 1
        Me.grpMM.TabStop = False
        Me.grpMM.Text = "MiniMap (H) selection"
        '
        'grpLH
        '
        Me.grpLH.Location = New System.Drawing.Point(3, 3)
        Me.grpLH.Name = "grpLH"
        Me.grpLH.Size = New System.Drawing.Size(535, 100)
        Me.grpLH.TabIndex = 0
        Me.grpLH.TabStop = False
        Me.grpLH.Text = "Terrain (LH) selection [R-Click to modify]"
        '
        'TabPage_Monsters
        '
        Me.TabPage_Monsters.Controls.Add(Me.btnClearMonster)
        Me.TabPage_Monsters.Controls.Add(Me.dgMonsters)
        Me.TabPage_Monsters.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Monsters.Name = "TabPage_Monsters"
        Me.TabPage_Monsters.Size = New System.Drawing.Size(548, 337)
        Me.TabPage_Monsters.TabIndex = 2
        Me.TabPage_Monsters.Text = "Monsters"
        Me.TabPage_Monsters.UseVisualStyleBackColor = True
        '
        'btnClearMonster
        '
        Me.btnClearMonster.Location = New System.Drawing.Point(450, 130)
        Me.btnClearMonster.Name = "btnClearMonster"
        Me.btnClearMonster.Size = New System.Drawing.Size(95, 21)
        Me.btnClearMonster.TabIndex = 5
        Me.btnClearMonster.Text = "Clear Monster"
        Me.btnClearMonster.UseVisualStyleBackColor = True
        '
        'dgMonsters
        '
        Me.dgMonsters.AllowUserToAddRows = False
        Me.dgMonsters.AllowUserToDeleteRows = False
        Me.dgMonsters.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgMonsters.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgMonsters.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column8, Me.Column9, Me.Column10})
        Me.dgMonsters.Location = New System.Drawing.Point(3, 157)
        Me.dgMonsters.MultiSelect = False
        Me.dgMonsters.Name = "dgMonsters"
        Me.dgMonsters.ReadOnly = True
        Me.dgMonsters.RowHeadersVisible = False
        Me.dgMonsters.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgMonsters.Size = New System.Drawing.Size(542, 177)
        Me.dgMonsters.TabIndex = 0
        '
        'Column8
        '
        Me.Column8.HeaderText = "X"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        '
        'Column9
        '
        Me.Column9.HeaderText = "Y"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        '
        'Column10
        '
        Me.Column10.HeaderText = "Monster"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        '
        'TabPage_Objects
        '
        Me.TabPage_Objects.Controls.Add(Me.btnClearObject)
        Me.TabPage_Objects.Controls.Add(Me.btnRebuildMM)
        Me.TabPage_Objects.Controls.Add(Me.chkAutoObjMM)
        Me.TabPage_Objects.Controls.Add(Me.cbDirection)
        Me.TabPage_Objects.Controls.Add(Me.dgObjects)
        Me.TabPage_Objects.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Objects.Name = "TabPage_Objects"
        Me.TabPage_Objects.Size = New System.Drawing.Size(548, 337)
        Me.TabPage_Objects.TabIndex = 5
        Me.TabPage_Objects.Text = "Objects"
        Me.TabPage_Objects.UseVisualStyleBackColor = True
        '
        'btnClearObject
        '
        Me.btnClearObject.Location = New System.Drawing.Point(94, 130)
        Me.btnClearObject.Name = "btnClearObject"
        Me.btnClearObject.Size = New System.Drawing.Size(95, 21)
        Me.btnClearObject.TabIndex = 6
        Me.btnClearObject.Text = "Clear Object"
        Me.btnClearObject.UseVisualStyleBackColor = True
        '
        'btnRebuildMM
        '
        Me.btnRebuildMM.Location = New System.Drawing.Point(195, 130)
        Me.btnRebuildMM.Name = "btnRebuildMM"
        Me.btnRebuildMM.Size = New System.Drawing.Size(95, 21)
        Me.btnRebuildMM.TabIndex = 4
        Me.btnRebuildMM.Text = "ReBuild MiniMap"
        Me.btnRebuildMM.UseVisualStyleBackColor = True
        '
        'chkAutoObjMM
        '
        Me.chkAutoObjMM.Checked = True
        Me.chkAutoObjMM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoObjMM.Location = New System.Drawing.Point(302, 130)
        Me.chkAutoObjMM.Name = "chkAutoObjMM"
        Me.chkAutoObjMM.Size = New System.Drawing.Size(109, 21)
        Me.chkAutoObjMM.TabIndex = 3
        Me.chkAutoObjMM.Text = "Auto-Fill MiniMap"
        Me.chkAutoObjMM.UseVisualStyleBackColor = True
        '
        'cbDirection
        '
        Me.cbDirection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDirection.FormattingEnabled = True
        Me.cbDirection.Items.AddRange(New Object() {"South", "West", "North", "East"})
        Me.cbDirection.Location = New System.Drawing.Point(417, 130)
        Me.cbDirection.Name = "cbDirection"
        Me.cbDirection.Size = New System.Drawing.Size(121, 21)
        Me.cbDirection.TabIndex = 2
        '
        'dgObjects
        '
        Me.dgObjects.AllowUserToAddRows = False
        Me.dgObjects.AllowUserToDeleteRows = False
        Me.dgObjects.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgObjects.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgObjects.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.Column11, Me.DataGridViewTextBoxColumn5})
        Me.dgObjects.Location = New System.Drawing.Point(3, 157)
        Me.dgObjects.MultiSelect = False
        Me.dgObjects.Name = "dgObjects"
        Me.dgObjects.ReadOnly = True
        Me.dgObjects.RowHeadersVisible = False
        Me.dgObjects.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgObjects.Size = New System.Drawing.Size(542, 177)
        Me.dgObjects.TabIndex = 1
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "X"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Y"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'Column11
        '
        Me.Column11.HeaderText = "Direction"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Object"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'TabPage_Flags
        '
        Me.TabPage_Flags.Controls.Add(Me.grpFlags2)
        Me.TabPage_Flags.Controls.Add(Me.grpFlags)
        Me.TabPage_Flags.Controls.Add(Me.grpFullMap)
        Me.TabPage_Flags.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Flags.Name = "TabPage_Flags"
        Me.TabPage_Flags.Size = New System.Drawing.Size(548, 337)
        Me.TabPage_Flags.TabIndex = 3
        Me.TabPage_Flags.Text = "Flags"
        Me.TabPage_Flags.UseVisualStyleBackColor = True
        '
        'grpFlags2
        '
        Me.grpFlags2.Controls.Add(Me.btnAutoEventRemove)
        Me.grpFlags2.Controls.Add(Me.btnAutoEvent)
        Me.grpFlags2.Location = New System.Drawing.Point(185, 109)
        Me.grpFlags2.Name = "grpFlags2"
        Me.grpFlags2.Size = New System.Drawing.Size(176, 100)
        Me.grpFlags2.TabIndex = 2
        Me.grpFlags2.TabStop = False
        Me.grpFlags2.Text = "Per-Tile Flags"
        '
        'btnAutoEventRemove
        '
        Me.btnAutoEventRemove.Location = New System.Drawing.Point(91, 19)
        Me.btnAutoEventRemove.Name = "btnAutoEventRemove"
        Me.btnAutoEventRemove.Size = New System.Drawing.Size(75, 35)
        Me.btnAutoEventRemove.TabIndex = 2
        Me.btnAutoEventRemove.Text = "Remove Auto Event"
        Me.btnAutoEventRemove.UseVisualStyleBackColor = True
        '
        'btnAutoEvent
        '
        Me.btnAutoEvent.Location = New System.Drawing.Point(10, 19)
        Me.btnAutoEvent.Name = "btnAutoEvent"
        Me.btnAutoEvent.Size = New System.Drawing.Size(75, 35)
        Me.btnAutoEvent.TabIndex = 1
        Me.btnAutoEvent.Text = "Auto Event"
        Me.btnAutoEvent.UseVisualStyleBackColor = True
        '
        'grpFlags
        '
        Me.grpFlags.Controls.Add(Me.btnNoSleepFlag_Remove)
        Me.grpFlags.Controls.Add(Me.btnNoSleepFlag)
        Me.grpFlags.Controls.Add(Me.btnAutoSleep)
        Me.grpFlags.Location = New System.Drawing.Point(3, 109)
        Me.grpFlags.Name = "grpFlags"
        Me.grpFlags.Size = New System.Drawing.Size(176, 100)
        Me.grpFlags.TabIndex = 1
        Me.grpFlags.TabStop = False
        Me.grpFlags.Text = "Per-Tile Flags"
        '
        'btnNoSleepFlag_Remove
        '
        Me.btnNoSleepFlag_Remove.Location = New System.Drawing.Point(91, 19)
        Me.btnNoSleepFlag_Remove.Name = "btnNoSleepFlag_Remove"
        Me.btnNoSleepFlag_Remove.Size = New System.Drawing.Size(75, 35)
        Me.btnNoSleepFlag_Remove.TabIndex = 2
        Me.btnNoSleepFlag_Remove.Text = "Remove No Sleep"
        Me.btnNoSleepFlag_Remove.UseVisualStyleBackColor = True
        '
        'btnNoSleepFlag
        '
        Me.btnNoSleepFlag.Location = New System.Drawing.Point(10, 19)
        Me.btnNoSleepFlag.Name = "btnNoSleepFlag"
        Me.btnNoSleepFlag.Size = New System.Drawing.Size(75, 35)
        Me.btnNoSleepFlag.TabIndex = 1
        Me.btnNoSleepFlag.Text = "No Sleep"
        Me.btnNoSleepFlag.UseVisualStyleBackColor = True
        '
        'btnAutoSleep
        '
        Me.btnAutoSleep.Location = New System.Drawing.Point(52, 59)
        Me.btnAutoSleep.Name = "btnAutoSleep"
        Me.btnAutoSleep.Size = New System.Drawing.Size(75, 35)
        Me.btnAutoSleep.TabIndex = 0
        Me.btnAutoSleep.Text = "Automagic No Sleep"
        Me.btnAutoSleep.UseVisualStyleBackColor = True
        '
        'grpFullMap
        '
        Me.grpFullMap.Location = New System.Drawing.Point(3, 3)
        Me.grpFullMap.Name = "grpFullMap"
        Me.grpFullMap.Size = New System.Drawing.Size(542, 100)
        Me.grpFullMap.TabIndex = 0
        Me.grpFullMap.TabStop = False
        Me.grpFullMap.Text = "Full Map Flags"
        '
        'TabPage_MapText
        '
        Me.TabPage_MapText.Controls.Add(Me.btnHex)
        Me.TabPage_MapText.Controls.Add(Me.dgText)
        Me.TabPage_MapText.Controls.Add(Me.btnTextCodes)
        Me.TabPage_MapText.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_MapText.Name = "TabPage_MapText"
        Me.TabPage_MapText.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_MapText.Size = New System.Drawing.Size(548, 337)
        Me.TabPage_MapText.TabIndex = 0
        Me.TabPage_MapText.Text = "Text"
        Me.TabPage_MapText.UseVisualStyleBackColor = True
        '
        'btnHex
        '
        Me.btnHex.Location = New System.Drawing.Point(386, 314)
        Me.btnHex.Name = "btnHex"
        Me.btnHex.Size = New System.Drawing.Size(75, 20)
        Me.btnHex.TabIndex = 2
        Me.btnHex.Text = "Hex Convert"
        Me.btnHex.UseVisualStyleBackColor = True
        '
        'dgText
        '
        Me.dgText.AllowUserToResizeRows = False
        Me.dgText.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgText.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgText.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2, Me.Column1})
        Me.dgText.Location = New System.Drawing.Point(6, 6)
        Me.dgText.MultiSelect = False
        Me.dgText.Name = "dgText"
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgText.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgText.Size = New System.Drawing.Size(536, 302)
        Me.dgText.TabIndex = 0
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Column2.Frozen = True
        Me.Column2.HeaderText = "Item"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.Width = 52
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column1.HeaderText = "Text"
        Me.Column1.Name = "Column1"
        '
        'btnTextCodes
        '
        Me.btnTextCodes.Location = New System.Drawing.Point(467, 314)
        Me.btnTextCodes.Name = "btnTextCodes"
        Me.btnTextCodes.Size = New System.Drawing.Size(75, 20)
        Me.btnTextCodes.TabIndex = 1
        Me.btnTextCodes.Text = "Text Codes"
        Me.btnTextCodes.UseVisualStyleBackColor = True
        '
        'TabPage_Events
        '
        Me.TabPage_Events.Controls.Add(Me.btnOpCodeSearch)
        Me.TabPage_Events.Controls.Add(Me.btnEventAdd)
        Me.TabPage_Events.Controls.Add(Me.btnEventClear)
        Me.TabPage_Events.Controls.Add(Me.Label1)
        Me.TabPage_Events.Controls.Add(Me.dgEventsSummary)
        Me.TabPage_Events.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Events.Name = "TabPage_Events"
        Me.TabPage_Events.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Events.Size = New System.Drawing.Size(548, 337)
        Me.TabPage_Events.TabIndex = 1
        Me.TabPage_Events.Text = "Events"
        Me.TabPage_Events.UseVisualStyleBackColor = True
        '
        'btnOpCodeSearch
        '
        Me.btnOpCodeSearch.Location = New System.Drawing.Point(290, 315)
        Me.btnOpCodeSearch.Name = "btnOpCodeSearch"
        Me.btnOpCodeSearch.Size = New System.Drawing.Size(93, 20)
        Me.btnOpCodeSearch.TabIndex = 5
        Me.btnOpCodeSearch.Text = "OpCode Search"
        Me.btnOpCodeSearch.UseVisualStyleBackColor = True
        '
        'btnEventAdd
        '
        Me.btnEventAdd.Location = New System.Drawing.Point(386, 315)
        Me.btnEventAdd.Name = "btnEventAdd"
        Me.btnEventAdd.Size = New System.Drawing.Size(75, 20)
        Me.btnEventAdd.TabIndex = 4
        Me.btnEventAdd.Text = "Add Event"
        Me.btnEventAdd.UseVisualStyleBackColor = True
        '
        'btnEventClear
        '
        Me.btnEventClear.Location = New System.Drawing.Point(467, 314)
        Me.btnEventClear.Name = "btnEventClear"
        Me.btnEventClear.Size = New System.Drawing.Size(75, 20)
        Me.btnEventClear.TabIndex = 3
        Me.btnEventClear.Text = "Clear Event"
        Me.btnEventClear.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 300)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(272, 34)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Table shows only the first OpCode in the event set." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Double-click an event " & _
            "to acess the ""full"" event."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgEventsSummary
        '
        Me.dgEventsSummary.AllowUserToAddRows = False
        Me.dgEventsSummary.AllowUserToDeleteRows = False
        Me.dgEventsSummary.AllowUserToResizeColumns = False
        Me.dgEventsSummary.AllowUserToResizeRows = False
        Me.dgEventsSummary.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgEventsSummary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgEventsSummary.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column12, Me.Column13, Me.Column14, Me.Column15, Me.Column16})
        Me.dgEventsSummary.Location = New System.Drawing.Point(6, 6)
        Me.dgEventsSummary.MultiSelect = False
        Me.dgEventsSummary.Name = "dgEventsSummary"
        Me.dgEventsSummary.RowHeadersVisible = False
        Me.dgEventsSummary.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgEventsSummary.Size = New System.Drawing.Size(536, 291)
        Me.dgEventsSummary.TabIndex = 1
        '
        'Column12
        '
        Me.Column12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column12.HeaderText = "X"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column12.Width = 20
        '
        'Column13
        '
        Me.Column13.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column13.HeaderText = "Y"
        Me.Column13.Name = "Column13"
        Me.Column13.ReadOnly = True
        Me.Column13.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column13.Width = 20
        '
        'Column14
        '
        Me.Column14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column14.HeaderText = "OpCode"
        Me.Column14.Name = "Column14"
        Me.Column14.ReadOnly = True
        Me.Column14.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column14.Width = 52
        '
        'Column15
        '
        Me.Column15.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column15.HeaderText = "Friendly Name"
        Me.Column15.Name = "Column15"
        Me.Column15.ReadOnly = True
        Me.Column15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column16
        '
        Me.Column16.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column16.HeaderText = "AutoFire?"
        Me.Column16.Name = "Column16"
        Me.Column16.ReadOnly = True
        Me.Column16.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column16.Width = 58
        '
        'dgEvents
        '
        Me.dgEvents.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgEvents.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7})
        Me.dgEvents.Location = New System.Drawing.Point(376, 60)
        Me.dgEvents.Name = "dgEvents"
        Me.dgEvents.Size = New System.Drawing.Size(33, 51)
        Me.dgEvents.TabIndex = 0
        Me.dgEvents.Visible = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn1.Frozen = True
        Me.DataGridViewTextBoxColumn1.HeaderText = "X"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 39
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn2.Frozen = True
        Me.DataGridViewTextBoxColumn2.HeaderText = "Y"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 39
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column3.Frozen = True
        Me.Column3.HeaderText = "Facing"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 64
        '
        'Column4
        '
        Me.Column4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column4.Frozen = True
        Me.Column4.HeaderText = "Line"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 52
        '
        'Column5
        '
        Me.Column5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column5.Frozen = True
        Me.Column5.HeaderText = "OpCode"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 71
        '
        'Column6
        '
        Me.Column6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column6.Frozen = True
        Me.Column6.HeaderText = "Data"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 224
        '
        'Column7
        '
        Me.Column7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column7.Frozen = True
        Me.Column7.HeaderText = "Edit"
        Me.Column7.MinimumWidth = 50
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 50
        '
        'btnPrevMap
        '
        Me.btnPrevMap.Location = New System.Drawing.Point(411, 382)
        Me.btnPrevMap.Name = "btnPrevMap"
        Me.btnPrevMap.Size = New System.Drawing.Size(75, 20)
        Me.btnPrevMap.TabIndex = 1
        Me.btnPrevMap.Text = "< Prev"
        Me.btnPrevMap.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(561, 382)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(75, 20)
        Me.btnNext.TabIndex = 2
        Me.btnNext.Text = "Next >"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'tbMapNumber
        '
        Me.tbMapNumber.Location = New System.Drawing.Point(492, 382)
        Me.tbMapNumber.Name = "tbMapNumber"
        Me.tbMapNumber.ReadOnly = True
        Me.tbMapNumber.Size = New System.Drawing.Size(63, 20)
        Me.tbMapNumber.TabIndex = 3
        '
        'tbMapName
        '
        Me.tbMapName.Location = New System.Drawing.Point(642, 409)
        Me.tbMapName.Name = "tbMapName"
        Me.tbMapName.Size = New System.Drawing.Size(156, 20)
        Me.tbMapName.TabIndex = 4
        '
        'pnlMapArea
        '
        Me.pnlMapArea.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMapArea.Location = New System.Drawing.Point(12, 12)
        Me.pnlMapArea.Name = "pnlMapArea"
        Me.pnlMapArea.Size = New System.Drawing.Size(358, 294)
        Me.pnlMapArea.TabIndex = 5
        '
        'grpTerrain
        '
        Me.grpTerrain.Location = New System.Drawing.Point(12, 312)
        Me.grpTerrain.Name = "grpTerrain"
        Me.grpTerrain.Size = New System.Drawing.Size(358, 88)
        Me.grpTerrain.TabIndex = 6
        Me.grpTerrain.TabStop = False
        Me.grpTerrain.Text = "Ground (LL) selection [R-Click to modify]"
        '
        'contextLL
        '
        Me.contextLL.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.ToolStripMenuItem5, Me.ToolStripMenuItem6, Me.ToolStripMenuItem7, Me.ToolStripMenuItem8, Me.ToolStripMenuItem9, Me.ToolStripMenuItem10, Me.ToolStripMenuItem11, Me.ToolStripMenuItem12, Me.ToolStripMenuItem13, Me.ToolStripMenuItem14, Me.ToolStripMenuItem15, Me.ToolStripMenuItem16})
        Me.contextLL.Name = "contextLL"
        Me.contextLL.Size = New System.Drawing.Size(232, 356)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = My.Resources.Resources.L00
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem1.Text = "Water"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = My.Resources.Resources.L01
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem2.Text = "Dirt"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Image = My.Resources.Resources.L02
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem3.Text = "Grass"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Image = My.Resources.Resources.L03
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem4.Text = "Snow"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Image = My.Resources.Resources.L04
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem5.Text = "?"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Image = My.Resources.Resources.L05
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem6.Text = "Lava"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Image = My.Resources.Resources.L06
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem7.Text = "Sand"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Image = My.Resources.Resources.L07
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem8.Text = "??"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Image = My.Resources.Resources.L08
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem9.Text = "Deep Water"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Image = My.Resources.Resources.L09
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem10.Text = "Wood"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Image = My.Resources.Resources.L10
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem11.Text = "Sky"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Image = My.Resources.Resources.L11
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem12.Text = "Clouds (Clouds: DO NOT USE)"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Image = My.Resources.Resources.L12
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem13.Text = "Poop (Clouds: DO NOT USE)"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Image = My.Resources.Resources.L13
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem14.Text = "Light Clouds"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Image = My.Resources.Resources.L14
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem15.Text = "Cool Lava"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Image = My.Resources.Resources.L15
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(231, 22)
        Me.ToolStripMenuItem16.Text = "Night Sky"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(642, 382)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 20)
        Me.btnSave.TabIndex = 8
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(723, 382)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(75, 20)
        Me.btnConnect.TabIndex = 9
        Me.btnConnect.Text = "Connect"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'tbOtherMaps
        '
        Me.tbOtherMaps.Location = New System.Drawing.Point(642, 435)
        Me.tbOtherMaps.Name = "tbOtherMaps"
        Me.tbOtherMaps.ReadOnly = True
        Me.tbOtherMaps.Size = New System.Drawing.Size(156, 20)
        Me.tbOtherMaps.TabIndex = 10
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblCategory)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 409)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(137, 54)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Selected Category"
        '
        'lblCategory
        '
        Me.lblCategory.BackColor = System.Drawing.Color.Transparent
        Me.lblCategory.Location = New System.Drawing.Point(0, 16)
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.Size = New System.Drawing.Size(137, 35)
        Me.lblCategory.TabIndex = 12
        Me.lblCategory.Text = "Label1"
        Me.lblCategory.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblValue)
        Me.GroupBox2.Location = New System.Drawing.Point(155, 409)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(137, 54)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Selected Value"
        '
        'lblValue
        '
        Me.lblValue.BackColor = System.Drawing.Color.Transparent
        Me.lblValue.Location = New System.Drawing.Point(0, 16)
        Me.lblValue.Name = "lblValue"
        Me.lblValue.Size = New System.Drawing.Size(137, 35)
        Me.lblValue.TabIndex = 13
        Me.lblValue.Text = "Label1"
        Me.lblValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbShowEvents
        '
        Me.cbShowEvents.Location = New System.Drawing.Point(7, 19)
        Me.cbShowEvents.Name = "cbShowEvents"
        Me.cbShowEvents.Size = New System.Drawing.Size(66, 24)
        Me.cbShowEvents.TabIndex = 12
        Me.cbShowEvents.Text = "Events"
        Me.cbShowEvents.UseVisualStyleBackColor = True
        '
        'cbShowMonsters
        '
        Me.cbShowMonsters.ForeColor = System.Drawing.Color.Red
        Me.cbShowMonsters.Location = New System.Drawing.Point(151, 19)
        Me.cbShowMonsters.Name = "cbShowMonsters"
        Me.cbShowMonsters.Size = New System.Drawing.Size(75, 24)
        Me.cbShowMonsters.TabIndex = 13
        Me.cbShowMonsters.Text = "Monsters"
        Me.cbShowMonsters.UseVisualStyleBackColor = True
        '
        'cbShowObjects
        '
        Me.cbShowObjects.ForeColor = System.Drawing.Color.Fuchsia
        Me.cbShowObjects.Location = New System.Drawing.Point(79, 19)
        Me.cbShowObjects.Name = "cbShowObjects"
        Me.cbShowObjects.Size = New System.Drawing.Size(66, 24)
        Me.cbShowObjects.TabIndex = 14
        Me.cbShowObjects.Text = "Objects"
        Me.cbShowObjects.UseVisualStyleBackColor = True
        '
        'cbShowSleep
        '
        Me.cbShowSleep.ForeColor = System.Drawing.Color.DeepPink
        Me.cbShowSleep.Location = New System.Drawing.Point(232, 19)
        Me.cbShowSleep.Name = "cbShowSleep"
        Me.cbShowSleep.Size = New System.Drawing.Size(81, 24)
        Me.cbShowSleep.TabIndex = 15
        Me.cbShowSleep.Text = "No Sleep"
        Me.cbShowSleep.UseVisualStyleBackColor = True
        '
        'contextLH
        '
        Me.contextLH.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem17, Me.ToolStripMenuItem18, Me.ToolStripMenuItem19, Me.ToolStripMenuItem20, Me.ToolStripMenuItem21, Me.ToolStripMenuItem22, Me.ToolStripMenuItem23, Me.ToolStripMenuItem24, Me.ToolStripMenuItem25, Me.ToolStripMenuItem26, Me.ToolStripMenuItem27, Me.ToolStripMenuItem28, Me.ToolStripMenuItem29, Me.ToolStripMenuItem30, Me.ToolStripMenuItem31, Me.ToolStripMenuItem32})
        Me.contextLH.Name = "contextLL"
        Me.contextLH.Size = New System.Drawing.Size(192, 356)
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Image = My.Resources.Resources.L16
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem17.Text = "Nothing"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Image = My.Resources.Resources.L17
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem18.Text = "Mountain"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Image = My.Resources.Resources.L18
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem19.Text = "Tall Bushes"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Image = My.Resources.Resources.L19
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem20.Text = "Pine Trees (thick)"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Image = My.Resources.Resources.L20
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem21.Text = "Pine Trees (thin)"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Image = My.Resources.Resources.L21
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem22.Text = "Mossy Mountain"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Image = My.Resources.Resources.L22
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem23.Text = "Cold Pine Trees (thick)"
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Image = My.Resources.Resources.L23
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem24.Text = "Cold Mountain"
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Image = My.Resources.Resources.L24
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem25.Text = "Swamp Trees"
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.Image = My.Resources.Resources.L25
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.ToolStripMenuItem26.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem26.Text = "Mountain (?)"
        '
        'ToolStripMenuItem27
        '
        Me.ToolStripMenuItem27.Image = My.Resources.Resources.L26
        Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
        Me.ToolStripMenuItem27.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem27.Text = "Lava Mountain"
        '
        'ToolStripMenuItem28
        '
        Me.ToolStripMenuItem28.Image = My.Resources.Resources.L27
        Me.ToolStripMenuItem28.Name = "ToolStripMenuItem28"
        Me.ToolStripMenuItem28.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem28.Text = "Desert Trees"
        '
        'ToolStripMenuItem29
        '
        Me.ToolStripMenuItem29.Image = My.Resources.Resources.L28
        Me.ToolStripMenuItem29.Name = "ToolStripMenuItem29"
        Me.ToolStripMenuItem29.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem29.Text = "Pointy Mountain"
        '
        'ToolStripMenuItem30
        '
        Me.ToolStripMenuItem30.Image = My.Resources.Resources.L29
        Me.ToolStripMenuItem30.Name = "ToolStripMenuItem30"
        Me.ToolStripMenuItem30.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem30.Text = "Swamp Trees"
        '
        'ToolStripMenuItem31
        '
        Me.ToolStripMenuItem31.Image = My.Resources.Resources.L30
        Me.ToolStripMenuItem31.Name = "ToolStripMenuItem31"
        Me.ToolStripMenuItem31.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem31.Text = "Swamp Trees"
        '
        'ToolStripMenuItem32
        '
        Me.ToolStripMenuItem32.Image = My.Resources.Resources.L31
        Me.ToolStripMenuItem32.Name = "ToolStripMenuItem32"
        Me.ToolStripMenuItem32.Size = New System.Drawing.Size(191, 22)
        Me.ToolStripMenuItem32.Text = "Swamp Trees"
        '
        'lblModified
        '
        Me.lblModified.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModified.ForeColor = System.Drawing.Color.Red
        Me.lblModified.Location = New System.Drawing.Point(804, 382)
        Me.lblModified.Name = "lblModified"
        Me.lblModified.Size = New System.Drawing.Size(75, 20)
        Me.lblModified.TabIndex = 17
        Me.lblModified.Text = "lbl"
        Me.lblModified.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'contextLHc
        '
        Me.contextLHc.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem33, Me.ToolStripMenuItem34, Me.ToolStripMenuItem35, Me.ToolStripMenuItem36, Me.ToolStripMenuItem37, Me.ToolStripMenuItem38, Me.ToolStripMenuItem39, Me.ToolStripMenuItem40, Me.ToolStripMenuItem41, Me.ToolStripMenuItem42, Me.ToolStripMenuItem43, Me.ToolStripMenuItem44, Me.ToolStripMenuItem45, Me.ToolStripMenuItem46, Me.ToolStripMenuItem47, Me.ToolStripMenuItem48})
        Me.contextLHc.Name = "contextLL"
        Me.contextLHc.Size = New System.Drawing.Size(203, 356)
        '
        'ToolStripMenuItem33
        '
        Me.ToolStripMenuItem33.Image = My.Resources.Resources.LHc00
        Me.ToolStripMenuItem33.Name = "ToolStripMenuItem33"
        Me.ToolStripMenuItem33.Size = New System.Drawing.Size(202, 22)
        Me.ToolStripMenuItem33.Text = "Nothing"
        '
        'ToolStripMenuItem34
        '
        Me.ToolStripMenuItem34.Image = My.Resources.Resources.LHc01
        Me.ToolStripMenuItem34.Name = "ToolStripMenuItem34"
        Me.ToolStripMenuItem34.Size = New System.Drawing.Size(202, 22)
        Me.ToolStripMenuItem34.Text = "Mountain"
        '
        'ToolStripMenuItem35
        '
        Me.ToolStripMenuItem35.Image = My.Resources.Resources.LHc02
        Me.ToolStripMenuItem35.Name = "ToolStripMenuItem35"
        Me.ToolStripMenuItem35.Size = New System.Drawing.Size(202, 22)
        Me.ToolStripMenuItem35.Text = "Trees (thin)"
        '
        'ToolStripMenuItem36
        '
        Me.ToolStripMenuItem36.Image = My.Resources.Resources.LHc03
        Me.ToolStripMenuItem36.Name = "ToolStripMenuItem36"
        Me.ToolStripMenuItem36.Size = New System.Drawing.Size(202, 22)
        Me.ToolStripMenuItem36.Text = "Trees (thick)"
        '
        'ToolStripMenuItem37
        '
        Me.ToolStripMenuItem37.Image = My.Resources.Resources.LHc04
        Me.ToolStripMenuItem37.Name = "ToolStripMenuItem37"
        Me.ToolStripMenuItem37.Size = New System.Drawing.Size(202, 22)
        Me.ToolStripMenuItem37.Text = "* DO NOT USE *"
        '
        'ToolStripMenuItem38
        '
        Me.ToolStripMenuItem38.Image = My.Resources.Resources.LHc05
        Me.ToolStripMenuItem38.Name = "ToolStripMenuItem38"
        Me.ToolStripMenuItem38.Size = New System.Drawing.Size(202, 22)
        Me.ToolStripMenuItem38.Text = "Cold Trees (thin)"
        '
        'ToolStripMenuItem39
        '
        Me.ToolStripMenuItem39.Image = My.Resources.Resources.LHc06
        Me.ToolStripMenuItem39.Name = "ToolStripMenuItem39"
        Me.ToolStripMenuItem39.Size = New System.Drawing.Size(202, 22)
        Me.ToolStripMenuItem39.Text = "* DO NOT USE *"
        '
        'ToolStripMenuItem40
        '
        Me.ToolStripMenuItem40.Image = My.Resources.Resources.LHc07
        Me.ToolStripMenuItem40.Name = "ToolStripMenuItem40"
        Me.ToolStripMenuItem40.Size = New System.Drawing.Size(202, 22)
        Me.ToolStripMenuItem40.Text = "Cold Mountain"
        '
        'ToolStripMenuItem41
        '
        Me.ToolStripMenuItem41.Image = My.Resources.Resources.LHc08
        Me.ToolStripMenuItem41.Name = "ToolStripMenuItem41"
        Me.ToolStripMenuItem41.Size = New System.Drawing.Size(202, 22)
        Me.ToolStripMenuItem41.Text = "Burned Brush"
        '
        'ToolStripMenuItem42
        '
        Me.ToolStripMenuItem42.Image = My.Resources.Resources.LHc09
        Me.ToolStripMenuItem42.Name = "ToolStripMenuItem42"
        Me.ToolStripMenuItem42.Size = New System.Drawing.Size(202, 22)
        Me.ToolStripMenuItem42.Text = "Mountain (?)"
        '
        'ToolStripMenuItem43
        '
        Me.ToolStripMenuItem43.Image = My.Resources.Resources.LHc10
        Me.ToolStripMenuItem43.Name = "ToolStripMenuItem43"
        Me.ToolStripMenuItem43.Size = New System.Drawing.Size(202, 22)
        Me.ToolStripMenuItem43.Text = "Lava Mountain"
        '
        'ToolStripMenuItem44
        '
        Me.ToolStripMenuItem44.Image = My.Resources.Resources.LHc11
        Me.ToolStripMenuItem44.Name = "ToolStripMenuItem44"
        Me.ToolStripMenuItem44.Size = New System.Drawing.Size(202, 22)
        Me.ToolStripMenuItem44.Text = "Desert Trees"
        '
        'ToolStripMenuItem45
        '
        Me.ToolStripMenuItem45.Image = My.Resources.Resources.LHc12
        Me.ToolStripMenuItem45.Name = "ToolStripMenuItem45"
        Me.ToolStripMenuItem45.Size = New System.Drawing.Size(202, 22)
        Me.ToolStripMenuItem45.Text = "* DO NOT USE *"
        '
        'ToolStripMenuItem46
        '
        Me.ToolStripMenuItem46.Image = My.Resources.Resources.LHc13
        Me.ToolStripMenuItem46.Name = "ToolStripMenuItem46"
        Me.ToolStripMenuItem46.Size = New System.Drawing.Size(202, 22)
        Me.ToolStripMenuItem46.Text = "Burned Brush"
        '
        'ToolStripMenuItem47
        '
        Me.ToolStripMenuItem47.Image = My.Resources.Resources.LHc14
        Me.ToolStripMenuItem47.Name = "ToolStripMenuItem47"
        Me.ToolStripMenuItem47.Size = New System.Drawing.Size(202, 22)
        Me.ToolStripMenuItem47.Text = "Burned Brush"
        '
        'ToolStripMenuItem48
        '
        Me.ToolStripMenuItem48.Image = My.Resources.Resources.LHc15
        Me.ToolStripMenuItem48.Name = "ToolStripMenuItem48"
        Me.ToolStripMenuItem48.Size = New System.Drawing.Size(202, 22)
        Me.ToolStripMenuItem48.Text = "Burned Brush (blocking)"
        '
        'cbTemplate
        '
        Me.cbTemplate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTemplate.FormattingEnabled = True
        Me.cbTemplate.Items.AddRange(New Object() {"1", "2", "3"})
        Me.cbTemplate.Location = New System.Drawing.Point(371, 350)
        Me.cbTemplate.Name = "cbTemplate"
        Me.cbTemplate.Size = New System.Drawing.Size(41, 21)
        Me.cbTemplate.TabIndex = 0
        Me.cbTemplate.Visible = False
        '
        'grpShow
        '
        Me.grpShow.Controls.Add(Me.cbShowEvents)
        Me.grpShow.Controls.Add(Me.cbShowMonsters)
        Me.grpShow.Controls.Add(Me.cbShowObjects)
        Me.grpShow.Controls.Add(Me.cbShowSleep)
        Me.grpShow.Location = New System.Drawing.Point(298, 409)
        Me.grpShow.Name = "grpShow"
        Me.grpShow.Size = New System.Drawing.Size(326, 54)
        Me.grpShow.TabIndex = 0
        Me.grpShow.TabStop = False
        Me.grpShow.Text = "Show On Map"
        '
        'lblAbout
        '
        Me.lblAbout.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAbout.Location = New System.Drawing.Point(804, 402)
        Me.lblAbout.Name = "lblAbout"
        Me.lblAbout.Size = New System.Drawing.Size(171, 74)
        Me.lblAbout.TabIndex = 18
        Me.lblAbout.Text = resources.GetString("lblAbout.Text")
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(974, 475)
        Me.Controls.Add(Me.lblAbout)
        Me.Controls.Add(Me.dgEvents)
        Me.Controls.Add(Me.grpShow)
        Me.Controls.Add(Me.cbTemplate)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lblModified)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tbOtherMaps)
        Me.Controls.Add(Me.btnConnect)
        Me.Controls.Add(Me.grpTerrain)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.pnlMapArea)
        Me.Controls.Add(Me.tbMapName)
        Me.Controls.Add(Me.tbMapNumber)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnPrevMap)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Xeen Outdoor Map Editor"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage_Terrain.ResumeLayout(False)
        Me.TabPage_Monsters.ResumeLayout(False)
        CType(Me.dgMonsters, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Objects.ResumeLayout(False)
        CType(Me.dgObjects, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Flags.ResumeLayout(False)
        Me.grpFlags2.ResumeLayout(False)
        Me.grpFlags.ResumeLayout(False)
        Me.TabPage_MapText.ResumeLayout(False)
        CType(Me.dgText, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Events.ResumeLayout(False)
        CType(Me.dgEventsSummary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgEvents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.contextLL.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.contextLH.ResumeLayout(False)
        Me.contextLHc.ResumeLayout(False)
        Me.grpShow.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
