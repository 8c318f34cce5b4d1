''' <summary>Build with g++, run and stop, and the error list.</summary>
Public Class BuildTests
    Private Const Broken As String = "int main()" & vbCrLf & "{" & vbCrLf & "    int a = b;" & vbCrLf & "    return c;" & vbCrLf & "}"

    <Fact>
    Public Sub BuildListsErrorsAndWarningsFromTheCompiler()
        Dim form As frmMain = ShowMain()
        ' Deleting the program first lets the Exists check prove that this build wrote it.
        File.Delete(Path.Combine(Program, "temp", "main.exe"))
        form.menuBuildSub.PerformClick()
        Assert.Equal(0, form.dgvError.Rows.Count)
        Assert.True(File.Exists(Path.Combine(Program, "temp", "main.exe")))
        Editor(form).Text = Broken
        form.menuBuildSub.PerformClick()
        Dim rows = form.dgvError.Rows.Cast(Of DataGridViewRow).ToList()
        Assert.Equal("main.cpp 3 13", String.Join(" ", rows(0).Cells(1).Value, rows(0).Cells(2).Value, rows(0).Cells(3).Value))
        Assert.Equal("4 12", String.Join(" ", rows(1).Cells(2).Value, rows(1).Cells(3).Value))
        Assert.All(rows, Sub(r) Assert.StartsWith("[Error] ", r.Cells(4).Value))
        Assert.Equal(Drawing.Color.Red, rows(1).DefaultCellStyle.ForeColor)
        Assert.Contains("'b' was not declared", form.txtRaw.Text)
        form.menuLinkWindow.PerformClick()
        Editor(form).Text = "int main() { int unused; }"
        form.menuBuildSub.PerformClick()
        Dim warning As DataGridViewRow = form.dgvError.Rows(0)
        ' The message keeps the space after "warning:" from the compiler line, as Message does at
        ' the end of this class, so two spaces follow the tag.
        Assert.StartsWith("[Warning]  unused variable 'unused'", warning.Cells(4).Value)
        Assert.Equal(Drawing.Color.DarkOrange, warning.DefaultCellStyle.ForeColor)
        CloseMain(form)
    End Sub

    <Fact>
    Public Sub RunDisablesRunUntilTheProgramEndsAndStopEndsIt()
        Dim form As frmMain = ShowMain()
        form.tsbRun.PerformClick()
        WaitFor(Function() form.tsbRun.Enabled)
        ' The endless loop keeps the program running, so Run stays disabled until Stop ends it.
        Editor(form).Text = "int main() { for (;;) {} }"
        form.menuBuildAndRun.PerformClick()
        Assert.False(form.tsbRun.Enabled)
        Assert.True(form.tsbStop.Enabled)
        ' A build tried while the program runs must bring up exactly one prompt, answered OK.
        Dim refused As List(Of String) = Answer("OK")
        form.menuBuildSub.PerformClick()
        Assert.Single(refused)
        form.tsbStop.PerformClick()
        WaitFor(Function() form.tsbRun.Enabled)
        Assert.False(form.tsbStop.Enabled)
        CloseMain(form)
    End Sub

    <Fact>
    Public Sub TheErrorListJumpsToTheLineAndCopiesTheMessage()
        Dim form As frmMain = ShowMain()
        Editor(form).Text = Broken
        form.menuBuildSub.PerformClick()
        Dim saved As String = NewFile("broken.cpp", Broken)
        form.HandleCommandLine({saved})
        Raise(form.dgvError, "OnCellDoubleClick", New DataGridViewCellEventArgs(1, 1))
        Assert.Equal("*main.cpp", form.tcEditor.SelectedTab.Text)
        Assert.Equal(Editor(form).Lines(3).StartPosition + 11, Editor(form).CurrentPos)

        ' Building with broken.cpp selected makes the rows name its full path, so the jumps below
        ' and Copy Full refer to broken.cpp.
        form.tcEditor.SelectedIndex = 1
        form.menuBuildSub.PerformClick()
        form.tcEditor.SelectedIndex = 0
        Raise(form.dgvError, "OnCellDoubleClick", New DataGridViewCellEventArgs(1, 0))
        Assert.Equal("broken.cpp", form.tcEditor.SelectedTab.Text)
        Assert.Equal(Editor(form).Lines(2).StartPosition + 12, Editor(form).CurrentPos)
        ' With broken.cpp closed, the same double click reopens it from the error's path, after
        ' main.cpp.
        form.menuClose.PerformClick()
        Raise(form.dgvError, "OnCellDoubleClick", New DataGridViewCellEventArgs(1, 1))
        Assert.Equal("*main.cpp,broken.cpp", Titles(form))
        Assert.Equal(Editor(form).Lines(3).StartPosition + 11, Editor(form).CurrentPos)
        form.dgvError.ClearSelection()
        form.dgvError.Rows(1).Selected = True
        form.menuErrorCopy.PerformClick()
        Assert.Equal(" 'c' was not declared in this scope", Clipboard.GetText())
        form.menuErrorCopyFull.PerformClick()
        Assert.Equal(saved & ":4:12: error: 'c' was not declared in this scope", Clipboard.GetText())
        CloseMain(form)
    End Sub

    <Fact>
    Public Sub ErrorAnalyzerReadsMinGWLinesAndDropsTheRest()
        ' Only the error and the warning carry a numeric line and column; the context line, the
        ' source echo, the note and the line numbered "x" are dropped.
        Dim raw As String = String.Join(vbCrLf, {
            "C:\src\main.cpp: In function 'int main()':",
            "C:\src\main.cpp:3:13: error: expected ':' before 'x'",
            "    3 |     a ? b : c : d : e",
            "C:\src\main.cpp:4:9: warning: unused variable 'a' [-Wunused-variable]",
            "C:\src\main.cpp:1:5: note: 'a' declared here",
            "C:\src\main.cpp:x:9: error: not a line",
            ""})
        Dim errors As List(Of ErrorMessage) = ErrorAnalyzer.GetErrorMessages(raw)
        Assert.Equal(2, errors.Count)
        ' The drive's colon does not split the fields, and the message keeps its own colons and
        ' its leading space.
        Assert.Equal({"C:\src\main.cpp", "main.cpp", "3", "13", " expected ':' before 'x'"},
                     {errors(0).FullFilename, errors(0).Filename, errors(0).Line.ToString(), errors(0).Col.ToString(), errors(0).Message})
        Assert.Equal(ErrorType.ErrorMsg, errors(0).ErrorType)
        Assert.Equal("C:\src\main.cpp:3:13: error: expected ':' before 'x'", errors(0).FullMessage)
        Assert.Equal(ErrorType.WarningMsg, errors(1).ErrorType)
    End Sub
End Class
