<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImport))
        Me.txtImport = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkPremLigneTitres = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboSéparateur = New System.Windows.Forms.ComboBox()
        Me.cmdImport = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtImport
        '
        Me.txtImport.AcceptsReturn = True
        Me.txtImport.AcceptsTab = True
        Me.txtImport.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtImport.Location = New System.Drawing.Point(12, 31)
        Me.txtImport.MaxLength = 524288
        Me.txtImport.Multiline = True
        Me.txtImport.Name = "txtImport"
        Me.txtImport.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtImport.Size = New System.Drawing.Size(813, 354)
        Me.txtImport.TabIndex = 1
        Me.txtImport.WordWrap = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(606, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Collez votre sélection dans le cadre ci-dessous (si vous collez depuis Excel, pren" & _
            "dre la tabulation comme séparateur de valeurs)"
        '
        'chkPremLigneTitres
        '
        Me.chkPremLigneTitres.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkPremLigneTitres.AutoSize = True
        Me.chkPremLigneTitres.Location = New System.Drawing.Point(318, 395)
        Me.chkPremLigneTitres.Name = "chkPremLigneTitres"
        Me.chkPremLigneTitres.Size = New System.Drawing.Size(251, 17)
        Me.chkPremLigneTitres.TabIndex = 4
        Me.chkPremLigneTitres.Text = "La première ligne contient les noms de variables"
        Me.chkPremLigneTitres.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 396)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Séparateur de champs :"
        '
        'cboSéparateur
        '
        Me.cboSéparateur.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboSéparateur.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSéparateur.FormattingEnabled = True
        Me.cboSéparateur.Items.AddRange(New Object() {"<TAB> " & Global.Microsoft.VisualBasic.ChrW(9) & "Tabulation", ";" & Global.Microsoft.VisualBasic.ChrW(9) & "Point-virgule", "," & Global.Microsoft.VisualBasic.ChrW(9) & "Virgule", "#" & Global.Microsoft.VisualBasic.ChrW(9) & "Dièse", "$" & Global.Microsoft.VisualBasic.ChrW(9) & "Dollar", "|" & Global.Microsoft.VisualBasic.ChrW(9) & "Pipe", "%" & Global.Microsoft.VisualBasic.ChrW(9) & "Pourcentage"})
        Me.cboSéparateur.Location = New System.Drawing.Point(138, 393)
        Me.cboSéparateur.Name = "cboSéparateur"
        Me.cboSéparateur.Size = New System.Drawing.Size(151, 21)
        Me.cboSéparateur.TabIndex = 3
        '
        'cmdImport
        '
        Me.cmdImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImport.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdImport.Enabled = False
        Me.cmdImport.Location = New System.Drawing.Point(731, 391)
        Me.cmdImport.Name = "cmdImport"
        Me.cmdImport.Size = New System.Drawing.Size(94, 23)
        Me.cmdImport.TabIndex = 5
        Me.cmdImport.Text = "Importer"
        Me.cmdImport.UseVisualStyleBackColor = True
        '
        'frmImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(837, 424)
        Me.Controls.Add(Me.cmdImport)
        Me.Controls.Add(Me.cboSéparateur)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkPremLigneTitres)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtImport)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(692, 285)
        Me.Name = "frmImport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importation des variables"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtImport As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkPremLigneTitres As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboSéparateur As System.Windows.Forms.ComboBox
    Friend WithEvents cmdImport As System.Windows.Forms.Button
End Class
