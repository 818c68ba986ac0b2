<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExport))
        Me.nudMinCar = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudMinMots = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudMaxCar = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudMaxMots = New System.Windows.Forms.NumericUpDown()
        Me.chk1fichier1spin = New System.Windows.Forms.CheckBox()
        Me.cmdFichier = New System.Windows.Forms.Button()
        Me.txtFichier = New System.Windows.Forms.TextBox()
        Me.chkDansFichier = New System.Windows.Forms.CheckBox()
        Me.cmdExporter = New System.Windows.Forms.Button()
        Me.cmdAnnuler = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkFiltreMots = New System.Windows.Forms.CheckBox()
        Me.chkFiltreCar = New System.Windows.Forms.CheckBox()
        Me.sfdFichier = New System.Windows.Forms.SaveFileDialog()
        CType(Me.nudMinCar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMinMots, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMaxCar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMaxMots, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'nudMinCar
        '
        Me.nudMinCar.Enabled = False
        Me.nudMinCar.Location = New System.Drawing.Point(266, 24)
        Me.nudMinCar.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nudMinCar.Name = "nudMinCar"
        Me.nudMinCar.Size = New System.Drawing.Size(48, 20)
        Me.nudMinCar.TabIndex = 2
        Me.nudMinCar.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(240, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "min."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(240, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "min."
        '
        'nudMinMots
        '
        Me.nudMinMots.Enabled = False
        Me.nudMinMots.Location = New System.Drawing.Point(266, 56)
        Me.nudMinMots.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nudMinMots.Name = "nudMinMots"
        Me.nudMinMots.Size = New System.Drawing.Size(48, 20)
        Me.nudMinMots.TabIndex = 7
        Me.nudMinMots.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(320, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "max."
        '
        'nudMaxCar
        '
        Me.nudMaxCar.Enabled = False
        Me.nudMaxCar.Location = New System.Drawing.Point(349, 24)
        Me.nudMaxCar.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nudMaxCar.Name = "nudMaxCar"
        Me.nudMaxCar.Size = New System.Drawing.Size(48, 20)
        Me.nudMaxCar.TabIndex = 4
        Me.nudMaxCar.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(320, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "max."
        '
        'nudMaxMots
        '
        Me.nudMaxMots.Enabled = False
        Me.nudMaxMots.Location = New System.Drawing.Point(349, 56)
        Me.nudMaxMots.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nudMaxMots.Name = "nudMaxMots"
        Me.nudMaxMots.Size = New System.Drawing.Size(48, 20)
        Me.nudMaxMots.TabIndex = 9
        Me.nudMaxMots.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chk1fichier1spin
        '
        Me.chk1fichier1spin.AutoSize = True
        Me.chk1fichier1spin.Enabled = False
        Me.chk1fichier1spin.Location = New System.Drawing.Point(24, 167)
        Me.chk1fichier1spin.Name = "chk1fichier1spin"
        Me.chk1fichier1spin.Size = New System.Drawing.Size(93, 17)
        Me.chk1fichier1spin.TabIndex = 14
        Me.chk1fichier1spin.Text = "1 fichier / spin"
        Me.chk1fichier1spin.UseVisualStyleBackColor = True
        '
        'cmdFichier
        '
        Me.cmdFichier.AutoSize = True
        Me.cmdFichier.Enabled = False
        Me.cmdFichier.Image = CType(resources.GetObject("cmdFichier.Image"), System.Drawing.Image)
        Me.cmdFichier.Location = New System.Drawing.Point(374, 130)
        Me.cmdFichier.Name = "cmdFichier"
        Me.cmdFichier.Size = New System.Drawing.Size(24, 24)
        Me.cmdFichier.TabIndex = 13
        Me.cmdFichier.Text = " "
        Me.cmdFichier.UseVisualStyleBackColor = True
        '
        'txtFichier
        '
        Me.txtFichier.Enabled = False
        Me.txtFichier.Location = New System.Drawing.Point(140, 133)
        Me.txtFichier.Name = "txtFichier"
        Me.txtFichier.Size = New System.Drawing.Size(231, 20)
        Me.txtFichier.TabIndex = 12
        '
        'chkDansFichier
        '
        Me.chkDansFichier.AutoSize = True
        Me.chkDansFichier.Location = New System.Drawing.Point(24, 135)
        Me.chkDansFichier.Name = "chkDansFichier"
        Me.chkDansFichier.Size = New System.Drawing.Size(110, 17)
        Me.chkDansFichier.TabIndex = 11
        Me.chkDansFichier.Text = "Générer un fichier"
        Me.chkDansFichier.UseVisualStyleBackColor = True
        '
        'cmdExporter
        '
        Me.cmdExporter.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdExporter.Location = New System.Drawing.Point(134, 208)
        Me.cmdExporter.Name = "cmdExporter"
        Me.cmdExporter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExporter.Size = New System.Drawing.Size(75, 23)
        Me.cmdExporter.TabIndex = 15
        Me.cmdExporter.Text = "&Exporter"
        Me.cmdExporter.UseVisualStyleBackColor = True
        '
        'cmdAnnuler
        '
        Me.cmdAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnuler.Location = New System.Drawing.Point(215, 208)
        Me.cmdAnnuler.Name = "cmdAnnuler"
        Me.cmdAnnuler.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnuler.TabIndex = 16
        Me.cmdAnnuler.Text = "&Annuler"
        Me.cmdAnnuler.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label5.Location = New System.Drawing.Point(41, 97)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(357, 33)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Par défaut l'export est réalisé dans le presse-papier. Pour exporter dans un ou pl" & _
    "usieurs fichiers texte, utiliser les options ci-dessous."
        '
        'chkFiltreMots
        '
        Me.chkFiltreMots.AutoSize = True
        Me.chkFiltreMots.Location = New System.Drawing.Point(24, 57)
        Me.chkFiltreMots.Name = "chkFiltreMots"
        Me.chkFiltreMots.Size = New System.Drawing.Size(168, 17)
        Me.chkFiltreMots.TabIndex = 5
        Me.chkFiltreMots.Text = "Filtrer selon le nombre de mots"
        Me.chkFiltreMots.UseVisualStyleBackColor = True
        '
        'chkFiltreCar
        '
        Me.chkFiltreCar.AutoSize = True
        Me.chkFiltreCar.Location = New System.Drawing.Point(24, 25)
        Me.chkFiltreCar.Name = "chkFiltreCar"
        Me.chkFiltreCar.Size = New System.Drawing.Size(196, 17)
        Me.chkFiltreCar.TabIndex = 0
        Me.chkFiltreCar.Text = "Filtrer selon le nombre de caractères"
        Me.chkFiltreCar.UseVisualStyleBackColor = True
        '
        'sfdFichier
        '
        Me.sfdFichier.DefaultExt = "txt"
        Me.sfdFichier.Filter = "Fichiers texte|*.txt|Tous les fichiers|*.*"
        Me.sfdFichier.Title = "Fichier texte contenant les spins"
        '
        'frmExport
        '
        Me.AcceptButton = Me.cmdExporter
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdAnnuler
        Me.ClientSize = New System.Drawing.Size(425, 243)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmdAnnuler)
        Me.Controls.Add(Me.cmdExporter)
        Me.Controls.Add(Me.chk1fichier1spin)
        Me.Controls.Add(Me.cmdFichier)
        Me.Controls.Add(Me.txtFichier)
        Me.Controls.Add(Me.chkDansFichier)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.nudMaxMots)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.nudMaxCar)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.nudMinMots)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.nudMinCar)
        Me.Controls.Add(Me.chkFiltreMots)
        Me.Controls.Add(Me.chkFiltreCar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExport"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Exportation de l'historique"
        CType(Me.nudMinCar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMinMots, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMaxCar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMaxMots, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents nudMinCar As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudMinMots As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudMaxCar As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudMaxMots As System.Windows.Forms.NumericUpDown
    Friend WithEvents chk1fichier1spin As System.Windows.Forms.CheckBox
    Friend WithEvents cmdFichier As System.Windows.Forms.Button
    Friend WithEvents txtFichier As System.Windows.Forms.TextBox
    Friend WithEvents chkDansFichier As System.Windows.Forms.CheckBox
    Friend WithEvents cmdExporter As System.Windows.Forms.Button
    Friend WithEvents cmdAnnuler As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkFiltreMots As System.Windows.Forms.CheckBox
    Friend WithEvents chkFiltreCar As System.Windows.Forms.CheckBox
    Friend WithEvents sfdFichier As System.Windows.Forms.SaveFileDialog
End Class
