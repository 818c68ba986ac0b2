<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSpin
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSpin))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ctxHisto = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopierHistoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chk1Fichier1Spin = New System.Windows.Forms.CheckBox()
        Me.chkVar1fichier1spin = New System.Windows.Forms.CheckBox()
        Me.nudSimAccept = New System.Windows.Forms.NumericUpDown()
        Me.lblSimAccept = New System.Windows.Forms.Label()
        Me.ctxMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuAnnuler = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuRetablir = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CollerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CouperToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuRechercher = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuRemplacer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SynonymesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepLast = New System.Windows.Forms.ToolStripSeparator()
        Me.sfdFichier = New System.Windows.Forms.SaveFileDialog()
        Me.sfdVarFichier = New System.Windows.Forms.SaveFileDialog()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkWord = New System.Windows.Forms.CheckBox()
        Me.txtSpin = New FastColoredTextBoxNS.FastColoredTextBox()
        Me.lblEtat = New System.Windows.Forms.Label()
        Me.chkModeSynonyme = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNom = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tabTrait = New System.Windows.Forms.TabControl()
        Me.tabSpinUnit = New System.Windows.Forms.TabPage()
        Me.chkCopieAuto = New System.Windows.Forms.CheckBox()
        Me.cmdSpin = New System.Windows.Forms.Button()
        Me.txtResult = New System.Windows.Forms.TextBox()
        Me.tabSpinSérie = New System.Windows.Forms.TabPage()
        Me.prgResultSérie = New System.Windows.Forms.ProgressBar()
        Me.cmdSpinSérie = New System.Windows.Forms.Button()
        Me.cmdFichier = New System.Windows.Forms.Button()
        Me.txtFichier = New System.Windows.Forms.TextBox()
        Me.nudNbSpins = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkDansFichier = New System.Windows.Forms.CheckBox()
        Me.txtResultSérie = New System.Windows.Forms.TextBox()
        Me.chkViderHistoSérie = New System.Windows.Forms.CheckBox()
        Me.cmdStopSérie = New System.Windows.Forms.Button()
        Me.tabSpinVariable = New System.Windows.Forms.TabPage()
        Me.cmdVarFichier = New System.Windows.Forms.Button()
        Me.txtVarFichier = New System.Windows.Forms.TextBox()
        Me.chkVarFichier = New System.Windows.Forms.CheckBox()
        Me.lnkVarImporter = New System.Windows.Forms.LinkLabel()
        Me.prgVar = New System.Windows.Forms.ProgressBar()
        Me.chkVarVidage = New System.Windows.Forms.CheckBox()
        Me.cmdSpinVar = New System.Windows.Forms.Button()
        Me.grdVar = New System.Windows.Forms.DataGridView()
        Me.cmdStopVar = New System.Windows.Forms.Button()
        Me.tabHisto = New System.Windows.Forms.TabPage()
        Me.lblStatsHisto = New System.Windows.Forms.Label()
        Me.lnkHistoExporter = New System.Windows.Forms.LinkLabel()
        Me.lnkHistoClear = New System.Windows.Forms.LinkLabel()
        Me.grdHisto = New System.Windows.Forms.DataGridView()
        Me.colSpin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tabParam = New System.Windows.Forms.TabPage()
        Me.nudLimitHisto = New System.Windows.Forms.NumericUpDown()
        Me.lblLimitHisto = New System.Windows.Forms.Label()
        Me.lnkSimilarité = New System.Windows.Forms.LinkLabel()
        Me.txtStopwords = New System.Windows.Forms.TextBox()
        Me.lblStopWords = New System.Windows.Forms.Label()
        Me.chkFiltrageStopWords = New System.Windows.Forms.CheckBox()
        Me.chkControleSimilaritéHisto = New System.Windows.Forms.CheckBox()
        Me.ctxHisto.SuspendLayout()
        CType(Me.nudSimAccept, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxMenu.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tabTrait.SuspendLayout()
        Me.tabSpinUnit.SuspendLayout()
        Me.tabSpinSérie.SuspendLayout()
        CType(Me.nudNbSpins, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSpinVariable.SuspendLayout()
        CType(Me.grdVar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabHisto.SuspendLayout()
        CType(Me.grdHisto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabParam.SuspendLayout()
        CType(Me.nudLimitHisto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ctxHisto
        '
        Me.ctxHisto.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopierHistoToolStripMenuItem})
        Me.ctxHisto.Name = "ctxHisto"
        Me.ctxHisto.Size = New System.Drawing.Size(110, 26)
        '
        'CopierHistoToolStripMenuItem
        '
        Me.CopierHistoToolStripMenuItem.Name = "CopierHistoToolStripMenuItem"
        Me.CopierHistoToolStripMenuItem.Size = New System.Drawing.Size(109, 22)
        Me.CopierHistoToolStripMenuItem.Text = "Copier"
        '
        'chk1Fichier1Spin
        '
        Me.chk1Fichier1Spin.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chk1Fichier1Spin.AutoSize = True
        Me.chk1Fichier1Spin.Enabled = False
        Me.chk1Fichier1Spin.Location = New System.Drawing.Point(265, 133)
        Me.chk1Fichier1Spin.Name = "chk1Fichier1Spin"
        Me.chk1Fichier1Spin.Size = New System.Drawing.Size(93, 17)
        Me.chk1Fichier1Spin.TabIndex = 16
        Me.chk1Fichier1Spin.Text = "1 fichier / spin"
        Me.ToolTip1.SetToolTip(Me.chk1Fichier1Spin, "Génère un fichier texte pour chaque variante de spin (nb : fichiers nommés <nom>1" & _
                ".txt, <nom>2.txt, etc.)")
        Me.chk1Fichier1Spin.UseVisualStyleBackColor = True
        '
        'chkVar1fichier1spin
        '
        Me.chkVar1fichier1spin.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkVar1fichier1spin.AutoSize = True
        Me.chkVar1fichier1spin.Enabled = False
        Me.chkVar1fichier1spin.Location = New System.Drawing.Point(265, 133)
        Me.chkVar1fichier1spin.Name = "chkVar1fichier1spin"
        Me.chkVar1fichier1spin.Size = New System.Drawing.Size(93, 17)
        Me.chkVar1fichier1spin.TabIndex = 23
        Me.chkVar1fichier1spin.Text = "1 fichier / spin"
        Me.ToolTip1.SetToolTip(Me.chkVar1fichier1spin, "Génère un fichier texte pour chaque variante de spin (nb : fichiers nommés <nom>1" & _
                ".txt, <nom>2.txt, etc.)")
        Me.chkVar1fichier1spin.UseVisualStyleBackColor = True
        '
        'nudSimAccept
        '
        Me.nudSimAccept.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudSimAccept.DecimalPlaces = 2
        Me.nudSimAccept.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.nudSimAccept.Location = New System.Drawing.Point(874, 15)
        Me.nudSimAccept.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudSimAccept.Minimum = New Decimal(New Integer() {10, 0, 0, 131072})
        Me.nudSimAccept.Name = "nudSimAccept"
        Me.nudSimAccept.Size = New System.Drawing.Size(53, 20)
        Me.nudSimAccept.TabIndex = 2
        Me.nudSimAccept.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.nudSimAccept, "Pourcentage global (sur la totalité du spin) acceptable en matière de similarité")
        Me.nudSimAccept.Value = New Decimal(New Integer() {80, 0, 0, 131072})
        '
        'lblSimAccept
        '
        Me.lblSimAccept.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSimAccept.AutoSize = True
        Me.lblSimAccept.Location = New System.Drawing.Point(695, 17)
        Me.lblSimAccept.Name = "lblSimAccept"
        Me.lblSimAccept.Size = New System.Drawing.Size(160, 13)
        Me.lblSimAccept.TabIndex = 1
        Me.lblSimAccept.Text = "% maximal de similarité accepté :"
        Me.ToolTip1.SetToolTip(Me.lblSimAccept, "Pourcentage global (sur la totalité du spin) acceptable en matière de similarité")
        '
        'ctxMenu
        '
        Me.ctxMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuAnnuler, Me.ToolStripMenuRetablir, Me.ToolStripSeparator2, Me.CopierToolStripMenuItem, Me.CollerToolStripMenuItem, Me.CouperToolStripMenuItem, Me.ToolStripSeparator1, Me.ToolStripMenuRechercher, Me.ToolStripMenuRemplacer, Me.ToolStripMenuItem1, Me.SynonymesToolStripMenuItem, Me.sepLast})
        Me.ctxMenu.Name = "ContextMenuStrip1"
        Me.ctxMenu.Size = New System.Drawing.Size(174, 204)
        '
        'ToolStripMenuAnnuler
        '
        Me.ToolStripMenuAnnuler.Name = "ToolStripMenuAnnuler"
        Me.ToolStripMenuAnnuler.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.ToolStripMenuAnnuler.Size = New System.Drawing.Size(173, 22)
        Me.ToolStripMenuAnnuler.Text = "Annuler"
        '
        'ToolStripMenuRetablir
        '
        Me.ToolStripMenuRetablir.Name = "ToolStripMenuRetablir"
        Me.ToolStripMenuRetablir.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.ToolStripMenuRetablir.Size = New System.Drawing.Size(173, 22)
        Me.ToolStripMenuRetablir.Text = "Rétablir"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(170, 6)
        '
        'CopierToolStripMenuItem
        '
        Me.CopierToolStripMenuItem.Name = "CopierToolStripMenuItem"
        Me.CopierToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopierToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.CopierToolStripMenuItem.Text = "Copier"
        '
        'CollerToolStripMenuItem
        '
        Me.CollerToolStripMenuItem.Name = "CollerToolStripMenuItem"
        Me.CollerToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.CollerToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.CollerToolStripMenuItem.Text = "Coller"
        '
        'CouperToolStripMenuItem
        '
        Me.CouperToolStripMenuItem.Name = "CouperToolStripMenuItem"
        Me.CouperToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CouperToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.CouperToolStripMenuItem.Text = "Couper"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(170, 6)
        '
        'ToolStripMenuRechercher
        '
        Me.ToolStripMenuRechercher.Name = "ToolStripMenuRechercher"
        Me.ToolStripMenuRechercher.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.ToolStripMenuRechercher.Size = New System.Drawing.Size(173, 22)
        Me.ToolStripMenuRechercher.Text = "Rechercher"
        '
        'ToolStripMenuRemplacer
        '
        Me.ToolStripMenuRemplacer.Name = "ToolStripMenuRemplacer"
        Me.ToolStripMenuRemplacer.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.ToolStripMenuRemplacer.Size = New System.Drawing.Size(173, 22)
        Me.ToolStripMenuRemplacer.Text = "Remplacer"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(170, 6)
        '
        'SynonymesToolStripMenuItem
        '
        Me.SynonymesToolStripMenuItem.Name = "SynonymesToolStripMenuItem"
        Me.SynonymesToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.SynonymesToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.SynonymesToolStripMenuItem.Text = "Synonymes..."
        '
        'sepLast
        '
        Me.sepLast.Name = "sepLast"
        Me.sepLast.Size = New System.Drawing.Size(170, 6)
        '
        'sfdFichier
        '
        Me.sfdFichier.DefaultExt = "txt"
        Me.sfdFichier.Filter = "Fichiers texte|*.txt|Tous les fichiers|*.*"
        Me.sfdFichier.Title = "Fichier texte contenant les spins"
        '
        'sfdVarFichier
        '
        Me.sfdVarFichier.DefaultExt = "txt"
        Me.sfdVarFichier.Filter = "Fichiers texte|*.txt|Tous les fichiers|*.*"
        Me.sfdVarFichier.Title = "Fichier texte contenant les spins"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.tabTrait)
        Me.SplitContainer1.Size = New System.Drawing.Size(971, 526)
        Me.SplitContainer1.SplitterDistance = 325
        Me.SplitContainer1.TabIndex = 7
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.chkWord)
        Me.GroupBox1.Controls.Add(Me.txtSpin)
        Me.GroupBox1.Controls.Add(Me.lblEtat)
        Me.GroupBox1.Controls.Add(Me.chkModeSynonyme)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtNom)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(947, 301)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Définition du master"
        '
        'chkWord
        '
        Me.chkWord.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkWord.AutoSize = True
        Me.chkWord.Enabled = False
        Me.chkWord.Location = New System.Drawing.Point(220, 278)
        Me.chkWord.Name = "chkWord"
        Me.chkWord.Size = New System.Drawing.Size(86, 17)
        Me.chkWord.TabIndex = 8
        Me.chkWord.Text = "Utiliser Word"
        Me.chkWord.UseVisualStyleBackColor = True
        Me.chkWord.Visible = False
        '
        'txtSpin
        '
        Me.txtSpin.AllowSeveralTextStyleDrawing = True
        Me.txtSpin.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSpin.AutoIndent = False
        Me.txtSpin.AutoScrollMinSize = New System.Drawing.Size(0, 15)
        Me.txtSpin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtSpin.CommentPrefix = ""
        Me.txtSpin.ContextMenuStrip = Me.ctxMenu
        Me.txtSpin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSpin.LeftBracket = Global.Microsoft.VisualBasic.ChrW(123)
        Me.txtSpin.LeftBracket2 = Global.Microsoft.VisualBasic.ChrW(91)
        Me.txtSpin.Location = New System.Drawing.Point(91, 50)
        Me.txtSpin.Name = "txtSpin"
        Me.txtSpin.RightBracket = Global.Microsoft.VisualBasic.ChrW(125)
        Me.txtSpin.RightBracket2 = Global.Microsoft.VisualBasic.ChrW(93)
        Me.txtSpin.ShowLineNumbers = False
        Me.txtSpin.Size = New System.Drawing.Size(846, 222)
        Me.txtSpin.TabIndex = 7
        Me.txtSpin.WordWrap = True
        '
        'lblEtat
        '
        Me.lblEtat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEtat.ForeColor = System.Drawing.Color.Red
        Me.lblEtat.Location = New System.Drawing.Point(732, 278)
        Me.lblEtat.Name = "lblEtat"
        Me.lblEtat.Size = New System.Drawing.Size(205, 18)
        Me.lblEtat.TabIndex = 6
        Me.lblEtat.Text = "Aucun texte à spinner"
        Me.lblEtat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkModeSynonyme
        '
        Me.chkModeSynonyme.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkModeSynonyme.AutoSize = True
        Me.chkModeSynonyme.Location = New System.Drawing.Point(91, 278)
        Me.chkModeSynonyme.Name = "chkModeSynonyme"
        Me.chkModeSynonyme.Size = New System.Drawing.Size(123, 17)
        Me.chkModeSynonyme.TabIndex = 5
        Me.chkModeSynonyme.TabStop = False
        Me.chkModeSynonyme.Text = "Assistant synonymes"
        Me.chkModeSynonyme.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nom du projet :"
        '
        'txtNom
        '
        Me.txtNom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNom.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNom.Location = New System.Drawing.Point(91, 24)
        Me.txtNom.MaxLength = 80
        Me.txtNom.Name = "txtNom"
        Me.txtNom.Size = New System.Drawing.Size(846, 21)
        Me.txtNom.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Masterspin :"
        '
        'tabTrait
        '
        Me.tabTrait.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabTrait.Controls.Add(Me.tabSpinUnit)
        Me.tabTrait.Controls.Add(Me.tabSpinSérie)
        Me.tabTrait.Controls.Add(Me.tabSpinVariable)
        Me.tabTrait.Controls.Add(Me.tabHisto)
        Me.tabTrait.Controls.Add(Me.tabParam)
        Me.tabTrait.Location = New System.Drawing.Point(12, 3)
        Me.tabTrait.Name = "tabTrait"
        Me.tabTrait.SelectedIndex = 0
        Me.tabTrait.Size = New System.Drawing.Size(947, 182)
        Me.tabTrait.TabIndex = 7
        '
        'tabSpinUnit
        '
        Me.tabSpinUnit.Controls.Add(Me.chkCopieAuto)
        Me.tabSpinUnit.Controls.Add(Me.cmdSpin)
        Me.tabSpinUnit.Controls.Add(Me.txtResult)
        Me.tabSpinUnit.Location = New System.Drawing.Point(4, 22)
        Me.tabSpinUnit.Name = "tabSpinUnit"
        Me.tabSpinUnit.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSpinUnit.Size = New System.Drawing.Size(939, 156)
        Me.tabSpinUnit.TabIndex = 0
        Me.tabSpinUnit.Text = "Spin unitaire"
        Me.tabSpinUnit.UseVisualStyleBackColor = True
        '
        'chkCopieAuto
        '
        Me.chkCopieAuto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkCopieAuto.AutoSize = True
        Me.chkCopieAuto.Location = New System.Drawing.Point(6, 131)
        Me.chkCopieAuto.Name = "chkCopieAuto"
        Me.chkCopieAuto.Size = New System.Drawing.Size(243, 17)
        Me.chkCopieAuto.TabIndex = 7
        Me.chkCopieAuto.Text = "Copier automatiquement dans le presse-papier"
        Me.chkCopieAuto.UseVisualStyleBackColor = True
        '
        'cmdSpin
        '
        Me.cmdSpin.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSpin.Location = New System.Drawing.Point(754, 127)
        Me.cmdSpin.Name = "cmdSpin"
        Me.cmdSpin.Size = New System.Drawing.Size(179, 24)
        Me.cmdSpin.TabIndex = 6
        Me.cmdSpin.Text = "Calculer un spin !"
        Me.cmdSpin.UseVisualStyleBackColor = True
        '
        'txtResult
        '
        Me.txtResult.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtResult.ContextMenuStrip = Me.ctxHisto
        Me.txtResult.Location = New System.Drawing.Point(6, 6)
        Me.txtResult.Multiline = True
        Me.txtResult.Name = "txtResult"
        Me.txtResult.Size = New System.Drawing.Size(927, 114)
        Me.txtResult.TabIndex = 5
        '
        'tabSpinSérie
        '
        Me.tabSpinSérie.Controls.Add(Me.chk1Fichier1Spin)
        Me.tabSpinSérie.Controls.Add(Me.prgResultSérie)
        Me.tabSpinSérie.Controls.Add(Me.cmdSpinSérie)
        Me.tabSpinSérie.Controls.Add(Me.cmdFichier)
        Me.tabSpinSérie.Controls.Add(Me.txtFichier)
        Me.tabSpinSérie.Controls.Add(Me.nudNbSpins)
        Me.tabSpinSérie.Controls.Add(Me.Label7)
        Me.tabSpinSérie.Controls.Add(Me.chkDansFichier)
        Me.tabSpinSérie.Controls.Add(Me.txtResultSérie)
        Me.tabSpinSérie.Controls.Add(Me.chkViderHistoSérie)
        Me.tabSpinSérie.Controls.Add(Me.cmdStopSérie)
        Me.tabSpinSérie.Location = New System.Drawing.Point(4, 22)
        Me.tabSpinSérie.Name = "tabSpinSérie"
        Me.tabSpinSérie.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSpinSérie.Size = New System.Drawing.Size(939, 156)
        Me.tabSpinSérie.TabIndex = 3
        Me.tabSpinSérie.Text = "Spin en série"
        Me.tabSpinSérie.UseVisualStyleBackColor = True
        '
        'prgResultSérie
        '
        Me.prgResultSérie.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.prgResultSérie.Location = New System.Drawing.Point(9, 129)
        Me.prgResultSérie.Name = "prgResultSérie"
        Me.prgResultSérie.Size = New System.Drawing.Size(247, 22)
        Me.prgResultSérie.TabIndex = 13
        Me.prgResultSérie.Visible = False
        '
        'cmdSpinSérie
        '
        Me.cmdSpinSérie.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSpinSérie.Location = New System.Drawing.Point(380, 127)
        Me.cmdSpinSérie.Name = "cmdSpinSérie"
        Me.cmdSpinSérie.Size = New System.Drawing.Size(554, 24)
        Me.cmdSpinSérie.TabIndex = 12
        Me.cmdSpinSérie.Text = "Calculer les spins !"
        Me.cmdSpinSérie.UseVisualStyleBackColor = True
        '
        'cmdFichier
        '
        Me.cmdFichier.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFichier.AutoSize = True
        Me.cmdFichier.Enabled = False
        Me.cmdFichier.Image = CType(resources.GetObject("cmdFichier.Image"), System.Drawing.Image)
        Me.cmdFichier.Location = New System.Drawing.Point(910, 100)
        Me.cmdFichier.Name = "cmdFichier"
        Me.cmdFichier.Size = New System.Drawing.Size(24, 24)
        Me.cmdFichier.TabIndex = 11
        Me.cmdFichier.Text = " "
        Me.cmdFichier.UseVisualStyleBackColor = True
        '
        'txtFichier
        '
        Me.txtFichier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFichier.Enabled = False
        Me.txtFichier.Location = New System.Drawing.Point(381, 102)
        Me.txtFichier.Name = "txtFichier"
        Me.txtFichier.Size = New System.Drawing.Size(527, 20)
        Me.txtFichier.TabIndex = 10
        '
        'nudNbSpins
        '
        Me.nudNbSpins.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.nudNbSpins.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudNbSpins.Location = New System.Drawing.Point(167, 104)
        Me.nudNbSpins.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudNbSpins.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudNbSpins.Name = "nudNbSpins"
        Me.nudNbSpins.Size = New System.Drawing.Size(63, 20)
        Me.nudNbSpins.TabIndex = 9
        Me.nudNbSpins.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudNbSpins.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 106)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(155, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Nombre de versions à générer :"
        '
        'chkDansFichier
        '
        Me.chkDansFichier.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkDansFichier.AutoSize = True
        Me.chkDansFichier.Location = New System.Drawing.Point(265, 105)
        Me.chkDansFichier.Name = "chkDansFichier"
        Me.chkDansFichier.Size = New System.Drawing.Size(110, 17)
        Me.chkDansFichier.TabIndex = 7
        Me.chkDansFichier.Text = "Générer un fichier"
        Me.chkDansFichier.UseVisualStyleBackColor = True
        '
        'txtResultSérie
        '
        Me.txtResultSérie.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtResultSérie.Location = New System.Drawing.Point(6, 6)
        Me.txtResultSérie.Multiline = True
        Me.txtResultSérie.Name = "txtResultSérie"
        Me.txtResultSérie.Size = New System.Drawing.Size(927, 88)
        Me.txtResultSérie.TabIndex = 6
        '
        'chkViderHistoSérie
        '
        Me.chkViderHistoSérie.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkViderHistoSérie.AutoSize = True
        Me.chkViderHistoSérie.Location = New System.Drawing.Point(6, 133)
        Me.chkViderHistoSérie.Name = "chkViderHistoSérie"
        Me.chkViderHistoSérie.Size = New System.Drawing.Size(224, 17)
        Me.chkViderHistoSérie.TabIndex = 15
        Me.chkViderHistoSérie.Text = "Vider l'historique avant chaque génération"
        Me.chkViderHistoSérie.UseVisualStyleBackColor = True
        '
        'cmdStopSérie
        '
        Me.cmdStopSérie.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdStopSérie.Location = New System.Drawing.Point(380, 127)
        Me.cmdStopSérie.Name = "cmdStopSérie"
        Me.cmdStopSérie.Size = New System.Drawing.Size(553, 24)
        Me.cmdStopSérie.TabIndex = 17
        Me.cmdStopSérie.Text = "Arrêter la génération en cours..."
        Me.cmdStopSérie.UseVisualStyleBackColor = True
        Me.cmdStopSérie.Visible = False
        '
        'tabSpinVariable
        '
        Me.tabSpinVariable.Controls.Add(Me.chkVar1fichier1spin)
        Me.tabSpinVariable.Controls.Add(Me.cmdVarFichier)
        Me.tabSpinVariable.Controls.Add(Me.txtVarFichier)
        Me.tabSpinVariable.Controls.Add(Me.chkVarFichier)
        Me.tabSpinVariable.Controls.Add(Me.lnkVarImporter)
        Me.tabSpinVariable.Controls.Add(Me.prgVar)
        Me.tabSpinVariable.Controls.Add(Me.chkVarVidage)
        Me.tabSpinVariable.Controls.Add(Me.cmdSpinVar)
        Me.tabSpinVariable.Controls.Add(Me.grdVar)
        Me.tabSpinVariable.Controls.Add(Me.cmdStopVar)
        Me.tabSpinVariable.Location = New System.Drawing.Point(4, 22)
        Me.tabSpinVariable.Name = "tabSpinVariable"
        Me.tabSpinVariable.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSpinVariable.Size = New System.Drawing.Size(939, 156)
        Me.tabSpinVariable.TabIndex = 4
        Me.tabSpinVariable.Text = "Spin paramétré"
        Me.tabSpinVariable.UseVisualStyleBackColor = True
        '
        'cmdVarFichier
        '
        Me.cmdVarFichier.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdVarFichier.AutoSize = True
        Me.cmdVarFichier.Enabled = False
        Me.cmdVarFichier.Image = CType(resources.GetObject("cmdVarFichier.Image"), System.Drawing.Image)
        Me.cmdVarFichier.Location = New System.Drawing.Point(910, 100)
        Me.cmdVarFichier.Name = "cmdVarFichier"
        Me.cmdVarFichier.Size = New System.Drawing.Size(24, 24)
        Me.cmdVarFichier.TabIndex = 22
        Me.cmdVarFichier.Text = " "
        Me.cmdVarFichier.UseVisualStyleBackColor = True
        '
        'txtVarFichier
        '
        Me.txtVarFichier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVarFichier.Enabled = False
        Me.txtVarFichier.Location = New System.Drawing.Point(381, 102)
        Me.txtVarFichier.Name = "txtVarFichier"
        Me.txtVarFichier.Size = New System.Drawing.Size(527, 20)
        Me.txtVarFichier.TabIndex = 21
        '
        'chkVarFichier
        '
        Me.chkVarFichier.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkVarFichier.AutoSize = True
        Me.chkVarFichier.Location = New System.Drawing.Point(265, 105)
        Me.chkVarFichier.Name = "chkVarFichier"
        Me.chkVarFichier.Size = New System.Drawing.Size(110, 17)
        Me.chkVarFichier.TabIndex = 20
        Me.chkVarFichier.Text = "Générer un fichier"
        Me.chkVarFichier.UseVisualStyleBackColor = True
        '
        'lnkVarImporter
        '
        Me.lnkVarImporter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkVarImporter.AutoSize = True
        Me.lnkVarImporter.Location = New System.Drawing.Point(6, 106)
        Me.lnkVarImporter.Name = "lnkVarImporter"
        Me.lnkVarImporter.Size = New System.Drawing.Size(205, 13)
        Me.lnkVarImporter.TabIndex = 16
        Me.lnkVarImporter.TabStop = True
        Me.lnkVarImporter.Text = "Importer / saisir les définitions de variables"
        '
        'prgVar
        '
        Me.prgVar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.prgVar.Location = New System.Drawing.Point(9, 129)
        Me.prgVar.Name = "prgVar"
        Me.prgVar.Size = New System.Drawing.Size(247, 22)
        Me.prgVar.TabIndex = 15
        Me.prgVar.Visible = False
        '
        'chkVarVidage
        '
        Me.chkVarVidage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkVarVidage.AutoSize = True
        Me.chkVarVidage.Location = New System.Drawing.Point(6, 133)
        Me.chkVarVidage.Name = "chkVarVidage"
        Me.chkVarVidage.Size = New System.Drawing.Size(224, 17)
        Me.chkVarVidage.TabIndex = 14
        Me.chkVarVidage.Text = "Vider l'historique avant chaque génération"
        Me.chkVarVidage.UseVisualStyleBackColor = True
        '
        'cmdSpinVar
        '
        Me.cmdSpinVar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSpinVar.Enabled = False
        Me.cmdSpinVar.Location = New System.Drawing.Point(380, 127)
        Me.cmdSpinVar.Name = "cmdSpinVar"
        Me.cmdSpinVar.Size = New System.Drawing.Size(554, 24)
        Me.cmdSpinVar.TabIndex = 13
        Me.cmdSpinVar.Text = "Calculer les spins !"
        Me.cmdSpinVar.UseVisualStyleBackColor = True
        '
        'grdVar
        '
        Me.grdVar.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grdVar.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.grdVar.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdVar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdVar.GridColor = System.Drawing.SystemColors.ControlLight
        Me.grdVar.Location = New System.Drawing.Point(6, 6)
        Me.grdVar.Name = "grdVar"
        Me.grdVar.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdVar.Size = New System.Drawing.Size(927, 89)
        Me.grdVar.TabIndex = 0
        '
        'cmdStopVar
        '
        Me.cmdStopVar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdStopVar.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.cmdStopVar.Location = New System.Drawing.Point(379, 127)
        Me.cmdStopVar.Name = "cmdStopVar"
        Me.cmdStopVar.Size = New System.Drawing.Size(554, 24)
        Me.cmdStopVar.TabIndex = 24
        Me.cmdStopVar.Text = "Arrêter la génération en cours"
        Me.cmdStopVar.UseVisualStyleBackColor = True
        '
        'tabHisto
        '
        Me.tabHisto.Controls.Add(Me.lblStatsHisto)
        Me.tabHisto.Controls.Add(Me.lnkHistoExporter)
        Me.tabHisto.Controls.Add(Me.lnkHistoClear)
        Me.tabHisto.Controls.Add(Me.grdHisto)
        Me.tabHisto.Location = New System.Drawing.Point(4, 22)
        Me.tabHisto.Name = "tabHisto"
        Me.tabHisto.Padding = New System.Windows.Forms.Padding(3)
        Me.tabHisto.Size = New System.Drawing.Size(939, 156)
        Me.tabHisto.TabIndex = 1
        Me.tabHisto.Text = "Historique"
        Me.tabHisto.UseVisualStyleBackColor = True
        '
        'lblStatsHisto
        '
        Me.lblStatsHisto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblStatsHisto.AutoSize = True
        Me.lblStatsHisto.Location = New System.Drawing.Point(2, 140)
        Me.lblStatsHisto.Name = "lblStatsHisto"
        Me.lblStatsHisto.Size = New System.Drawing.Size(86, 13)
        Me.lblStatsHisto.TabIndex = 3
        Me.lblStatsHisto.Text = "Aucun historique"
        '
        'lnkHistoExporter
        '
        Me.lnkHistoExporter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkHistoExporter.AutoSize = True
        Me.lnkHistoExporter.Enabled = False
        Me.lnkHistoExporter.Location = New System.Drawing.Point(798, 140)
        Me.lnkHistoExporter.Name = "lnkHistoExporter"
        Me.lnkHistoExporter.Size = New System.Drawing.Size(46, 13)
        Me.lnkHistoExporter.TabIndex = 2
        Me.lnkHistoExporter.TabStop = True
        Me.lnkHistoExporter.Text = "Exporter"
        '
        'lnkHistoClear
        '
        Me.lnkHistoClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkHistoClear.AutoSize = True
        Me.lnkHistoClear.Enabled = False
        Me.lnkHistoClear.Location = New System.Drawing.Point(850, 140)
        Me.lnkHistoClear.Name = "lnkHistoClear"
        Me.lnkHistoClear.Size = New System.Drawing.Size(83, 13)
        Me.lnkHistoClear.TabIndex = 1
        Me.lnkHistoClear.TabStop = True
        Me.lnkHistoClear.Text = "Vider l'historique"
        '
        'grdHisto
        '
        Me.grdHisto.AllowUserToAddRows = False
        Me.grdHisto.AllowUserToDeleteRows = False
        Me.grdHisto.AllowUserToResizeColumns = False
        Me.grdHisto.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grdHisto.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.grdHisto.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdHisto.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdHisto.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdHisto.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSpin})
        Me.grdHisto.ContextMenuStrip = Me.ctxHisto
        Me.grdHisto.GridColor = System.Drawing.SystemColors.ControlLight
        Me.grdHisto.Location = New System.Drawing.Point(6, 6)
        Me.grdHisto.MultiSelect = False
        Me.grdHisto.Name = "grdHisto"
        Me.grdHisto.ReadOnly = True
        Me.grdHisto.RowHeadersVisible = False
        Me.grdHisto.Size = New System.Drawing.Size(927, 131)
        Me.grdHisto.TabIndex = 0
        '
        'colSpin
        '
        Me.colSpin.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colSpin.HeaderText = "Spin"
        Me.colSpin.Name = "colSpin"
        Me.colSpin.ReadOnly = True
        '
        'tabParam
        '
        Me.tabParam.Controls.Add(Me.nudLimitHisto)
        Me.tabParam.Controls.Add(Me.lblLimitHisto)
        Me.tabParam.Controls.Add(Me.lnkSimilarité)
        Me.tabParam.Controls.Add(Me.txtStopwords)
        Me.tabParam.Controls.Add(Me.lblStopWords)
        Me.tabParam.Controls.Add(Me.chkFiltrageStopWords)
        Me.tabParam.Controls.Add(Me.nudSimAccept)
        Me.tabParam.Controls.Add(Me.lblSimAccept)
        Me.tabParam.Controls.Add(Me.chkControleSimilaritéHisto)
        Me.tabParam.Location = New System.Drawing.Point(4, 22)
        Me.tabParam.Name = "tabParam"
        Me.tabParam.Padding = New System.Windows.Forms.Padding(3)
        Me.tabParam.Size = New System.Drawing.Size(939, 156)
        Me.tabParam.TabIndex = 2
        Me.tabParam.Text = "Préférences"
        Me.tabParam.UseVisualStyleBackColor = True
        '
        'nudLimitHisto
        '
        Me.nudLimitHisto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudLimitHisto.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudLimitHisto.Location = New System.Drawing.Point(874, 38)
        Me.nudLimitHisto.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudLimitHisto.Name = "nudLimitHisto"
        Me.nudLimitHisto.Size = New System.Drawing.Size(53, 20)
        Me.nudLimitHisto.TabIndex = 16
        Me.nudLimitHisto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLimitHisto.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'lblLimitHisto
        '
        Me.lblLimitHisto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLimitHisto.AutoSize = True
        Me.lblLimitHisto.Location = New System.Drawing.Point(695, 40)
        Me.lblLimitHisto.Name = "lblLimitHisto"
        Me.lblLimitHisto.Size = New System.Drawing.Size(151, 13)
        Me.lblLimitHisto.TabIndex = 15
        Me.lblLimitHisto.Text = "Nombre d'itérations avant arrêt"
        '
        'lnkSimilarité
        '
        Me.lnkSimilarité.AutoSize = True
        Me.lnkSimilarité.Location = New System.Drawing.Point(208, 17)
        Me.lnkSimilarité.Name = "lnkSimilarité"
        Me.lnkSimilarité.Size = New System.Drawing.Size(13, 13)
        Me.lnkSimilarité.TabIndex = 14
        Me.lnkSimilarité.TabStop = True
        Me.lnkSimilarité.Text = "?"
        '
        'txtStopwords
        '
        Me.txtStopwords.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtStopwords.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtStopwords.Enabled = False
        Me.txtStopwords.Location = New System.Drawing.Point(16, 85)
        Me.txtStopwords.MaxLength = 10000
        Me.txtStopwords.Multiline = True
        Me.txtStopwords.Name = "txtStopwords"
        Me.txtStopwords.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtStopwords.Size = New System.Drawing.Size(911, 55)
        Me.txtStopwords.TabIndex = 5
        '
        'lblStopWords
        '
        Me.lblStopWords.AutoSize = True
        Me.lblStopWords.Enabled = False
        Me.lblStopWords.Location = New System.Drawing.Point(16, 69)
        Me.lblStopWords.Name = "lblStopWords"
        Me.lblStopWords.Size = New System.Drawing.Size(63, 13)
        Me.lblStopWords.TabIndex = 4
        Me.lblStopWords.Text = "Stopwords :"
        '
        'chkFiltrageStopWords
        '
        Me.chkFiltrageStopWords.AutoSize = True
        Me.chkFiltrageStopWords.Location = New System.Drawing.Point(16, 39)
        Me.chkFiltrageStopWords.Name = "chkFiltrageStopWords"
        Me.chkFiltrageStopWords.Size = New System.Drawing.Size(256, 17)
        Me.chkFiltrageStopWords.TabIndex = 3
        Me.chkFiltrageStopWords.Text = "Filtrage des stopwords dans le calcul de similarité"
        Me.chkFiltrageStopWords.UseVisualStyleBackColor = True
        '
        'chkControleSimilaritéHisto
        '
        Me.chkControleSimilaritéHisto.AutoSize = True
        Me.chkControleSimilaritéHisto.Checked = True
        Me.chkControleSimilaritéHisto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkControleSimilaritéHisto.Location = New System.Drawing.Point(16, 16)
        Me.chkControleSimilaritéHisto.Name = "chkControleSimilaritéHisto"
        Me.chkControleSimilaritéHisto.Size = New System.Drawing.Size(191, 17)
        Me.chkControleSimilaritéHisto.TabIndex = 0
        Me.chkControleSimilaritéHisto.Text = "Contrôle de similarité sur l'historique"
        Me.chkControleSimilaritéHisto.UseVisualStyleBackColor = True
        '
        'frmSpin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(971, 526)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(613, 490)
        Me.Name = "frmSpin"
        Me.Text = "Spin"
        Me.ctxHisto.ResumeLayout(False)
        CType(Me.nudSimAccept, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxMenu.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tabTrait.ResumeLayout(False)
        Me.tabSpinUnit.ResumeLayout(False)
        Me.tabSpinUnit.PerformLayout()
        Me.tabSpinSérie.ResumeLayout(False)
        Me.tabSpinSérie.PerformLayout()
        CType(Me.nudNbSpins, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSpinVariable.ResumeLayout(False)
        Me.tabSpinVariable.PerformLayout()
        CType(Me.grdVar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabHisto.ResumeLayout(False)
        Me.tabHisto.PerformLayout()
        CType(Me.grdHisto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabParam.ResumeLayout(False)
        Me.tabParam.PerformLayout()
        CType(Me.nudLimitHisto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents sfdFichier As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ctxMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopierToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CollerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CouperToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SynonymesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxHisto As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopierHistoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sfdVarFichier As System.Windows.Forms.SaveFileDialog
    Friend WithEvents sepLast As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuRechercher As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuRemplacer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuAnnuler As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuRetablir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkWord As System.Windows.Forms.CheckBox
    Friend WithEvents txtSpin As FastColoredTextBoxNS.FastColoredTextBox
    Friend WithEvents lblEtat As System.Windows.Forms.Label
    Friend WithEvents chkModeSynonyme As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNom As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tabTrait As System.Windows.Forms.TabControl
    Friend WithEvents tabSpinUnit As System.Windows.Forms.TabPage
    Friend WithEvents chkCopieAuto As System.Windows.Forms.CheckBox
    Friend WithEvents cmdSpin As System.Windows.Forms.Button
    Friend WithEvents txtResult As System.Windows.Forms.TextBox
    Friend WithEvents tabSpinSérie As System.Windows.Forms.TabPage
    Friend WithEvents chk1Fichier1Spin As System.Windows.Forms.CheckBox
    Friend WithEvents prgResultSérie As System.Windows.Forms.ProgressBar
    Friend WithEvents cmdSpinSérie As System.Windows.Forms.Button
    Friend WithEvents cmdFichier As System.Windows.Forms.Button
    Friend WithEvents txtFichier As System.Windows.Forms.TextBox
    Friend WithEvents nudNbSpins As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkDansFichier As System.Windows.Forms.CheckBox
    Friend WithEvents txtResultSérie As System.Windows.Forms.TextBox
    Friend WithEvents chkViderHistoSérie As System.Windows.Forms.CheckBox
    Friend WithEvents cmdStopSérie As System.Windows.Forms.Button
    Friend WithEvents tabSpinVariable As System.Windows.Forms.TabPage
    Friend WithEvents chkVar1fichier1spin As System.Windows.Forms.CheckBox
    Friend WithEvents cmdVarFichier As System.Windows.Forms.Button
    Friend WithEvents txtVarFichier As System.Windows.Forms.TextBox
    Friend WithEvents chkVarFichier As System.Windows.Forms.CheckBox
    Friend WithEvents lnkVarImporter As System.Windows.Forms.LinkLabel
    Friend WithEvents prgVar As System.Windows.Forms.ProgressBar
    Friend WithEvents chkVarVidage As System.Windows.Forms.CheckBox
    Friend WithEvents cmdSpinVar As System.Windows.Forms.Button
    Friend WithEvents grdVar As System.Windows.Forms.DataGridView
    Friend WithEvents cmdStopVar As System.Windows.Forms.Button
    Friend WithEvents tabHisto As System.Windows.Forms.TabPage
    Friend WithEvents lblStatsHisto As System.Windows.Forms.Label
    Friend WithEvents lnkHistoExporter As System.Windows.Forms.LinkLabel
    Friend WithEvents lnkHistoClear As System.Windows.Forms.LinkLabel
    Friend WithEvents grdHisto As System.Windows.Forms.DataGridView
    Friend WithEvents colSpin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tabParam As System.Windows.Forms.TabPage
    Friend WithEvents nudLimitHisto As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLimitHisto As System.Windows.Forms.Label
    Friend WithEvents lnkSimilarité As System.Windows.Forms.LinkLabel
    Friend WithEvents txtStopwords As System.Windows.Forms.TextBox
    Friend WithEvents lblStopWords As System.Windows.Forms.Label
    Friend WithEvents chkFiltrageStopWords As System.Windows.Forms.CheckBox
    Friend WithEvents nudSimAccept As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSimAccept As System.Windows.Forms.Label
    Friend WithEvents chkControleSimilaritéHisto As System.Windows.Forms.CheckBox

End Class
