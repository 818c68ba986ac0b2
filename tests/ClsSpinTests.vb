''' <summary>
''' Exercises clsSpin's text work on its own, with no window: random drawing from nested {a|b}
''' groups, counting combinations, batches of variants, edit distance, word-matching similarity,
''' brace checks and stop words. Most methods are called both ways, on the master text given to the
''' constructor and on a text passed as argument.
''' </summary>
Public Class ClsSpinTests

    <Fact>
    Public Sub AleatoireResoutLesGroupesImbriquesEtLaisseLesAccoladesMalOrdonnees()
        Dim spin As New clsSpin("{a|{b|c}}-{d|e}")
        Dim vus As New HashSet(Of String)
        ' The HashSet keeps each distinct draw once, and sorting it makes the check ignore draw
        ' order; {a|{b|c}} gives a, b or c, so there are 3 × 2 = 6 results.
        For i = 1 To 200 : vus.Add(spin.Aléatoire()) : Next
        Assert.Equal({"a-d", "a-e", "b-d", "b-e", "c-d", "c-e"}, vus.OrderBy(Function(s) s))
        ' Counted as valid by IsOKToSpin, so the program spins it: no group, nothing to draw.
        Assert.Equal("}a{ b", spin.Aléatoire("}a{ {b|b}"))
    End Sub

    <Fact>
    Public Sub NbCombinaisonsMultiplieLesChoixDeChaqueGroupe()
        Assert.Equal(6UL, New clsSpin("{a|b} {c|d|e}").NbCombinaisons())
        ' A nested group counts its leaves, a, b and c, so the answer is 3 and not 2.
        Assert.Equal(3UL, New clsSpin().NbCombinaisons("{a|{b|c}}"))
        ' A text with no group counts as a single combination.
        Assert.Equal(1UL, New clsSpin().NbCombinaisons("sans choix"))
    End Sub

    <Fact>
    Public Sub GetNSpinDonneNVariantesAvecOuSansScissionDesParagraphes()
        Dim spin As New clsSpin("{a|b}" & vbCrLf & "{c|d}")
        Dim attendues = {"a" & vbCrLf & "c", "a" & vbCrLf & "d", "b" & vbCrLf & "c", "b" & vbCrLf & "d"}
        spin.ScissionParagraphes = True
        ' The three overloads are checked the same way: five variants, each one of the four
        ' expected texts.
        For Each variantes In {spin.GetNSpin(5, True), spin.GetNSpin(5, False), spin.GetNSpin(5)}
            Assert.Equal(5, variantes.Count)
            Assert.All(variantes, Sub(v) Assert.Contains(v, attendues))
        Next
        ' Only the split keeps a group spanning two paragraphs from being drawn as a whole.
        spin.ScissionParagraphes = False
        ' Drawn as one block, the group {a|b + CRLF + c} gives either "a" or "b", a line break and
        ' "c".
        Assert.Contains(spin.GetNSpin(1, "{a|b" & vbCrLf & "c}")(0), {"a", "b" & vbCrLf & "c"})
        ' Split, each paragraph holds an unmatched brace, so the text comes back unchanged.
        Assert.Equal("{a|b" & vbCrLf & "c}", spin.GetNSpin(1, True, "{a|b" & vbCrLf & "c}")(0))
        ' A blank paragraph stays blank.
        Assert.Equal("a" & vbCrLf & vbCrLf & "c", spin.GetNSpin(1, True, "{a|a}" & vbCrLf & vbCrLf & "c")(0))
    End Sub

    <Fact>
    Public Sub LevenshteinCompteLesEditionsDeCaracteres()
        Dim spin As New clsSpin("chat")
        Assert.Equal(1, spin.Levenshtein("chats"))
        Assert.Equal(0, spin.Levenshtein("chat"))
        ' kitten → sitting: k→s, e→i, then an inserted g.
        Assert.Equal(3, spin.Levenshtein("kitten", "sitting"))
    End Sub

    <Fact>
    Public Sub CompareNoteLesMemesMotsAUnQuelQueSoitLeurOrdreEtSansLesStopWords()
        Dim spin As New clsSpin("le chat dort sur le lit")
        Assert.Equal(1.0F, spin.Compare("le chat dort sur le lit"))
        Assert.Equal(1.0F, spin.Compare("sur le lit dort le chat"))
        spin.AddStopWordList("le, sur")
        ' If the six-word source is scored against three words, the mean word count is 4.5, so
        ' even three perfect pairs give 3 / 4.5 ≈ 0.67.
        Assert.True(spin.Compare("chat dort lit") < 1.0F)
        ' The third argument True drops the stop words, leaving three identical words on each
        ' side, hence 3 / 3 = 1.
        Assert.Equal(1.0F, spin.Compare("chat dort lit", "", True))
    End Sub

    <Fact>
    Public Sub GetMaxSimRateFromHistoRendLaPlusForteSimilariteDeLHistorique()
        Dim spin As New clsSpin()
        Assert.Equal(0.0F, spin.GetMaxSimRateFromHisto("chat noir"))
        spin.Historique.AddRange({"chat blanc", "chien noir"})
        ' chien/chat 1 - 3/5, noir/noir 1: (0.4 + 1) / 2; chat blanc gives only 0.5.
        Assert.Equal(0.7, spin.GetMaxSimRateFromHisto("chat noir"), 5)
    End Sub

    <Fact>
    Public Sub IsOKToSpinCompteLesAccoladesEtIsSingleTextRefuseToutChoix()
        ' A group with a single option, {c}, still counts as balanced.
        Assert.True(New clsSpin("{a|b} {c}").IsOKToSpin())
        Assert.False(New clsSpin().IsOKToSpin("{a|b"))
        Assert.True(New clsSpin().IsSingleText("un mot"))
        Assert.False(New clsSpin().IsSingleText("a|b"))
        ' Any pipe or brace, even with one option, means the text is not single.
        Assert.False(New clsSpin().IsSingleText("{a}"))
    End Sub

    <Fact>
    Public Sub LesStopWordsSontAjoutesNettoyesPuisOtesSansCasse()
        Dim spin As New clsSpin()
        ' The entries are trimmed and lowercased; the repeated "le" is dropped, while the empty
        ' entry between the two commas is kept.
        spin.AddStopWordList("Le, la,,le ")
        Assert.Equal({"le", "la", ""}, spin.StopWords)
        ' Substrings go too ("lait" loses "la"); the empty entry must not stop the removal.
        Assert.Equal(" chat boit  it", spin.KillStopWords("Le chat boit LE lait"))
    End Sub

End Class
