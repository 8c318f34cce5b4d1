''' <summary>Editing, find and replace, comments and the editor's feedback.</summary>
Public Class EditorTests
    ''' <summary>
    ''' Line starts are 0, 12, 15, 27 and 39, with each CR LF counting two.
    ''' </summary>
    Private Const Code As String = "int main()" & vbCrLf & "{" & vbCrLf & "    int a;" & vbCrLf & "    int b;" & vbCrLf & "}"

    <Fact>
    Public Sub EditMenuUndoesRedoesCutsCopiesAndPastes()
        Dim form As frmMain = ShowMain()
        Dim text As ScintillaNET.Scintilla = Editor(form)
        text.Text = "abc def"
        text.Select(0, 3)
        form.menuCopy.PerformClick()
        Assert.Equal("abc", Clipboard.GetText())
        form.menuCut.PerformClick()
        Assert.Equal(" def", text.Text)
        text.CurrentPos = text.Text.Length
        form.menuPaste.PerformClick()
        Assert.Equal(" defabc", text.Text)
        ' Each change is one undo step, so two undos go back past the paste and then the cut.
        form.menuUndo.PerformClick()
        form.menuUndo.PerformClick()
        Assert.Equal("abc def", text.Text)
        form.menuRedo.PerformClick()
        Assert.Equal(" def", text.Text)
        CloseMain(form)
    End Sub

    <Fact>
    Public Sub FindSelectsEachMatchInTurnAndReplaceChangesThem()
        Dim form As frmMain = ShowMain()
        Dim text As ScintillaNET.Scintilla = Editor(form)
        text.Text = "int a; int b;"
        ' With the caret at 1, the first match after it is the second "int" at 7, and the next
        ' search wraps round to 0.
        text.CurrentPos = 1
        form.menuFind.PerformClick()
        Dim box As Form = Application.OpenForms.Cast(Of Form).Single(Function(f) f.Text = "Find")
        box.Controls("txtFind").Text = "int"
        Dim findNext As Button = CType(box.Controls("btnFindNext"), Button)
        findNext.PerformClick()
        Assert.Equal(7, text.Selection.Start)
        findNext.PerformClick()
        Assert.Equal(0, text.Selection.Start)
        Assert.Equal("int", text.Selection.Text)
        form.menuReplace.PerformClick()
        Assert.Equal("Replace", box.Text)
        box.Controls("txtReplace").Text = "long"
        ' Replace changes the selected "int" at 0 to "long", then finds the other "int", now at 8.
        CType(box.Controls("btnReplace"), Button).PerformClick()
        Assert.Equal("long a; int b;", text.Text)
        Assert.Equal(8, text.Selection.Start)
        text.Text = "int a; int b;"
        CType(box.Controls("btnReplaceAll"), Button).PerformClick()
        Assert.Equal("long a; long b;", text.Text)
        box.Close()
        CloseMain(form)
    End Sub

    <Fact>
    Public Sub CommentAndUncommentTheCaretsLineOrTheSelectedLines()
        Dim form As frmMain = ShowMain()
        Dim text As ScintillaNET.Scintilla = Editor(form)
        text.Text = Code
        text.CurrentPos = 19
        form.menuComment.PerformClick()
        Assert.Equal("    // int a;" & vbCrLf, text.Lines(2).Text)
        Assert.Equal(22, text.CurrentPos)
        form.menuUncomment.PerformClick()
        Assert.Equal(Code, text.Text)
        Assert.Equal(19, text.CurrentPos)
        text.Selection.Start = 19
        ' The selection runs from 19 to 37, 18 characters; the two lines gain three each, so it
        ' grows to 24 while its start stays before the first marker.
        text.Selection.End = text.Lines(3).EndPosition
        form.menuComment.PerformClick()
        Assert.Equal(Code.Replace("int a", "// int a").Replace("int b", "// int b"), text.Text)
        Assert.Equal({19, 24}, {text.Selection.Start, text.Selection.Length})
        form.menuUncomment.PerformClick()
        Assert.Equal(Code, text.Text)
        Assert.Equal({19, 18}, {text.Selection.Start, text.Selection.Length})
        text.Text = vbTab & "int a = 1;" & vbCrLf & "    int b;"
        text.CurrentPos = 15
        form.menuComment.PerformClick()
        Assert.Equal(15, text.CurrentPos)
        text.CurrentPos = 11
        form.menuComment.PerformClick()
        Assert.Equal(vbTab & "// int a = 1;" & vbCrLf & "    // int b;", text.Text)
        form.menuUncomment.PerformClick()
        Assert.Equal(vbTab & "int a = 1;" & vbCrLf & "    // int b;", text.Text)
        CloseMain(form)
    End Sub

    <Fact>
    Public Sub CommentKeepsExistingMarkersAndPutsTheSelectionBack()
        Dim text As New ScintillaNET.Scintilla With {.Text = "    // int a;"}
        text.CurrentPos = 5
        ' A line that already starts with "//" after its indent gets two more slashes and no
        ' space, and one uncomment removes just that pair.
        Comment.SingleLineComment(text)
        Assert.Equal("    //// int a;", text.Text)
        Comment.SingleLineUncomment(text)
        Assert.Equal("    // int a;", text.Text)
        text.CurrentPos = 5
        ' Caret 5 lies inside the marker, which goes together with its space, so the caret falls
        ' back to column 4, where the marker began.
        Comment.SingleLineUncomment(text)
        Assert.Equal("    int a;", text.Text)
        Assert.Equal(4, text.CurrentPos)
        text.Text = "//x;" & vbCrLf & "// y;"
        Comment.SingleLineUncomment(text)
        text.CurrentPos = 5
        Comment.SingleLineUncomment(text)
        Assert.Equal("x;" & vbCrLf & "y;", text.Text)

        text.Text = "    int a;" & vbCrLf & "  // int b;"
        text.Select(0, text.TextLength)
        Comment.MultipleLineComment(text)
        Assert.Equal("  //   int a;" & vbCrLf & "  //// int b;", text.Text)
        Assert.Equal(text.TextLength, text.Selection.Length)
        Comment.MultipleLineUncomment(text)
        Assert.Equal("    int a;" & vbCrLf & "  // int b;", text.Text)

        text.Text = "    int a;" & vbCrLf & "    int b;"
        text.Select(6, 10)
        Comment.MultipleLineComment(text)
        Assert.Equal({9, 13}, {text.Selection.Start, text.Selection.Length})
        Comment.MultipleLineUncomment(text)
        Assert.Equal("    int a;" & vbCrLf & "    int b;", text.Text)
        Assert.Equal({6, 10}, {text.Selection.Start, text.Selection.Length})
    End Sub

    <Fact>
    Public Sub TheStatusBarFollowsTheCaretAndTheMarginTheLineCount()
        Dim form As frmMain = ShowMain()
        Dim text As ScintillaNET.Scintilla = Editor(form)
        text.CurrentPos = text.TextLength
        ' Lines(4) is the fifth line and the caret sits after "{//Z", so both status values count
        ' from 1.
        Type(text, Keys.Up, Keys.Up, "//Z")
        Assert.Equal("Line: 5", form.lbStatusLine.Text)
        Assert.Equal("Col: 5", form.lbStatusCol.Text)
        Assert.Equal("{//Z" & vbCrLf, text.Lines(4).Text)
        Dim narrow As Integer = text.Margins(0).Width
        text.Text = String.Join(vbCrLf, Enumerable.Repeat("x", 100))
        Assert.True(text.Margins(0).Width > narrow)
        CloseMain(form)
    End Sub
End Class
