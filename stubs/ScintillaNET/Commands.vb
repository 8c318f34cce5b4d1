' Stand-in for the ScintillaNET editor control: its selection, lines, undo and clipboard commands,
' working on the RichTextBox that Scintilla.vb builds on.

Public Class Selection
    Private ReadOnly editor As Scintilla

    Friend Sub New(ByVal editor As Scintilla)
        Me.editor = editor
    End Sub

    ''' <summary>Setting the start keeps the end, or moves it up to the start.</summary>
    Public Property Start As Integer
        Get
            Return editor.SelectionStart
        End Get
        Set(ByVal value As Integer)
            editor.Select(value, Math.Max([End], value) - value)
        End Set
    End Property

    ''' <summary>Setting the end keeps the start, or moves it down to the end.</summary>
    Public Property [End] As Integer
        Get
            Return editor.SelectionEnd
        End Get
        Set(ByVal value As Integer)
            Dim first As Integer = Math.Min(Start, value)
            editor.Select(first, value - first)
        End Set
    End Property

    Public Property Length As Integer
        Get
            Return editor.SelectedText.Length
        End Get
        Set(ByVal value As Integer)
            [End] = Start + value
        End Set
    End Property

    ''' <summary>Setting it replaces the selected text.</summary>
    Public Property Text As String
        Get
            Return editor.SelectedText
        End Get
        Set(ByVal value As String)
            editor.SelectedText = value
        End Set
    End Property

    Public ReadOnly Property Range As Range
        Get
            Return New Range(editor, Start, [End])
        End Get
    End Property
End Class

Public Class Range
    Private ReadOnly editor As Scintilla
    Private ReadOnly startPosition As Integer
    Private ReadOnly endPosition As Integer

    Friend Sub New(ByVal editor As Scintilla, ByVal startPosition As Integer, ByVal endPosition As Integer)
        Me.editor = editor
        Me.startPosition = startPosition
        Me.endPosition = endPosition
    End Sub

    Public ReadOnly Property StartingLine As Line
        Get
            Return editor.LineFromPosition(startPosition)
        End Get
    End Property

    Public ReadOnly Property EndingLine As Line
        Get
            Return editor.LineFromPosition(endPosition)
        End Get
    End Property
End Class

Public Class LineCollection
    Private ReadOnly editor As Scintilla

    Friend Sub New(ByVal editor As Scintilla)
        Me.editor = editor
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return editor.GetLineStarts().Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal index As Integer) As Line
        Get
            Return New Line(editor, index)
        End Get
    End Property
End Class

''' <summary>A line by its number; each property reads the editor's current text.</summary>
Public Class Line
    Private ReadOnly editor As Scintilla

    Friend Sub New(ByVal editor As Scintilla, ByVal number As Integer)
        Me.editor = editor
        Me.Number = number
    End Sub

    Public ReadOnly Property Number As Integer

    Public ReadOnly Property StartPosition As Integer
        Get
            Return editor.GetLineStarts()(Number)
        End Get
    End Property

    ''' <summary>The length with the line end.</summary>
    Public ReadOnly Property Length As Integer
        Get
            Dim starts As List(Of Integer) = editor.GetLineStarts()
            Dim nextStart As Integer = If(Number + 1 < starts.Count, starts(Number + 1), editor.Text.Length)
            Return nextStart - starts(Number)
        End Get
    End Property

    ''' <summary>Where the line's text ends, before the line end.</summary>
    Public ReadOnly Property EndPosition As Integer
        Get
            Return StartPosition + Text.TrimEnd(ControlChars.Cr, ControlChars.Lf).Length
        End Get
    End Property

    ''' <summary>The line with its line end; setting it replaces the text before the line end.</summary>
    Public Property Text As String
        Get
            Return editor.Text.Substring(StartPosition, Length)
        End Get
        Set(ByVal value As String)
            editor.Select(StartPosition, EndPosition - StartPosition)
            editor.SelectedText = value
        End Set
    End Property

    ''' <summary>Where the selection, or the caret, starts on this line; -1 when it does not touch it.</summary>
    Public ReadOnly Property SelectionStartPosition As Integer
        Get
            Dim first As Integer = Math.Max(editor.SelectionStart, StartPosition)
            If first > Math.Min(editor.SelectionEnd, EndPosition) Then Return -1
            Return first
        End Get
    End Property
End Class

''' <summary>Undo and redo of whole changes of the text, kept as the text before each change.</summary>
Public Class UndoRedo
    Private ReadOnly editor As Scintilla
    Private ReadOnly undoStack As New Stack(Of String)
    Private ReadOnly redoStack As New Stack(Of String)

    Friend Sub New(ByVal editor As Scintilla)
        Me.editor = editor
    End Sub

    Friend Sub Record(ByVal textBefore As String)
        undoStack.Push(textBefore)
        redoStack.Clear()
    End Sub

    Public Sub Undo()
        editor.Restore(undoStack, redoStack)
    End Sub

    Public Sub Redo()
        editor.Restore(redoStack, undoStack)
    End Sub
End Class

Public Class ClipboardCommands
    Private ReadOnly editor As Scintilla

    Friend Sub New(ByVal editor As Scintilla)
        Me.editor = editor
    End Sub

    Public Sub Copy()
        If editor.SelectedText <> "" Then System.Windows.Forms.Clipboard.SetText(editor.SelectedText)
    End Sub

    Public Sub Cut()
        Copy()
        editor.SelectedText = ""
    End Sub

    Public Sub Paste()
        If System.Windows.Forms.Clipboard.ContainsText() Then editor.SelectedText = System.Windows.Forms.Clipboard.GetText()
    End Sub
End Class
