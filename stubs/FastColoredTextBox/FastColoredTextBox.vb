' Stand-in for the FastColoredTextBoxNS editor control (not served by any registry here):
' only the members briveLia's frmSpin calls, built on the Windows Forms RichTextBox.
' SKELETON: compiles; the real work is being written.
Imports System.Text.RegularExpressions

Namespace FastColoredTextBoxNS

    Public Enum Language
        Custom
    End Enum

    Public Enum StyleIndex
        All
    End Enum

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

    Public MustInherit Class Style
    End Class

    Public Class TextStyle
        Inherits Style
        Public ForeBrush As Brush
        Public BackgroundBrush As Brush
        Public FontStyle As FontStyle
        Public Sub New(foreBrush As Brush, backgroundBrush As Brush, fontStyle As FontStyle)
            Me.ForeBrush = foreBrush
            Me.BackgroundBrush = backgroundBrush
            Me.FontStyle = fontStyle
        End Sub
    End Class

    Public Class MarkerStyle
        Inherits Style
        Public BackgroundBrush As Brush
        Public Sub New(backgroundBrush As Brush)
            Me.BackgroundBrush = backgroundBrush
        End Sub
    End Class

    Public Class Range
        Private ReadOnly _tb As FastColoredTextBox
        Public Property Start As Place
        Public Property [End] As Place
        Public Sub New(tb As FastColoredTextBox, start As Place, [end] As Place)
            _tb = tb
            Me.Start = start
            Me.End = [end]
        End Sub
        Public ReadOnly Property Text As String
            Get
                Dim a As Integer = _tb.PlaceToPosition(Start), b As Integer = _tb.PlaceToPosition([End])
                Return _tb.Text.Substring(Math.Min(a, b), Math.Abs(b - a))
            End Get
        End Property
        Public Sub ClearStyle(ParamArray styles() As Style)
        End Sub
        Public Sub ClearStyle(styles As StyleIndex)
        End Sub
        Public Sub SetStyle(style As Style, regexPattern As String, options As RegexOptions)
        End Sub
        Public Sub ClearFoldingMarkers()
        End Sub
        Public Sub SetFoldingMarkers(startFoldingPattern As String, finishFoldingPattern As String)
        End Sub
    End Class

    Public Class TextChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property ChangedRange As Range
        Public Sub New(changedRange As Range)
            Me.ChangedRange = changedRange
        End Sub
    End Class

    Public Class ScrollState
        Public Property Visible As Boolean
    End Class

    Public Class FastColoredTextBox
        Inherits RichTextBox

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
        Public ReadOnly Property HorizontalScroll As New ScrollState
        Public ReadOnly Property VerticalScroll As New ScrollState

        Public ReadOnly Property Selection As Range
            Get
                Return New Range(Me, PositionToPlace(SelectionStart), PositionToPlace(SelectionStart + SelectionLength))
            End Get
        End Property

        Public ReadOnly Property Range As Range
            Get
                Return New Range(Me, Place.Empty, PositionToPlace(TextLength))
            End Get
        End Property

        Public ReadOnly Property UndoEnabled As Boolean
            Get
                Return CanUndo
            End Get
        End Property

        Public ReadOnly Property RedoEnabled As Boolean
            Get
                Return CanRedo
            End Get
        End Property

        Public Sub DoCaretVisible()
            ScrollToCaret()
        End Sub

        Public Sub ClearStylesBuffer()
        End Sub

        Public Function PositionToPlace(pos As Integer) As Place
            Dim iLine As Integer = GetLineFromCharIndex(pos)
            Return New Place(pos - GetFirstCharIndexFromLine(iLine), iLine)
        End Function

        Public Function PlaceToPosition(p As Place) As Integer
            Return GetFirstCharIndexFromLine(p.iLine) + p.iChar
        End Function

        Public Sub ShowFindDialog()
        End Sub

        Public Sub ShowReplaceDialog()
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(New TextChangedEventArgs(Range))
        End Sub

    End Class

    Public Class AutocompleteItems
        Public Sub SetAutocompleteItems(items As IEnumerable(Of String))
        End Sub
    End Class

    Public Class AutocompleteMenu
        Public Property MinFragmentLength As Integer
        Public Property AllowTabKey As Boolean
        Public Property AppearInterval As Integer
        Public ReadOnly Property Items As New AutocompleteItems
        Public Sub New(tb As FastColoredTextBox, searchPattern As String)
        End Sub
    End Class

End Namespace
