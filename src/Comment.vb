' Toggles "//" line comments in a Scintilla editor, either on the line where the selection starts
' or on every line the selection touches. Each routine finds the indentation with IndentLength,
' inserts or strips the marker right after it, and rewrites the text. It then moves the caret or
' rebuilds the selection so that it stays over the same code. Uncommenting relies on
' GetLineCommentType to decide whether two or three characters go, and the multi-line routines
' replace the whole block of lines with one text assignment.
Option Strict On
Option Explicit On

Imports ScintillaNET

Public Class Comment

    ''' <summary>
    ''' Comments the line where the selection starts, putting the marker right after the
    ''' indentation. The caret moves by the inserted length only when isTypePosBefor is False,
    ''' that is when it does not lie inside the indentation.
    ''' </summary>
    Public Shared Sub SingleLineComment(ByVal editor As Scintilla)
        Dim line As Line
        Dim pos As Integer
        Dim isTypePosBefor As Boolean

        line = editor.Selection.Range.StartingLine
        pos = editor.CurrentPos
        ' Computed before the text changes, because the caret and the line positions are measured
        ' against the old text.
        isTypePosBefor = pos < (line.StartPosition + IndentLength(line))

        ' An already commented line gets a second "//" with no space, so "    // a" becomes "
        ' //// a". The strict comparison requires more than two characters past the indentation.
        If IndentLength(line) + 2 < line.Length AndAlso line.Text.Substring(IndentLength(line), 2) = "//" Then
            line.Text = line.Text.Substring(0, IndentLength(line)) & "//" & line.Text.Substring(IndentLength(line)).TrimEnd()

            pos += (If(isTypePosBefor, 0, 2))
        Else
            line.Text = line.Text.Substring(0, IndentLength(line)) & "// " & line.Text.Substring(IndentLength(line)).TrimEnd()

            ' Example: "    x = 1" with the caret at column 6 becomes "    // x = 1" and the caret
            ' moves to column 9. A caret at column 2 stays where it is.
            pos += (If(isTypePosBefor, 0, 3))
        End If

        editor.CurrentPos = pos
    End Sub

    Public Shared Sub MultipleLineComment(ByVal editor As Scintilla)
        Dim start_line As Line
        Dim end_line As Line
        Dim min_indent As Integer = Integer.MaxValue
        Dim length As Integer
        Dim start As Integer
        Dim code As String

        start_line = editor.Selection.Range.StartingLine
        end_line = editor.Selection.Range.EndingLine

        ' Smallest indentation in the range, in characters. Markers go in after it so they line up.
        For i As Integer = start_line.Number To end_line.Number
            If IndentLength(editor.Lines(i)) < min_indent Then
                min_indent = IndentLength(editor.Lines(i))
            End If
        Next

        code = ""
        start = editor.Selection.Start
        length = editor.Selection.Length

        ' Shifts the selection start past the marker about to be inserted, unless it lies at or
        ' before the start line's indentation. Length drops by the same amount because the loop
        ' below adds every line's marker to it, so only the end absorbs the rest.
        If start_line.StartPosition + IndentLength(start_line) < start Then
            If IndentLength(start_line) + 2 < start_line.Length AndAlso start_line.Text.Substring(IndentLength(start_line), 2) = "//" Then
                start += 2
                length -= 2
            Else
                start += 3
                length -= 3
            End If
        End If

        ' Example: two uncommented lines, with the selection starting at column 6 of the first
        ' (indent 4) and length 20. Start moves 3 right and length becomes 20 - 3 + 6 = 23, so
        ' both ends stay on the same characters.
        For i As Integer = start_line.Number To end_line.Number
            If IndentLength(editor.Lines(i)) + 2 < editor.Lines(i).Length AndAlso editor.Lines(i).Text.Substring(IndentLength(editor.Lines(i)), 2) = "//" Then
                ' Markers go at min_indent on every line, while the already-commented test uses
                ' each line's own indentation.
                code &= editor.Lines(i).Text.Substring(0, min_indent) & "//" & editor.Lines(i).Text.Substring(min_indent)
                length += 2
            Else
                code &= editor.Lines(i).Text.Substring(0, min_indent) & "// " & editor.Lines(i).Text.Substring(min_indent)
                length += 3
            End If
        Next

        ' Replaces the whole span of lines in one assignment. Lines are concatenated as they are,
        ' with no separator added, and TrimEnd drops trailing whitespace from the end of the
        ' block.
        editor.Selection.Start = start_line.StartPosition
        editor.Selection.End = end_line.EndPosition
        editor.Selection.Text = code.TrimEnd()

        ' Restores the selection computed above, now measured over the new text.
        editor.Selection.Start = start
        editor.Selection.Length = length
    End Sub

    ''' <summary>
    ''' The indentation in characters. Line.Indentation counts columns, and a tab spans several.
    ''' </summary>
    Private Shared Function IndentLength(ByVal line As Line) As Integer
        Return line.Text.Length - line.Text.TrimStart(" "c, ControlChars.Tab).Length
    End Function

    ''' <summary>
    ''' Maps a position through the removal of a marker of type.Length characters after the
    ''' indentation. A position inside the indentation is unchanged, one inside the marker snaps to
    ''' its start, and one after it shifts left; positions outside the line come back unchanged.
    ''' Example: with indent 4 and marker "// ", line offset 5 becomes 4 and offset 10 becomes 7.
    ''' </summary>
    Private Shared Function AdjustCaretUncommentLine(ByVal line As Line, ByVal position As Integer, ByVal type As String) As Integer
        If position >= line.StartPosition And position <= line.EndPosition Then
            If position < line.StartPosition + IndentLength(line) Then
                ' no adjustment
            ElseIf position < line.StartPosition + IndentLength(line) + type.Length Then
                position = line.StartPosition + IndentLength(line)
            Else
                position -= type.Length
            End If

            Return position
        Else
            Return position
        End If
    End Function

    Private Shared Function GetLineCommentType(ByVal line As Line) As String
        ' Checks "// " first so that the space after the marker is removed as well. The strict
        ' comparisons require text beyond the marker, and an uncommented line yields "".
        If IndentLength(line) + 3 < line.Length AndAlso line.Text.Substring(IndentLength(line), 3) = "// " Then
            Return "// "
        ElseIf IndentLength(line) + 2 < line.Length AndAlso line.Text.Substring(IndentLength(line), 2) = "//" Then
            Return "//"
        End If

        Return ""
    End Function

    Public Shared Sub SingleLineUncomment(ByVal editor As Scintilla)
        Dim line As Line
        Dim pos As Integer
        Dim type As String

        line = editor.Selection.Range.StartingLine
        pos = editor.CurrentPos
        type = GetLineCommentType(line)

        Select Case type
            Case "//", "// "
                ' Applies the same caret mapping as AdjustCaretUncommentLine, before the text
                ' changes.
                If pos < line.StartPosition + IndentLength(line) Then
                    ' no adjustment
                ElseIf pos < line.StartPosition + IndentLength(line) + type.Length Then
                    pos = line.StartPosition + IndentLength(line)
                Else
                    pos -= type.Length
                End If

                ' A line without a marker is left untouched, and only the caret is reassigned.
                line.Text = line.Text.Substring(0, IndentLength(line)) & line.Text.Substring(IndentLength(line) + type.Length).TrimEnd()

            Case Else
                ' Do nothing
        End Select

        editor.CurrentPos = pos
    End Sub

    Public Shared Sub MultipleLineUncomment(ByVal editor As Scintilla)
        Dim type As String
        Dim start_line As Line
        Dim end_line As Line
        Dim length As Integer
        Dim start As Integer
        Dim code As String

        start_line = editor.Selection.Range.StartingLine
        end_line = editor.Selection.Range.EndingLine

        code = ""
        start = editor.Selection.Start
        length = editor.Selection.Length

        type = GetLineCommentType(start_line)

        Select Case type
            Case "//", "// "
                ' Maps the start against the start line's marker. If the start lies inside the
                ' marker, old_start is its offset into it, so start moves back to the indentation
                ' and length grows by that offset to keep the end fixed. Example: indent 4, marker
                ' "// ", start at line offset 5 gives old_start 1, start offset 4 and length + 1.
                If start < start_line.StartPosition + IndentLength(start_line) Then
                    ' no adjustment
                ElseIf start < start_line.StartPosition + IndentLength(start_line) + type.Length Then
                    Dim old_start As Integer
                    old_start = start - (start_line.StartPosition + IndentLength(start_line))
                    start -= old_start
                    length += old_start
                Else
                    ' Length is raised by the marker length so that the loop's subtraction for
                    ' this line leaves it unchanged, and the whole selection shifts left.
                    start -= type.Length
                    length += type.Length
                End If
        End Select

        For i As Integer = start_line.Number To end_line.Number
            Dim line As Line

            line = editor.Lines(i)

            type = GetLineCommentType(line)

            Select Case type
                Case "//", "// "
                    ' Each marker removed before the selection end shortens the selection by its
                    ' length. Uncommented lines are copied unchanged.
                    length -= type.Length
                    code &= line.Text.Substring(0, IndentLength(line)) & line.Text.Substring(IndentLength(line) + type.Length)

                Case ""
                    code += line.Text

                Case Else
                    ' This should never happen.

            End Select
        Next

        editor.Selection.Start = start_line.StartPosition
        editor.Selection.End = end_line.EndPosition
        ' Uses the same whole-block replacement and trimming as MultipleLineComment.
        editor.Selection.Text = code.TrimEnd()

        editor.Selection.Start = start
        editor.Selection.Length = length
    End Sub

End Class
