<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMiseAJour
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMiseAJour))
        Me.txtMAJ = New System.Windows.Forms.RichTextBox()
        Me.cmdFermer = New System.Windows.Forms.Button()
        Me.chkRappel = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'txtMAJ
        '
        Me.txtMAJ.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMAJ.BackColor = System.Drawing.SystemColors.Window
        Me.txtMAJ.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMAJ.Location = New System.Drawing.Point(12, 12)
        Me.txtMAJ.Name = "txtMAJ"
        Me.txtMAJ.ReadOnly = True
        Me.txtMAJ.Size = New System.Drawing.Size(663, 207)
        Me.txtMAJ.TabIndex = 0
        Me.txtMAJ.Text = ""
        Me.txtMAJ.WordWrap = False
        '
        'cmdFermer
        '
        Me.cmdFermer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFermer.Location = New System.Drawing.Point(600, 225)
        Me.cmdFermer.Name = "cmdFermer"
        Me.cmdFermer.Size = New System.Drawing.Size(75, 23)
        Me.cmdFermer.TabIndex = 1
        Me.cmdFermer.Text = "&Fermer"
        Me.cmdFermer.UseVisualStyleBackColor = True
        '
        'chkRappel
        '
        Me.chkRappel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkRappel.AutoSize = True
        Me.chkRappel.Location = New System.Drawing.Point(12, 229)
        Me.chkRappel.Name = "chkRappel"
        Me.chkRappel.Size = New System.Drawing.Size(240, 17)
        Me.chkRappel.TabIndex = 2
        Me.chkRappel.Text = "Rechercher les mises à jour automatiquement"
        Me.chkRappel.UseVisualStyleBackColor = True
        '
        'frmMiseAJour
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(687, 260)
        Me.Controls.Add(Me.chkRappel)
        Me.Controls.Add(Me.cmdFermer)
        Me.Controls.Add(Me.txtMAJ)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(486, 298)
        Me.Name = "frmMiseAJour"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nouvelle version disponible !"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtMAJ As System.Windows.Forms.RichTextBox
    Friend WithEvents cmdFermer As System.Windows.Forms.Button
    Friend WithEvents chkRappel As System.Windows.Forms.CheckBox
End Class
