' Generates variants of a master text written in spin syntax, where {a|b|c} picks one option and
' groups may nest, and measures how alike two texts are. The master text is held in Texte, and
' every method with an optional source argument falls back to it when given an empty string.
' Aléatoire resolves groups from the innermost outward, GetNSpin calls it N times, optionally line
' by line, and NbCombinaisons estimates how many variants exist. Compare scores two texts through
' WordsMatching after optionally stripping StopWords, and GetMaxSimRateFromHisto checks a text
' against every entry in Historique, which callers fill.
Imports System.Text.RegularExpressions
Imports WordsMatching


Public Class clsSpin

    Private _Texte As String
    ''' <summary>
    ''' One generator serves every call to Aléatoire, so successive spins draw from a single
    ''' sequence.
    ''' </summary>
    Private _Rand As New Random
    Private _ScissionParagraphes As Boolean
    ''' <summary>
    ''' Entries are added lowercased by AddStopWordList and are cut out of texts by KillStopWords
    ''' when Compare is asked to ignore them.
    ''' </summary>
    Public StopWords As New List(Of String)
    ''' <summary>
    ''' Earlier texts that GetMaxSimRateFromHisto compares against; nothing in this class adds to
    ''' it.
    ''' </summary>
    Public Historique As New List(Of String)

    Sub New(Optional ByVal sTexte As String = "")
        _Texte = sTexte
        _ScissionParagraphes = False
    End Sub

    Public Sub SetText(ByVal sTexte As String)
        _Texte = sTexte
    End Sub

    Public Property Texte As String
        Get
            Return _Texte
        End Get
        Set(ByVal value As String)
            _Texte = value
        End Set
    End Property

    Public Property ScissionParagraphes As Boolean
        Get
            Return _ScissionParagraphes
        End Get
        Set(ByVal value As Boolean)
            _ScissionParagraphes = value
        End Set
    End Property

    Public Function Aléatoire(Optional ByVal sSource As String = "") As String
        Dim matchs As Match, i As Integer
        Dim sChoix() As String

        If sSource.Length = 0 Then
            sSource = _Texte
        End If

        If sSource.Contains("{") = False Then Return sSource

        ' Only innermost groups match, so "{a|{b|c}}" takes two passes. The recursion ends when
        ' no group is left; braces out of order ("}a{") stay as they are.
        Dim regexObj As New Regex("{([^{}]*)}")
        If Not regexObj.IsMatch(sSource) Then Return sSource
        For Each matchs In regexObj.Matches(sSource)
            ' An empty group "{}" yields one empty option, so the group simply vanishes.
            sChoix = matchs.Groups(1).Value.Split("|")
            ' IndexOf finds the first remaining copy of the matched group, so a group written
            ' twice is replaced once per loop pass, each time with its own draw.
            i = sSource.IndexOf(matchs.Groups(0).Value)
            sSource = sSource.Substring(0, i) + sChoix(_Rand.Next(0, sChoix.Length)) + sSource.Substring(i + matchs.Groups(0).Value.Length)
        Next

        ' An empty result is the spin itself: spun again, "" would stand for the whole master text.
        If sSource.Length = 0 Then Return sSource
        Return Aléatoire(sSource)

    End Function

    Public Function NbCombinaisons(Optional ByVal sSource As String = "") As ULong

        Dim sTableau() As String
        Dim s As String
        Dim regexObj As New Regex("[\|]")
        Dim iCount As UInteger
        Dim nb As ULong = 1
        iCount = 0

        If sSource.Length = 0 Then
            sSource = _Texte
        End If
        If sSource.Contains("{") = False Then Return 1

        ' Each segment up to a closing brace holds at most one flat group, so its "|" count plus
        ' one is its option count: "{a|b} x {c|d|e}" splits into "{a|b", " x {c|d|e" and "",
        ' giving 2 * 3 * 1 = 6.
        sTableau = sSource.Split("}")

        For Each s In sTableau
            iCount = regexObj.Matches(s).Count + 1
            nb *= iCount
        Next

        Return nb

    End Function

    Public Function GetNSpin(iNombre As Integer, ByVal bScissionParagraphes As Boolean, Optional ByVal sSource As String = "") As List(Of String)

        Dim aSource() As String
        Dim sTmp, s As String
        Dim i, j As Integer
        Dim aRetour As New List(Of String)

        sTmp = ""
        If sSource.Length = 0 Then
            sSource = _Texte
        End If

        ' Each CrLf-separated line is spun on its own and the results are rejoined with CrLf, so
        ' the line layout of the source is kept.
        If bScissionParagraphes Then
            aSource = sSource.Split(New String() {vbCrLf}, StringSplitOptions.None)

            For i = 1 To iNombre
                sTmp = ""
                For Each s In aSource
                    ' Empty lines stay "" instead of going to Aléatoire, which would read "" as a
                    ' request to spin the whole master text.
                    sTmp &= IIf(sTmp.Length > 0, vbCrLf, "") & If(s.Length > 0, Aléatoire(s), "")
                Next
                aRetour.Add(sTmp)
            Next
        Else
            For j = 1 To iNombre
                aRetour.Add(Aléatoire(sSource))
            Next
        End If

        Return aRetour

    End Function

    ''' <summary>
    ''' Same as the overload above, but the line-by-line choice comes from ScissionParagraphes.
    ''' </summary>
    Public Function GetNSpin(iNombre As Integer, Optional ByVal sSource As String = "") As List(Of String)

        Dim aSource() As String
        Dim sTmp, s As String
        Dim i, j As Integer
        Dim aRetour As New List(Of String)

        sTmp = ""
        If sSource.Length = 0 Then
            sSource = _Texte
        End If

        If _ScissionParagraphes Then
            aSource = sSource.Split(New String() {vbCrLf}, StringSplitOptions.None)

            For i = 1 To iNombre
                sTmp = ""
                For Each s In aSource
                    sTmp &= IIf(sTmp.Length > 0, vbCrLf, "") & If(s.Length > 0, Aléatoire(s), "")
                Next
                aRetour.Add(sTmp)
            Next
        Else
            For j = 1 To iNombre
                aRetour.Add(Aléatoire(sSource))
            Next
        End If

        Return aRetour

    End Function

    ''' <summary>
    ''' Edit distance by dynamic programming: cell (i, j) holds the fewest insertions, deletions and
    ''' substitutions that turn the first i characters of sTexteAComparer into the first j of
    ''' sTexteDeBase, so "chat" against "chats" ends at 1.
    ''' </summary>
    Public Function Levenshtein(ByVal sTexteAComparer As String, Optional ByVal sTexteDeBase As String = "") As Integer
        Dim MatriceTableaux(0, 0) As Integer
        Dim s(), t() As String
        Dim m, n, i, j, l As Integer

        If sTexteDeBase.Length = 0 Then
            sTexteDeBase = _Texte
        End If
        m = Len(sTexteAComparer)
        ' The character arrays are filled from index 1 so that they line up with the Mid$
        ' positions and the matrix rows and columns.
        ReDim s(m + 1)
        n = Len(sTexteDeBase)
        ReDim t(n + 1)
        ReDim MatriceTableaux(m + 1, n + 1)
        MatriceTableaux(0, 0) = 0
        ' construit la matrice verticale, en fonction de la longueur du mot à comparer
        ' et remplit la chaine() de ses caractères
        For i = 1 To m
            MatriceTableaux(i, 0) = i
            s(i) = Mid$(sTexteAComparer, i, 1)
        Next
        ' construit la matrice horizontale, en fonction de la longueur du mot de base
        ' et remplit la chaine() de ses caractères
        For j = 1 To n
            MatriceTableaux(0, j) = j
            t(j) = Mid$(sTexteDeBase, j, 1)
        Next
        'remplissage de la matrice
        For j = 1 To n
            For i = 1 To m
                ' si les deux mots sont identiques à cette lettre là
                ' le résultat est la même chose que la case oblique au dessus à gauche
                If s(i) = t(j) Then
                    MatriceTableaux(i, j) = MatriceTableaux(i - 1, j - 1)
                Else
                    ' sinon le résultat est 1 + min(case gauche,case droite,case oblique haut)
                    l = MatriceTableaux(i - 1, j)
                    If l > MatriceTableaux(i, j - 1) Then l = MatriceTableaux(i, j - 1)
                    If l > MatriceTableaux(i - 1, j - 1) Then l = MatriceTableaux(i - 1, j - 1)
                    MatriceTableaux(i, j) = l + 1
                End If
            Next i
        Next j
        Levenshtein = MatriceTableaux(m, n)
    End Function

    Public Function Compare(sTexteAComparer As String, Optional ByVal sTexteSource As String = "", Optional ByVal bSansStopWords As Boolean = False) As Single

        If sTexteSource.Length = 0 Then
            sTexteSource = _Texte
        End If

        ' Both texts lose the same stop words, so only the remaining words reach MatchsMaker,
        ' whose Score is returned as is.
        If bSansStopWords Then
            sTexteAComparer = KillStopWords(sTexteAComparer)
            sTexteSource = KillStopWords(sTexteSource)
        End If

        Dim mm As New MatchsMaker(sTexteSource, sTexteAComparer)
        Return mm.Score

    End Function

    Public Function GetMaxSimRateFromHisto(Optional ByVal sTexte As String = "", Optional ByVal bSansStopWords As Boolean = False) As Single

        Dim s As String, f, fMax As Single

        If sTexte.Length = 0 Then
            sTexte = _Texte
        End If

        ' Starting from 0 means that an empty Historique returns 0.
        fMax = 0.0
        For Each s In Historique
            f = Compare(sTexte, s, bSansStopWords)
            If f > fMax Then fMax = f
        Next

        Return fMax

    End Function

    Public Function IsOKToSpin(Optional ByVal sMaster As String = "") As Boolean

        Dim nbOuverture, nbFermeture As Integer

        If sMaster.Length = 0 Then
            sMaster = _Texte
        End If

        nbOuverture = New Regex("{").Matches(sMaster).Count
        nbFermeture = New Regex("}").Matches(sMaster).Count

        ' Only the counts are compared, not their order, so "}a{" passes even though Aléatoire
        ' would leave it unchanged.
        Return nbOuverture = nbFermeture

    End Function

    Public Function IsSingleText(sMaster As String) As Boolean

        Dim nbOuverture, nbFermeture, nbSlash As Integer

        nbOuverture = New Regex("{").Matches(sMaster).Count
        nbFermeture = New Regex("}").Matches(sMaster).Count
        nbSlash = New Regex("[\|]").Matches(sMaster).Count

        ' This is true only for plain text with no braces and no pipe, so even a lone "|" makes it
        ' false.
        Return nbOuverture = 0 And nbFermeture = 0 And nbSlash = 0

    End Function

    Public Function KillStopWords(ByVal sTexte As String) As String

        Dim idx As Integer
        For Each s As String In StopWords
            ' Empty entries must be skipped, because IndexOf("") returns 0 and the removal loop
            ' below would never end.
            If String.IsNullOrEmpty(s) Then Continue For
            ' Matching works on substrings, not whole words, and ignores case, so the stop word
            ' "le" also cuts "table" down to "tab".
            idx = sTexte.IndexOf(s, StringComparison.CurrentCultureIgnoreCase)
            While idx >= 0
                ' After each removal the search starts again from the beginning, because joining
                ' the two pieces can form a new match.
                sTexte = sTexte.Remove(idx, s.Length)
                idx = sTexte.IndexOf(s, StringComparison.CurrentCultureIgnoreCase)
            End While
        Next
        Return sTexte

    End Function

    Public Sub AddStopWordList(ByVal sListe As String)

        Dim sTab() As String
        ' "le, La,le," gives "le" and "la" plus one empty entry from the trailing comma, which
        ' KillStopWords then skips.
        sTab = sListe.Split(",")
        For Each s As String In sTab
            If StopWords.Contains(s.Trim.ToLower) = False Then StopWords.Add(s.Trim.ToLower)
        Next

    End Sub

End Class
