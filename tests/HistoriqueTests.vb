' The Historique tab of a spin project.
Public Class HistoriqueTests

    ''' <summary>A new project whose history holds the given variants, each spun by "Calculer un spin !".</summary>
    Private Shared Function ProjetAvecHistorique(p As frmSpinning, ParamArray variantes() As String) As frmSpin
        ' The variants hold no group, so each spin adds the text itself to the history.
        Dim s = NouveauSpin(p)
        For Each v In variantes
            s.txtSpin.Text = v
            s.cmdSpin.PerformClick()
        Next
        ' The history is read back from grdHisto, so that tab is selected first.
        s.tabTrait.SelectedTab = s.tabHisto
        Return s
    End Function

    ''' <summary>
    ''' Clicks the export link, fills the frmExport dialog with remplir and answers OK to it and to
    ''' every message that follows; returns the captions seen.
    ''' </summary>
    Private Shared Function Exporter(s As frmSpin, remplir As Action(Of frmExport)) As List(Of String)
        Return Modaux(Sub() Cliquer(s.lnkHistoExporter),
            Function(f)
                If TypeOf f Is frmExport Then remplir(CType(f, frmExport))
                Return DialogResult.OK
            End Function)
    End Function

    <Fact>
    Public Sub LHistoriqueMontreSesStatistiquesSonApercuSeCopieEtSeVide()
        Dim p = MontrerPrincipale()
        Dim s = ProjetAvecHistorique(p, "Bonjour Paul !", "Salut")
        Assert.Equal({"Bonjour Paul !", "Salut"}, s.grdHisto.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value))
        ' "Salut" has 5 characters and "Bonjour Paul !" 14; the "!" counts as a character but not
        ' as a word, so the range is 1 to 2 words.
        Assert.Equal("2 variantes générées - de 5 à 14 car. / de 1 à 2 mots", s.lblStatsHisto.Text)

        Dim compte = ""
        ' Double-clicking the first row opens the preview of that variant.
        Dim titres = Modaux(Sub() Lever(s.grdHisto, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, 0)),
            Function(f)
                compte = CType(f, frmApercu).lblCount.Text
                ' The copy link is clicked while the preview is still open.
                Cliquer(CType(f, frmApercu).lnkCopy)
                Return DialogResult.Cancel
            End Function)
        Assert.Equal({"Aperçu du spin"}, titres)
        Assert.Equal("14 car. / 2 mots", compte)
        Assert.Equal("Bonjour Paul !", Clipboard.GetText())

        ' CurrentCell chooses the row that the context menu's copy takes.
        s.grdHisto.CurrentCell = s.grdHisto.Rows(1).Cells(0)
        s.CopierHistoToolStripMenuItem.PerformClick()
        Assert.Equal("Salut", Clipboard.GetText())

        Dim vider = Sub() Cliquer(s.lnkHistoClear)
        ' Answering No to the confirmation keeps both rows.
        Assert.Equal({"Suppression de l'historique"}, Modaux(vider, DialogResult.No))
        Assert.Equal(2, s.grdHisto.Rows.Count)
        Modaux(vider, DialogResult.Yes)
        Assert.Empty(s.grdHisto.Rows)
        Assert.Equal("Aucun historique", s.lblStatsHisto.Text)
        ' Leaving the tab and coming back must not bring the cleared history back.
        s.tabTrait.SelectedTab = s.tabSpinUnit
        s.tabTrait.SelectedTab = s.tabHisto
        Assert.Empty(s.grdHisto.Rows)
        Modaux(Sub() p.Close(), DialogResult.No)
    End Sub

    <Fact>
    Public Sub LExportFiltreParCaracteresOuParMotsVersUnFichierUnFichierParVarianteOuLePressePapier()
        ' Removes histoB.txt and histoB1 to histoB3 left by an earlier run, so the existence
        ' checks below hold.
        Dim fichier = IO.Path.Combine(IO.Path.GetTempPath(), "histoB.txt")
        For Each f In {"", "1", "2", "3"}
            IO.File.Delete(fichier.Replace(".txt", f & ".txt"))
        Next
        Dim p = MontrerPrincipale()
        Dim s = ProjetAvecHistorique(p, "Bonjour Paul !", "Salut", "Un deux, trois.")
        Dim w1252 = Text.Encoding.GetEncoding(1252)

        ' Between 10 and 14 characters only "Bonjour Paul !" (14) fits: "Salut" has 5 and "Un
        ' deux, trois." 15. In one file, each variant is followed by a line of ten dashes.
        Exporter(s, Sub(e)
                        e.chkFiltreCar.Checked = True
                        e.nudMinCar.Value = 10
                        e.nudMaxCar.Value = 14
                        e.chkDansFichier.Checked = True
                        e.txtFichier.Text = fichier
                    End Sub)
        Assert.Equal("Bonjour Paul !" & vbCrLf & "----------" & vbCrLf, IO.File.ReadAllText(fichier, w1252))

        ' At least two words keeps "Bonjour Paul !" (2) and "Un deux, trois." (3); one file per
        ' variant gives histoB1 and histoB2 only.
        Exporter(s, Sub(e)
                        e.chkFiltreMots.Checked = True
                        e.nudMinMots.Value = 2
                        e.chkDansFichier.Checked = True
                        e.txtFichier.Text = fichier
                        e.chk1fichier1spin.Checked = True
                    End Sub)
        Assert.Equal({"Bonjour Paul !", "Un deux, trois."}, {IO.File.ReadAllText(fichier.Replace(".txt", "1.txt"), w1252), IO.File.ReadAllText(fichier.Replace(".txt", "2.txt"), w1252)})
        Assert.False(IO.File.Exists(fichier.Replace(".txt", "3.txt")))

        Assert.Equal({"Exportation de l'historique", "Export terminé"}, Exporter(s, Sub(e) e.chkDansFichier.Checked = False))
        ' On the clipboard the variants are joined by CRLF, with none after the last.
        Assert.Equal("Bonjour Paul !" & vbCrLf & "Salut" & vbCrLf & "Un deux, trois.", Clipboard.GetText())

        ' A file export asked for without filling txtFichier ends on the "Export non valide"
        ' message.
        Assert.Equal({"Exportation de l'historique", "Export non valide"}, Exporter(s, Sub(e) e.chkDansFichier.Checked = True))
        Modaux(Sub() p.Close(), DialogResult.No)
    End Sub

End Class
