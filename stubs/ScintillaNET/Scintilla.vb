' Stand-in for the ScintillaNET editor control (namespace ScintillaNET). The real control wraps a native
' Windows DLL that Mono cannot load, so this one is built on Windows Forms' RichTextBox and has only the
' members NewbieIDE calls. Positions are indexes into Text; a line's text ends with its line end
' (CR LF, LF or CR). Margins, styles and the language are held as set, not drawn or coloured.

Imports System.ComponentModel

Public Class Scintilla
    Inherits RichTextBox
    Implements ISupportInitialize

    Public Event TextInserted As EventHandler(Of TextModifiedEventArgs)
    Public Event TextDeleted As EventHandler(Of TextModifiedEventArgs)

    Public ReadOnly Property ConfigurationManager As New ConfigurationManager
    Public ReadOnly Property Margins As New MarginCollection
    Public ReadOnly Property Styles As New StyleCollection
    Public ReadOnly Property Selection As Selection
    Public Shadows ReadOnly Property Lines As LineCollection
    Public ReadOnly Property UndoRedo As UndoRedo
    Public ReadOnly Property Clipboard As ClipboardCommands
    Public ReadOnly Property FindReplace As FindReplace

    ' The text as of the last change, and the text whose line starts were last worked out.
    Private currentText As String = ""
    Private lineStartsText As String
    Private lineStarts As List(Of Integer)
    Private restoring As Boolean

    Public Sub New()
        Selection = New Selection(Me)
        Lines = New LineCollection(Me)
        UndoRedo = New UndoRedo(Me)
        Clipboard = New ClipboardCommands(Me)
        FindReplace = New FindReplace(Me)
        AcceptsTab = True
        WordWrap = False
        DetectUrls = False
        HideSelection = False
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub

    ''' <summary>The caret; setting it leaves nothing selected.</summary>
    Public Property CurrentPos As Integer
        Get
            Return SelectionEnd
        End Get
        Set(ByVal value As Integer)
            [Select](value, 0)
            ScrollToCaret()
        End Set
    End Property

    ''' <summary>Where the selection ends. Mono's SelectionLength was seen to count one more for each CR LF.</summary>
    Friend ReadOnly Property SelectionEnd As Integer
        Get
            Return SelectionStart + SelectedText.Length
        End Get
    End Property

    ''' <summary>With nothing selected, a caret that Mono's keys put between a CR and its LF goes before the CR.</summary>
    Protected Overrides Sub OnSelectionChanged(ByVal e As EventArgs)
        Dim text As String = MyBase.Text
        Dim caret As Integer = SelectionStart
        If SelectedText = "" AndAlso caret > 0 AndAlso caret < text.Length AndAlso text(caret - 1) = vbCr AndAlso text(caret) = vbLf Then
            [Select](caret - 1, 0)
            Exit Sub
        End If
        MyBase.OnSelectionChanged(e)
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        Dim oldText As String = currentText
        currentText = MyBase.Text
        MyBase.OnTextChanged(e)
        If oldText = currentText Then Exit Sub
        If Not restoring Then UndoRedo.Record(oldText)
        Dim prefix As Integer = CommonPrefix(oldText, currentText)
        Dim suffix As Integer = CommonSuffix(oldText, currentText, prefix)
        If oldText.Length - prefix - suffix > 0 Then RaiseEvent TextDeleted(Me, New TextModifiedEventArgs)
        If currentText.Length - prefix - suffix > 0 Then RaiseEvent TextInserted(Me, New TextModifiedEventArgs)
    End Sub

    Private Shared Function CommonPrefix(ByVal a As String, ByVal b As String) As Integer
        Dim n As Integer = 0
        While n < a.Length AndAlso n < b.Length AndAlso a(n) = b(n)
            n += 1
        End While
        Return n
    End Function

    Private Shared Function CommonSuffix(ByVal a As String, ByVal b As String, ByVal prefix As Integer) As Integer
        Dim n As Integer = 0
        While n < a.Length - prefix AndAlso n < b.Length - prefix AndAlso a(a.Length - 1 - n) = b(b.Length - 1 - n)
            n += 1
        End While
        Return n
    End Function

    ''' <summary>Puts back the text on top of one stack, keeping the current text on the other.</summary>
    Friend Sub Restore(ByVal source As Stack(Of String), ByVal target As Stack(Of String))
        If source.Count = 0 Then Exit Sub
        Dim text As String = source.Pop()
        target.Push(currentText)
        Dim prefix As Integer = CommonPrefix(currentText, text)
        Dim caret As Integer = text.Length - CommonSuffix(currentText, text, prefix)
        restoring = True
        Try
            MyBase.Text = text
        Finally
            restoring = False
        End Try
        CurrentPos = caret
    End Sub

    ''' <summary>The start of each line; a line ends after CR LF, LF or a lone CR.</summary>
    Friend Function GetLineStarts() As List(Of Integer)
        ' Read afresh: the control moves the caret, and raises SelectionChanged, before TextChanged.
        Dim text As String = MyBase.Text
        If lineStarts Is Nothing OrElse text <> lineStartsText Then
            lineStartsText = text
            lineStarts = New List(Of Integer) From {0}
            Dim i As Integer = 0
            While i < text.Length
                If text(i) = vbCr AndAlso i + 1 < text.Length AndAlso text(i + 1) = vbLf Then i += 1
                If text(i) = vbCr OrElse text(i) = vbLf Then lineStarts.Add(i + 1)
                i += 1
            End While
        End If
        Return lineStarts
    End Function

    Friend Function LineFromPosition(ByVal position As Integer) As Line
        Dim starts As List(Of Integer) = GetLineStarts()
        Dim index As Integer = starts.BinarySearch(position)
        If index < 0 Then index = (Not index) - 1
        Return Lines(index)
    End Function
End Class

Public Class TextModifiedEventArgs
    Inherits EventArgs
End Class

Public Class ConfigurationManager
    Public Property Language As String
End Class

Public Enum MarginType
    Back
End Enum

Public Class Margin
    Public Property Width As Integer
    Public Property Type As MarginType
End Class

Public Class MarginCollection
    Private ReadOnly items() As Margin = {New Margin, New Margin, New Margin, New Margin, New Margin}

    Default Public ReadOnly Property Item(ByVal index As Integer) As Margin
        Get
            Return items(index)
        End Get
    End Property

    Public ReadOnly Property Margin0 As Margin
        Get
            Return items(0)
        End Get
    End Property

    Public ReadOnly Property Margin4 As Margin
        Get
            Return items(4)
        End Get
    End Property
End Class

Public Class Style
    Public Property Size As Single
    Public Property BackColor As Color
End Class

Public Class StyleCollection
    Public ReadOnly Property BraceBad As New Style
    Public ReadOnly Property BraceLight As New Style
    Public ReadOnly Property ControlChar As New Style
    Public ReadOnly Property [Default] As New Style
    Public ReadOnly Property IndentGuide As New Style
    Public ReadOnly Property LastPredefined As New Style
    Public ReadOnly Property LineNumber As New Style
    Public ReadOnly Property Max As New Style
End Class
