Imports System.Collections.ObjectModel
Imports GrayIris.Utilities.UI.Controls
Imports Microsoft.VisualBasic.ApplicationServices

''' <summary>Start, new files, open, save, close and the language packs.</summary>
Public Class FileTests

    <Fact>
    Public Sub StartTranslatesTheMenusListsThePacksAndOpensACppStarter()
        Dim form As frmMain = ShowMain()
        ' The trailing space is what a phrase's "$f" leaves, as "Stow $f" becoming "Stow " shows
        ' in the languages test.
        Assert.Equal("Save ", form.menuSave.Text)
        Assert.Equal("Close ", form.menuClose.Text)
        Assert.Equal("Build and Run", form.menuBuildAndRun.Text)
        Assert.Equal("Run", form.tsbRun.Text)
        Dim packs = Directory.GetFiles(Path.Combine(Program, "langs")).Select(Function(f) Path.GetFileNameWithoutExtension(f))
        ' The language menu lists each file in the langs folder by its name without extension, in
        ' the order GetFiles gives.
        Assert.Equal(packs, form.menuLanguage.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text))
        Assert.Equal("*main.cpp", Titles(form))
        Assert.StartsWith("#include <iostream>", Editor(form).Text)
        CloseMain(form)
    End Sub

    <Fact>
    Public Sub NewFilesComeFromTheTemplates()
        Dim form As frmMain = ShowMain()
        form.menuNewCFile.PerformClick()
        Assert.Contains("printf(""Hello World"");", Editor(form).Text)
        form.tsbNewHFile.PerformClick()
        Assert.StartsWith("#ifndef _EDITHERE_", Editor(form).Text)
        Assert.Equal("*main.cpp,*main.c,*main.h", Titles(form))
        Assert.Equal("*main.h", form.tcEditor.SelectedTab.Text)
        CloseMain(form)
    End Sub

    <Fact>
    Public Sub OpenTakesSeveralFilesAndASecondLaunchHandsOnItsPath()
        Dim form As frmMain = ShowMain()
        Dim a As String = NewFile("a.cpp", "int a;"), b As String = NewFile("b.cpp"), c As String = NewFile("c.cpp")
        ' The Open answer names both paths, each in quotes, so one click opens a.cpp and b.cpp
        ' after the starter.
        Answer("Open|""" & a & """ """ & b & """")
        form.menuOpenFile.PerformClick()
        Assert.Equal("*main.cpp,a.cpp,b.cpp", Titles(form))
        Assert.Equal("int a;", CType(form.tcEditor.Controls(1).Tag, frmEditor).txtCode.Text)
        Dim e As New StartupNextInstanceEventArgs(New ReadOnlyCollection(Of String)({c}), True)
        ' Calling the application's OnStartupNextInstance with c's path stands for a second
        ' launch; the running form opens c.cpp and selects it.
        Raise(Global.NewbieIDE.My.MyProject.Application, "OnStartupNextInstance", e)
        Assert.Equal("c.cpp", form.tcEditor.SelectedTab.Text)
        Assert.Equal(c, CType(form.tcEditor.SelectedTab.Tag, frmEditor).fullFileName)
        CloseMain(form)
    End Sub

    <Fact>
    Public Sub OpenFilesSkipsAMissingPathAndSelectsAFileAlreadyOpen()
        Dim form As frmMain = ShowMain()
        Dim a As String = NewFile("a.cpp"), c As String = NewFile("c.cpp")
        Drop(form, a)
        form.tcEditor.SelectedIndex = 0
        ' The open a.cpp is not added again, the missing path gives no tab, and c.cpp, the last
        ' one opened, ends up selected.
        Drop(form, a, Path.Combine(Program, "missing.cpp"), c)
        Assert.Equal("*main.cpp,a.cpp,c.cpp", Titles(form))
        Assert.Equal("c.cpp", form.tcEditor.SelectedTab.Text)
        ' Dropping a file that is already open only selects its tab, so there are still three.
        Drop(form, a)
        Assert.Equal(3, form.tcEditor.Controls.Count)
        Assert.Equal("a.cpp", form.tcEditor.SelectedTab.Text)
        CloseMain(form)
    End Sub

    <Fact>
    Public Sub SaveAsksForAPathOnceMarksChangesAndShowsAFailedWrite()
        Dim form As frmMain = ShowMain()
        Dim saved As String = NewFile("saved.cpp"), other As String = NewFile("other.cpp")
        File.Delete(saved)
        File.Delete(other)
        ' The untitled starter has no path, so the first save asks exactly once.
        Dim asked As List(Of String) = Answer("Save|" & saved)
        form.menuSave.PerformClick()
        Assert.Single(asked)
        Assert.Equal(Editor(form).Text, File.ReadAllText(saved))
        Assert.Equal("saved.cpp", form.tcEditor.SelectedTab.Text)
        Editor(form).Text &= "// more"
        Assert.Equal("*saved.cpp", form.tcEditor.SelectedTab.Text)
        ' No answer is given for this save; it reuses the path chosen before and clears the
        ' asterisk.
        form.tsbSave.PerformClick()
        Assert.EndsWith("// more", File.ReadAllText(saved))
        Assert.Equal("saved.cpp", form.tcEditor.SelectedTab.Text)
        Answer("Save|" & other)
        form.menuSaveAs.PerformClick()
        Assert.Equal("other.cpp", form.tcEditor.SelectedTab.Text)
        Assert.EndsWith("// more", File.ReadAllText(other))
        File.Delete(other)
        ' A folder in place of other.cpp makes the write fail, giving one message, answered OK,
        ' while the asterisk stays.
        Directory.CreateDirectory(other)
        Editor(form).Text &= "x"
        Dim failed As List(Of String) = Answer("OK")
        form.menuSave.PerformClick()
        Assert.Single(failed)
        Assert.Equal("*other.cpp", form.tcEditor.SelectedTab.Text)
        CloseMain(form)
    End Sub

    <Fact>
    Public Sub TheTabMenuClosesTheRightTabs()
        Dim form As frmMain = ShowMain()
        Dim files() As String = {NewFile("a.cpp"), NewFile("b.cpp"), NewFile("c.cpp"), NewFile("d.cpp")}
        Answer("No")
        ' The unsaved starter is closed with No to saving it, leaving a.cpp to d.cpp as the only
        ' tabs.
        form.menuClose.PerformClick()
        Drop(form, files)
        form.tcEditor.SelectedIndex = 1
        form.menuCloseAllRight.PerformClick()
        Assert.Equal("a.cpp,b.cpp", Titles(form))
        Drop(form, files(2), files(3))
        form.tcEditor.SelectedIndex = 2
        ' With c.cpp at index 2 selected, the tabs on its left, a and b, close.
        form.menuTabCloseAllLeft.PerformClick()
        Assert.Equal("c.cpp,d.cpp", Titles(form))
        form.menuTabCloseAllButThis.PerformClick()
        Assert.Equal("c.cpp", Titles(form))
        Drop(form, files(0), files(1))
        form.tcEditor.SelectedIndex = 1
        ' Closing a.cpp, in the middle of c, a, b, selects b.cpp, the tab that took its place.
        form.menuTabClose.PerformClick()
        Assert.Equal("c.cpp,b.cpp", Titles(form))
        Assert.Equal("b.cpp", form.tcEditor.SelectedTab.Text)
        CloseMain(form)
    End Sub

    <Fact>
    Public Sub ClosingTheWindowAsksForEachChangedTabAndCancelKeepsIt()
        Dim form As frmMain = ShowMain()
        Dim a As String = NewFile("a.cpp", "int a;"), b As String = NewFile("b.cpp", "int b;")
        Drop(form, a, b)
        For Each page As YaTabPage In form.tcEditor.Controls
            ' Every tab, the starter included, is changed, so closing the window asks once for
            ' each of the three.
            CType(page.Tag, frmEditor).txtCode.Text &= " // changed"
        Next
        ' The prompts run from the last tab back: b.cpp gets Yes and is saved, a.cpp gets No and
        ' keeps its old text, and the starter gets Cancel, which stops the close and keeps the
        ' form and that tab.
        Dim asked As List(Of String) = Answer("Yes", "No", "Cancel")
        form.Close()
        Assert.Equal(3, asked.Count)
        Assert.Equal("int b; // changed", File.ReadAllText(b))
        Assert.Equal("int a;", File.ReadAllText(a))
        Assert.False(form.IsDisposed)
        Assert.Equal("*main.cpp", Titles(form))
        ' Yes to saving the unnamed starter is followed by Cancel, and the tab stays open.
        Answer("Yes", "Cancel")
        form.menuClose.PerformClick()
        Assert.Equal("*main.cpp", Titles(form))
        CloseMain(form)
    End Sub

    <Fact>
    Public Sub TheLanguagesMenuSwitchesTextsAndFont()
        Dim pack As String = Path.Combine(Program, "langs", "Pirate.xml")
        File.WriteAllText(pack, "<?xml version=""1.0""?><language><setting><font><name>Serif</name><size>14</size></font></setting>" &
                          "<phrases><p value=""File"">Ship</p><p value=""Save"">Stow $f</p><p value=""Run"">Sail</p></phrases></language>")
        ' The pack is deleted in Finally, even after a failed assert, because the start test
        ' compares the menu with the langs folder.
        Try
            Dim form As frmMain = ShowMain()
            form.menuLanguage.DropDownItems.Cast(Of ToolStripItem).Single(Function(i) i.Text = "Pirate").PerformClick()
            Assert.Equal("Ship", form.menuFile.Text)
            Assert.Equal("Stow ", form.menuSave.Text)
            Assert.Equal("Sail", form.tsbRun.Text)
            ' The pack's font size of 14 goes to both the menu bar and the toolbar.
            Assert.Equal(14.0F, form.MenuStrip1.Font.Size)
            Assert.Equal(14.0F, form.tsMain.Font.Size)
            CloseMain(form)
        Finally
            File.Delete(pack)
        End Try
    End Sub

    <Fact>
    Public Sub LanguageReadsPhrasesAndAnOptionalFont()
        Dim file As String = NewFile("pack.xml", "<?xml version=""1.0""?><language><phrases><p value=""Edit"">One</p><p value=""Edit"">Two</p></phrases>" &
                                     "<setting><font><size>11</size></font></setting></language>")
        Dim pack As New Language
        pack.Load(file)
        ' Of two phrases with the same key the later one wins, and an unknown key gives an empty
        ' string.
        Assert.Equal("Two", pack.GetPhrase("Edit"))
        Assert.Equal("", pack.GetPhrase("Exit"))
        ' A font with only a size still gives a Font of that size, while a pack without a setting
        ' gives none.
        Assert.Equal(11.0F, CType(pack.GetFont(), Drawing.Font).Size)
        Dim bare As New Language
        bare.Load(NewFile("bare.xml", "<?xml version=""1.0""?><language><phrases /></language>"))
        Assert.Null(bare.GetFont())
    End Sub

    <Fact>
    Public Sub TabManagerGivesNoEditorForAnotherPage()
        Dim tabs As New YaTabControl
        Dim log As New YaTabPage With {.Tag = "log"}, code As New YaTabPage With {.Tag = New frmEditor}
        tabs.Controls.Add(log)
        tabs.Controls.Add(code)
        tabs.SelectedTab = log
        Dim manager As New TabManager(tabs)
        ' A page whose Tag is not a frmEditor counts as no editor, so the log page gives Nothing
        ' while index 1 gives its editor.
        Assert.False(manager.IsSelectedTabEditor())
        Assert.Null(manager.GetSelectedEditor())
        Assert.Null(manager.GetEditorAt(0))
        Assert.Same(code.Tag, manager.GetEditorAt(1))
        Assert.True(manager.IsEditor(code))
    End Sub
End Class
