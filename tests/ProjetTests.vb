' Projects and the recent-file list.
Public Class ProjetTests

    ''' <summary>
    ''' Deletes the file first, so each test starts with no file by that name; File.Delete does
    ''' nothing when the file is absent.
    ''' </summary>
    Private Shared Function Temporaire(nom As String) As String
        Dim chemin = IO.Path.Combine(IO.Path.GetTempPath(), nom)
        IO.File.Delete(chemin)
        Return chemin
    End Function

    <Fact>
    Public Sub EnregistrerSousPuisOuvrirRendLeProjetEntier()
        Dim chemin = Temporaire("projetB.spin")
        Dim p = MontrerPrincipale()
        Dim s = NouveauSpin(p)
        s.txtNom.Text = "Projet B"
        s.txtSpin.Text = "Salut"
        s.cmdSpin.PerformClick()
        s.txtSpin.Text = "{Bonjour|Salut} %%prenom%%"
        s.nudNbSpins.Value = 25
        s.nudSimAccept.Value = 0.55D
        s.chkDansFichier.Checked = True
        s.txtFichier.Text = "/tmp/serie.txt"
        ' Imports a tab-separated table: a header row of variable names, then one row per line.
        VariablesTests.Importer(s, "prenom" & vbTab & "ville" & vbLf & "Paul" & vbTab & "Brive" & vbLf & "Marie", True) ' Marie's ville left empty
        ' Choisir types the path into Mono's save dialog and clicks its button.
        Dim titres = Modaux(Sub() p.EnregistrerSousToolStripMenuItem.PerformClick(), Function(f) Choisir(f, chemin))
        Assert.Equal({"Sauvegarde du projet de spin"}, titres)
        ' The project is written as a SOAP envelope.
        Assert.Contains("<SOAP-ENV:Envelope", IO.File.ReadAllText(chemin))
        ' No to the save prompt closes the window without writing again.
        Modaux(Sub() s.Close(), DialogResult.No)

        titres = Modaux(Sub() p.OuvrirUnProjetToolStripMenuItem.PerformClick(), Function(f) Choisir(f, chemin))
        Assert.Equal({"Charger un projet de spin"}, titres)
        Dim r = CType(p.MdiChildren.Single(), frmSpin)
        ' The title is "SPIN : " followed by the name, and sPathProjet holds the path the project
        ' was loaded from.
        Assert.Equal({"SPIN : Projet B", "Projet B", "{Bonjour|Salut} %%prenom%%", "/tmp/serie.txt", chemin},
                     {r.Text, r.txtNom.Text, r.txtSpin.Text, r.txtFichier.Text, r.sPathProjet})
        Assert.Equal({25D, 0.55D}, {r.nudNbSpins.Value, r.nudSimAccept.Value})
        ' The similarity check, unchecked by NouveauSpin, also comes back unchecked.
        Assert.True(r.chkDansFichier.Checked And Not r.chkControleSimilaritéHisto.Checked)
        Assert.Equal({"prenom", "ville"}, From c As DataGridViewColumn In r.grdVar.Columns Select c.Name)
        ' Marie's missing ville comes back as "", not as an empty cell value.
        Assert.Equal({"Paul", "Brive", "Marie", ""}, From l As DataGridViewRow In r.grdVar.Rows Where Not l.IsNewRow From c As DataGridViewCell In l.Cells Select c.Value)
        r.tabTrait.SelectedTab = r.tabHisto
        ' The history is saved with the project: the "Salut" spun before the text was changed.
        Assert.Equal("Salut", r.grdHisto.Rows.Cast(Of DataGridViewRow).Single().Cells(0).Value)

        ' Opening it again brings its window forward instead of loading it twice.
        NouveauSpin(p)
        Modaux(Sub() p.OuvrirUnProjetToolStripMenuItem.PerformClick(), Function(f) Choisir(f, chemin))
        ' No third window: the loaded project is made active again instead.
        Assert.Equal(2, p.MdiChildren.Length)
        Assert.Same(r, p.ActiveMdiChild)
        Modaux(Sub() p.Close(), DialogResult.No)
    End Sub

    <Fact>
    Public Sub FermerUnProjetModifieDemandeSIlFautLEnregistrer()
        Dim chemin = Temporaire("fermetureB.spin")
        Dim p = MontrerPrincipale()
        Dim vide = NouveauSpin(p)
        ' An unchanged new project closes without any question.
        Assert.Empty(Modaux(Sub() vide.Close()))
        Assert.True(vide.IsDisposed)

        Dim s = NouveauSpin(p)
        s.txtNom.Text = "Fermeture"
        ' Cancel at the prompt keeps the project open.
        Assert.Equal({"Fermeture du projet"}, Modaux(Sub() s.Close(), DialogResult.Cancel))
        Assert.False(s.IsDisposed)
        ' Oui, then no save (dialog cancelled, or the file can't be written): the project stays open.
        Assert.Equal({"Fermeture du projet", "Sauvegarde du projet de spin"}, Modaux(Sub() s.Close(), Function(f) If(f.Text = "Fermeture du projet", DialogResult.Yes, DialogResult.Cancel)))
        Assert.False(s.IsDisposed)
        Dim echec = NouveauSpin(p)
        echec.txtNom.Text = "Échec"
        ' The folder does not exist, so saving to this path fails.
        echec.sPathProjet = "/tmp/absentB/projet.spin"
        Assert.Equal({"Fermeture du projet", "Sauvegarde non effectuée"}, Modaux(Sub() echec.Close(), DialogResult.Yes))
        Assert.False(echec.IsDisposed)
        Modaux(Sub() echec.Close(), DialogResult.No)
        ' Oui, then a path in the save dialog: the project is saved and the window closes.
        Dim titres = Modaux(Sub() s.Close(), Function(f) If(f.Text = "Fermeture du projet", DialogResult.Yes, Choisir(f, chemin)))
        Assert.Equal({"Fermeture du projet", "Sauvegarde du projet de spin"}, titres)
        Assert.True(s.IsDisposed)
        Assert.True(IO.File.Exists(chemin))

        ' Fichier > Quitter asks the same of each changed project: Annuler keeps the program open, Non ends it.
        NouveauSpin(p).txtNom.Text = "Quitter"
        Assert.Equal({"Fermeture du projet"}, Modaux(Sub() p.QuitterToolStripMenuItem.PerformClick(), DialogResult.Cancel))
        Assert.False(p.IsDisposed)
        Assert.Equal({"Fermeture du projet"}, Modaux(Sub() p.QuitterToolStripMenuItem.PerformClick(), DialogResult.No))
        Assert.True(p.IsDisposed)
    End Sub

    <Fact>
    Public Sub UnFichierQuiNEstPasUnProjetEstRefuse()
        ' "absentB.spin" is deleted and never written.
        Dim texte = Temporaire("texteB.spin"), autre = Temporaire("autreB.spin"), absent = Temporaire("absentB.spin")
        IO.File.WriteAllText(texte, "Bonjour")
        ' A well-formed SOAP envelope holding only an empty Hashtable is refused like plain text.
        IO.File.WriteAllText(autre, "<SOAP-ENV:Envelope xmlns:SOAP-ENV=""http://schemas.xmlsoap.org/soap/envelope/""><SOAP-ENV:Body>" &
            "<a1:Hashtable id=""ref-1"" xmlns:a1=""http://schemas.microsoft.com/clr/ns/System.Collections""/></SOAP-ENV:Body></SOAP-ENV:Envelope>")
        Dim p = MontrerPrincipale()
        For Each chemin In {texte, autre}
            Assert.Equal({"Charger un projet de spin", "Chargement non effectué"},
                         Modaux(Sub() p.OuvrirUnProjetToolStripMenuItem.PerformClick(), Function(f) If(f.Text = "Charger un projet de spin", Choisir(f, chemin), DialogResult.OK)))
        Next
        ' A recent file that has since been deleted.
        p.Add2DerniersFichiers(absent)
        ' The Fichier menu is dropped down and closed before its OldFic entries are used, as the
        ' other tests do.
        p.FichierToolStripMenuItem.ShowDropDown()
        p.FichierToolStripMenuItem.HideDropDown()
        Assert.Equal({"Chargement non effectué"}, Modaux(Sub() p.OldFic1.PerformClick()))
        ' No project window keeps the path of the failed load.
        Assert.All(p.MdiChildren, Sub(f) Assert.Equal("", CType(f, frmSpin).sPathProjet))
        Modaux(Sub() p.Close(), DialogResult.No)
    End Sub

    <Fact>
    Public Sub LesHuitDerniersFichiersSontGardesEntreDeuxLancementsEtSeRouvrent()
        Dim chemin = Temporaire("recentB.spin")
        Dim p = MontrerPrincipale()
        ' Fills the eight recent-file slots, f8 ending on top.
        For i = 1 To 8
            p.Add2DerniersFichiers("/tmp/f" & i & ".spin")
        Next
        ' Saving adds the project on top (dropping the oldest, f1); adding f5 again moves it up.
        Dim s = NouveauSpin(p)
        s.txtNom.Text = "Récent"
        s.sPathProjet = chemin
        ' With sPathProjet set, Enregistrer saves without any dialog.
        Assert.Empty(Modaux(Sub() p.EnregistrerToolStripMenuItem.PerformClick()))
        p.Add2DerniersFichiers("/tmp/f5.spin")
        Modaux(Sub() p.Close(), DialogResult.No)

        ' The main window was closed, so this is a new one, and its list comes from what was kept
        ' at closing.
        p = MontrerPrincipale()
        p.FichierToolStripMenuItem.ShowDropDown()
        p.FichierToolStripMenuItem.HideDropDown()
        Dim elements = Enumerable.Range(1, 8).Select(Function(i) p.FichierToolStripMenuItem.DropDownItems("OldFic" & i))
        ' Most recent first: f5, moved up, then the saved project, then the rest down to f2.
        Assert.Equal({"/tmp/f5.spin", chemin, "/tmp/f8.spin", "/tmp/f7.spin", "/tmp/f6.spin", "/tmp/f4.spin", "/tmp/f3.spin", "/tmp/f2.spin"}, elements.Select(Function(e) e.Text))
        Assert.All(elements, Sub(e) Assert.True(e.Available))
        ' OldFic2 holds the saved project, which opens without any message.
        Assert.Empty(Modaux(Sub() p.OldFic2.PerformClick()))
        Assert.Equal("Récent", CType(p.MdiChildren.Single(), frmSpin).txtNom.Text)
        Modaux(Sub() p.Close(), DialogResult.No)
    End Sub

End Class
