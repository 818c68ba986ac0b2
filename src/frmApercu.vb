''' <summary>
''' Previews a text given to the constructor: the text box shows it, a label gives its character and
''' word counts, a link copies it to the clipboard, and a click in the box selects everything.
''' </summary>
Public Class frmApercu

    Private Sub cmdfermer_Click(sender As System.Object, e As System.EventArgs) Handles cmdfermer.Click
        Me.Close()
    End Sub

    Private Sub lnkCopy_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCopy.LinkClicked
        If txtAperçu.Text.Length > 0 Then Clipboard.SetText(txtAperçu.Text)
    End Sub

    Private Sub frmApercu_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub New(ByVal sTexte As String)
        ' Cet appel est nécessaire au concepteur.
        InitializeComponent()
        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        Me.txtAperçu.Text = sTexte
        ' Compte le nombre de mots.
        Dim mots() As String = sTexte.Split((New Char() _
                          {" "c, ","c, "."c, ";"c, ":"c, "!"c, "?"c}), _
                          StringSplitOptions.RemoveEmptyEntries)
        ' Words are the non-empty pieces left after splitting on spaces and the marks , . ; : ! ?,
        ' so "Oui, non." gives 9 car. and 2 mots.
        Me.lblCount.Text = sTexte.Length.ToString & " car. / " & mots.Length.ToString & " mots"
    End Sub

    Private Sub txtAperçu_Click(sender As System.Object, e As System.EventArgs) Handles txtAperçu.Click
        ' Selects all only when the selection is shorter than the whole text, so a click on a
        ' fully selected box leaves it as is.
        If txtAperçu.SelectedText.Length < txtAperçu.Text.Length Then txtAperçu.SelectAll()
    End Sub

    Private Sub txtAperçu_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtAperçu.TextChanged

    End Sub
End Class
