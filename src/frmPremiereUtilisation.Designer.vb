<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPremiereUtilisation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPremiereUtilisation))
        Me.txtInfo = New System.Windows.Forms.RichTextBox()
        Me.chkNePlusAfficher = New System.Windows.Forms.CheckBox()
        Me.cmdFermer = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtInfo
        '
        Me.txtInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInfo.BackColor = System.Drawing.SystemColors.Window
        Me.txtInfo.Location = New System.Drawing.Point(12, 12)
        Me.txtInfo.Name = "txtInfo"
        Me.txtInfo.ReadOnly = True
        Me.txtInfo.Size = New System.Drawing.Size(782, 238)
        Me.txtInfo.TabIndex = 0
        Me.txtInfo.Text = resources.GetString("txtInfo.Text")
        '
        'chkNePlusAfficher
        '
        Me.chkNePlusAfficher.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkNePlusAfficher.AutoSize = True
        Me.chkNePlusAfficher.Location = New System.Drawing.Point(12, 256)
        Me.chkNePlusAfficher.Name = "chkNePlusAfficher"
        Me.chkNePlusAfficher.Size = New System.Drawing.Size(100, 17)
        Me.chkNePlusAfficher.TabIndex = 1
        Me.chkNePlusAfficher.Text = "Ne plus afficher"
        Me.chkNePlusAfficher.UseVisualStyleBackColor = True
        '
        'cmdFermer
        '
        Me.cmdFermer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFermer.Location = New System.Drawing.Point(719, 256)
        Me.cmdFermer.Name = "cmdFermer"
        Me.cmdFermer.Size = New System.Drawing.Size(75, 23)
        Me.cmdFermer.TabIndex = 2
        Me.cmdFermer.Text = "&Fermer"
        Me.cmdFermer.UseVisualStyleBackColor = True
        '
        'frmPremiereUtilisation
        '
        Me.AcceptButton = Me.cmdFermer
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(806, 288)
        Me.Controls.Add(Me.cmdFermer)
        Me.Controls.Add(Me.chkNePlusAfficher)
        Me.Controls.Add(Me.txtInfo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPremiereUtilisation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "À lire avant première utilisation..."
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtInfo As System.Windows.Forms.RichTextBox
    Friend WithEvents chkNePlusAfficher As System.Windows.Forms.CheckBox
    Friend WithEvents cmdFermer As System.Windows.Forms.Button
End Class
