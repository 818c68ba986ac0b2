' Settings and resources: the first-use screen's box, every form's resources, Préférences.
Public Class ReglagesTests

    <Fact>
    Public Sub NePlusAfficherEteintLEcranDeDemarrageSansEffacerLesAutresReglages()
        ' My.MySettings.Default is one shared instance, so whatever a test saves here is read by
        ' every later test in the same host.
        Dim reglages = Global.BriveLia.My.MySettings.Default
        ' As on a first run: the test host's user.config (<LocalApplicationData>/<company>/BriveLia.Tests_<id>/) is removed.
        For Each dossier In IO.Directory.GetDirectories(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)).SelectMany(Function(d) IO.Directory.GetDirectories(d, "BriveLia.Tests*"))
            IO.Directory.Delete(dossier, True)
        Next
        ' Reload must come after the deletion, or the in-memory values would still be the ones
        ' read before and the DefaultValue comparison at the end would check stale user values.
        reglages.Reload()
        Dim noms = {"Stopwords", "SéparateurDeLignes", "Accolades", "Pipes"}
        ' AutoCheck is saved as "0" before the main window shows, so the first-use box is the only
        ' modal that the assertion below allows.
        SaveSetting("briveLia", "Updates", "AutoCheck", "0")
        reglages.EcranDémarrage = True
        Dim p = Global.BriveLia.My.MyProject.Forms.frmSpinning
        ' The answer ticks the box and cancels, and exactly one dialog title, the first-use
        ' screen's, must come back from showing the main window.
        Dim titres = Modaux(Sub() p.Show(),
            Function(f)
                CType(f, frmPremiereUtilisation).chkNePlusAfficher.Checked = True
                Return DialogResult.Cancel
            End Function)
        p.Close()
        Assert.Equal({"À lire avant première utilisation..."}, titres)
        ' Reloading rereads saved values, so a False here shows that ticking the box persisted the
        ' choice rather than only changing memory.
        reglages.Reload()
        Assert.False(reglages.EcranDémarrage)
        ' The four other settings must still equal their declared defaults; Accolades and Pipes
        ' hold Colors, so their Name is compared with the string default.
        Assert.Equal(noms.Select(Function(n) CStr(reglages.Properties(n).DefaultValue)), {reglages.Stopwords, reglages.SéparateurDeLignes, reglages.Accolades.Name, reglages.Pipes.Name})
    End Sub

    <Fact>
    Public Sub ChaqueFenetreSeCreeAvecSesRessources()
        Dim fenetres As Form() = {New frmAbout(), New frmApercu("a"), New frmExport(1, 3, 1, 3), New frmImport(), New frmMiseAJour("a"),
            New frmPréférences(), New frmPremiereUtilisation(), New frmSpin(), New frmSpinning(), New frmSynonymes("mot", False)}
        ' Every Form subclass in the application assembly must appear exactly once in fenetres,
        ' sorted by name, so adding a form without listing it above fails the test.
        Assert.Equal(GetType(frmSpin).Assembly.GetTypes().Where(Function(t) t.IsSubclassOf(GetType(Form))).OrderBy(Function(t) t.Name),
                     fenetres.Select(Function(f) f.GetType()).OrderBy(Function(t) t.Name))
        For Each f In fenetres
            f.Dispose()
        Next
    End Sub

    <Fact>
    Public Sub LesPreferencesEnregistreesServentAuxNouvellesFenetresDeSpin()
        Dim reglages = Global.BriveLia.My.MySettings.Default
        ' Accolades is kept as its Name so that the Finally block can rebuild the Color with
        ' Color.FromName.
        Dim avant = {reglages.Stopwords, reglages.SéparateurDeLignes, reglages.Accolades.Name}
        Dim serie = IO.Path.Combine(IO.Path.GetTempPath(), "serieB.txt")
        Dim p = MontrerPrincipale()
        Try
            Dim noms As New List(Of String)
            Dim titres = Modaux(Sub() p.PréférencesToolStripMenuItem.PerformClick(),
                Function(f)
                    Dim grille = CType(f, frmPréférences).pgPref
                    ' Each item under the selected item's parent is recorded, and three of them
                    ' are set through their type converters from invariant strings, as typing into
                    ' the grid would.
                    For Each item As GridItem In grille.SelectedGridItem.Parent.GridItems
                        noms.Add(item.Label)
                        Dim valeur = New Dictionary(Of String, String) From {{"Accolades", "Purple"}, {"Stopwords", "chat, chien"}, {"SéparateurDeLignes", "#####"}}
                        If valeur.ContainsKey(item.Label) Then item.PropertyDescriptor.SetValue(grille.SelectedObject, item.PropertyDescriptor.Converter.ConvertFromInvariantString(valeur(item.Label)))
                    Next
                    ' The form's own Fermer button runs before the dialog returns, and the Reload
                    ' below sees the new values only if that button saved them.
                    CType(f, frmPréférences).cmdFermer.PerformClick()
                    Return DialogResult.Cancel
                End Function)
            Assert.Equal({"Préférences"}, titres)
            Assert.Equal({"Accolades", "EcranDémarrage", "Pipes", "SéparateurDeLignes", "Stopwords", "Variables", "Variantes"}, noms.OrderBy(Function(n) n))
            reglages.Reload()

            ' A spin window created after the save must take the new values: the stopwords box
            ' text, purple braces in the master, and ##### between series variants.
            Dim s = NouveauSpin(p)
            Assert.Equal("chat, chien", s.txtStopwords.Text)
            s.txtSpin.Text = "{a|b}"
            ' Selecting the opening brace exposes its colour through SelectionColor; ARGB values
            ' are compared because Color equality also compares names.
            s.txtSpin.Select(0, 1)
            Assert.Equal(Color.Purple.ToArgb(), s.txtSpin.SelectionColor.ToArgb())
            s.txtSpin.Text = "Un"
            s.chkDansFichier.Checked = True
            s.txtFichier.Text = serie
            s.tabTrait.SelectedTab = s.tabSpinSérie
            Modaux(Sub() s.cmdSpinSérie.PerformClick())
            ' With the master "Un" every variant is "Un", so the file begins with Un, CRLF, the
            ' saved separator, CRLF and then Un.
            Assert.StartsWith("Un" & vbCrLf & "#####" & vbCrLf & "Un", IO.File.ReadAllText(serie))
        Finally
            ' Answering No to the close prompt discards the project, and the saved settings are
            ' then restored so that later tests start from the earlier values.
            Modaux(Sub() p.Close(), DialogResult.No)
            reglages.Stopwords = avant(0)
            reglages.SéparateurDeLignes = avant(1)
            reglages.Accolades = Color.FromName(avant(2))
            reglages.Save()
        End Try
    End Sub

End Class
