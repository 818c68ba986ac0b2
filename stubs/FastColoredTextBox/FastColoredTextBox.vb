' Stand-in for the FastColoredTextBoxNS editor control (not served by any registry here):
' only the members briveLia's frmSpin calls, built on the Windows Forms RichTextBox.
Imports System.Reflection
Imports System.Text.RegularExpressions

Namespace FastColoredTextBoxNS

    Public Enum Language
        Custom
    End Enum

    Public Enum StyleIndex
        All
    End Enum

    ''' <summary>A place in the text: character iChar of line iLine.</summary>
    Public Structure Place
        Public iChar As Integer
        Public iLine As Integer
        Public Sub New(iChar As Integer, iLine As Integer)
            Me.iChar = iChar
            Me.iLine = iLine
        End Sub
        Public Shared ReadOnly Property Empty As Place
            Get
                Return New Place(0, 0)
            End Get
        End Property
    End Structure

    ''' <summary>How a stretch of text is drawn; applied to the box's selection.</summary>
    Public MustInherit Class Style
        Friend BackgroundBrush As Brush
        Friend Overridable Sub Appliquer(tb As RichTextBox)
            ' Only a SolidBrush works here: any other brush makes this cast throw, whereas the
            ' library's styles paint their background with any Brush.
            If BackgroundBrush IsNot Nothing Then tb.SelectionBackColor = CType(BackgroundBrush, SolidBrush).Color
        End Sub
    End Class

    Public Class TextStyle
        Inherits Style
        Private ReadOnly _encre As Brush, _police As FontStyle
        Public Sub New(foreBrush As Brush, backgroundBrush As Brush, fontStyle As FontStyle)
            _encre = foreBrush
            Me.BackgroundBrush = backgroundBrush
            _police = fontStyle
        End Sub
        Friend Overrides Sub Appliquer(tb As RichTextBox)
            If _encre IsNot Nothing Then tb.SelectionColor = CType(_encre, SolidBrush).Color
            ' Mono's RichTextBox misplaces the text that follows a bolder font (gaps, overlaps, text out of view): there the style keeps to its colours.
            If FastColoredTextBox.s_document Is Nothing Then tb.SelectionFont = New Font(tb.Font, _police)
            MyBase.Appliquer(tb)
        End Sub
    End Class

    Public Class MarkerStyle
        Inherits Style
        Public Sub New(backgroundBrush As Brush)
            Me.BackgroundBrush = backgroundBrush
        End Sub
    End Class

    ''' <summary>A stretch of the box's text, from Start to its end; the box's Selection is a live one.</summary>
    Public Class Range
        Private ReadOnly _tb As FastColoredTextBox
        Private ReadOnly _selection As Boolean
        Private _debut, _fin As Place

        Public Sub New(tb As FastColoredTextBox, start As Place, [end] As Place)
            _tb = tb
            _debut = start
            _fin = [end]
        End Sub

        Friend Sub New(tb As FastColoredTextBox)
            _tb = tb
            _selection = True
        End Sub

        ''' <summary>Setting it collapses the range there (for the selection: puts the caret there).</summary>
        Public Property Start As Place
            Get
                Return If(_selection, _tb.PositionToPlace(_tb.SelectionStart), _debut)
            End Get
            Set(value As Place)
                If _selection Then _tb.Select(_tb.PlaceToPosition(value), 0)
                _debut = value
                _fin = value
            End Set
        End Property

        Private ReadOnly Property Debut As Integer
            Get
                Return If(_selection, _tb.SelectionStart, _tb.PlaceToPosition(_debut))
            End Get
        End Property

        Private ReadOnly Property Fin As Integer
            Get
                Return If(_selection, _tb.SelectionStart + _tb.SelectionLength, _tb.PlaceToPosition(_fin))
            End Get
        End Property

        Public ReadOnly Property Text As String
            Get
                Return _tb.Text.Substring(Debut, Fin - Debut)
            End Get
        End Property

        ''' <summary>Gives the whole range its plain colour and font back.</summary>
        Public Sub ClearStyle(ParamArray styles() As Style)
            ' The styles argument is ignored, so the whole range loses every colour and font,
            ' unlike the library's ClearStyle, which removes only the styles it is given.
            _tb.Peindre({New Integer() {Debut, Fin - Debut}}, Nothing)
        End Sub

        Public Sub ClearStyle(styles As StyleIndex)
            ClearStyle()
        End Sub

        ''' <summary>Draws every match of the pattern in the range with the style.</summary>
        Public Sub SetStyle(style As Style, regexPattern As String, options As RegexOptions)
            If style Is Nothing Then Return
            Dim a As Integer = Debut
            _tb.Peindre(Regex.Matches(Text, regexPattern, options).Cast(Of Match).Select(Function(m) New Integer() {a + m.Index, m.Length}), style)
        End Sub

        Public Sub ClearFoldingMarkers()
            For l As Integer = _tb.PositionToPlace(Debut).iLine To _tb.PositionToPlace(Fin).iLine
                _tb.Pliages.Remove(l)
            Next
        End Sub

        ''' <summary>Marks the lines of the range where a block opens or closes (kept as data, not drawn).</summary>
        Public Sub SetFoldingMarkers(startFoldingPattern As String, finishFoldingPattern As String)
            Dim premiere As Integer = _tb.PositionToPlace(Debut).iLine, lignes() As String = Text.Split(ControlChars.Lf)
            For i As Integer = 0 To lignes.Length - 1
                Dim ouvre As Boolean = Regex.IsMatch(lignes(i), startFoldingPattern), ferme As Boolean = Regex.IsMatch(lignes(i), finishFoldingPattern)
                If ouvre OrElse ferme Then _tb.Pliages(premiere + i) = {If(ouvre, startFoldingPattern, Nothing), If(ferme, finishFoldingPattern, Nothing)}
            Next
        End Sub
    End Class

    Public Class TextChangedEventArgs
        Inherits EventArgs
        ''' <summary>The changed lines, whole.</summary>
        Public ReadOnly Property ChangedRange As Range
        Public Sub New(changedRange As Range)
            Me.ChangedRange = changedRange
        End Sub
    End Class

    ''' <summary>One of the box's scroll bars.</summary>
    Public Class ScrollState
        Private ReadOnly _tb As RichTextBox, _barre As RichTextBoxScrollBars
        Friend Sub New(tb As RichTextBox, barre As RichTextBoxScrollBars)
            _tb = tb
            _barre = barre
        End Sub
        Public Property Visible As Boolean
            Get
                Return (_tb.ScrollBars And _barre) = _barre
            End Get
            Set(value As Boolean)
                _tb.ScrollBars = If(value, _tb.ScrollBars Or _barre, _tb.ScrollBars And Not _barre)
            End Set
        End Property
    End Class

    Public Class FastColoredTextBox
        Inherits RichTextBox

        ''' <summary>
        ''' These properties, down to Language, are only stored and have no effect in this stub,
        ''' whereas in the library they turn on auto-indent, bracket highlighting, line numbers and
        ''' similar features.
        ''' </summary>
        Public Property AllowSeveralTextStyleDrawing As Boolean
        Public Property AutoIndent As Boolean
        Public Property AutoScrollMinSize As Size
        Public Property CommentPrefix As String
        Public Property LeftBracket As Char
        Public Property LeftBracket2 As Char
        Public Property RightBracket As Char
        Public Property RightBracket2 As Char
        Public Property ShowLineNumbers As Boolean
        Public Property IsChanged As Boolean
        Public Property Language As Language
        Public ReadOnly Property HorizontalScroll As New ScrollState(Me, RichTextBoxScrollBars.Horizontal)
        Public ReadOnly Property VerticalScroll As New ScrollState(Me, RichTextBoxScrollBars.Vertical)
        Public ReadOnly Property Selection As New Range(Me)

        Friend ReadOnly Pliages As New Dictionary(Of Integer, String())    ' line -> {opening, closing} folding marker
        Friend Autocompletion As AutocompleteMenu

        ' An edit: at Position, Ote was replaced by Mis. Undo and redo replay them (Mono's own undo loses characters).
        Private Class Edition
            Public Position As Integer, Ote As String, Mis As String
        End Class
        Private ReadOnly _annuler As New Stack(Of Edition), _retablir As New Stack(Of Edition)
        Private _texte As String = ""              ' the text as of the last change
        Private _edition As Integer()              ' {start, length replaced} of a change made through Text or SelectedText
        Private _rejeu, _coloriage As Boolean
        Private _recherche As Form

        Public Sub New()
            HideSelection = False
        End Sub

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                _edition = {0, _texte.Length}
                MyBase.Text = value
                _edition = Nothing
            End Set
        End Property

        Public Overrides Property SelectedText As String
            Get
                Return MyBase.SelectedText
            End Get
            Set(value As String)
                _edition = {SelectionStart, SelectionLength}
                MyBase.SelectedText = value
                _edition = Nothing
            End Set
        End Property

        ' Mono's RichTextBox counts one character too many per line break in the selection; its selected text is right.
        Public Overrides Property SelectionLength As Integer
            Get
                Return MyBase.SelectedText.Length
            End Get
            Set(value As Integer)
                MyBase.SelectionStart = SelectionStart      ' after a double-click Mono's setter would misplace the start
                MyBase.SelectionLength = value
            End Set
        End Property

        Public ReadOnly Property Range As Range
            Get
                Return New Range(Me, Place.Empty, PositionToPlace(Text.Length))
            End Get
        End Property

        Public ReadOnly Property UndoEnabled As Boolean
            Get
                Return _annuler.Count > 0
            End Get
        End Property

        Public ReadOnly Property RedoEnabled As Boolean
            Get
                Return _retablir.Count > 0
            End Get
        End Property

        Public Shadows Sub Undo()
            Rejouer(_annuler, _retablir)
        End Sub

        Public Shadows Sub Redo()
            Rejouer(_retablir, _annuler)
        End Sub

        Public Shadows Sub ClearUndo()
            _annuler.Clear()
            _retablir.Clear()
            MyBase.ClearUndo()
        End Sub

        Private Sub Rejouer(depuis As Stack(Of Edition), vers As Stack(Of Edition))
            If depuis.Count = 0 Then Return
            Dim e As Edition = depuis.Pop()
            [Select](e.Position, e.Mis.Length)
            _rejeu = True
            SelectedText = e.Ote
            _rejeu = False
            vers.Push(New Edition With {.Position = e.Position, .Ote = e.Mis, .Mis = e.Ote})
        End Sub

        Public Sub DoCaretVisible()
            ScrollToCaret()
        End Sub

        Public Sub ClearStylesBuffer()
            Range.ClearStyle(StyleIndex.All)
        End Sub

        Public Function PositionToPlace(pos As Integer) As Place
            Dim t As String = Text
            Dim debutLigne As Integer = If(pos = 0, 0, t.LastIndexOf(ControlChars.Lf, pos - 1) + 1)
            Return New Place(pos - debutLigne, t.Substring(0, debutLigne).Count(Function(c) c = ControlChars.Lf))
        End Function

        Public Function PlaceToPosition(p As Place) As Integer
            Dim t As String = Text, debutLigne As Integer = 0
            For i As Integer = 1 To p.iLine
                debutLigne = t.IndexOf(ControlChars.Lf, debutLigne) + 1
            Next
            Return debutLigne + p.iChar
        End Function

        Public Sub ShowFindDialog()
            Rechercher(False)
        End Sub

        Public Sub ShowReplaceDialog()
            Rechercher(True)
        End Sub

        Private Sub Rechercher(remplacer As Boolean)
            If _recherche IsNot Nothing Then _recherche.Close()
            _recherche = New FenetreRecherche(Me, remplacer)
            _recherche.Show(TopLevelControl)
        End Sub

        ' Mono's RichTextBox (the only one with this field) lays the document out again after each format change:
        ' a batch of them is made with that suspended, then laid out once.
        Friend Shared ReadOnly s_document As FieldInfo = GetType(TextBoxBase).GetField("document", BindingFlags.NonPublic Or BindingFlags.Instance)

        ''' <summary>Gives each {start, length} zone the style (Nothing: the plain one), keeping the user's selection; no undo step, no TextChanged.</summary>
        Friend Sub Peindre(zones As IEnumerable(Of Integer()), style As Style)
            Dim selDebut As Integer = SelectionStart, selLongueur As Integer = SelectionLength
            Dim doc As Object = s_document?.GetValue(Me)
            doc?.GetType().GetMethod("SuspendRecalc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(doc, Nothing)
            _coloriage = True
            Try
                For Each z As Integer() In zones.Where(Function(zone) zone(1) > 0)
                    [Select](z(0), z(1))
                    If style IsNot Nothing Then
                        style.Appliquer(Me)
                    Else
                        SelectionColor = ForeColor
                        SelectionFont = Font
                        SelectionBackColor = BackColor
                    End If
                Next
                [Select](selDebut, selLongueur)
            Finally
                _coloriage = False
                doc?.GetType().GetMethod("ResumeRecalc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(doc, New Object() {True})
                Invalidate()
            End Try
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            If _coloriage Then Return
            Dim nouveau As String = MyBase.Text, debut As Integer, ote As Integer
            If _edition IsNot Nothing Then
                debut = _edition(0)
                ote = _edition(1)
            Else    ' typed or pasted at the keyboard: the edit is where the old and new texts differ
                Dim n As Integer = Math.Min(nouveau.Length, _texte.Length), fin As Integer = 0
                Do While debut < n AndAlso nouveau(debut) = _texte(debut)
                    debut += 1
                Loop
                Do While fin < n - debut AndAlso nouveau(nouveau.Length - 1 - fin) = _texte(_texte.Length - 1 - fin)
                    fin += 1
                Loop
                ote = _texte.Length - debut - fin
            End If
            Dim mis As Integer = nouveau.Length - _texte.Length + ote
            Dim ed As New Edition With {.Position = debut, .Ote = _texte.Substring(debut, ote), .Mis = nouveau.Substring(debut, mis)}
            _texte = nouveau
            If ed.Ote <> ed.Mis AndAlso Not _rejeu Then
                IsChanged = True
                _retablir.Clear()
                Dim prec As Edition = If(_annuler.Count > 0, _annuler.Peek(), Nothing)
                If prec IsNot Nothing AndAlso prec.Ote = "" AndAlso ed.Ote = "" AndAlso ed.Mis.Length = 1 AndAlso ed.Position = prec.Position + prec.Mis.Length AndAlso
                        Not (Char.IsWhiteSpace(ed.Mis(0)) AndAlso Not Char.IsWhiteSpace(prec.Mis.Last())) Then
                    prec.Mis &= ed.Mis      ' a typed word is undone at once
                Else
                    _annuler.Push(ed)
                End If
            End If
            Dim a As Integer = If(debut = 0, 0, nouveau.LastIndexOf(ControlChars.Lf, debut - 1) + 1)
            Dim b As Integer = nouveau.IndexOf(ControlChars.Lf, debut + mis)
            If b < 0 Then b = nouveau.Length
            MyBase.OnTextChanged(New TextChangedEventArgs(New Range(Me, PositionToPlace(a), PositionToPlace(b))))
        End Sub

        ' A double-click selects the word under the pointer (letters, digits, underscore) alone, not RichTextBox's word with its space or full stop.
        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            Dim souris As MouseEventArgs = TryCast(e, MouseEventArgs)
            Dim t As String = Text, debut As Integer = GetCharIndexFromPosition(If(souris Is Nothing, PointToClient(MousePosition), souris.Location))
            Dim fin As Integer = debut
            Dim mot As Func(Of Integer, Boolean) = Function(i) i >= 0 AndAlso i < t.Length AndAlso (Char.IsLetterOrDigit(t(i)) OrElse t(i) = "_"c)
            Do While mot(debut - 1)
                debut -= 1
            Loop
            Do While mot(fin)
                fin += 1
            Loop
            [Select](debut, fin - debut)
            MyBase.OnDoubleClick(e)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            Autocompletion?.Relancer()
        End Sub

        Protected Overrides Sub OnSelectionChanged(e As EventArgs)
            MyBase.OnSelectionChanged(e)
            If Not _coloriage Then Autocompletion?.Suivre()
        End Sub

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            If Autocompletion IsNot Nothing AndAlso Autocompletion.Touche(keyData) Then Return True
            Select Case keyData     ' the box's own keys (Mono would otherwise run its own undo)
                Case Keys.Control Or Keys.Z : Undo()
                Case Keys.Control Or Keys.Y : Redo()
                Case Keys.Control Or Keys.F : ShowFindDialog()
                Case Keys.Control Or Keys.H : ShowReplaceDialog()
                Case Keys.Control Or Keys.C, Keys.Control Or Keys.X, Keys.Control Or Keys.V, Keys.Control Or Keys.A     ' the box's own clipboard keys, not the menu's
                    Return MyBase.ProcessCmdKey(msg, keyData)
                Case Else
                    If MyBase.ProcessCmdKey(msg, keyData) Then Return True
                    ' the shortcuts of the box's context menu (Mono's controls leave them unhandled)
                    Dim item As ToolStripMenuItem = ContextMenuStrip?.Items.OfType(Of ToolStripMenuItem)().FirstOrDefault(Function(i) i.Enabled AndAlso i.ShortcutKeys = keyData)
                    If item Is Nothing Then Return False
                    item.PerformClick()
            End Select
            Return True
        End Function

    End Class

    ''' <summary>The plainest find (or find and replace) window, not modal: Suivant selects the next occurrence, Remplacer replaces the selected one, Tout remplacer all of them.</summary>
    Friend Class FenetreRecherche
        Inherits Form

        Private ReadOnly _tb As FastColoredTextBox
        Private ReadOnly _cherche As New TextBox With {.Name = "txtRechercher", .Location = New Point(110, 8), .Width = 240}
        Private ReadOnly _remplace As New TextBox With {.Name = "txtRemplacer", .Location = New Point(110, 36), .Width = 240}

        Public Sub New(tb As FastColoredTextBox, avecRemplacement As Boolean)
            _tb = tb
            Text = If(avecRemplacement, "Remplacer", "Rechercher")
            FormBorderStyle = FormBorderStyle.FixedToolWindow
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterScreen
            ClientSize = New Size(360, If(avecRemplacement, 100, 72))
            _cherche.Text = tb.SelectedText
            Controls.Add(New Label With {.Text = "Rechercher :", .Location = New Point(8, 11), .AutoSize = True})
            Controls.Add(_cherche)
            Dim y As Integer = 40
            If avecRemplacement Then
                Controls.Add(New Label With {.Text = "Remplacer par :", .Location = New Point(8, 39), .AutoSize = True})
                Controls.Add(_remplace)
                y = 68
                Bouton("btnRemplacer", "Remplacer", 140, y, AddressOf Remplacer)
                Bouton("btnToutRemplacer", "Tout remplacer", 250, y, AddressOf ToutRemplacer)
            End If
            AcceptButton = Bouton("btnSuivant", "Suivant", 30, y, Sub() Suivant())
            AddHandler tb.Disposed, Sub() Close()
        End Sub

        Private Function Bouton(nom As String, texte As String, x As Integer, y As Integer, action As Action) As Button
            Dim b As New Button With {.Name = nom, .Text = texte, .Location = New Point(x, y), .Width = 100}
            AddHandler b.Click, Sub() action()
            Controls.Add(b)
            Return b
        End Function

        Private Function Suivant() As Boolean
            If _cherche.Text = "" Then Return False
            Dim t As String = _tb.Text
            ' The search is always plain text and case-insensitive, and it wraps round to the
            ' start. The library's find window also offers match-case, whole-word and regex
            ' options.
            Dim i As Integer = t.IndexOf(_cherche.Text, _tb.SelectionStart + _tb.SelectionLength, StringComparison.OrdinalIgnoreCase)
            If i < 0 Then i = t.IndexOf(_cherche.Text, StringComparison.OrdinalIgnoreCase)
            If i < 0 Then
                MessageBox.Show("« " & _cherche.Text & " » est introuvable.", Text)
                Return False
            End If
            _tb.Select(i, _cherche.Text.Length)
            _tb.ScrollToCaret()
            Return True
        End Function

        Private Sub Remplacer()
            If _cherche.Text <> "" AndAlso String.Equals(_tb.SelectedText, _cherche.Text, StringComparison.OrdinalIgnoreCase) Then _tb.SelectedText = _remplace.Text
            Suivant()
        End Sub

        Private Sub ToutRemplacer()
            If _cherche.Text = "" Then Return
            Dim caret As Integer = _tb.SelectionStart
            Dim nouveau As String = Regex.Replace(_tb.Text, Regex.Escape(_cherche.Text), Function(m) _remplace.Text, RegexOptions.IgnoreCase)
            _tb.SelectAll()
            _tb.SelectedText = nouveau
            _tb.Select(Math.Min(caret, nouveau.Length), 0)
        End Sub

    End Class

    Public Class AutocompleteItems
        Friend Liste As String() = {}
        Public Sub SetAutocompleteItems(items As IEnumerable(Of String))
            Liste = items.ToArray()
        End Sub
    End Class

    ''' <summary>
    ''' Offers, in a list under the caret, the items starting with the fragment typed before the caret (its characters
    ''' matching the pattern, at least MinFragmentLength of them); Enter, a click, or Tab (AllowTabKey) puts the chosen one in its place.
    ''' </summary>
    Public Class AutocompleteMenu
        Private ReadOnly _tb As FastColoredTextBox, _motif As Regex
        Private ReadOnly _minuterie As New Timer
        Private ReadOnly _liste As New ListBox With {.Name = "lstAutocomplete", .TabStop = False, .Visible = False, .Width = 220}
        Public Property MinFragmentLength As Integer = 2
        Public Property AllowTabKey As Boolean
        Public Property AppearInterval As Integer = 500
        Public ReadOnly Property Items As New AutocompleteItems

        Public Sub New(tb As FastColoredTextBox, searchPattern As String)
            _tb = tb
            _motif = New Regex(searchPattern)
            If tb.Autocompletion IsNot Nothing Then tb.Autocompletion.Retirer()
            tb.Autocompletion = Me
            AddHandler _minuterie.Tick, Sub() Proposer()
            AddHandler _liste.Click, Sub() Inserer()
        End Sub

        ''' <summary>A key was typed: the list is (re)considered once AppearInterval has passed.</summary>
        Friend Sub Relancer()
            _minuterie.Stop()
            _minuterie.Interval = Math.Max(1, AppearInterval)
            _minuterie.Start()
        End Sub

        ''' <summary>The caret moved: a shown list is considered again.</summary>
        Friend Sub Suivre()
            If _liste.Visible Then Relancer()
        End Sub

        Private Function Fragment() As String
            Dim t As String = _tb.Text, i As Integer = _tb.SelectionStart
            Do While i > 0 AndAlso _motif.IsMatch(t(i - 1).ToString())
                i -= 1
            Loop
            Return t.Substring(i, _tb.SelectionStart - i)
        End Function

        Private Sub Proposer()
            _minuterie.Stop()
            Dim f As String = Fragment()
            Dim choix As String() = Items.Liste.Where(Function(item) item.StartsWith(f, StringComparison.OrdinalIgnoreCase) AndAlso Not item.Equals(f, StringComparison.OrdinalIgnoreCase)).ToArray()
            Dim forme As Form = _tb.FindForm()
            If f.Length < MinFragmentLength OrElse choix.Length = 0 OrElse _tb.SelectionLength > 0 OrElse forme Is Nothing Then
                Masquer()
                Return
            End If
            If _liste.Parent IsNot forme Then forme.Controls.Add(_liste)
            _liste.Items.Clear()
            _liste.Items.AddRange(choix)
            _liste.SelectedIndex = 0
            _liste.Height = Math.Min(choix.Length, 8) * _liste.ItemHeight + 6
            Dim p As Point = _tb.GetPositionFromCharIndex(_tb.SelectionStart)
            _liste.Location = forme.PointToClient(_tb.PointToScreen(New Point(p.X, p.Y + _tb.Font.Height + 2)))
            _liste.Visible = True
            _liste.BringToFront()
        End Sub

        Friend Sub Masquer()
            _minuterie.Stop()
            _liste.Visible = False
        End Sub

        ''' <summary>Keys for the shown list: Up, Down, Enter, Tab (if allowed), Escape. True when used.</summary>
        Friend Function Touche(keyData As Keys) As Boolean
            If Not _liste.Visible Then Return False
            Select Case keyData
                Case Keys.Down
                    _liste.SelectedIndex = Math.Min(_liste.SelectedIndex + 1, _liste.Items.Count - 1)
                Case Keys.Up
                    _liste.SelectedIndex = Math.Max(_liste.SelectedIndex - 1, 0)
                Case Keys.Enter
                    Inserer()
                Case Keys.Tab
                    If Not AllowTabKey Then Return False
                    Inserer()
                Case Keys.Escape
                    Masquer()
                Case Else
                    Return False
            End Select
            Return True
        End Function

        Private Sub Inserer()
            If _liste.SelectedItem Is Nothing Then Return
            Dim mot As String = _liste.SelectedItem.ToString(), f As String = Fragment()
            Masquer()
            _tb.Select(_tb.SelectionStart - f.Length, f.Length)
            _tb.SelectedText = mot
            _tb.Focus()
        End Sub

        Private Sub Retirer()
            Masquer()
            _minuterie.Dispose()
            _liste.Dispose()
        End Sub
    End Class

End Namespace
