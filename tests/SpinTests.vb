''' <summary>
''' Drives frmSpin through its buttons as a user would and checks the variants it draws, the history
''' grid, the clipboard, the series files written in code page 1252 and the message boxes raised.
''' NouveauSpin builds each window through the main form's menu, with the update check and the
''' first-use screen turned off, and each test ends with Fermer, which closes the parent and answers
''' No to its prompt. Historique selects the history tab before reading the grid. Before a
''' generation button is clicked, the tab holding it is selected, and most assertions compare the
''' dialog titles that Modaux returns.
''' </summary>
Public Class SpinTests

    ''' <summary>A spin window opened as the user opens it (Fichier > Nouveau projet de spin), holding the master text.</summary>
    Friend Shared Function NouveauSpin(sMaster As String) As frmSpin
        ' Both switches are set before the main window shows, so that no update check or first-use
        ' modal interrupts building the window.
        SaveSetting("briveLia", "Updates", "AutoCheck", "0")
        Global.BriveLia.My.MySettings.Default.EcranDémarrage = False
        Dim principale As New frmSpinning()
        principale.Show()
        principale.NouveauProjetDeSpinToolStripMenuItem.PerformClick()
        ' Pending messages are pumped before ActiveMdiChild is read, so that the child opened by
        ' the menu click has been processed.
        Application.DoEvents()
        Dim f = CType(principale.ActiveMdiChild, frmSpin)
        f.txtSpin.Text = sMaster
        Return f
    End Function

    ''' <summary>Closes the main window without saving the project.</summary>
    Friend Shared Sub Fermer(f As frmSpin)
        Modaux(Sub() f.MdiParent.Close(), DialogResult.No)
    End Sub

    ''' <summary>The history as the Historique tab shows it.</summary>
    Friend Shared Function Historique(f As frmSpin) As List(Of String)
        f.tabTrait.SelectedTab = f.tabHisto
        ' Selecting the tab and pumping messages comes before reading the rows; the new-row
        ' placeholder is skipped and only the first cell of each row is kept.
        Application.DoEvents()
        Return (From r As DataGridViewRow In f.grdHisto.Rows Where Not r.IsNewRow Select CStr(r.Cells(0).Value)).ToList()
    End Function

    <Fact>
    Public Sub LeSpinUnitaireDonneUneVarianteCopieeEtEloigneeDeLHistorique()
        Dim f = NouveauSpin("{chat|chien|oiseau}")
        f.chkCopieAuto.Checked = True
        f.cmdSpin.PerformClick()
        Assert.Contains(f.txtResult.Text, {"chat", "chien", "oiseau"})
        Assert.Equal(f.txtResult.Text, Clipboard.GetText())
        ' Contrôle de similarité: each new variant is at most 50 % like those already drawn.
        f.chkControleSimilaritéHisto.Checked = True
        ' At 0.5 acceptance the three single-word variants pass, and with the first spin the three
        ' clicks must put each of them into the history exactly once.
        f.nudSimAccept.Value = 0.5D
        f.cmdSpin.PerformClick()
        f.cmdSpin.PerformClick()
        Assert.Equal({"chat", "chien", "oiseau"}, Historique(f).OrderBy(Function(s) s))
        ' A group that may draw nothing gives an empty variant, not the master spun again.
        f.txtSpin.Text = "{|chat}"
        f.chkControleSimilaritéHisto.Checked = False
        f.tabTrait.SelectedTab = f.tabSpinUnit
        Dim vus As New HashSet(Of String)
        ' Each of the two variants has a 0.5^40 chance of never being drawn in forty clicks, so
        ' the set must hold exactly the empty string and chat.
        For i = 1 To 40 : f.cmdSpin.PerformClick() : vus.Add(f.txtResult.Text) : Next
        Assert.Equal({"", "chat"}, vus.OrderBy(Function(s) s))
        Assert.Equal(f.txtResult.Text, Clipboard.GetText())
        Fermer(f)
    End Sub

    <Fact>
    Public Sub LeLienInterrogationExpliqueLeControleDeSimilarite()
        Dim f = NouveauSpin("")
        f.tabTrait.SelectedTab = f.tabParam
        Dim titres = Modaux(Sub() Cliquer(f.lnkSimilarité))
        Assert.Equal({"Quel algorithme pour le contrôle de similarité ?"}, titres)
        Fermer(f)
    End Sub

    <Fact>
    Public Sub LeSpinEnSerieEcritNVariantesEnWindows1252DansUnOuUnFichierParVariante()
        ' A new random temp folder keeps serie.txt and serie1 to serie10 from earlier runs out of
        ' the byte comparisons.
        Dim dossier = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
        Dim f = NouveauSpin("Déjà {vu|lu}")
        f.chkControleSimilaritéHisto.Checked = False
        ' This spin puts one variant in the history beforehand, and chkViderHistoSérie must clear
        ' it so that exactly 10 remain.
        f.cmdSpin.PerformClick()
        f.tabTrait.SelectedTab = f.tabSpinSérie
        f.nudNbSpins.Value = 10
        f.chkViderHistoSérie.Checked = True
        f.chkDansFichier.Checked = True
        f.txtFichier.Text = IO.Path.Combine(dossier, "serie.txt")
        Assert.Equal({"Opération terminée !"}, Modaux(Sub() f.cmdSpinSérie.PerformClick()))
        Dim histo = Historique(f)
        Assert.Equal(10, histo.Count)
        Assert.All(histo, Sub(v) Assert.Contains(v, {"Déjà vu", "Déjà lu"}))
        Dim cp1252 = Text.Encoding.GetEncoding(1252), sep = vbCrLf & Global.BriveLia.My.MySettings.Default.SéparateurDeLignes & vbCrLf
        ' The expected bytes are each variant followed by CRLF, the saved separator and CRLF,
        ' encoded in code page 1252, so that é takes one byte.
        Assert.Equal(cp1252.GetBytes(String.Concat(histo.Select(Function(v) v & sep))), IO.File.ReadAllBytes(IO.Path.Combine(dossier, "serie.txt")))
        ' Second series, history kept, one file per variant: serie1.txt to serie10.txt.
        f.tabTrait.SelectedTab = f.tabSpinSérie
        f.chkViderHistoSérie.Checked = False
        f.chk1Fichier1Spin.Checked = True
        Modaux(Sub() f.cmdSpinSérie.PerformClick())
        histo = Historique(f)
        Assert.Equal(20, histo.Count)
        For i = 1 To 10
            ' The second series appends at indices 10 to 19, so file i holds histo(9 + i) alone,
            ' with no separator.
            Assert.Equal(cp1252.GetBytes(histo(9 + i)), IO.File.ReadAllBytes(IO.Path.Combine(dossier, "serie" & i & ".txt")))
        Next
        Fermer(f)
    End Sub

    <Fact>
    Public Sub LExportDUneSerieSansNomOuVersUnDossierAbsentNeFaitQueSignaler()
        Dim f = NouveauSpin("{a|b}")
        f.chkControleSimilaritéHisto.Checked = False
        f.tabTrait.SelectedTab = f.tabSpinSérie
        f.chkDansFichier.Checked = True
        ' An empty file name still ends in Opération terminée, while a path inside a folder that
        ' does not exist is reported in both file modes.
        Assert.Equal({"Opération terminée !"}, Modaux(Sub() f.cmdSpinSérie.PerformClick()))
        f.txtFichier.Text = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName(), "serie.txt")
        Assert.Equal({"Création de fichier échouée"}, Modaux(Sub() f.cmdSpinSérie.PerformClick()))
        f.chk1Fichier1Spin.Checked = True
        Assert.Equal({"Création de fichier échouée"}, Modaux(Sub() f.cmdSpinSérie.PerformClick()))
        ' Each of the three series still adds its variants to the history: three series of the
        ' default count give 30.
        Assert.Equal(30, Historique(f).Count)
        Fermer(f)
    End Sub

    <Fact>
    Public Sub LeControleDeSimilariteFiltreLesStopWordsEtDemandeQuoiFaireALaLimite()
        Dim f = NouveauSpin("{le|la} chat")
        f.cmdSpin.PerformClick()
        f.chkControleSimilaritéHisto.Checked = True
        f.chkFiltrageStopWords.Checked = True
        f.txtStopwords.Text = "le, la"
        f.nudSimAccept.Value = 0.8D
        ' A limit of 1 makes a draw that is too alike raise the prompt; the queued answers Yes
        ' then No give two prompts, and the history keeps only the first spin.
        f.nudLimitHisto.Value = 1
        ' Without its stopwords every variant is "chat", like the history: Oui draws again, Non stops.
        Dim reponses As New Queue(Of DialogResult)({DialogResult.Yes, DialogResult.No})
        Dim titres = Modaux(Sub() f.cmdSpin.PerformClick(), Function(m) reponses.Dequeue())
        Assert.Equal({"Nombre d'itérations maxi atteint", "Nombre d'itérations maxi atteint"}, titres)
        Assert.Single(Historique(f))
        ' Scored with their stopwords, "le chat" and "la chat" are 75 % alike: the other variant is accepted.
        f.chkFiltrageStopWords.Checked = False
        ' Raising the limit to 100 keeps the prompt away, so the 75 % pair passes at 0.8 and no
        ' dialog appears.
        f.nudLimitHisto.Value = 100
        f.tabTrait.SelectedTab = f.tabSpinUnit
        Assert.Empty(Modaux(Sub() f.cmdSpin.PerformClick()))
        Assert.Equal({"la chat", "le chat"}, Historique(f).OrderBy(Function(s) s))
        ' A series that reaches the limit and is told Non writes nothing and claims no success.
        f.nudLimitHisto.Value = 1
        f.tabTrait.SelectedTab = f.tabSpinSérie
        Assert.Equal({"Nombre d'itérations maxi atteint"}, Modaux(Sub() f.cmdSpinSérie.PerformClick(), DialogResult.No))
        Assert.Equal(2, Historique(f).Count)
        Fermer(f)
    End Sub

    <Fact>
    Public Sub ChaqueBoutonDeGenerationRefuseUnMasterVideOuMalForme()
        Dim f = NouveauSpin("")
        ' An imported table gives cmdSpinVar values, so its refusal can come only from the master.
        VariablesTests.Importer(f, "nom" & vbLf & "Paul", True)
        Dim boutons = {f.cmdSpin, f.cmdSpinSérie, f.cmdSpinVar}
        For Each sMaster In {"", "{a|b"}
            f.txtSpin.Text = sMaster
            For Each b In boutons
                ' Each button sits on its own tab page, which is selected first; all three must
                ' refuse both masters, leaving the history empty.
                f.tabTrait.SelectedTab = CType(b.Parent, TabPage)
                Assert.Equal({"Génération du spin impossible"}, Modaux(Sub() b.PerformClick()))
            Next
        Next
        Assert.Empty(Historique(f))
        Fermer(f)
    End Sub

End Class
