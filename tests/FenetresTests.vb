' The main window's own menus: Fenêtre, À propos, Changelog.
Public Class FenetresTests

    <Fact>
    Public Sub LeMenuFenetreRangeActiveEtFermeLesProjets()
        Dim p = MontrerPrincipale()
        Dim a = NouveauSpin(p), b = NouveauSpin(p), c = NouveauSpin(p)
        Dim enfants = {a, b, c}
        p.CascadeToolStripMenuItem.PerformClick()
        Assert.True(b.Left > a.Left AndAlso b.Top > a.Top AndAlso c.Left > b.Left AndAlso c.Top > b.Top)
        p.MosaïqueToolStripMenuItem.PerformClick()
        Assert.Equal({1, 3}, {enfants.Select(Function(f) f.Top).Distinct().Count(), enfants.Select(Function(f) f.Left).Distinct().Count()})
        p.MosaïqueHorizontaleMenuItem.PerformClick()
        Assert.Equal({3, 1}, {enfants.Select(Function(f) f.Top).Distinct().Count(), enfants.Select(Function(f) f.Left).Distinct().Count()})

        p.FenêtreToolStripMenuItem.ShowDropDown()
        Dim liste = p.FenêtreToolStripMenuItem.DropDownItems.OfType(Of ToolStripMenuItem)().Where(Function(i) i.Name.StartsWith("ficouvert")).ToList()
        p.FenêtreToolStripMenuItem.HideDropDown()
        Assert.Equal({"1 - Spin", "2 - Spin", "3 - Spin"}, liste.Select(Function(i) i.Text))
        liste.First(Function(i) CStr(i.Tag) = a.Name).PerformClick()
        Assert.Same(a, p.ActiveMdiChild)

        p.FermerToolStripMenuItem.PerformClick()
        Assert.True(a.IsDisposed)
        Assert.Equal(2, p.MdiChildren.Length)
        p.ToutFermerToolStripMenuItem.PerformClick()
        Assert.Empty(p.MdiChildren)
        p.Close()
    End Sub

    <Fact>
    Public Sub AProposMontreLaVersionEtSonLienOuvreLeSiteOuLeDit()
        Dim p = MontrerPrincipale()
        Dim version = ""
        Dim titres = Modaux(Sub() p.ÀProposToolStripMenuItem.PerformClick(),
            Function(f)
                If TypeOf f IsNot frmAbout Then Return DialogResult.OK
                version = CType(f, frmAbout).lblTitre.Text
                ' Clicked once this callback has returned, so that the link's own message can be answered.
                f.BeginInvoke(Sub()
                                  Lever(CType(f, frmAbout).lnkURL, "OnClick", EventArgs.Empty)
                                  f.Close()
                              End Sub)
                Return DialogResult.None
            End Function)
        p.Close()
        Assert.Equal("briveLia version " & Application.ProductVersion.Substring(0, 5), version)
        ' Without a browser (as here under Mono) the link says it can't open the site.
        Assert.Contains(titres.Skip(1).ToList(), {New List(Of String), New List(Of String) From {"Navigation impossible"}})
        Assert.Equal("À propos d'briveLia", titres(0))
    End Sub

    <Fact>
    Public Sub LeChangelogMontreSonTexteIntegreSansCaseNePlusAfficher()
        ' Under the test runner Application.StartupPath is the test host's folder, which holds no
        ' changelog.txt: the form keeps its built-in text.
        Assert.False(IO.File.Exists(Application.StartupPath & "\changelog.txt"))
        Dim p = MontrerPrincipale()
        Dim texte = "", caseVisible = True
        Dim titres = Modaux(Sub() p.ChangelogToolStripMenuItem.PerformClick(),
            Function(f)
                texte = CType(f, frmPremiereUtilisation).txtInfo.Text
                caseVisible = CType(f, frmPremiereUtilisation).chkNePlusAfficher.Visible
                Return DialogResult.Cancel
            End Function)
        p.Close()
        Assert.Equal({"Évolution du logiciel briveLia dans le temps"}, titres)
        Assert.False(caseVisible)
        Assert.Equal(New ComponentModel.ComponentResourceManager(GetType(frmPremiereUtilisation)).GetString("txtInfo.Text"), texte)
    End Sub

End Class

' Test helpers: the main window as the program starts it, and spin projects opened through its menu.
Friend Module Principale

    ''' <summary>Shows the program's main window (the My.Forms instance) without update check nor first-use screen.</summary>
    Function MontrerPrincipale() As frmSpinning
        SaveSetting("briveLia", "Updates", "AutoCheck", "0")
        Global.BriveLia.My.MySettings.Default.EcranDémarrage = False
        Dim p = Global.BriveLia.My.MyProject.Forms.frmSpinning
        If p.Visible Then ' left open by a failed test
            Modaux(Sub() p.Close(), DialogResult.No)
            p = Global.BriveLia.My.MyProject.Forms.frmSpinning
        End If
        p.Show()
        Return p
    End Function

    ''' <summary>Fichier > Nouveau projet de spin; returns the new window.</summary>
    Function NouveauSpin(p As frmSpinning) As frmSpin
        Dim avant = p.MdiChildren
        p.NouveauProjetDeSpinToolStripMenuItem.PerformClick()
        Dim s = CType(p.MdiChildren.Except(avant).Single(), frmSpin)
        s.chkControleSimilaritéHisto.Checked = False
        Return s
    End Function

    ''' <summary>Raises a control's event through its protected OnXxx method.</summary>
    Sub Lever(controle As Object, methode As String, e As EventArgs)
        controle.GetType().GetMethod(methode, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(controle, {e})
    End Sub

    ''' <summary>Clicks a link label's (first) link, as the user does.</summary>
    Sub Cliquer(lien As LinkLabel)
        Lever(lien, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(lien.Links(0)))
    End Sub

    ''' <summary>Fills Mono's file dialog with a path and clicks its Save/Open button, as a user would.</summary>
    Function Choisir(f As Form, chemin As String) As DialogResult
        f.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = chemin
        CType(f.AcceptButton, Button).PerformClick()
        Return DialogResult.OK
    End Function

End Module
