<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSynonymes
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
        Me.lblMot = New System.Windows.Forms.Label()
        Me.lstSynonymes = New System.Windows.Forms.CheckedListBox()
        Me.chkTous = New System.Windows.Forms.CheckBox()
        Me.chkEntier = New System.Windows.Forms.CheckBox()
        Me.chkDisperser = New System.Windows.Forms.CheckBox()
        Me.lblNbDisp = New System.Windows.Forms.Label()
        Me.nudNbDisp = New System.Windows.Forms.NumericUpDown()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdAnnuler = New System.Windows.Forms.Button()
        CType(Me.nudNbDisp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMot
        '
        Me.lblMot.Location = New System.Drawing.Point(12, 9)
        Me.lblMot.Name = "lblMot"
        Me.lblMot.Size = New System.Drawing.Size(276, 30)
        Me.lblMot.TabIndex = 0
        '
        'lstSynonymes
        '
        Me.lstSynonymes.CheckOnClick = True
        Me.lstSynonymes.FormattingEnabled = True
        Me.lstSynonymes.Location = New System.Drawing.Point(12, 42)
        Me.lstSynonymes.Name = "lstSynonymes"
        Me.lstSynonymes.Size = New System.Drawing.Size(276, 154)
        Me.lstSynonymes.TabIndex = 1
        '
        'chkTous
        '
        Me.chkTous.AutoSize = True
        Me.chkTous.Location = New System.Drawing.Point(12, 206)
        Me.chkTous.Name = "chkTous"
        Me.chkTous.Size = New System.Drawing.Size(188, 17)
        Me.chkTous.TabIndex = 2
        Me.chkTous.Text = "Remplacer toutes les occurrences"
        Me.chkTous.UseVisualStyleBackColor = True
        '
        'chkEntier
        '
        Me.chkEntier.AutoSize = True
        Me.chkEntier.Enabled = False
        Me.chkEntier.Location = New System.Drawing.Point(30, 229)
        Me.chkEntier.Name = "chkEntier"
        Me.chkEntier.Size = New System.Drawing.Size(141, 17)
        Me.chkEntier.TabIndex = 3
        Me.chkEntier.Text = "Mots entiers uniquement"
        Me.chkEntier.UseVisualStyleBackColor = True
        '
        'chkDisperser
        '
        Me.chkDisperser.AutoSize = True
        Me.chkDisperser.Enabled = False
        Me.chkDisperser.Location = New System.Drawing.Point(30, 252)
        Me.chkDisperser.Name = "chkDisperser"
        Me.chkDisperser.Size = New System.Drawing.Size(232, 17)
        Me.chkDisperser.TabIndex = 4
        Me.chkDisperser.Text = "Disperser les synonymes au hasard"
        Me.chkDisperser.UseVisualStyleBackColor = True
        '
        'lblNbDisp
        '
        Me.lblNbDisp.AutoSize = True
        Me.lblNbDisp.Location = New System.Drawing.Point(48, 279)
        Me.lblNbDisp.Name = "lblNbDisp"
        Me.lblNbDisp.Size = New System.Drawing.Size(121, 13)
        Me.lblNbDisp.TabIndex = 5
        Me.lblNbDisp.Text = "Choix par occurrence :"
        '
        'nudNbDisp
        '
        Me.nudNbDisp.Enabled = False
        Me.nudNbDisp.Location = New System.Drawing.Point(180, 277)
        Me.nudNbDisp.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudNbDisp.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudNbDisp.Name = "nudNbDisp"
        Me.nudNbDisp.Size = New System.Drawing.Size(50, 20)
        Me.nudNbDisp.TabIndex = 6
        Me.nudNbDisp.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(132, 312)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 7
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdAnnuler
        '
        Me.cmdAnnuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnuler.Location = New System.Drawing.Point(213, 312)
        Me.cmdAnnuler.Name = "cmdAnnuler"
        Me.cmdAnnuler.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnuler.TabIndex = 8
        Me.cmdAnnuler.Text = "Annuler"
        Me.cmdAnnuler.UseVisualStyleBackColor = True
        '
        'frmSynonymes
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdAnnuler
        Me.ClientSize = New System.Drawing.Size(300, 347)
        Me.Controls.Add(Me.cmdAnnuler)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.nudNbDisp)
        Me.Controls.Add(Me.lblNbDisp)
        Me.Controls.Add(Me.chkDisperser)
        Me.Controls.Add(Me.chkEntier)
        Me.Controls.Add(Me.chkTous)
        Me.Controls.Add(Me.lstSynonymes)
        Me.Controls.Add(Me.lblMot)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSynonymes"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Synonymes"
        CType(Me.nudNbDisp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMot As System.Windows.Forms.Label
    Friend WithEvents lstSynonymes As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkTous As System.Windows.Forms.CheckBox
    Friend WithEvents chkEntier As System.Windows.Forms.CheckBox
    Friend WithEvents chkDisperser As System.Windows.Forms.CheckBox
    Friend WithEvents lblNbDisp As System.Windows.Forms.Label
    Friend WithEvents nudNbDisp As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdAnnuler As System.Windows.Forms.Button
End Class
