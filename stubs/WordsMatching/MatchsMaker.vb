' Stand-in for the WordsMatching library (not served by any registry here): only what
' briveLia's clsSpin calls, MatchsMaker(source, text to compare).Score.
' Each pair of words is scored 1 - Levenshtein distance / length of the longer word, ignoring
' case; the words are paired one to one so that the total is the largest (Kuhn-Munkres, the
' Hungarian method); Score is that total divided by the mean word count of the two texts.
Imports System.Text.RegularExpressions

Namespace WordsMatching

    Public Class MatchsMaker

        Private ReadOnly _Score As Single

        Public Sub New(ByVal sSource As String, ByVal sTarget As String)
            Dim aSource() As String = Mots(sSource), aTarget() As String = Mots(sTarget)
            If aSource.Length = 0 OrElse aTarget.Length = 0 Then Return
            Dim n As Integer = Math.Max(aSource.Length, aTarget.Length)
            ' Coût d'une paire = 1 - similarité ; les cases de remplissage (matrice carrée) coûtent 1.
            Dim cout(n - 1, n - 1) As Double
            For i As Integer = 0 To n - 1
                For j As Integer = 0 To n - 1
                    cout(i, j) = 1.0
                    If i < aSource.Length AndAlso j < aTarget.Length Then cout(i, j) = 1.0 - Similarite(aSource(i), aTarget(j))
                Next
            Next
            _Score = CSng((n - CoutMinimal(cout, n)) / ((aSource.Length + aTarget.Length) / 2.0))
        End Sub

        Public ReadOnly Property Score As Single
            Get
                Return _Score
            End Get
        End Property

        Private Shared Function Mots(ByVal sTexte As String) As String()
            Return (From m As Match In Regex.Matches(If(sTexte, ""), "[\w'-]+") Select m.Value.ToLowerInvariant()).ToArray()
        End Function

        Private Shared Function Similarite(ByVal a As String, ByVal b As String) As Double
            Dim d(a.Length, b.Length) As Integer
            For i As Integer = 0 To a.Length : d(i, 0) = i : Next
            For j As Integer = 0 To b.Length : d(0, j) = j : Next
            For i As Integer = 1 To a.Length
                For j As Integer = 1 To b.Length
                    d(i, j) = Math.Min(Math.Min(d(i - 1, j) + 1, d(i, j - 1) + 1), d(i - 1, j - 1) + If(a(i - 1) = b(j - 1), 0, 1))
                Next
            Next
            Return 1.0 - d(a.Length, b.Length) / CDbl(Math.Max(a.Length, b.Length))
        End Function

        ' Méthode hongroise (potentiels u, v ; affectation p des colonnes) sur une matrice carrée n x n.
        Private Shared Function CoutMinimal(ByVal cout(,) As Double, ByVal n As Integer) As Double
            Dim u(n) As Double, v(n) As Double, p(n) As Integer, way(n) As Integer
            For i As Integer = 1 To n
                p(0) = i
                Dim j0 As Integer = 0
                Dim minv(n) As Double, used(n) As Boolean
                For j As Integer = 0 To n : minv(j) = Double.MaxValue : Next
                Do
                    used(j0) = True
                    Dim i0 As Integer = p(j0), delta As Double = Double.MaxValue, j1 As Integer = 0
                    For j As Integer = 1 To n
                        If Not used(j) Then
                            Dim cur As Double = cout(i0 - 1, j - 1) - u(i0) - v(j)
                            If cur < minv(j) Then minv(j) = cur : way(j) = j0
                            If minv(j) < delta Then delta = minv(j) : j1 = j
                        End If
                    Next
                    For j As Integer = 0 To n
                        If used(j) Then
                            u(p(j)) += delta : v(j) -= delta
                        Else
                            minv(j) -= delta
                        End If
                    Next
                    j0 = j1
                Loop While p(j0) <> 0
                Do
                    Dim j1 As Integer = way(j0)
                    p(j0) = p(j1)
                    j0 = j1
                Loop While j0 <> 0
            Next
            Dim total As Double = 0
            For j As Integer = 1 To n : total += cout(p(j) - 1, j - 1) : Next
            Return total
        End Function

    End Class

End Namespace
