<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmApercu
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmApercu))
        Me.txtAperçu = New System.Windows.Forms.TextBox()
        Me.cmdfermer = New System.Windows.Forms.Button()
        Me.lnkCopy = New System.Windows.Forms.LinkLabel()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtAperçu
        '
        Me.txtAperçu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtAperçu.Location = New System.Drawing.Point(12, 12)
        Me.txtAperçu.Multiline = True
        Me.txtAperçu.Name = "txtAperçu"
        Me.txtAperçu.Size = New System.Drawing.Size(422, 110)
        Me.txtAperçu.TabIndex = 0
        '
        'cmdfermer
        '
        Me.cmdfermer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdfermer.Location = New System.Drawing.Point(359, 128)
        Me.cmdfermer.Name = "cmdfermer"
        Me.cmdfermer.Size = New System.Drawing.Size(75, 23)
        Me.cmdfermer.TabIndex = 1
        Me.cmdfermer.Text = "&Fermer"
        Me.cmdfermer.UseVisualStyleBackColor = True
        '
        'lnkCopy
        '
        Me.lnkCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkCopy.AutoSize = True
        Me.lnkCopy.Location = New System.Drawing.Point(9, 133)
        Me.lnkCopy.Name = "lnkCopy"
        Me.lnkCopy.Size = New System.Drawing.Size(140, 13)
        Me.lnkCopy.TabIndex = 2
        Me.lnkCopy.TabStop = True
        Me.lnkCopy.Text = "Copier dans le presse-papier"
        '
        'lblCount
        '
        Me.lblCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCount.Location = New System.Drawing.Point(196, 128)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(157, 23)
        Me.lblCount.TabIndex = 3
        Me.lblCount.Text = "xxx car. / xxxx mots"
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmApercu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(446, 163)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.lnkCopy)
        Me.Controls.Add(Me.cmdfermer)
        Me.Controls.Add(Me.txtAperçu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(462, 201)
        Me.Name = "frmApercu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Aperçu du spin"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtAperçu As System.Windows.Forms.TextBox
    Friend WithEvents cmdfermer As System.Windows.Forms.Button
    Friend WithEvents lnkCopy As System.Windows.Forms.LinkLabel
    Friend WithEvents lblCount As System.Windows.Forms.Label
End Class
