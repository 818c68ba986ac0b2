<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSpinning
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSpinning))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FichierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NouveauProjetDeSpinToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OuvrirUnProjetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnregistrerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnregistrerSousToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FermerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PréférencesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.OldFic1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OldFic2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OldFic3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OldFic4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OldFic5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OldFic6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OldFic7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OldFic8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepOldFic = New System.Windows.Forms.ToolStripSeparator()
        Me.QuitterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FenêtreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToutFermerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MosaïqueToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MosaïqueHorizontaleMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuSepFen = New System.Windows.Forms.ToolStripSeparator()
        Me.AideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÀProposToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ChangelogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RechercherLesMisesÀJourToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ofdProjet = New System.Windows.Forms.OpenFileDialog()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FichierToolStripMenuItem, Me.FenêtreToolStripMenuItem, Me.AideToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1018, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FichierToolStripMenuItem
        '
        Me.FichierToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NouveauProjetDeSpinToolStripMenuItem, Me.OuvrirUnProjetToolStripMenuItem, Me.EnregistrerToolStripMenuItem, Me.EnregistrerSousToolStripMenuItem, Me.FermerToolStripMenuItem, Me.ToolStripMenuItem1, Me.PréférencesToolStripMenuItem, Me.ToolStripSeparator1, Me.OldFic1, Me.OldFic2, Me.OldFic3, Me.OldFic4, Me.OldFic5, Me.OldFic6, Me.OldFic7, Me.OldFic8, Me.sepOldFic, Me.QuitterToolStripMenuItem})
        Me.FichierToolStripMenuItem.Name = "FichierToolStripMenuItem"
        Me.FichierToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.FichierToolStripMenuItem.Text = "&Fichier"
        '
        'NouveauProjetDeSpinToolStripMenuItem
        '
        Me.NouveauProjetDeSpinToolStripMenuItem.Image = CType(resources.GetObject("NouveauProjetDeSpinToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NouveauProjetDeSpinToolStripMenuItem.Name = "NouveauProjetDeSpinToolStripMenuItem"
        Me.NouveauProjetDeSpinToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NouveauProjetDeSpinToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.NouveauProjetDeSpinToolStripMenuItem.Text = "&Nouveau projet de spin"
        '
        'OuvrirUnProjetToolStripMenuItem
        '
        Me.OuvrirUnProjetToolStripMenuItem.Image = CType(resources.GetObject("OuvrirUnProjetToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OuvrirUnProjetToolStripMenuItem.Name = "OuvrirUnProjetToolStripMenuItem"
        Me.OuvrirUnProjetToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OuvrirUnProjetToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.OuvrirUnProjetToolStripMenuItem.Text = "&Ouvrir"
        '
        'EnregistrerToolStripMenuItem
        '
        Me.EnregistrerToolStripMenuItem.Enabled = False
        Me.EnregistrerToolStripMenuItem.Image = CType(resources.GetObject("EnregistrerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EnregistrerToolStripMenuItem.Name = "EnregistrerToolStripMenuItem"
        Me.EnregistrerToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.EnregistrerToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.EnregistrerToolStripMenuItem.Text = "&Enregistrer"
        '
        'EnregistrerSousToolStripMenuItem
        '
        Me.EnregistrerSousToolStripMenuItem.Enabled = False
        Me.EnregistrerSousToolStripMenuItem.Image = CType(resources.GetObject("EnregistrerSousToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EnregistrerSousToolStripMenuItem.Name = "EnregistrerSousToolStripMenuItem"
        Me.EnregistrerSousToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.EnregistrerSousToolStripMenuItem.Text = "Enregistrer &sous..."
        '
        'FermerToolStripMenuItem
        '
        Me.FermerToolStripMenuItem.Enabled = False
        Me.FermerToolStripMenuItem.Name = "FermerToolStripMenuItem"
        Me.FermerToolStripMenuItem.ShortcutKeyDisplayString = "CTRL+F"
        Me.FermerToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FermerToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.FermerToolStripMenuItem.Text = "&Fermer"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(237, 6)
        '
        'PréférencesToolStripMenuItem
        '
        Me.PréférencesToolStripMenuItem.Image = CType(resources.GetObject("PréférencesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PréférencesToolStripMenuItem.Name = "PréférencesToolStripMenuItem"
        Me.PréférencesToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.PréférencesToolStripMenuItem.Text = "&Préférences..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(237, 6)
        '
        'OldFic1
        '
        Me.OldFic1.Name = "OldFic1"
        Me.OldFic1.Size = New System.Drawing.Size(240, 22)
        Me.OldFic1.Text = "ToolStripMenuItem12"
        Me.OldFic1.Visible = False
        '
        'OldFic2
        '
        Me.OldFic2.Name = "OldFic2"
        Me.OldFic2.Size = New System.Drawing.Size(240, 22)
        Me.OldFic2.Text = "ToolStripMenuItem11"
        Me.OldFic2.Visible = False
        '
        'OldFic3
        '
        Me.OldFic3.Name = "OldFic3"
        Me.OldFic3.Size = New System.Drawing.Size(240, 22)
        Me.OldFic3.Text = "ToolStripMenuItem10"
        Me.OldFic3.Visible = False
        '
        'OldFic4
        '
        Me.OldFic4.Name = "OldFic4"
        Me.OldFic4.Size = New System.Drawing.Size(240, 22)
        Me.OldFic4.Text = "ToolStripMenuItem9"
        Me.OldFic4.Visible = False
        '
        'OldFic5
        '
        Me.OldFic5.Name = "OldFic5"
        Me.OldFic5.Size = New System.Drawing.Size(240, 22)
        Me.OldFic5.Text = "ToolStripMenuItem8"
        Me.OldFic5.Visible = False
        '
        'OldFic6
        '
        Me.OldFic6.Name = "OldFic6"
        Me.OldFic6.Size = New System.Drawing.Size(240, 22)
        Me.OldFic6.Text = "ToolStripMenuItem7"
        Me.OldFic6.Visible = False
        '
        'OldFic7
        '
        Me.OldFic7.Name = "OldFic7"
        Me.OldFic7.Size = New System.Drawing.Size(240, 22)
        Me.OldFic7.Text = "ToolStripMenuItem6"
        Me.OldFic7.Visible = False
        '
        'OldFic8
        '
        Me.OldFic8.Name = "OldFic8"
        Me.OldFic8.Size = New System.Drawing.Size(240, 22)
        Me.OldFic8.Text = "ToolStripMenuItem4"
        Me.OldFic8.Visible = False
        '
        'sepOldFic
        '
        Me.sepOldFic.Name = "sepOldFic"
        Me.sepOldFic.Size = New System.Drawing.Size(237, 6)
        Me.sepOldFic.Visible = False
        '
        'QuitterToolStripMenuItem
        '
        Me.QuitterToolStripMenuItem.Name = "QuitterToolStripMenuItem"
        Me.QuitterToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.QuitterToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.QuitterToolStripMenuItem.Text = "&Quitter"
        '
        'FenêtreToolStripMenuItem
        '
        Me.FenêtreToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToutFermerToolStripMenuItem, Me.ToolStripMenuItem5, Me.CascadeToolStripMenuItem, Me.MosaïqueToolStripMenuItem, Me.MosaïqueHorizontaleMenuItem, Me.toolStripMenuSepFen})
        Me.FenêtreToolStripMenuItem.Name = "FenêtreToolStripMenuItem"
        Me.FenêtreToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.FenêtreToolStripMenuItem.Text = "Fenê&tre"
        '
        'ToutFermerToolStripMenuItem
        '
        Me.ToutFermerToolStripMenuItem.Image = CType(resources.GetObject("ToutFermerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ToutFermerToolStripMenuItem.Name = "ToutFermerToolStripMenuItem"
        Me.ToutFermerToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.ToutFermerToolStripMenuItem.Text = "Tout fermer"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(185, 6)
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Image = CType(resources.GetObject("CascadeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.CascadeToolStripMenuItem.Text = "Cascade"
        '
        'MosaïqueToolStripMenuItem
        '
        Me.MosaïqueToolStripMenuItem.Image = CType(resources.GetObject("MosaïqueToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MosaïqueToolStripMenuItem.Name = "MosaïqueToolStripMenuItem"
        Me.MosaïqueToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.MosaïqueToolStripMenuItem.Text = "Mosaïque verticale"
        '
        'MosaïqueHorizontaleMenuItem
        '
        Me.MosaïqueHorizontaleMenuItem.Image = CType(resources.GetObject("MosaïqueHorizontaleMenuItem.Image"), System.Drawing.Image)
        Me.MosaïqueHorizontaleMenuItem.Name = "MosaïqueHorizontaleMenuItem"
        Me.MosaïqueHorizontaleMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.MosaïqueHorizontaleMenuItem.Text = "Mosaïque horizontale"
        '
        'toolStripMenuSepFen
        '
        Me.toolStripMenuSepFen.Name = "toolStripMenuSepFen"
        Me.toolStripMenuSepFen.Size = New System.Drawing.Size(185, 6)
        Me.toolStripMenuSepFen.Visible = False
        '
        'AideToolStripMenuItem
        '
        Me.AideToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ÀProposToolStripMenuItem, Me.ToolStripSeparator2, Me.ChangelogToolStripMenuItem, Me.RechercherLesMisesÀJourToolStripMenuItem})
        Me.AideToolStripMenuItem.Name = "AideToolStripMenuItem"
        Me.AideToolStripMenuItem.Size = New System.Drawing.Size(24, 20)
        Me.AideToolStripMenuItem.Text = "?"
        '
        'ÀProposToolStripMenuItem
        '
        Me.ÀProposToolStripMenuItem.Image = CType(resources.GetObject("ÀProposToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ÀProposToolStripMenuItem.Name = "ÀProposToolStripMenuItem"
        Me.ÀProposToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.ÀProposToolStripMenuItem.Text = "À propos..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(213, 6)
        '
        'ChangelogToolStripMenuItem
        '
        Me.ChangelogToolStripMenuItem.Name = "ChangelogToolStripMenuItem"
        Me.ChangelogToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.ChangelogToolStripMenuItem.Text = "Changelog"
        '
        'RechercherLesMisesÀJourToolStripMenuItem
        '
        Me.RechercherLesMisesÀJourToolStripMenuItem.Image = CType(resources.GetObject("RechercherLesMisesÀJourToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RechercherLesMisesÀJourToolStripMenuItem.Name = "RechercherLesMisesÀJourToolStripMenuItem"
        Me.RechercherLesMisesÀJourToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.RechercherLesMisesÀJourToolStripMenuItem.Text = "Rechercher les mises à jour"
        '
        'ofdProjet
        '
        Me.ofdProjet.DefaultExt = "spin"
        Me.ofdProjet.Filter = "Fichier projet briveLia|*.spin|Tous les fichiers|*.*"
        Me.ofdProjet.Title = "Charger un projet de spin"
        '
        'frmSpinning
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1018, 663)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmSpinning"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "briveLia - Outil de spinning"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FichierToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NouveauProjetDeSpinToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OuvrirUnProjetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FermerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents QuitterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÀProposToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnregistrerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnregistrerSousToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ofdProjet As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PréférencesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ChangelogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FenêtreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToutFermerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CascadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MosaïqueToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripMenuSepFen As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RechercherLesMisesÀJourToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MosaïqueHorizontaleMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OldFic1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OldFic2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OldFic3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OldFic4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OldFic5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OldFic6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OldFic7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OldFic8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sepOldFic As System.Windows.Forms.ToolStripSeparator

End Class
