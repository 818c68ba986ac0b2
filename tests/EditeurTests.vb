''' <summary>
''' Drives a spin project's editor inside the main window: colouring and the status label while text
''' is typed, then the editor's menu for undo, redo, the clipboard, search and replace. Each test
''' opens its project through SpinTests.NouveauSpin and ends by closing the main window, answering
''' No to whatever it asks.
''' </summary>
Public Class EditeurTests

    ' Colour of the character at i; the selection is put back as it was.
    Private Shared Function Couleur(txt As RichTextBox, i As Integer) As Color
        ' Select moves the caret, and callers assert on SelectionStart, so the selection is saved
        ' and put back.
        Dim debut As Integer = txt.SelectionStart, longueur As Integer = txt.SelectionLength
        txt.Select(i, 1)
        Couleur = txt.SelectionColor
        txt.Select(debut, longueur)
    End Function

    <Fact>
    Public Sub UnNouveauProjetColoreLeMasterEtDitSonEtat()
        Dim spin As frmSpin = SpinTests.NouveauSpin(""), txt = spin.txtSpin
        Dim principale = CType(spin.MdiParent, frmSpinning)
        Dim reglages = Global.BriveLia.My.MySettings.Default

        ' Indexes: 3 is the first {, 4 is in "dis", 7 is the pipe, 12 is the }, 16 is in "nom",
        ' and 23 is the "i" after the second {.
        txt.SelectedText = "Je {dis|crie} %%nom%% {ici"
        ' Two opening braces against one closing brace make the master invalid.
        Assert.Equal("Masterspin non valide : 2 × {   1 × }", spin.lblEtat.Text)
        Assert.True(spin.lblEtat.Parent.ClientRectangle.Contains(spin.lblEtat.Bounds)) ' shown, not clipped
        Assert.Equal(txt.TextLength, txt.SelectionStart)
        Assert.Equal(txt.ForeColor.ToArgb(), Couleur(txt, 0).ToArgb())
        Assert.Equal(reglages.Accolades.ToArgb(), Couleur(txt, 3).ToArgb())
        Assert.Equal(reglages.Variantes.ToArgb(), Couleur(txt, 4).ToArgb())
        Assert.Equal(reglages.Pipes.ToArgb(), Couleur(txt, 7).ToArgb())
        Assert.Equal(reglages.Accolades.ToArgb(), Couleur(txt, 12).ToArgb())
        Assert.Equal(reglages.Variables.ToArgb(), Couleur(txt, 16).ToArgb())
        ' As long as its brace is unmatched, the "i" at 23 keeps the default colour.
        Assert.Equal(txt.ForeColor.ToArgb(), Couleur(txt, 23).ToArgb())

        ' The caret sits at the end, so this } closes the second group, which clears the label and
        ' colours the "i" as a variant.
        txt.SelectedText = "}"
        Assert.Equal("", spin.lblEtat.Text)
        Assert.Equal(reglages.Variantes.ToArgb(), Couleur(txt, 23).ToArgb())

        txt.SelectAll()
        txt.SelectedText = ""
        Assert.Equal("Aucun texte à spinner", spin.lblEtat.Text)
        Modaux(Sub() principale.Close(), DialogResult.No)
    End Sub

    <Fact>
    Public Sub LeMenuDeLEditeurAnnuleCopieColleRechercheEtRemplace()
        Dim spin As frmSpin = SpinTests.NouveauSpin(""), txt = spin.txtSpin
        Dim principale = CType(spin.MdiParent, frmSpinning)
        txt.SelectedText = "{Salut|Bonjour} toi"
        txt.SelectedText = " et moi"
        spin.ToolStripMenuAnnuler.PerformClick()
        Assert.Equal("{Salut|Bonjour} toi", txt.Text)
        spin.ToolStripMenuRetablir.PerformClick()
        Assert.Equal("{Salut|Bonjour} toi et moi", txt.Text)

        ' In "{Salut|Bonjour} toi et moi", 16 and 4 select "toi ", which is cut.
        txt.Select(16, 4)
        spin.CouperToolStripMenuItem.PerformClick()
        txt.Select(0, 6)
        spin.CopierToolStripMenuItem.PerformClick()
        Assert.Equal("{Salut", Clipboard.GetText())
        txt.Select(txt.TextLength, 0)
        spin.CollerToolStripMenuItem.PerformClick()
        Assert.Equal("{Salut|Bonjour} et moi{Salut", txt.Text)
        ' Undoes the paste, so the next steps start from "{Salut|Bonjour} et moi".
        spin.ToolStripMenuAnnuler.PerformClick()

        txt.Select(0, 0)
        spin.ToolStripMenuRechercher.PerformClick()
        ' The search dialog is owned by the main window, and the newest owned form is the one just
        ' opened.
        Dim dialogue As Form = principale.OwnedForms.Last()
        Assert.Equal("Rechercher", dialogue.Text)
        dialogue.Controls("txtRechercher").Text = "BONJOUR"
        ' "BONJOUR" finds "Bonjour" at 7, so the search ignores case.
        CType(dialogue.Controls("btnSuivant"), Button).PerformClick()
        Assert.Equal(7, txt.SelectionStart)
        Assert.Equal("Bonjour", txt.SelectedText)

        txt.Select(0, 0)
        spin.ToolStripMenuRemplacer.PerformClick()
        dialogue = principale.OwnedForms.Last()
        Assert.Equal("Remplacer", dialogue.Text)
        dialogue.Controls("txtRechercher").Text = "o"
        dialogue.Controls("txtRemplacer").Text = "0"
        ' The first "o" is at 8; two clicks leave one replacement, "B0njour", and the selection on
        ' the next match at 11.
        CType(dialogue.Controls("btnRemplacer"), Button).PerformClick()
        CType(dialogue.Controls("btnRemplacer"), Button).PerformClick()
        Assert.Equal("{Salut|B0njour} et moi", txt.Text)
        Assert.Equal(11, txt.SelectionStart)
        CType(dialogue.Controls("btnToutRemplacer"), Button).PerformClick()
        Assert.Equal("{Salut|B0nj0ur} et m0i", txt.Text)
        ' One undo takes back the whole "Tout remplacer", leaving the state after the single
        ' replacement.
        spin.ToolStripMenuAnnuler.PerformClick()
        Assert.Equal("{Salut|B0njour} et moi", txt.Text)
        Modaux(Sub() principale.Close(), DialogResult.No)
    End Sub

End Class
