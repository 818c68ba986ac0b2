''' <summary>
''' Fills the variable grid through the import dialog and checks parameterised spins, in which each
''' value line yields one variant with its %%name%% placeholders replaced. Importer selects the
''' variable tab, clicks the import link and answers frmImport with the table, the separator index
''' and the title flag. The first test inserts placeholders from the context menu, then writes one
''' file per value line in code page 1252. Reimports are checked through the dialog titles that
''' Importer returns, and the history shows which value line fed each variant.
''' </summary>
Public Class VariablesTests

    ''' <summary>Imports a table through the "Importer" link and frmImport (tab separator), as a user pasting it.</summary>
    Friend Shared Function Importer(f As frmSpin, sTable As String, bTitres As Boolean, Optional iSéparateur As Integer = 0) As List(Of String)
        f.tabTrait.SelectedTab = f.tabSpinVariable
        Return Modaux(Sub() Cliquer(f.lnkVarImporter),
                      Function(d)
                          Dim imp = TryCast(d, frmImport)
                          ' Any other dialog gets Yes, so a reimport goes on past the warning that
                          ' existing variables will be lost.
                          If imp Is Nothing Then Return DialogResult.Yes
                          imp.txtImport.Text = sTable
                          ' Index 0 is the tab separator; the second test passes 1 with a table
                          ' split by ";".
                          imp.cboSéparateur.SelectedIndex = iSéparateur
                          imp.chkPremLigneTitres.Checked = bTitres
                          Return DialogResult.OK
                      End Function)
    End Function

    <Fact>
    Public Sub LeSpinParametreDonneUneVarianteParLigneDeVariables()
        Dim dossier = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
        Dim f = SpinTests.NouveauSpin("{Bonjour|Salut} ")
        ' Lines end with LF only, as Mono's TextBox gives them when a table is typed or pasted.
        ' Léa has no Ville: an empty value replaces its %%name%% with nothing.
        Dim titres = Importer(f, "Prénom" & vbTab & "Ville" & vbLf & "Héloïse" & vbTab & "Brive" & vbLf & "Paul" & vbTab & "Tulle" & vbLf & "Léa", True)
        Assert.Equal({"Importation des variables"}, titres)
        ' Rows.Count includes the new-row placeholder, so three value lines give 4.
        Assert.Equal(3, f.grdVar.Rows.Count - 1)
        ' The context menu offers each column as a lower-cased %%name%% entry, and only the
        ' available items are indexed by their text.
        Dim items = f.ctxMenu.Items.OfType(Of ToolStripMenuItem)().Where(Function(m) m.Available).ToDictionary(Function(m) m.Text)
        ' The caret is moved to the end before each click so that the placeholder lands after the
        ' existing text.
        f.txtSpin.SelectionStart = f.txtSpin.TextLength
        items("%%prénom%%").PerformClick()
        f.txtSpin.AppendText(" de ")
        f.txtSpin.SelectionStart = f.txtSpin.TextLength
        items("%%ville%%").PerformClick()
        Assert.Equal("{Bonjour|Salut} %%prénom%% de %%ville%%", f.txtSpin.Text)
        f.chkVarFichier.Checked = True
        ' With one file per variant, var.txt becomes var1.txt to var3.txt, one for each value line
        ' in order.
        f.chkVar1fichier1spin.Checked = True
        f.txtVarFichier.Text = IO.Path.Combine(dossier, "var.txt")
        Assert.Equal({"Opération terminée !"}, Modaux(Sub() f.cmdSpinVar.PerformClick()))
        Dim cp1252 = Text.Encoding.GetEncoding(1252)
        Assert.Contains(IO.File.ReadAllText(IO.Path.Combine(dossier, "var1.txt"), cp1252), {"Bonjour Héloïse de Brive", "Salut Héloïse de Brive"})
        Assert.Contains(IO.File.ReadAllText(IO.Path.Combine(dossier, "var2.txt"), cp1252), {"Bonjour Paul de Tulle", "Salut Paul de Tulle"})
        Assert.Contains(IO.File.ReadAllText(IO.Path.Combine(dossier, "var3.txt"), cp1252), {"Bonjour Léa de ", "Salut Léa de "})

        ' The import window opens again on these variables and replaces them.
        Assert.Equal({"Importation des variables", "Des données seront perdues"}, Importer(f, "Prénom" & vbTab & "Ville" & vbLf & "Marc" & vbTab & "Ussel", True))
        ' The new single value line overwrites var1.txt.
        Assert.Equal({"Opération terminée !"}, Modaux(Sub() f.cmdSpinVar.PerformClick()))
        Assert.Contains(IO.File.ReadAllText(IO.Path.Combine(dossier, "var1.txt"), cp1252), {"Bonjour Marc de Ussel", "Salut Marc de Ussel"})
        SpinTests.Fermer(f)
    End Sub

    <Fact>
    Public Sub UnReimportPrevientSansTitresNommeLesVariablesEtSansValeursRefuseDeGenerer()
        Dim f = SpinTests.NouveauSpin("%%Var1%% {a|b}")
        f.chkControleSimilaritéHisto.Checked = False
        Importer(f, "titre", True)
        ' A table with only a title line leaves no value line, so generation is refused.
        Assert.Equal({"Génération impossible"}, Modaux(Sub() f.cmdSpinVar.PerformClick()))
        ' Windows line ends, ";" separator, no title line: columns Var1, Var2 and the first line is a value line.
        Assert.Equal({"Importation des variables", "Des données seront perdues"}, Importer(f, "1;2" & vbCrLf & "3;4", False, 1))
        ' Without titles the columns are named Var1 and Var2, which lets the master's %%Var1%%
        ' match the first column.
        Assert.Equal({"Var1", "Var2"}, From c As DataGridViewColumn In f.grdVar.Columns Select c.Name)
        Assert.Equal({"Opération terminée !"}, Modaux(Sub() f.cmdSpinVar.PerformClick()))
        Dim histo = SpinTests.Historique(f)
        Assert.Equal(2, histo.Count)
        ' Both lines are values, kept in order: the first variant uses 1 and the second uses 3.
        Assert.Contains(histo(0), {"1 a", "1 b"})
        Assert.Contains(histo(1), {"3 a", "3 b"})
        SpinTests.Fermer(f)
    End Sub

End Class
