Partial Class frmSourPerson
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
      Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSourPerson))
        Me.cmdInfo = New System.Windows.Forms.Button()
        Me.cmdNeu = New System.Windows.Forms.Button()
        Me.lblTitel = New System.Windows.Forms.Label()
        Me.TabMain = New System.Windows.Forms.TabControl()
        Me.tabBase = New System.Windows.Forms.TabPage()
        Me.grpUssdDatei = New System.Windows.Forms.GroupBox()
        Me.cmbUssdDatei = New System.Windows.Forms.ComboBox()
        Me.cmdUssdSpeicher = New System.Windows.Forms.Button()
        Me.cmdUssdLade = New System.Windows.Forms.Button()
        Me.cmdInit = New System.Windows.Forms.Button()
        Me.lblExplain1 = New System.Windows.Forms.Label()
        Me.grpGedDatei = New System.Windows.Forms.GroupBox()
        Me.cmdEditGed = New System.Windows.Forms.Button()
        Me.txtGedDatei = New System.Windows.Forms.TextBox()
        Me.cmdGedLade = New System.Windows.Forms.Button()
        Me.grpSour = New System.Windows.Forms.GroupBox()
        Me.cmdLoeSour = New System.Windows.Forms.Button()
        Me.lblExplain2 = New System.Windows.Forms.Label()
        Me.grpLevel = New System.Windows.Forms.GroupBox()
        Me.rdbLvl1 = New System.Windows.Forms.RadioButton()
        Me.rdbLvlAll = New System.Windows.Forms.RadioButton()
        Me.grpType = New System.Windows.Forms.GroupBox()
        Me.rdbRecord = New System.Windows.Forms.RadioButton()
        Me.rdbEmbed = New System.Windows.Forms.RadioButton()
        Me.grpRecord = New System.Windows.Forms.GroupBox()
        Me.rdbIndi = New System.Windows.Forms.RadioButton()
        Me.rdbFam = New System.Windows.Forms.RadioButton()
        Me.grpSourSrch = New System.Windows.Forms.GroupBox()
        Me.pnlSourTag4_6 = New System.Windows.Forms.Panel()
        Me.pnlTag5 = New System.Windows.Forms.Panel()
        Me.pnlTag4 = New System.Windows.Forms.Panel()
        Me.pnlTag6 = New System.Windows.Forms.Panel()
        Me.cmbTag6 = New System.Windows.Forms.ComboBox()
        Me.cmbTag5 = New System.Windows.Forms.ComboBox()
        Me.cmbTag4 = New System.Windows.Forms.ComboBox()
        Me.txtSour4 = New System.Windows.Forms.TextBox()
        Me.txtSour6 = New System.Windows.Forms.TextBox()
        Me.txtSour5 = New System.Windows.Forms.TextBox()
        Me.pnlTag3 = New System.Windows.Forms.Panel()
        Me.pnlTag2 = New System.Windows.Forms.Panel()
        Me.pnlTag1 = New System.Windows.Forms.Panel()
        Me.cmdShowExpl = New System.Windows.Forms.Button()
        Me.cmbTag3 = New System.Windows.Forms.ComboBox()
        Me.lblExplain3 = New System.Windows.Forms.Label()
        Me.cmbTag2 = New System.Windows.Forms.ComboBox()
        Me.cmbTag1 = New System.Windows.Forms.ComboBox()
        Me.txtSour1 = New System.Windows.Forms.TextBox()
        Me.txtSour3 = New System.Windows.Forms.TextBox()
        Me.txtSour2 = New System.Windows.Forms.TextBox()
        Me.tabPerson = New System.Windows.Forms.TabPage()
        Me.grpPlacBue = New System.Windows.Forms.GroupBox()
        Me.txtPlacBue = New System.Windows.Forms.TextBox()
        Me.lblPlacBue2 = New System.Windows.Forms.Label()
        Me.lblPlacBueMeth = New System.Windows.Forms.Label()
        Me.lblPlacBueSchem = New System.Windows.Forms.Label()
        Me.lblPlacBueExpl = New System.Windows.Forms.Label()
        Me.lblPlacBue1 = New System.Windows.Forms.Label()
        Me.cmdLoePerson = New System.Windows.Forms.Button()
        Me.grpDate = New System.Windows.Forms.GroupBox()
        Me.chkDateMar = New System.Windows.Forms.CheckBox()
        Me.chkDateDea = New System.Windows.Forms.CheckBox()
        Me.chkDateBir = New System.Windows.Forms.CheckBox()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.txtDate1 = New System.Windows.Forms.TextBox()
        Me.txtDate2 = New System.Windows.Forms.TextBox()
        Me.grpPlac = New System.Windows.Forms.GroupBox()
        Me.chkPlac1 = New System.Windows.Forms.CheckBox()
        Me.pnlPlacBue = New System.Windows.Forms.Panel()
        Me.lblPlacBue = New System.Windows.Forms.Label()
        Me.nudPlacBue = New System.Windows.Forms.NumericUpDown()
        Me.chkPlacBue = New System.Windows.Forms.CheckBox()
        Me.chkPlacMar = New System.Windows.Forms.CheckBox()
        Me.chkPlacDea = New System.Windows.Forms.CheckBox()
        Me.chkPlacBir = New System.Windows.Forms.CheckBox()
        Me.txtPlac = New System.Windows.Forms.TextBox()
        Me.lblPlac = New System.Windows.Forms.Label()
        Me.grpPerson = New System.Windows.Forms.GroupBox()
        Me.chkPersNoteLvl1 = New System.Windows.Forms.CheckBox()
        Me.lblPersNote = New System.Windows.Forms.Label()
        Me.lblPersSN = New System.Windows.Forms.Label()
        Me.txtPersSex = New System.Windows.Forms.TextBox()
        Me.txtPersSN = New System.Windows.Forms.TextBox()
        Me.lblPersSex = New System.Windows.Forms.Label()
        Me.lblPersRel = New System.Windows.Forms.Label()
        Me.txtPersNote = New System.Windows.Forms.TextBox()
        Me.lblPersGN = New System.Windows.Forms.Label()
        Me.txtPersRel = New System.Windows.Forms.TextBox()
        Me.lblPerson = New System.Windows.Forms.Label()
        Me.txtPersGN = New System.Windows.Forms.TextBox()
        Me.tabOutput = New System.Windows.Forms.TabPage()
        Me.grpOutOpt = New System.Windows.Forms.GroupBox()
        Me.chkOutId = New System.Windows.Forms.CheckBox()
        Me.grpOutNL = New System.Windows.Forms.GroupBox()
        Me.chkLvl1NL = New System.Windows.Forms.CheckBox()
        Me.chkNoteNL = New System.Windows.Forms.CheckBox()
        Me.lblEliSoZei = New System.Windows.Forms.Label()
        Me.txtEliSoZei = New System.Windows.Forms.TextBox()
        Me.cmbOutSortDate = New System.Windows.Forms.ComboBox()
        Me.cmbOutSort = New System.Windows.Forms.ComboBox()
        Me.pnlColLiRe = New System.Windows.Forms.Panel()
        Me.rdbColRe = New System.Windows.Forms.RadioButton()
        Me.rdbColLi = New System.Windows.Forms.RadioButton()
        Me.lblColLiRe = New System.Windows.Forms.Label()
        Me.nudOutRedPx = New System.Windows.Forms.NumericUpDown()
        Me.lblOutSortDate = New System.Windows.Forms.Label()
        Me.nudOutLZ = New System.Windows.Forms.NumericUpDown()
        Me.lblOutSort = New System.Windows.Forms.Label()
        Me.lblOutLZ = New System.Windows.Forms.Label()
        Me.lblOutRedPx = New System.Windows.Forms.Label()
        Me.lblNameTitl = New System.Windows.Forms.Label()
        Me.txtNameTitl = New System.Windows.Forms.TextBox()
        Me.grpOutData = New System.Windows.Forms.GroupBox()
        Me.pnlTagOut = New System.Windows.Forms.Panel()
        Me.rdbTagOutSup = New System.Windows.Forms.RadioButton()
        Me.rdbTagOutSel = New System.Windows.Forms.RadioButton()
        Me.chkTagOut = New System.Windows.Forms.CheckBox()
        Me.grpOutTagSup = New System.Windows.Forms.GroupBox()
        Me.lblOutSupTag = New System.Windows.Forms.Label()
        Me.lblOutTagSup = New System.Windows.Forms.Label()
        Me.txtOutTagSup = New System.Windows.Forms.TextBox()
        Me.lblOutSup = New System.Windows.Forms.Label()
        Me.grpOutLvl1 = New System.Windows.Forms.GroupBox()
        Me.lblTagOut1 = New System.Windows.Forms.Label()
        Me.lblOutLvl1 = New System.Windows.Forms.Label()
        Me.chkLvl1Note = New System.Windows.Forms.CheckBox()
        Me.txtLvl1 = New System.Windows.Forms.TextBox()
        Me.chkOutFam = New System.Windows.Forms.CheckBox()
        Me.grpOutLvl2 = New System.Windows.Forms.GroupBox()
        Me.lblTagOut2 = New System.Windows.Forms.Label()
        Me.lblOutLvl2 = New System.Windows.Forms.Label()
        Me.chkLvl2Note = New System.Windows.Forms.CheckBox()
        Me.txtLvl2 = New System.Windows.Forms.TextBox()
        Me.lblOutData = New System.Windows.Forms.Label()
        Me.cmdEditLog = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssLabelB = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.lblCopyR = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.fileLade = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.prbMain = New System.Windows.Forms.ProgressBar()
        Me.cmdBrowser = New System.Windows.Forms.Button()
        Me.fileSave = New System.Windows.Forms.SaveFileDialog()
        Me.cmdHilfe = New System.Windows.Forms.Button()
        Me.TabMain.SuspendLayout()
        Me.tabBase.SuspendLayout()
        Me.grpUssdDatei.SuspendLayout()
        Me.grpGedDatei.SuspendLayout()
        Me.grpSour.SuspendLayout()
        Me.grpLevel.SuspendLayout()
        Me.grpType.SuspendLayout()
        Me.grpRecord.SuspendLayout()
        Me.grpSourSrch.SuspendLayout()
        Me.pnlSourTag4_6.SuspendLayout()
        Me.tabPerson.SuspendLayout()
        Me.grpPlacBue.SuspendLayout()
        Me.grpDate.SuspendLayout()
        Me.grpPlac.SuspendLayout()
        Me.pnlPlacBue.SuspendLayout()
        CType(Me.nudPlacBue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPerson.SuspendLayout()
        Me.tabOutput.SuspendLayout()
        Me.grpOutOpt.SuspendLayout()
        Me.grpOutNL.SuspendLayout()
        Me.pnlColLiRe.SuspendLayout()
        CType(Me.nudOutRedPx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOutLZ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpOutData.SuspendLayout()
        Me.pnlTagOut.SuspendLayout()
        Me.grpOutTagSup.SuspendLayout()
        Me.grpOutLvl1.SuspendLayout()
        Me.grpOutLvl2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdInfo
        '
        Me.cmdInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdInfo.FlatAppearance.BorderSize = 0
        Me.cmdInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdInfo.Location = New System.Drawing.Point(139, 510)
        Me.cmdInfo.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdInfo.Name = "cmdInfo"
        Me.cmdInfo.Size = New System.Drawing.Size(34, 20)
        Me.cmdInfo.TabIndex = 3
        Me.cmdInfo.Text = "Info"
        Me.cmdInfo.UseVisualStyleBackColor = True
        '
        'cmdNeu
        '
        Me.cmdNeu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdNeu.Location = New System.Drawing.Point(79, 508)
        Me.cmdNeu.Name = "cmdNeu"
        Me.cmdNeu.Size = New System.Drawing.Size(48, 24)
        Me.cmdNeu.TabIndex = 2
        Me.cmdNeu.Text = "&Neu"
        Me.cmdNeu.UseVisualStyleBackColor = True
        '
        'lblTitel
        '
        Me.lblTitel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitel.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblTitel.Location = New System.Drawing.Point(8, 3)
        Me.lblTitel.Name = "lblTitel"
        Me.lblTitel.Size = New System.Drawing.Size(650, 20)
        Me.lblTitel.TabIndex = 103
        Me.lblTitel.Text = "Erstellen Liste von Personen für definierte Quellen"
        Me.lblTitel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabMain
        '
        Me.TabMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabMain.Controls.Add(Me.tabBase)
        Me.TabMain.Controls.Add(Me.tabPerson)
        Me.TabMain.Controls.Add(Me.tabOutput)
        Me.TabMain.Location = New System.Drawing.Point(12, 27)
        Me.TabMain.Name = "TabMain"
        Me.TabMain.SelectedIndex = 0
        Me.TabMain.Size = New System.Drawing.Size(642, 472)
        Me.TabMain.TabIndex = 102
        '
        'tabBase
        '
        Me.tabBase.BackColor = System.Drawing.SystemColors.Control
        Me.tabBase.Controls.Add(Me.grpUssdDatei)
        Me.tabBase.Controls.Add(Me.lblExplain1)
        Me.tabBase.Controls.Add(Me.grpGedDatei)
        Me.tabBase.Controls.Add(Me.grpSour)
        Me.tabBase.Location = New System.Drawing.Point(4, 22)
        Me.tabBase.Name = "tabBase"
        Me.tabBase.Padding = New System.Windows.Forms.Padding(3)
        Me.tabBase.Size = New System.Drawing.Size(634, 446)
        Me.tabBase.TabIndex = 0
        Me.tabBase.Text = " Basisdaten + Quellenauswahl "
        '
        'grpUssdDatei
        '
        Me.grpUssdDatei.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpUssdDatei.Controls.Add(Me.cmbUssdDatei)
        Me.grpUssdDatei.Controls.Add(Me.cmdUssdSpeicher)
        Me.grpUssdDatei.Controls.Add(Me.cmdUssdLade)
        Me.grpUssdDatei.Controls.Add(Me.cmdInit)
        Me.grpUssdDatei.ForeColor = System.Drawing.SystemColors.Highlight
        Me.grpUssdDatei.Location = New System.Drawing.Point(12, 390)
        Me.grpUssdDatei.Name = "grpUssdDatei"
        Me.grpUssdDatei.Size = New System.Drawing.Size(610, 46)
        Me.grpUssdDatei.TabIndex = 69
        Me.grpUssdDatei.TabStop = False
        Me.grpUssdDatei.Text = "Steuerdatei - *.ussd"
        '
        'cmbUssdDatei
        '
        Me.cmbUssdDatei.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbUssdDatei.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUssdDatei.FormattingEnabled = True
        Me.cmbUssdDatei.Location = New System.Drawing.Point(48, 16)
        Me.cmbUssdDatei.Name = "cmbUssdDatei"
        Me.cmbUssdDatei.Size = New System.Drawing.Size(475, 21)
        Me.cmbUssdDatei.TabIndex = 3
        '
        'cmdUssdSpeicher
        '
        Me.cmdUssdSpeicher.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdUssdSpeicher.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdUssdSpeicher.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdUssdSpeicher.Image = CType(resources.GetObject("cmdUssdSpeicher.Image"), System.Drawing.Image)
        Me.cmdUssdSpeicher.Location = New System.Drawing.Point(575, 14)
        Me.cmdUssdSpeicher.Name = "cmdUssdSpeicher"
        Me.cmdUssdSpeicher.Size = New System.Drawing.Size(23, 24)
        Me.cmdUssdSpeicher.TabIndex = 1
        '
        'cmdUssdLade
        '
        Me.cmdUssdLade.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdUssdLade.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdUssdLade.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdUssdLade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUssdLade.Image = CType(resources.GetObject("cmdUssdLade.Image"), System.Drawing.Image)
        Me.cmdUssdLade.Location = New System.Drawing.Point(539, 14)
        Me.cmdUssdLade.Name = "cmdUssdLade"
        Me.cmdUssdLade.Size = New System.Drawing.Size(23, 24)
        Me.cmdUssdLade.TabIndex = 0
        '
        'cmdInit
        '
        Me.cmdInit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdInit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdInit.Image = CType(resources.GetObject("cmdInit.Image"), System.Drawing.Image)
        Me.cmdInit.Location = New System.Drawing.Point(12, 14)
        Me.cmdInit.Name = "cmdInit"
        Me.cmdInit.Size = New System.Drawing.Size(23, 24)
        Me.cmdInit.TabIndex = 2
        '
        'lblExplain1
        '
        Me.lblExplain1.AutoSize = True
        Me.lblExplain1.Location = New System.Drawing.Point(10, 8)
        Me.lblExplain1.Name = "lblExplain1"
        Me.lblExplain1.Size = New System.Drawing.Size(614, 26)
        Me.lblExplain1.TabIndex = 62
        Me.lblExplain1.Text = resources.GetString("lblExplain1.Text")
        '
        'grpGedDatei
        '
        Me.grpGedDatei.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGedDatei.Controls.Add(Me.cmdEditGed)
        Me.grpGedDatei.Controls.Add(Me.txtGedDatei)
        Me.grpGedDatei.Controls.Add(Me.cmdGedLade)
        Me.grpGedDatei.ForeColor = System.Drawing.SystemColors.Highlight
        Me.grpGedDatei.Location = New System.Drawing.Point(12, 38)
        Me.grpGedDatei.Name = "grpGedDatei"
        Me.grpGedDatei.Size = New System.Drawing.Size(610, 50)
        Me.grpGedDatei.TabIndex = 11
        Me.grpGedDatei.TabStop = False
        Me.grpGedDatei.Text = "Verarbeite ged-Datei"
        '
        'cmdEditGed
        '
        Me.cmdEditGed.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEditGed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditGed.Location = New System.Drawing.Point(566, 16)
        Me.cmdEditGed.Name = "cmdEditGed"
        Me.cmdEditGed.Size = New System.Drawing.Size(35, 24)
        Me.cmdEditGed.TabIndex = 1
        Me.cmdEditGed.Text = "Edit"
        Me.cmdEditGed.UseVisualStyleBackColor = True
        '
        'txtGedDatei
        '
        Me.txtGedDatei.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGedDatei.Location = New System.Drawing.Point(12, 18)
        Me.txtGedDatei.Name = "txtGedDatei"
        Me.txtGedDatei.ReadOnly = True
        Me.txtGedDatei.Size = New System.Drawing.Size(512, 20)
        Me.txtGedDatei.TabIndex = 70
        Me.txtGedDatei.TabStop = False
        Me.txtGedDatei.WordWrap = False
        '
        'cmdGedLade
        '
        Me.cmdGedLade.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGedLade.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdGedLade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGedLade.Image = CType(resources.GetObject("cmdGedLade.Image"), System.Drawing.Image)
        Me.cmdGedLade.Location = New System.Drawing.Point(534, 16)
        Me.cmdGedLade.Name = "cmdGedLade"
        Me.cmdGedLade.Size = New System.Drawing.Size(23, 24)
        Me.cmdGedLade.TabIndex = 0
        '
        'grpSour
        '
        Me.grpSour.Controls.Add(Me.cmdLoeSour)
        Me.grpSour.Controls.Add(Me.lblExplain2)
        Me.grpSour.Controls.Add(Me.grpLevel)
        Me.grpSour.Controls.Add(Me.grpType)
        Me.grpSour.Controls.Add(Me.grpRecord)
        Me.grpSour.Controls.Add(Me.grpSourSrch)
        Me.grpSour.ForeColor = System.Drawing.SystemColors.Highlight
        Me.grpSour.Location = New System.Drawing.Point(12, 91)
        Me.grpSour.Name = "grpSour"
        Me.grpSour.Size = New System.Drawing.Size(610, 296)
        Me.grpSour.TabIndex = 20
        Me.grpSour.TabStop = False
        Me.grpSour.Text = "Quellenauswahl"
        '
        'cmdLoeSour
        '
        Me.cmdLoeSour.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdLoeSour.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLoeSour.Image = CType(resources.GetObject("cmdLoeSour.Image"), System.Drawing.Image)
        Me.cmdLoeSour.Location = New System.Drawing.Point(582, 58)
        Me.cmdLoeSour.Name = "cmdLoeSour"
        Me.cmdLoeSour.Size = New System.Drawing.Size(17, 19)
        Me.cmdLoeSour.TabIndex = 21
        '
        'lblExplain2
        '
        Me.lblExplain2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblExplain2.AutoSize = True
        Me.lblExplain2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExplain2.Location = New System.Drawing.Point(318, 16)
        Me.lblExplain2.Name = "lblExplain2"
        Me.lblExplain2.Size = New System.Drawing.Size(249, 52)
        Me.lblExplain2.TabIndex = 68
        Me.lblExplain2.Text = "Auswahl von:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- SOUR Prüfung: Datensatz Typ für Quellenprüfung" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- SOUR Typ: Art der Quell" &
    "enspeicherung" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- SOUR Stufen: die zu untersuchende Stufen"
        '
        'grpLevel
        '
        Me.grpLevel.Controls.Add(Me.rdbLvl1)
        Me.grpLevel.Controls.Add(Me.rdbLvlAll)
        Me.grpLevel.ForeColor = System.Drawing.SystemColors.Highlight
        Me.grpLevel.Location = New System.Drawing.Point(213, 16)
        Me.grpLevel.Name = "grpLevel"
        Me.grpLevel.Size = New System.Drawing.Size(91, 56)
        Me.grpLevel.TabIndex = 83
        Me.grpLevel.TabStop = False
        Me.grpLevel.Text = "SOUR Stufen"
        '
        'rdbLvl1
        '
        Me.rdbLvl1.AutoSize = True
        Me.rdbLvl1.Checked = True
        Me.rdbLvl1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdbLvl1.Location = New System.Drawing.Point(8, 16)
        Me.rdbLvl1.Name = "rdbLvl1"
        Me.rdbLvl1.Size = New System.Drawing.Size(77, 17)
        Me.rdbLvl1.TabIndex = 0
        Me.rdbLvl1.TabStop = True
        Me.rdbLvl1.Text = "nur Stufe 1"
        Me.rdbLvl1.UseVisualStyleBackColor = True
        '
        'rdbLvlAll
        '
        Me.rdbLvlAll.AutoSize = True
        Me.rdbLvlAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdbLvlAll.Location = New System.Drawing.Point(8, 34)
        Me.rdbLvlAll.Name = "rdbLvlAll"
        Me.rdbLvlAll.Size = New System.Drawing.Size(75, 17)
        Me.rdbLvlAll.TabIndex = 1
        Me.rdbLvlAll.Text = "alle Stufen"
        Me.rdbLvlAll.UseVisualStyleBackColor = True
        '
        'grpType
        '
        Me.grpType.Controls.Add(Me.rdbRecord)
        Me.grpType.Controls.Add(Me.rdbEmbed)
        Me.grpType.ForeColor = System.Drawing.SystemColors.Highlight
        Me.grpType.Location = New System.Drawing.Point(114, 16)
        Me.grpType.Name = "grpType"
        Me.grpType.Size = New System.Drawing.Size(91, 56)
        Me.grpType.TabIndex = 83
        Me.grpType.TabStop = False
        Me.grpType.Text = "SOUR Typ"
        '
        'rdbRecord
        '
        Me.rdbRecord.AutoSize = True
        Me.rdbRecord.Checked = True
        Me.rdbRecord.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdbRecord.Location = New System.Drawing.Point(8, 16)
        Me.rdbRecord.Name = "rdbRecord"
        Me.rdbRecord.Size = New System.Drawing.Size(73, 17)
        Me.rdbRecord.TabIndex = 0
        Me.rdbRecord.TabStop = True
        Me.rdbRecord.Text = "Datensatz"
        Me.rdbRecord.UseVisualStyleBackColor = True
        '
        'rdbEmbed
        '
        Me.rdbEmbed.AutoSize = True
        Me.rdbEmbed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdbEmbed.Location = New System.Drawing.Point(8, 34)
        Me.rdbEmbed.Name = "rdbEmbed"
        Me.rdbEmbed.Size = New System.Drawing.Size(78, 17)
        Me.rdbEmbed.TabIndex = 1
        Me.rdbEmbed.Text = "eingebettet"
        Me.rdbEmbed.UseVisualStyleBackColor = True
        '
        'grpRecord
        '
        Me.grpRecord.Controls.Add(Me.rdbIndi)
        Me.grpRecord.Controls.Add(Me.rdbFam)
        Me.grpRecord.ForeColor = System.Drawing.SystemColors.Highlight
        Me.grpRecord.Location = New System.Drawing.Point(12, 16)
        Me.grpRecord.Name = "grpRecord"
        Me.grpRecord.Size = New System.Drawing.Size(94, 56)
        Me.grpRecord.TabIndex = 83
        Me.grpRecord.TabStop = False
        Me.grpRecord.Text = "SOUR Prüfung"
        '
        'rdbIndi
        '
        Me.rdbIndi.AutoSize = True
        Me.rdbIndi.Checked = True
        Me.rdbIndi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdbIndi.Location = New System.Drawing.Point(8, 16)
        Me.rdbIndi.Name = "rdbIndi"
        Me.rdbIndi.Size = New System.Drawing.Size(47, 17)
        Me.rdbIndi.TabIndex = 0
        Me.rdbIndi.TabStop = True
        Me.rdbIndi.Text = "INDI"
        Me.rdbIndi.UseVisualStyleBackColor = True
        '
        'rdbFam
        '
        Me.rdbFam.AutoSize = True
        Me.rdbFam.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdbFam.Location = New System.Drawing.Point(8, 34)
        Me.rdbFam.Name = "rdbFam"
        Me.rdbFam.Size = New System.Drawing.Size(81, 17)
        Me.rdbFam.TabIndex = 1
        Me.rdbFam.Text = "INDI + FAM"
        Me.rdbFam.UseVisualStyleBackColor = True
        '
        'grpSourSrch
        '
        Me.grpSourSrch.Controls.Add(Me.pnlSourTag4_6)
        Me.grpSourSrch.Controls.Add(Me.pnlTag3)
        Me.grpSourSrch.Controls.Add(Me.pnlTag2)
        Me.grpSourSrch.Controls.Add(Me.pnlTag1)
        Me.grpSourSrch.Controls.Add(Me.cmdShowExpl)
        Me.grpSourSrch.Controls.Add(Me.cmbTag3)
        Me.grpSourSrch.Controls.Add(Me.lblExplain3)
        Me.grpSourSrch.Controls.Add(Me.cmbTag2)
        Me.grpSourSrch.Controls.Add(Me.cmbTag1)
        Me.grpSourSrch.Controls.Add(Me.txtSour1)
        Me.grpSourSrch.Controls.Add(Me.txtSour3)
        Me.grpSourSrch.Controls.Add(Me.txtSour2)
        Me.grpSourSrch.ForeColor = System.Drawing.SystemColors.Highlight
        Me.grpSourSrch.Location = New System.Drawing.Point(12, 75)
        Me.grpSourSrch.Name = "grpSourSrch"
        Me.grpSourSrch.Size = New System.Drawing.Size(586, 210)
        Me.grpSourSrch.TabIndex = 90
        Me.grpSourSrch.TabStop = False
        Me.grpSourSrch.Text = "Suchtags + Suchtexte - mehrere durch Semikolon getrennt, Jokerzeichen ""* ?"" erlaub" &
    "t"
        '
        'pnlSourTag4_6
        '
        Me.pnlSourTag4_6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlSourTag4_6.Controls.Add(Me.pnlTag5)
        Me.pnlSourTag4_6.Controls.Add(Me.pnlTag4)
        Me.pnlSourTag4_6.Controls.Add(Me.pnlTag6)
        Me.pnlSourTag4_6.Controls.Add(Me.cmbTag6)
        Me.pnlSourTag4_6.Controls.Add(Me.cmbTag5)
        Me.pnlSourTag4_6.Controls.Add(Me.cmbTag4)
        Me.pnlSourTag4_6.Controls.Add(Me.txtSour4)
        Me.pnlSourTag4_6.Controls.Add(Me.txtSour6)
        Me.pnlSourTag4_6.Controls.Add(Me.txtSour5)
        Me.pnlSourTag4_6.Location = New System.Drawing.Point(9, 132)
        Me.pnlSourTag4_6.Name = "pnlSourTag4_6"
        Me.pnlSourTag4_6.Size = New System.Drawing.Size(570, 70)
        Me.pnlSourTag4_6.TabIndex = 92
        '
        'pnlTag5
        '
        Me.pnlTag5.Location = New System.Drawing.Point(97, 25)
        Me.pnlTag5.Name = "pnlTag5"
        Me.pnlTag5.Size = New System.Drawing.Size(20, 20)
        Me.pnlTag5.TabIndex = 91
        '
        'pnlTag4
        '
        Me.pnlTag4.Location = New System.Drawing.Point(97, 2)
        Me.pnlTag4.Name = "pnlTag4"
        Me.pnlTag4.Size = New System.Drawing.Size(20, 20)
        Me.pnlTag4.TabIndex = 91
        '
        'pnlTag6
        '
        Me.pnlTag6.Location = New System.Drawing.Point(97, 48)
        Me.pnlTag6.Name = "pnlTag6"
        Me.pnlTag6.Size = New System.Drawing.Size(20, 20)
        Me.pnlTag6.TabIndex = 91
        '
        'cmbTag6
        '
        Me.cmbTag6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTag6.FormattingEnabled = True
        Me.cmbTag6.Location = New System.Drawing.Point(1, 47)
        Me.cmbTag6.Name = "cmbTag6"
        Me.cmbTag6.Size = New System.Drawing.Size(95, 21)
        Me.cmbTag6.TabIndex = 91
        '
        'cmbTag5
        '
        Me.cmbTag5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTag5.FormattingEnabled = True
        Me.cmbTag5.Location = New System.Drawing.Point(1, 24)
        Me.cmbTag5.Name = "cmbTag5"
        Me.cmbTag5.Size = New System.Drawing.Size(95, 21)
        Me.cmbTag5.TabIndex = 91
        '
        'cmbTag4
        '
        Me.cmbTag4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTag4.FormattingEnabled = True
        Me.cmbTag4.Location = New System.Drawing.Point(1, 1)
        Me.cmbTag4.Name = "cmbTag4"
        Me.cmbTag4.Size = New System.Drawing.Size(95, 21)
        Me.cmbTag4.TabIndex = 91
        '
        'txtSour4
        '
        Me.txtSour4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtSour4.Location = New System.Drawing.Point(118, 2)
        Me.txtSour4.Name = "txtSour4"
        Me.txtSour4.Size = New System.Drawing.Size(448, 20)
        Me.txtSour4.TabIndex = 6
        '
        'txtSour6
        '
        Me.txtSour6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtSour6.Location = New System.Drawing.Point(118, 48)
        Me.txtSour6.Name = "txtSour6"
        Me.txtSour6.Size = New System.Drawing.Size(448, 20)
        Me.txtSour6.TabIndex = 7
        '
        'txtSour5
        '
        Me.txtSour5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtSour5.Location = New System.Drawing.Point(118, 25)
        Me.txtSour5.Name = "txtSour5"
        Me.txtSour5.Size = New System.Drawing.Size(448, 20)
        Me.txtSour5.TabIndex = 7
        '
        'pnlTag3
        '
        Me.pnlTag3.Location = New System.Drawing.Point(106, 111)
        Me.pnlTag3.Name = "pnlTag3"
        Me.pnlTag3.Size = New System.Drawing.Size(20, 20)
        Me.pnlTag3.TabIndex = 91
        '
        'pnlTag2
        '
        Me.pnlTag2.Location = New System.Drawing.Point(106, 88)
        Me.pnlTag2.Name = "pnlTag2"
        Me.pnlTag2.Size = New System.Drawing.Size(20, 20)
        Me.pnlTag2.TabIndex = 91
        '
        'pnlTag1
        '
        Me.pnlTag1.Location = New System.Drawing.Point(106, 65)
        Me.pnlTag1.Name = "pnlTag1"
        Me.pnlTag1.Size = New System.Drawing.Size(20, 20)
        Me.pnlTag1.TabIndex = 91
        '
        'cmdShowExpl
        '
        Me.cmdShowExpl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShowExpl.ForeColor = System.Drawing.Color.Salmon
        Me.cmdShowExpl.Location = New System.Drawing.Point(556, 42)
        Me.cmdShowExpl.Name = "cmdShowExpl"
        Me.cmdShowExpl.Size = New System.Drawing.Size(20, 20)
        Me.cmdShowExpl.TabIndex = 5
        Me.cmdShowExpl.Text = "?"
        Me.cmdShowExpl.UseVisualStyleBackColor = True
        '
        'cmbTag3
        '
        Me.cmbTag3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbTag3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTag3.FormattingEnabled = True
        Me.cmbTag3.Location = New System.Drawing.Point(10, 110)
        Me.cmbTag3.Name = "cmbTag3"
        Me.cmbTag3.Size = New System.Drawing.Size(95, 21)
        Me.cmbTag3.TabIndex = 91
        '
        'lblExplain3
        '
        Me.lblExplain3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblExplain3.AutoSize = True
        Me.lblExplain3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExplain3.Location = New System.Drawing.Point(10, 17)
        Me.lblExplain3.Name = "lblExplain3"
        Me.lblExplain3.Size = New System.Drawing.Size(556, 39)
        Me.lblExplain3.TabIndex = 68
        Me.lblExplain3.Text = resources.GetString("lblExplain3.Text")
        '
        'cmbTag2
        '
        Me.cmbTag2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbTag2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTag2.FormattingEnabled = True
        Me.cmbTag2.Location = New System.Drawing.Point(10, 87)
        Me.cmbTag2.Name = "cmbTag2"
        Me.cmbTag2.Size = New System.Drawing.Size(95, 21)
        Me.cmbTag2.TabIndex = 91
        '
        'cmbTag1
        '
        Me.cmbTag1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbTag1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTag1.FormattingEnabled = True
        Me.cmbTag1.Location = New System.Drawing.Point(10, 64)
        Me.cmbTag1.Name = "cmbTag1"
        Me.cmbTag1.Size = New System.Drawing.Size(95, 21)
        Me.cmbTag1.TabIndex = 91
        '
        'txtSour1
        '
        Me.txtSour1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSour1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtSour1.Location = New System.Drawing.Point(127, 65)
        Me.txtSour1.Name = "txtSour1"
        Me.txtSour1.Size = New System.Drawing.Size(448, 20)
        Me.txtSour1.TabIndex = 6
        '
        'txtSour3
        '
        Me.txtSour3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSour3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtSour3.Location = New System.Drawing.Point(127, 111)
        Me.txtSour3.Name = "txtSour3"
        Me.txtSour3.Size = New System.Drawing.Size(448, 20)
        Me.txtSour3.TabIndex = 7
        '
        'txtSour2
        '
        Me.txtSour2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSour2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtSour2.Location = New System.Drawing.Point(127, 88)
        Me.txtSour2.Name = "txtSour2"
        Me.txtSour2.Size = New System.Drawing.Size(448, 20)
        Me.txtSour2.TabIndex = 7
        '
        'tabPerson
        '
        Me.tabPerson.BackColor = System.Drawing.SystemColors.Control
        Me.tabPerson.Controls.Add(Me.grpPlacBue)
        Me.tabPerson.Controls.Add(Me.cmdLoePerson)
        Me.tabPerson.Controls.Add(Me.grpDate)
        Me.tabPerson.Controls.Add(Me.grpPlac)
        Me.tabPerson.Controls.Add(Me.grpPerson)
        Me.tabPerson.Location = New System.Drawing.Point(4, 22)
        Me.tabPerson.Name = "tabPerson"
        Me.tabPerson.Size = New System.Drawing.Size(634, 446)
        Me.tabPerson.TabIndex = 5
        Me.tabPerson.Text = " Personenauswahl "
        '
        'grpPlacBue
        '
        Me.grpPlacBue.Controls.Add(Me.txtPlacBue)
        Me.grpPlacBue.Controls.Add(Me.lblPlacBue2)
        Me.grpPlacBue.Controls.Add(Me.lblPlacBueMeth)
        Me.grpPlacBue.Controls.Add(Me.lblPlacBueSchem)
        Me.grpPlacBue.Controls.Add(Me.lblPlacBueExpl)
        Me.grpPlacBue.Controls.Add(Me.lblPlacBue1)
        Me.grpPlacBue.Enabled = False
        Me.grpPlacBue.ForeColor = System.Drawing.SystemColors.Highlight
        Me.grpPlacBue.Location = New System.Drawing.Point(362, 275)
        Me.grpPlacBue.Name = "grpPlacBue"
        Me.grpPlacBue.Size = New System.Drawing.Size(260, 160)
        Me.grpPlacBue.TabIndex = 90
        Me.grpPlacBue.TabStop = False
        Me.grpPlacBue.Text = "Definition der Bürgerort Methode"
        Me.grpPlacBue.UseCompatibleTextRendering = True
        '
        'txtPlacBue
        '
        Me.txtPlacBue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtPlacBue.Location = New System.Drawing.Point(150, 86)
        Me.txtPlacBue.Name = "txtPlacBue"
        Me.txtPlacBue.Size = New System.Drawing.Size(95, 20)
        Me.txtPlacBue.TabIndex = 3
        Me.txtPlacBue.Text = "_BUERGERORT"
        '
        'lblPlacBue2
        '
        Me.lblPlacBue2.AutoSize = True
        Me.lblPlacBue2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPlacBue2.Location = New System.Drawing.Point(120, 69)
        Me.lblPlacBue2.Name = "lblPlacBue2"
        Me.lblPlacBue2.Size = New System.Drawing.Size(132, 26)
        Me.lblPlacBue2.TabIndex = 2
        Me.lblPlacBue2.Text = "Eingabe verwendeter Text" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "text:"
        '
        'lblPlacBueMeth
        '
        Me.lblPlacBueMeth.AutoSize = True
        Me.lblPlacBueMeth.Location = New System.Drawing.Point(10, 50)
        Me.lblPlacBueMeth.Name = "lblPlacBueMeth"
        Me.lblPlacBueMeth.Size = New System.Drawing.Size(102, 13)
        Me.lblPlacBueMeth.TabIndex = 1
        Me.lblPlacBueMeth.Text = "Schema Methode x:"
        '
        'lblPlacBueSchem
        '
        Me.lblPlacBueSchem.AutoSize = True
        Me.lblPlacBueSchem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPlacBueSchem.Location = New System.Drawing.Point(14, 66)
        Me.lblPlacBueSchem.Name = "lblPlacBueSchem"
        Me.lblPlacBueSchem.Size = New System.Drawing.Size(84, 52)
        Me.lblPlacBueSchem.TabIndex = 0
        Me.lblPlacBueSchem.Text = "0 @I123@ INDI" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1 EVEN" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2 TYPE text" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2 PLAC xxx"
        '
        'lblPlacBueExpl
        '
        Me.lblPlacBueExpl.AutoSize = True
        Me.lblPlacBueExpl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPlacBueExpl.Location = New System.Drawing.Point(10, 124)
        Me.lblPlacBueExpl.Name = "lblPlacBueExpl"
        Me.lblPlacBueExpl.Size = New System.Drawing.Size(234, 26)
        Me.lblPlacBueExpl.TabIndex = 0
        Me.lblPlacBueExpl.Text = "text: Tag Name oder EVEN/TYPE Bezeichnung" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "xxx: Name des Bürgerorts"
        '
        'lblPlacBue1
        '
        Me.lblPlacBue1.AutoSize = True
        Me.lblPlacBue1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPlacBue1.Location = New System.Drawing.Point(10, 16)
        Me.lblPlacBue1.Name = "lblPlacBue1"
        Me.lblPlacBue1.Size = New System.Drawing.Size(231, 26)
        Me.lblPlacBue1.TabIndex = 0
        Me.lblPlacBue1.Text = "Wählen Sie oben die verwendete Methode und" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "geben Sie unten den ver" &
    "wendeten Text ein"
        '
        'cmdLoePerson
        '
        Me.cmdLoePerson.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLoePerson.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLoePerson.Image = CType(resources.GetObject("cmdLoePerson.Image"), System.Drawing.Image)
        Me.cmdLoePerson.Location = New System.Drawing.Point(333, 416)
        Me.cmdLoePerson.Name = "cmdLoePerson"
        Me.cmdLoePerson.Size = New System.Drawing.Size(17, 19)
        Me.cmdLoePerson.TabIndex = 89
        '
        'grpDate
        '
        Me.grpDate.Controls.Add(Me.chkDateMar)
        Me.grpDate.Controls.Add(Me.chkDateDea)
        Me.grpDate.Controls.Add(Me.chkDateBir)
        Me.grpDate.Controls.Add(Me.lblDate)
        Me.grpDate.Controls.Add(Me.txtDate1)
        Me.grpDate.Controls.Add(Me.txtDate2)
        Me.grpDate.ForeColor = System.Drawing.SystemColors.Highlight
        Me.grpDate.Location = New System.Drawing.Point(12, 275)
        Me.grpDate.Name = "grpDate"
        Me.grpDate.Size = New System.Drawing.Size(338, 84)
        Me.grpDate.TabIndex = 88
        Me.grpDate.TabStop = False
        Me.grpDate.Text = "Datumwahl"
        '
        'chkDateMar
        '
        Me.chkDateMar.AutoSize = True
        Me.chkDateMar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDateMar.Location = New System.Drawing.Point(256, 16)
        Me.chkDateMar.Name = "chkDateMar"
        Me.chkDateMar.Size = New System.Drawing.Size(54, 17)
        Me.chkDateMar.TabIndex = 88
        Me.chkDateMar.Text = "Heirat"
        Me.chkDateMar.UseVisualStyleBackColor = True
        '
        'chkDateDea
        '
        Me.chkDateDea.AutoSize = True
        Me.chkDateDea.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDateDea.Location = New System.Drawing.Point(128, 16)
        Me.chkDateDea.Name = "chkDateDea"
        Me.chkDateDea.Size = New System.Drawing.Size(101, 17)
        Me.chkDateDea.TabIndex = 88
        Me.chkDateDea.Text = "Tod/Bestattung"
        Me.chkDateDea.UseVisualStyleBackColor = True
        '
        'chkDateBir
        '
        Me.chkDateBir.AutoSize = True
        Me.chkDateBir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDateBir.Location = New System.Drawing.Point(12, 16)
        Me.chkDateBir.Name = "chkDateBir"
        Me.chkDateBir.Size = New System.Drawing.Size(91, 17)
        Me.chkDateBir.TabIndex = 88
        Me.chkDateBir.Text = "Geburt/Taufe"
        Me.chkDateBir.UseVisualStyleBackColor = True
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDate.Location = New System.Drawing.Point(12, 37)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(139, 13)
        Me.lblDate.TabIndex = 0
        Me.lblDate.Text = "Zeiten von bis YYYYMMDD"
        '
        'txtDate1
        '
        Me.txtDate1.Enabled = False
        Me.txtDate1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtDate1.Location = New System.Drawing.Point(12, 52)
        Me.txtDate1.Name = "txtDate1"
        Me.txtDate1.Size = New System.Drawing.Size(64, 20)
        Me.txtDate1.TabIndex = 84
        '
        'txtDate2
        '
        Me.txtDate2.Enabled = False
        Me.txtDate2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtDate2.Location = New System.Drawing.Point(82, 52)
        Me.txtDate2.Name = "txtDate2"
        Me.txtDate2.Size = New System.Drawing.Size(64, 20)
        Me.txtDate2.TabIndex = 84
        '
        'grpPlac
        '
        Me.grpPlac.Controls.Add(Me.chkPlac1)
        Me.grpPlac.Controls.Add(Me.pnlPlacBue)
        Me.grpPlac.Controls.Add(Me.chkPlacBue)
        Me.grpPlac.Controls.Add(Me.chkPlacMar)
        Me.grpPlac.Controls.Add(Me.chkPlacDea)
        Me.grpPlac.Controls.Add(Me.chkPlacBir)
        Me.grpPlac.Controls.Add(Me.txtPlac)
        Me.grpPlac.Controls.Add(Me.lblPlac)
        Me.grpPlac.ForeColor = System.Drawing.SystemColors.Highlight
        Me.grpPlac.Location = New System.Drawing.Point(12, 180)
        Me.grpPlac.Name = "grpPlac"
        Me.grpPlac.Size = New System.Drawing.Size(610, 92)
        Me.grpPlac.TabIndex = 88
        Me.grpPlac.TabStop = False
        Me.grpPlac.Text = "Ortswahl"
        '
        'chkPlac1
        '
        Me.chkPlac1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkPlac1.AutoSize = True
        Me.chkPlac1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPlac1.Location = New System.Drawing.Point(467, 41)
        Me.chkPlac1.Name = "chkPlac1"
        Me.chkPlac1.Size = New System.Drawing.Size(137, 17)
        Me.chkPlac1.TabIndex = 1
        Me.chkPlac1.Text = "PLAC nur bis 1. Komma"
        Me.chkPlac1.UseVisualStyleBackColor = True
        '
        'pnlPlacBue
        '
        Me.pnlPlacBue.Controls.Add(Me.lblPlacBue)
        Me.pnlPlacBue.Controls.Add(Me.nudPlacBue)
        Me.pnlPlacBue.Enabled = False
        Me.pnlPlacBue.Location = New System.Drawing.Point(427, 16)
        Me.pnlPlacBue.Name = "pnlPlacBue"
        Me.pnlPlacBue.Size = New System.Drawing.Size(88, 21)
        Me.pnlPlacBue.TabIndex = 91
        '
        'lblPlacBue
        '
        Me.lblPlacBue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPlacBue.Location = New System.Drawing.Point(3, 2)
        Me.lblPlacBue.Name = "lblPlacBue"
        Me.lblPlacBue.Size = New System.Drawing.Size(52, 13)
        Me.lblPlacBue.TabIndex = 0
        Me.lblPlacBue.Text = "Methode:"
        Me.lblPlacBue.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'nudPlacBue
        '
        Me.nudPlacBue.Location = New System.Drawing.Point(55, 0)
        Me.nudPlacBue.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudPlacBue.Name = "nudPlacBue"
        Me.nudPlacBue.Size = New System.Drawing.Size(29, 20)
        Me.nudPlacBue.TabIndex = 90
        Me.nudPlacBue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkPlacBue
        '
        Me.chkPlacBue.AutoSize = True
        Me.chkPlacBue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPlacBue.Location = New System.Drawing.Point(350, 16)
        Me.chkPlacBue.Name = "chkPlacBue"
        Me.chkPlacBue.Size = New System.Drawing.Size(69, 17)
        Me.chkPlacBue.TabIndex = 88
        Me.chkPlacBue.Text = "Bürgerort"
        Me.chkPlacBue.UseVisualStyleBackColor = True
        '
        'chkPlacMar
        '
        Me.chkPlacMar.AutoSize = True
        Me.chkPlacMar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPlacMar.Location = New System.Drawing.Point(256, 16)
        Me.chkPlacMar.Name = "chkPlacMar"
        Me.chkPlacMar.Size = New System.Drawing.Size(54, 17)
        Me.chkPlacMar.TabIndex = 88
        Me.chkPlacMar.Text = "Heirat"
        Me.chkPlacMar.UseVisualStyleBackColor = True
        '
        'chkPlacDea
        '
        Me.chkPlacDea.AutoSize = True
        Me.chkPlacDea.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPlacDea.Location = New System.Drawing.Point(128, 16)
        Me.chkPlacDea.Name = "chkPlacDea"
        Me.chkPlacDea.Size = New System.Drawing.Size(101, 17)
        Me.chkPlacDea.TabIndex = 88
        Me.chkPlacDea.Text = "Tod/Bestattung"
        Me.chkPlacDea.UseVisualStyleBackColor = True
        '
        'chkPlacBir
        '
        Me.chkPlacBir.AutoSize = True
        Me.chkPlacBir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPlacBir.Location = New System.Drawing.Point(12, 16)
        Me.chkPlacBir.Name = "chkPlacBir"
        Me.chkPlacBir.Size = New System.Drawing.Size(91, 17)
        Me.chkPlacBir.TabIndex = 88
        Me.chkPlacBir.Text = "Geburt/Taufe"
        Me.chkPlacBir.UseVisualStyleBackColor = True
        '
        'txtPlac
        '
        Me.txtPlac.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtPlac.Enabled = False
        Me.txtPlac.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtPlac.Location = New System.Drawing.Point(12, 60)
        Me.txtPlac.Name = "txtPlac"
        Me.txtPlac.Size = New System.Drawing.Size(586, 20)
        Me.txtPlac.TabIndex = 83
        '
        'lblPlac
        '
        Me.lblPlac.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblPlac.AutoSize = True
        Me.lblPlac.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPlac.Location = New System.Drawing.Point(12, 45)
        Me.lblPlac.Name = "lblPlac"
        Me.lblPlac.Size = New System.Drawing.Size(356, 13)
        Me.lblPlac.TabIndex = 86
        Me.lblPlac.Text = "Suchtexte - mehrere durch Semikolon getrennt, Jokerzeichen ""* ?"" erlaubt"
        '
        'grpPerson
        '
        Me.grpPerson.Controls.Add(Me.chkPersNoteLvl1)
        Me.grpPerson.Controls.Add(Me.lblPersNote)
        Me.grpPerson.Controls.Add(Me.lblPersSN)
        Me.grpPerson.Controls.Add(Me.txtPersSex)
        Me.grpPerson.Controls.Add(Me.txtPersSN)
        Me.grpPerson.Controls.Add(Me.lblPersSex)
        Me.grpPerson.Controls.Add(Me.lblPersRel)
        Me.grpPerson.Controls.Add(Me.txtPersNote)
        Me.grpPerson.Controls.Add(Me.lblPersGN)
        Me.grpPerson.Controls.Add(Me.txtPersRel)
        Me.grpPerson.Controls.Add(Me.lblPerson)
        Me.grpPerson.Controls.Add(Me.txtPersGN)
        Me.grpPerson.ForeColor = System.Drawing.SystemColors.Highlight
        Me.grpPerson.Location = New System.Drawing.Point(12, 10)
        Me.grpPerson.Name = "grpPerson"
        Me.grpPerson.Size = New System.Drawing.Size(610, 167)
        Me.grpPerson.TabIndex = 0
        Me.grpPerson.TabStop = False
        Me.grpPerson.Text = "Personendaten"
        '
        'chkPersNoteLvl1
        '
        Me.chkPersNoteLvl1.AutoSize = True
        Me.chkPersNoteLvl1.Enabled = False
        Me.chkPersNoteLvl1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPersNoteLvl1.Location = New System.Drawing.Point(76, 144)
        Me.chkPersNoteLvl1.Name = "chkPersNoteLvl1"
        Me.chkPersNoteLvl1.Size = New System.Drawing.Size(78, 17)
        Me.chkPersNoteLvl1.TabIndex = 88
        Me.chkPersNoteLvl1.Text = "nur Stufe 1"
        Me.chkPersNoteLvl1.UseVisualStyleBackColor = True
        '
        'lblPersNote
        '
        Me.lblPersNote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPersNote.Location = New System.Drawing.Point(1, 125)
        Me.lblPersNote.Name = "lblPersNote"
        Me.lblPersNote.Size = New System.Drawing.Size(74, 13)
        Me.lblPersNote.TabIndex = 87
        Me.lblPersNote.Text = "Notiz:"
        Me.lblPersNote.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPersSN
        '
        Me.lblPersSN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPersSN.Location = New System.Drawing.Point(1, 33)
        Me.lblPersSN.Name = "lblPersSN"
        Me.lblPersSN.Size = New System.Drawing.Size(74, 13)
        Me.lblPersSN.TabIndex = 87
        Me.lblPersSN.Text = "Nachname:"
        Me.lblPersSN.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPersSex
        '
        Me.txtPersSex.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtPersSex.Location = New System.Drawing.Point(75, 76)
        Me.txtPersSex.Name = "txtPersSex"
        Me.txtPersSex.Size = New System.Drawing.Size(524, 20)
        Me.txtPersSex.TabIndex = 84
        '
        'txtPersSN
        '
        Me.txtPersSN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtPersSN.Location = New System.Drawing.Point(75, 30)
        Me.txtPersSN.Name = "txtPersSN"
        Me.txtPersSN.Size = New System.Drawing.Size(524, 20)
        Me.txtPersSN.TabIndex = 84
        '
        'lblPersSex
        '
        Me.lblPersSex.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPersSex.Location = New System.Drawing.Point(1, 79)
        Me.lblPersSex.Name = "lblPersSex"
        Me.lblPersSex.Size = New System.Drawing.Size(74, 13)
        Me.lblPersSex.TabIndex = 85
        Me.lblPersSex.Text = "Geschlecht:"
        Me.lblPersSex.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPersRel
        '
        Me.lblPersRel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPersRel.Location = New System.Drawing.Point(1, 102)
        Me.lblPersRel.Name = "lblPersRel"
        Me.lblPersRel.Size = New System.Drawing.Size(74, 13)
        Me.lblPersRel.TabIndex = 85
        Me.lblPersRel.Text = "Religion:"
        Me.lblPersRel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPersNote
        '
        Me.txtPersNote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtPersNote.Location = New System.Drawing.Point(75, 122)
        Me.txtPersNote.Name = "txtPersNote"
        Me.txtPersNote.Size = New System.Drawing.Size(524, 20)
        Me.txtPersNote.TabIndex = 83
        '
        'lblPersGN
        '
        Me.lblPersGN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPersGN.Location = New System.Drawing.Point(1, 56)
        Me.lblPersGN.Name = "lblPersGN"
        Me.lblPersGN.Size = New System.Drawing.Size(74, 13)
        Me.lblPersGN.TabIndex = 85
        Me.lblPersGN.Text = "Vorname:"
        Me.lblPersGN.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPersRel
        '
        Me.txtPersRel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtPersRel.Location = New System.Drawing.Point(75, 99)
        Me.txtPersRel.Name = "txtPersRel"
        Me.txtPersRel.Size = New System.Drawing.Size(524, 20)
        Me.txtPersRel.TabIndex = 83
        '
        'lblPerson
        '
        Me.lblPerson.AutoSize = True
        Me.lblPerson.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPerson.Location = New System.Drawing.Point(75, 16)
        Me.lblPerson.Name = "lblPerson"
        Me.lblPerson.Size = New System.Drawing.Size(356, 13)
        Me.lblPerson.TabIndex = 86
        Me.lblPerson.Text = "Suchtexte - mehrere durch Semikolon getrennt, Jokerzeichen ""* ?"" erlaubt"
        '
        'txtPersGN
        '
        Me.txtPersGN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtPersGN.Location = New System.Drawing.Point(75, 53)
        Me.txtPersGN.Name = "txtPersGN"
        Me.txtPersGN.Size = New System.Drawing.Size(524, 20)
        Me.txtPersGN.TabIndex = 83
        '
        'tabOutput
        '
        Me.tabOutput.BackColor = System.Drawing.SystemColors.Control
        Me.tabOutput.Controls.Add(Me.grpOutOpt)
        Me.tabOutput.Controls.Add(Me.grpOutData)
        Me.tabOutput.Location = New System.Drawing.Point(4, 22)
        Me.tabOutput.Name = "tabOutput"
        Me.tabOutput.Size = New System.Drawing.Size(634, 446)
        Me.tabOutput.TabIndex = 6
        Me.tabOutput.Text = " Ausgabedefinition "
        '
        'grpOutOpt
        '
        Me.grpOutOpt.Controls.Add(Me.chkOutId)
        Me.grpOutOpt.Controls.Add(Me.grpOutNL)
        Me.grpOutOpt.Controls.Add(Me.lblEliSoZei)
        Me.grpOutOpt.Controls.Add(Me.txtEliSoZei)
        Me.grpOutOpt.Controls.Add(Me.cmbOutSortDate)
        Me.grpOutOpt.Controls.Add(Me.cmbOutSort)
        Me.grpOutOpt.Controls.Add(Me.pnlColLiRe)
        Me.grpOutOpt.Controls.Add(Me.nudOutRedPx)
        Me.grpOutOpt.Controls.Add(Me.lblOutSortDate)
        Me.grpOutOpt.Controls.Add(Me.nudOutLZ)
        Me.grpOutOpt.Controls.Add(Me.lblOutSort)
        Me.grpOutOpt.Controls.Add(Me.lblOutLZ)
        Me.grpOutOpt.Controls.Add(Me.lblOutRedPx)
        Me.grpOutOpt.Controls.Add(Me.lblNameTitl)
        Me.grpOutOpt.Controls.Add(Me.txtNameTitl)
        Me.grpOutOpt.ForeColor = System.Drawing.SystemColors.Highlight
        Me.grpOutOpt.Location = New System.Drawing.Point(12, 10)
        Me.grpOutOpt.Name = "grpOutOpt"
        Me.grpOutOpt.Size = New System.Drawing.Size(610, 150)
        Me.grpOutOpt.TabIndex = 130
        Me.grpOutOpt.TabStop = False
        Me.grpOutOpt.Text = "Ausgabe Optionen"
        '
        'chkOutId
        '
        Me.chkOutId.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkOutId.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOutId.Location = New System.Drawing.Point(212, 97)
        Me.chkOutId.Name = "chkOutId"
        Me.chkOutId.Size = New System.Drawing.Size(220, 43)
        Me.chkOutId.TabIndex = 131
        Me.chkOutId.Text = "Für NOTE REPO SOUR Datensätze, die den Suchkriterien nicht entsprechen, die Daten" &
    " an Stelle Id-Nr ausgeben"
        Me.chkOutId.UseVisualStyleBackColor = True
        '
        'grpOutNL
        '
        Me.grpOutNL.Controls.Add(Me.chkLvl1NL)
        Me.grpOutNL.Controls.Add(Me.chkNoteNL)
        Me.grpOutNL.ForeColor = System.Drawing.SystemColors.Highlight
        Me.grpOutNL.Location = New System.Drawing.Point(444, 99)
        Me.grpOutNL.Name = "grpOutNL"
        Me.grpOutNL.Size = New System.Drawing.Size(156, 40)
        Me.grpOutNL.TabIndex = 130
        Me.grpOutNL.TabStop = False
        Me.grpOutNL.Text = "Stufe-1 Tags in neue Zeile"
        '
        'chkLvl1NL
        '
        Me.chkLvl1NL.AutoSize = True
        Me.chkLvl1NL.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkLvl1NL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLvl1NL.Location = New System.Drawing.Point(84, 16)
        Me.chkLvl1NL.Name = "chkLvl1NL"
        Me.chkLvl1NL.Size = New System.Drawing.Size(42, 17)
        Me.chkLvl1NL.TabIndex = 105
        Me.chkLvl1NL.Text = "alle"
        '
        'chkNoteNL
        '
        Me.chkNoteNL.AutoSize = True
        Me.chkNoteNL.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkNoteNL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNoteNL.Location = New System.Drawing.Point(16, 16)
        Me.chkNoteNL.Name = "chkNoteNL"
        Me.chkNoteNL.Size = New System.Drawing.Size(56, 17)
        Me.chkNoteNL.TabIndex = 111
        Me.chkNoteNL.Text = "NOTE"
        '
        'lblEliSoZei
        '
        Me.lblEliSoZei.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEliSoZei.Location = New System.Drawing.Point(346, 65)
        Me.lblEliSoZei.Name = "lblEliSoZei"
        Me.lblEliSoZei.Size = New System.Drawing.Size(200, 26)
        Me.lblEliSoZei.TabIndex = 129
        Me.lblEliSoZei.Text = "Zum Sortieren entferne Sonderzeichen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in Vor- + Nachnamen"
        Me.lblEliSoZei.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtEliSoZei
        '
        Me.txtEliSoZei.Location = New System.Drawing.Point(551, 69)
        Me.txtEliSoZei.Name = "txtEliSoZei"
        Me.txtEliSoZei.Size = New System.Drawing.Size(49, 20)
        Me.txtEliSoZei.TabIndex = 128
        '
        'cmbOutSortDate
        '
        Me.cmbOutSortDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbOutSortDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOutSortDate.FormattingEnabled = True
        Me.cmbOutSortDate.Items.AddRange(New Object() {"Geb-Datum", "Tod-Datum", "Heirat-Datum"})
        Me.cmbOutSortDate.Location = New System.Drawing.Point(514, 37)
        Me.cmbOutSortDate.Name = "cmbOutSortDate"
        Me.cmbOutSortDate.Size = New System.Drawing.Size(86, 21)
        Me.cmbOutSortDate.TabIndex = 127
        '
        'cmbOutSort
        '
        Me.cmbOutSort.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbOutSort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOutSort.FormattingEnabled = True
        Me.cmbOutSort.Items.AddRange(New Object() {"Nachname. Vorname, Datum", "Datum, Nachname, Vorname", "keine"})
        Me.cmbOutSort.Location = New System.Drawing.Point(426, 14)
        Me.cmbOutSort.Name = "cmbOutSort"
        Me.cmbOutSort.Size = New System.Drawing.Size(174, 21)
        Me.cmbOutSort.TabIndex = 127
        '
        'pnlColLiRe
        '
        Me.pnlColLiRe.Controls.Add(Me.rdbColRe)
        Me.pnlColLiRe.Controls.Add(Me.rdbColLi)
        Me.pnlColLiRe.Controls.Add(Me.lblColLiRe)
        Me.pnlColLiRe.Location = New System.Drawing.Point(7, 58)
        Me.pnlColLiRe.Name = "pnlColLiRe"
        Me.pnlColLiRe.Size = New System.Drawing.Size(130, 36)
        Me.pnlColLiRe.TabIndex = 24
        '
        'rdbColRe
        '
        Me.rdbColRe.AutoSize = True
        Me.rdbColRe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdbColRe.Location = New System.Drawing.Point(64, 16)
        Me.rdbColRe.Name = "rdbColRe"
        Me.rdbColRe.Size = New System.Drawing.Size(54, 17)
        Me.rdbColRe.TabIndex = 2
        Me.rdbColRe.Text = "rechts"
        Me.rdbColRe.UseVisualStyleBackColor = True
        '
        'rdbColLi
        '
        Me.rdbColLi.AutoSize = True
        Me.rdbColLi.Checked = True
        Me.rdbColLi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdbColLi.Location = New System.Drawing.Point(9, 16)
        Me.rdbColLi.Name = "rdbColLi"
        Me.rdbColLi.Size = New System.Drawing.Size(46, 17)
        Me.rdbColLi.TabIndex = 1
        Me.rdbColLi.TabStop = True
        Me.rdbColLi.Text = "links"
        Me.rdbColLi.UseVisualStyleBackColor = True
        '
        'lblColLiRe
        '
        Me.lblColLiRe.AutoSize = True
        Me.lblColLiRe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblColLiRe.Location = New System.Drawing.Point(1, 1)
        Me.lblColLiRe.Name = "lblColLiRe"
        Me.lblColLiRe.Size = New System.Drawing.Size(98, 13)
        Me.lblColLiRe.TabIndex = 0
        Me.lblColLiRe.Text = "Spaltenausrichtung"
        '
        'nudOutRedPx
        '
        Me.nudOutRedPx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudOutRedPx.Location = New System.Drawing.Point(151, 97)
        Me.nudOutRedPx.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudOutRedPx.Name = "nudOutRedPx"
        Me.nudOutRedPx.Size = New System.Drawing.Size(32, 20)
        Me.nudOutRedPx.TabIndex = 126
        Me.nudOutRedPx.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblOutSortDate
        '
        Me.lblOutSortDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOutSortDate.Location = New System.Drawing.Point(390, 41)
        Me.lblOutSortDate.Name = "lblOutSortDate"
        Me.lblOutSortDate.Size = New System.Drawing.Size(123, 13)
        Me.lblOutSortDate.TabIndex = 109
        Me.lblOutSortDate.Text = "Datum-Sortierung:"
        Me.lblOutSortDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nudOutLZ
        '
        Me.nudOutLZ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nudOutLZ.Location = New System.Drawing.Point(151, 120)
        Me.nudOutLZ.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.nudOutLZ.Name = "nudOutLZ"
        Me.nudOutLZ.Size = New System.Drawing.Size(32, 20)
        Me.nudOutLZ.TabIndex = 126
        Me.nudOutLZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblOutSort
        '
        Me.lblOutSort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOutSort.Location = New System.Drawing.Point(349, 18)
        Me.lblOutSort.Name = "lblOutSort"
        Me.lblOutSort.Size = New System.Drawing.Size(76, 13)
        Me.lblOutSort.TabIndex = 109
        Me.lblOutSort.Text = "Sortierung:"
        Me.lblOutSort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOutLZ
        '
        Me.lblOutLZ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOutLZ.Location = New System.Drawing.Point(9, 122)
        Me.lblOutLZ.Name = "lblOutLZ"
        Me.lblOutLZ.Size = New System.Drawing.Size(140, 13)
        Me.lblOutLZ.TabIndex = 109
        Me.lblOutLZ.Text = "Leerzeilen einfügen:"
        Me.lblOutLZ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOutRedPx
        '
        Me.lblOutRedPx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOutRedPx.Location = New System.Drawing.Point(9, 99)
        Me.lblOutRedPx.Name = "lblOutRedPx"
        Me.lblOutRedPx.Size = New System.Drawing.Size(140, 13)
        Me.lblOutRedPx.TabIndex = 109
        Me.lblOutRedPx.Text = "Reduzier Schrift um ... Pixel:"
        Me.lblOutRedPx.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblNameTitl
        '
        Me.lblNameTitl.AutoSize = True
        Me.lblNameTitl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNameTitl.Location = New System.Drawing.Point(8, 17)
        Me.lblNameTitl.Name = "lblNameTitl"
        Me.lblNameTitl.Size = New System.Drawing.Size(48, 13)
        Me.lblNameTitl.TabIndex = 101
        Me.lblNameTitl.Text = "Titelzeile"
        Me.lblNameTitl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNameTitl
        '
        Me.txtNameTitl.Location = New System.Drawing.Point(12, 34)
        Me.txtNameTitl.Name = "txtNameTitl"
        Me.txtNameTitl.Size = New System.Drawing.Size(240, 20)
        Me.txtNameTitl.TabIndex = 100
        '
        'grpOutData
        '
        Me.grpOutData.Controls.Add(Me.pnlTagOut)
        Me.grpOutData.Controls.Add(Me.chkTagOut)
        Me.grpOutData.Controls.Add(Me.grpOutTagSup)
        Me.grpOutData.Controls.Add(Me.grpOutLvl1)
        Me.grpOutData.Controls.Add(Me.chkOutFam)
        Me.grpOutData.Controls.Add(Me.grpOutLvl2)
        Me.grpOutData.Controls.Add(Me.lblOutData)
        Me.grpOutData.ForeColor = System.Drawing.SystemColors.Highlight
        Me.grpOutData.Location = New System.Drawing.Point(12, 163)
        Me.grpOutData.Name = "grpOutData"
        Me.grpOutData.Size = New System.Drawing.Size(610, 273)
        Me.grpOutData.TabIndex = 81
        Me.grpOutData.TabStop = False
        Me.grpOutData.Text = "Ausgabe Daten"
        '
        'pnlTagOut
        '
        Me.pnlTagOut.Controls.Add(Me.rdbTagOutSup)
        Me.pnlTagOut.Controls.Add(Me.rdbTagOutSel)
        Me.pnlTagOut.Enabled = False
        Me.pnlTagOut.Location = New System.Drawing.Point(181, 14)
        Me.pnlTagOut.Name = "pnlTagOut"
        Me.pnlTagOut.Size = New System.Drawing.Size(206, 20)
        Me.pnlTagOut.TabIndex = 130
        '
        'rdbTagOutSup
        '
        Me.rdbTagOutSup.AutoSize = True
        Me.rdbTagOutSup.Checked = True
        Me.rdbTagOutSup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdbTagOutSup.Location = New System.Drawing.Point(1, 1)
        Me.rdbTagOutSup.Name = "rdbTagOutSup"
        Me.rdbTagOutSup.Size = New System.Drawing.Size(88, 17)
        Me.rdbTagOutSup.TabIndex = 1
        Me.rdbTagOutSup.TabStop = True
        Me.rdbTagOutSup.Text = "unterdrücken"
        Me.rdbTagOutSup.UseVisualStyleBackColor = True
        '
        'rdbTagOutSel
        '
        Me.rdbTagOutSel.AutoSize = True
        Me.rdbTagOutSel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdbTagOutSel.Location = New System.Drawing.Point(107, 1)
        Me.rdbTagOutSel.Name = "rdbTagOutSel"
        Me.rdbTagOutSel.Size = New System.Drawing.Size(76, 17)
        Me.rdbTagOutSel.TabIndex = 2
        Me.rdbTagOutSel.Text = "auswählen"
        Me.rdbTagOutSel.UseVisualStyleBackColor = True
        '
        'chkTagOut
        '
        Me.chkTagOut.AutoSize = True
        Me.chkTagOut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTagOut.Location = New System.Drawing.Point(16, 16)
        Me.chkTagOut.Name = "chkTagOut"
        Me.chkTagOut.Size = New System.Drawing.Size(159, 17)
        Me.chkTagOut.TabIndex = 134
        Me.chkTagOut.Text = "Tags für Ausgabe festlegen:"
        Me.chkTagOut.UseVisualStyleBackColor = True
        '
        'grpOutTagSup
        '
        Me.grpOutTagSup.Controls.Add(Me.lblOutSupTag)
        Me.grpOutTagSup.Controls.Add(Me.lblOutTagSup)
        Me.grpOutTagSup.Controls.Add(Me.txtOutTagSup)
        Me.grpOutTagSup.Controls.Add(Me.lblOutSup)
        Me.grpOutTagSup.Enabled = False
        Me.grpOutTagSup.ForeColor = System.Drawing.SystemColors.Highlight
        Me.grpOutTagSup.Location = New System.Drawing.Point(10, 35)
        Me.grpOutTagSup.Name = "grpOutTagSup"
        Me.grpOutTagSup.Size = New System.Drawing.Size(590, 74)
        Me.grpOutTagSup.TabIndex = 133
        Me.grpOutTagSup.TabStop = False
        Me.grpOutTagSup.Text = "Tags in Ausgabe unterdrücken - mehrere Tags durch Semikolon getrennt"
        '
        'lblOutSupTag
        '
        Me.lblOutSupTag.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutSupTag.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOutSupTag.Location = New System.Drawing.Point(80, 16)
        Me.lblOutSupTag.Name = "lblOutSupTag"
        Me.lblOutSupTag.Size = New System.Drawing.Size(500, 24)
        Me.lblOutSupTag.TabIndex = 101
        Me.lblOutSupTag.Text = "GIVN SURN AFN ANCI DESI MAP OBJE RFN RIN SUBM CHAN _CREAT _LOC _UID  FONE ROMN" &
    Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "HUSB WIFE CHIL"
        '
        'lblOutTagSup
        '
        Me.lblOutTagSup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblOutTagSup.AutoSize = True
        Me.lblOutTagSup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOutTagSup.Location = New System.Drawing.Point(12, 48)
        Me.lblOutTagSup.Name = "lblOutTagSup"
        Me.lblOutTagSup.Size = New System.Drawing.Size(34, 13)
        Me.lblOutTagSup.TabIndex = 112
        Me.lblOutTagSup.Text = "Tags:"
        Me.lblOutTagSup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOutTagSup
        '
        Me.txtOutTagSup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtOutTagSup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtOutTagSup.Location = New System.Drawing.Point(48, 45)
        Me.txtOutTagSup.Name = "txtOutTagSup"
        Me.txtOutTagSup.Size = New System.Drawing.Size(530, 20)
        Me.txtOutTagSup.TabIndex = 132
        '
        'lblOutSup
        '
        Me.lblOutSup.AutoSize = True
        Me.lblOutSup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOutSup.Location = New System.Drawing.Point(10, 19)
        Me.lblOutSup.Name = "lblOutSup"
        Me.lblOutSup.Size = New System.Drawing.Size(72, 13)
        Me.lblOutSup.TabIndex = 101
        Me.lblOutSup.Text = "Zusätzlich zu "
        Me.lblOutSup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpOutLvl1
        '
        Me.grpOutLvl1.Controls.Add(Me.lblTagOut1)
        Me.grpOutLvl1.Controls.Add(Me.lblOutLvl1)
        Me.grpOutLvl1.Controls.Add(Me.chkLvl1Note)
        Me.grpOutLvl1.Controls.Add(Me.txtLvl1)
        Me.grpOutLvl1.Enabled = False
        Me.grpOutLvl1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.grpOutLvl1.Location = New System.Drawing.Point(10, 111)
        Me.grpOutLvl1.Name = "grpOutLvl1"
        Me.grpOutLvl1.Size = New System.Drawing.Size(590, 64)
        Me.grpOutLvl1.TabIndex = 132
        Me.grpOutLvl1.TabStop = False
        Me.grpOutLvl1.Text = "Stufe-1 Tag Auswahl - mehrere Tags durch Semikolon getrennt"
        '
        'lblTagOut1
        '
        Me.lblTagOut1.AutoSize = True
        Me.lblTagOut1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTagOut1.Location = New System.Drawing.Point(12, 38)
        Me.lblTagOut1.Name = "lblTagOut1"
        Me.lblTagOut1.Size = New System.Drawing.Size(34, 13)
        Me.lblTagOut1.TabIndex = 112
        Me.lblTagOut1.Text = "Tags:"
        Me.lblTagOut1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOutLvl1
        '
        Me.lblOutLvl1.AutoSize = True
        Me.lblOutLvl1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOutLvl1.Location = New System.Drawing.Point(10, 16)
        Me.lblOutLvl1.Name = "lblOutLvl1"
        Me.lblOutLvl1.Size = New System.Drawing.Size(460, 13)
        Me.lblOutLvl1.TabIndex = 101
        Me.lblOutLvl1.Text = "Zusätzlich zu NAME BIRT CHR DEAT BURI MARR DIV SOUR SEX RELI FAMS Ausgabe von:"
        Me.lblOutLvl1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkLvl1Note
        '
        Me.chkLvl1Note.AutoSize = True
        Me.chkLvl1Note.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkLvl1Note.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLvl1Note.Location = New System.Drawing.Point(480, 15)
        Me.chkLvl1Note.Name = "chkLvl1Note"
        Me.chkLvl1Note.Size = New System.Drawing.Size(56, 17)
        Me.chkLvl1Note.TabIndex = 111
        Me.chkLvl1Note.Text = "NOTE"
        '
        'txtLvl1
        '
        Me.txtLvl1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtLvl1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtLvl1.Location = New System.Drawing.Point(48, 35)
        Me.txtLvl1.Name = "txtLvl1"
        Me.txtLvl1.Size = New System.Drawing.Size(530, 20)
        Me.txtLvl1.TabIndex = 132
        '
        'chkOutFam
        '
        Me.chkOutFam.AutoSize = True
        Me.chkOutFam.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkOutFam.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOutFam.Location = New System.Drawing.Point(458, 16)
        Me.chkOutFam.Name = "chkOutFam"
        Me.chkOutFam.Size = New System.Drawing.Size(146, 17)
        Me.chkOutFam.TabIndex = 111
        Me.chkOutFam.Text = "FAM Daten einschliessen"
        '
        'grpOutLvl2
        '
        Me.grpOutLvl2.Controls.Add(Me.lblTagOut2)
        Me.grpOutLvl2.Controls.Add(Me.lblOutLvl2)
        Me.grpOutLvl2.Controls.Add(Me.chkLvl2Note)
        Me.grpOutLvl2.Controls.Add(Me.txtLvl2)
        Me.grpOutLvl2.Enabled = False
        Me.grpOutLvl2.ForeColor = System.Drawing.SystemColors.Highlight
        Me.grpOutLvl2.Location = New System.Drawing.Point(10, 177)
        Me.grpOutLvl2.Name = "grpOutLvl2"
        Me.grpOutLvl2.Size = New System.Drawing.Size(590, 64)
        Me.grpOutLvl2.TabIndex = 131
        Me.grpOutLvl2.TabStop = False
        Me.grpOutLvl2.Text = "Stufe-2+ Tag Auswahl - mehrere Tags durch Semikolon getrennt"
        '
        'lblTagOut2
        '
        Me.lblTagOut2.AutoSize = True
        Me.lblTagOut2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTagOut2.Location = New System.Drawing.Point(12, 38)
        Me.lblTagOut2.Name = "lblTagOut2"
        Me.lblTagOut2.Size = New System.Drawing.Size(34, 13)
        Me.lblTagOut2.TabIndex = 112
        Me.lblTagOut2.Text = "Tags:"
        Me.lblTagOut2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOutLvl2
        '
        Me.lblOutLvl2.AutoSize = True
        Me.lblOutLvl2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOutLvl2.Location = New System.Drawing.Point(12, 16)
        Me.lblOutLvl2.Name = "lblOutLvl2"
        Me.lblOutLvl2.Size = New System.Drawing.Size(265, 13)
        Me.lblOutLvl2.TabIndex = 101
        Me.lblOutLvl2.Text = "Zusätzlich zu DATE PLAC SOUR TYPE Ausgabe von:"
        Me.lblOutLvl2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkLvl2Note
        '
        Me.chkLvl2Note.AutoSize = True
        Me.chkLvl2Note.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkLvl2Note.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLvl2Note.Location = New System.Drawing.Point(295, 15)
        Me.chkLvl2Note.Name = "chkLvl2Note"
        Me.chkLvl2Note.Size = New System.Drawing.Size(56, 17)
        Me.chkLvl2Note.TabIndex = 111
        Me.chkLvl2Note.Text = "NOTE"
        '
        'txtLvl2
        '
        Me.txtLvl2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtLvl2.Location = New System.Drawing.Point(48, 35)
        Me.txtLvl2.Name = "txtLvl2"
        Me.txtLvl2.Size = New System.Drawing.Size(530, 20)
        Me.txtLvl2.TabIndex = 100
        '
        'lblOutData
        '
        Me.lblOutData.AutoSize = True
        Me.lblOutData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOutData.Location = New System.Drawing.Point(14, 245)
        Me.lblOutData.Name = "lblOutData"
        Me.lblOutData.Size = New System.Drawing.Size(587, 13)
        Me.lblOutData.TabIndex = 101
        Me.lblOutData.Text = "Stufe-2+ Tags werden durch Komma getrennt verkettet, Stufe-1 Tags durch Semikolon" &
    " bzw. optional durch Zeilenvorschub"
        Me.lblOutData.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdEditLog
        '
        Me.cmdEditLog.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEditLog.Location = New System.Drawing.Point(359, 508)
        Me.cmdEditLog.Name = "cmdEditLog"
        Me.cmdEditLog.Size = New System.Drawing.Size(63, 24)
        Me.cmdEditLog.TabIndex = 1
        Me.cmdEditLog.Text = "&Edit Log"
        Me.cmdEditLog.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssLabel, Me.tssLabelB})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 547)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(664, 22)
        Me.StatusStrip1.TabIndex = 100
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssLabel
        '
        Me.tssLabel.Name = "tssLabel"
        Me.tssLabel.Size = New System.Drawing.Size(0, 17)
        '
        'tssLabelB
        '
        Me.tssLabelB.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.tssLabelB.Name = "tssLabelB"
        Me.tssLabelB.Size = New System.Drawing.Size(62, 17)
        Me.tssLabelB.Text = "Message1"
        Me.tssLabelB.Visible = False
        '
        'cmdStart
        '
        Me.cmdStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdStart.Location = New System.Drawing.Point(207, 508)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(120, 24)
        Me.cmdStart.TabIndex = 0
        Me.cmdStart.Text = "&Start"
        '
        'lblCopyR
        '
        Me.lblCopyR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCopyR.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyR.Location = New System.Drawing.Point(4, 533)
        Me.lblCopyR.Name = "lblCopyR"
        Me.lblCopyR.Size = New System.Drawing.Size(161, 16)
        Me.lblCopyR.TabIndex = 99
        Me.lblCopyR.Text = "©  Jan Beispiel,  2017-2022"
        Me.lblCopyR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(559, 508)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(80, 24)
        Me.cmdClose.TabIndex = 4
        Me.cmdClose.Text = "S&chließen"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'lblVersion
        '
        Me.lblVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(525, 533)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(136, 16)
        Me.lblVersion.TabIndex = 98
        Me.lblVersion.Text = "Version:"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 400
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 80
        '
        'ToolTip2
        '
        Me.ToolTip2.AutomaticDelay = 400
        Me.ToolTip2.AutoPopDelay = 10000
        Me.ToolTip2.InitialDelay = 100
        Me.ToolTip2.ReshowDelay = 80
        '
        'prbMain
        '
        Me.prbMain.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.prbMain.Location = New System.Drawing.Point(411, 551)
        Me.prbMain.Name = "prbMain"
        Me.prbMain.Size = New System.Drawing.Size(252, 16)
        Me.prbMain.TabIndex = 106
        Me.prbMain.Visible = False
        '
        'cmdBrowser
        '
        Me.cmdBrowser.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBrowser.Location = New System.Drawing.Point(438, 508)
        Me.cmdBrowser.Name = "cmdBrowser"
        Me.cmdBrowser.Size = New System.Drawing.Size(95, 24)
        Me.cmdBrowser.TabIndex = 107
        Me.cmdBrowser.Text = "&Browser starten"
        '
        'cmdHilfe
        '
        Me.cmdHilfe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdHilfe.Image = CType(resources.GetObject("cmdHilfe.Image"), System.Drawing.Image)
        Me.cmdHilfe.Location = New System.Drawing.Point(29, 508)
        Me.cmdHilfe.Name = "cmdHilfe"
        Me.cmdHilfe.Size = New System.Drawing.Size(28, 24)
        Me.cmdHilfe.TabIndex = 111
        Me.cmdHilfe.UseVisualStyleBackColor = True
        '
        'frmSourPerson
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(664, 569)
        Me.Controls.Add(Me.cmdHilfe)
        Me.Controls.Add(Me.cmdBrowser)
        Me.Controls.Add(Me.prbMain)
        Me.Controls.Add(Me.cmdInfo)
        Me.Controls.Add(Me.cmdNeu)
        Me.Controls.Add(Me.lblTitel)
        Me.Controls.Add(Me.TabMain)
        Me.Controls.Add(Me.cmdEditLog)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.lblCopyR)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lblVersion)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(680, 608)
        Me.Name = "frmSourPerson"
        Me.Text = "SourPerson"
        Me.TabMain.ResumeLayout(False)
        Me.tabBase.ResumeLayout(False)
        Me.tabBase.PerformLayout()
        Me.grpUssdDatei.ResumeLayout(False)
        Me.grpGedDatei.ResumeLayout(False)
        Me.grpGedDatei.PerformLayout()
        Me.grpSour.ResumeLayout(False)
        Me.grpSour.PerformLayout()
        Me.grpLevel.ResumeLayout(False)
        Me.grpLevel.PerformLayout()
        Me.grpType.ResumeLayout(False)
        Me.grpType.PerformLayout()
        Me.grpRecord.ResumeLayout(False)
        Me.grpRecord.PerformLayout()
        Me.grpSourSrch.ResumeLayout(False)
        Me.grpSourSrch.PerformLayout()
        Me.pnlSourTag4_6.ResumeLayout(False)
        Me.pnlSourTag4_6.PerformLayout()
        Me.tabPerson.ResumeLayout(False)
        Me.grpPlacBue.ResumeLayout(False)
        Me.grpPlacBue.PerformLayout()
        Me.grpDate.ResumeLayout(False)
        Me.grpDate.PerformLayout()
        Me.grpPlac.ResumeLayout(False)
        Me.grpPlac.PerformLayout()
        Me.pnlPlacBue.ResumeLayout(False)
        CType(Me.nudPlacBue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPerson.ResumeLayout(False)
        Me.grpPerson.PerformLayout()
        Me.tabOutput.ResumeLayout(False)
        Me.grpOutOpt.ResumeLayout(False)
        Me.grpOutOpt.PerformLayout()
        Me.grpOutNL.ResumeLayout(False)
        Me.grpOutNL.PerformLayout()
        Me.pnlColLiRe.ResumeLayout(False)
        Me.pnlColLiRe.PerformLayout()
        CType(Me.nudOutRedPx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOutLZ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpOutData.ResumeLayout(False)
        Me.grpOutData.PerformLayout()
        Me.pnlTagOut.ResumeLayout(False)
        Me.pnlTagOut.PerformLayout()
        Me.grpOutTagSup.ResumeLayout(False)
        Me.grpOutTagSup.PerformLayout()
        Me.grpOutLvl1.ResumeLayout(False)
        Me.grpOutLvl1.PerformLayout()
        Me.grpOutLvl2.ResumeLayout(False)
        Me.grpOutLvl2.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
