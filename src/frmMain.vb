' Main window of a small C/C++ editor that edits source in tabs, compiles it with a bundled MinGW
' toolchain and runs the result. Each editor tab is a tab page whose Tag holds a frmEditor and
' whose panel shows that editor's Panel1. AddNewTab creates these tabs, and CloseTab/RemoveTab
' take them away, asking to save changed text first. Build writes the selected editor's text to
' disk (its own path, or temp\main.cpp when it has none), compiles it, fills the error grid and
' records the editor in lastCompiled so rows for the temp file can jump back to it. Build and Run
' passes the produced executable to the RunProcess, which keeps the Run and Stop buttons toggled
' until it raises Exited.
Imports System.IO

Public Class frmMain
    ''' <summary>
    ''' Created first thing in frmMain_Load; every handler that asks for the selected editor goes
    ''' through it, so none of them may run before Load.
    ''' </summary>
    Private tabManager As TabManager
    ''' <summary>
    ''' Editor whose text went through the most recent Build; error rows that point at the temp file
    ''' navigate back to it, and RemoveTab clears it when that tab closes.
    ''' </summary>
    Private lastCompiled As frmEditor = Nothing

    ''' <summary>
    ''' Declared WithEvents so Run_Exited can re-enable the Run button; created in frmMain_Load
    ''' after the command line has been handled.
    ''' </summary>
    Private WithEvents Run As RunProcess

    ''' <summary>
    ''' Active language pack; its font and phrases feed TranslateMenu and TranslateToolbar, and
    ''' selecting a language replaces it.
    ''' </summary>
    Public LanguagePack As Language

    Private Sub LoadLanguageMenu()
        ' Each file in the langs folder becomes one menu item whose caption is the file name minus
        ' its last four characters, e.g. "English.xml" gives "English"; the handler adds ".xml"
        ' back to find the file.
        Dim dir As New DirectoryInfo(Application.StartupPath & "\langs")
        For Each file As FileInfo In dir.GetFiles
            Dim menuitem As New ToolStripMenuItem(file.Name.Substring(0, file.Name.Length - 4))
            AddHandler menuitem.Click, New System.EventHandler(AddressOf LanguageMenuHandler)
            menuLanguage.DropDownItems.Add(menuitem)
        Next
    End Sub

    Private Sub LanguageMenuHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The clicked item's caption rebuilds the path of the file that created it, so a fresh
        ' pack is loaded and both menu and toolbar are re-captioned at once.
        LanguagePack = New Language
        LanguagePack.Load(Application.StartupPath & "\langs\" & sender.Text & ".xml")
        TranslateMenu()
        TranslateToolbar()
    End Sub

    Private Sub TranslateMenu()
        ' Every menu caption is looked up by its English phrase key, so a language file needs all
        ' of these keys.
        MenuStrip1.Font = LanguagePack.GetFont
        menuFile.Text = LanguagePack.GetPhrase("File")
        menuNewFile.Text = LanguagePack.GetPhrase("New File")
        menuOpenFile.Text = LanguagePack.GetPhrase("Open File")
        ' These phrases may contain a $f token; the menu captions strip it out.
        menuSave.Text = LanguagePack.GetPhrase("Save").Replace("$f", "")
        menuSaveAs.Text = LanguagePack.GetPhrase("Save As").Replace("$f", "")
        menuClose.Text = LanguagePack.GetPhrase("Close").Replace("$f", "")
        menuExit.Text = LanguagePack.GetPhrase("Exit")
        menuEdit.Text = LanguagePack.GetPhrase("Edit")
        menuBuild.Text = LanguagePack.GetPhrase("Build")
        menuBuildSub.Text = LanguagePack.GetPhrase("Build")
        menuBuildAndRun.Text = LanguagePack.GetPhrase("Build and Run")
        menuLanguage.Text = LanguagePack.GetPhrase("Languages")
    End Sub

    Private Sub TranslateToolbar()
        ' Only the Run and Stop buttons have their text translated here.
        tsMain.Font = LanguagePack.GetFont
        tsbRun.Text = LanguagePack.GetPhrase("Run")
        tsbStop.Text = LanguagePack.GetPhrase("Stop")
    End Sub

    '------------------------------------------------------------
    '----------------------MENU AND HANDLER----------------------
    '------------------------------------------------------------
    Private Sub menuNewCPPFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNewCPPFile.Click, tsbNewCPPFile.Click
        ' The tab gets only a display name; AddNewTab sets no full path, so a later Save asks for
        ' a location and Build compiles it through the temp file.
        Dim tab As GrayIris.Utilities.UI.Controls.YaTabPage = AddNewTab("main.cpp")

        tcEditor.SelectedTab = tab
        CType(tab.Tag, frmEditor).txtCode.Text = "#include <iostream>" & vbCrLf & _
        "using namespace std;" & vbCrLf & vbCrLf & _
        "int main()" & vbCrLf & _
        "{" & vbCrLf & _
        "    cout << ""Hello World"";" & vbCrLf & _
        "}"
        CType(tab.Tag, frmEditor).txtCode.Focus()
    End Sub

    Private Sub menuNewCFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNewCFile.Click, tsbNewCFile.Click
        Dim tab As GrayIris.Utilities.UI.Controls.YaTabPage = AddNewTab("main.c")

        tcEditor.SelectedTab = tab
        ' Same sequence as the C++ handler: add the tab, select it, insert a starter program, then
        ' focus the editor so typing starts at once.
        CType(tab.Tag, frmEditor).txtCode.Text = "#include <stdio.h>" & vbCrLf & vbCrLf & _
        "int main()" & vbCrLf & _
        "{" & vbCrLf & _
        "    printf(""Hello World"");" & vbCrLf & _
        "}"
        CType(tab.Tag, frmEditor).txtCode.Focus()
    End Sub

    Private Sub menuNewHFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNewHFile.Click, tsbNewHFile.Click
        Dim tab As GrayIris.Utilities.UI.Controls.YaTabPage = AddNewTab("main.h")

        tcEditor.SelectedTab = tab
        ' A header template holding only an include guard, with nothing between the define and the
        ' endif.
        CType(tab.Tag, frmEditor).txtCode.Text = "#ifndef _EDITHERE_" & vbCrLf & _
        "#define _EDITHERE_" & vbCrLf & vbCrLf & _
        "#endif"
        CType(tab.Tag, frmEditor).txtCode.Focus()
    End Sub

    Private Sub frmMain_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        ' Only file drops get the Copy effect; any other data leaves the effect at None, so no
        ' drop follows.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub frmMain_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        ' The FileDrop data is an array of full paths, which OpenFiles handles like a
        ' multi-selection from the open dialog.
        Dim filenames() As String = e.Data.GetData(DataFormats.FileDrop)
        OpenFiles(filenames)
    End Sub

    Private Sub OpenFiles(ByVal filenames() As String)
        ' Remembers the last file either found already open or newly opened, so that one tab is
        ' selected after the loop.
        Dim tabToSelect As GrayIris.Utilities.UI.Controls.YaTabPage = Nothing
        For Each Filename As String In filenames
            Dim isOpened As Boolean = False
            ' Matches tabs by exact full path, so a file that is already open is selected again
            ' rather than loaded into a second tab.
            For Each tab As GrayIris.Utilities.UI.Controls.YaTabPage In tcEditor.Controls

                If tab.Tag.GetType Is GetType(frmEditor) Then
                    If Filename = tab.Tag.fullFileName Then
                        isOpened = True
                        tabToSelect = tab
                        Exit For
                    End If
                End If
            Next
            ' Paths that no longer exist are skipped without any message.
            If isOpened = False AndAlso File.Exists(Filename) Then
                Dim name As String = New System.IO.FileInfo(Filename).Name

                tabToSelect = AddNewTab(name)
                ' The tab is named from the file name alone, while the full path is kept for
                ' saving, duplicate checks and error navigation.
                CType(tabToSelect.Tag, frmEditor).txtCode.Text = System.IO.File.ReadAllText(Filename)
                tabToSelect.Tag.fileName = name
                tabToSelect.Tag.fullFileName = Filename
                ' Cleared after the text is loaded, so freshly opened content counts as unmodified
                ' and closing it asks nothing.
                tabToSelect.Tag.SetFileChange(False)
            End If
        Next
        ' Stays Nothing when every path was missing, and then the current selection is kept.
        If tabToSelect IsNot Nothing Then
            tcEditor.SelectedTab = tabToSelect
            CType(tabToSelect.Tag, frmEditor).txtCode.Focus()
        End If
    End Sub

    Private Sub menuOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuOpenFile.Click, tsbOpen.Click
        Dim ofd As New OpenFileDialog
        ofd.Multiselect = True
        If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            OpenFiles(ofd.FileNames)
        End If
    End Sub

    Private Sub menuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSave.Click, tsbSave.Click
        ' Acts on the selected tab's editor; when GetSelectedEditor yields Nothing there is
        ' nothing to save.
        Dim editor As frmEditor = tabManager.GetSelectedEditor
        If editor IsNot Nothing Then
            ' An empty full path marks a tab that was never saved. Cancelling the dialog, or a
            ' failed write, leaves the tab untouched.
            If editor.fullFileName = "" Then
                Dim sfd As New SaveFileDialog
                If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Try
                        System.IO.File.WriteAllText(sfd.FileName, editor.txtCode.Text)
                        Dim name As String = New System.IO.FileInfo(sfd.FileName).Name
                        ' The selected tab is renamed, which matches the editor because CloseTab
                        ' selects a tab before it calls this handler.
                        tcEditor.SelectedTab.Text = name
                        editor.fileName = name
                        editor.fullFileName = sfd.FileName
                        editor.SetFileChange(False)
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical)
                    End Try
                End If
            Else
                Try
                    System.IO.File.WriteAllText(editor.fullFileName, editor.txtCode.Text)
                    editor.SetFileChange(False)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                End Try
            End If
        End If
    End Sub

    Private Sub menuSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSaveAs.Click
        Dim editor As frmEditor = tabManager.GetSelectedEditor

        If editor IsNot Nothing Then
            ' Unlike Save, this always asks for a path, even when the tab already has one.
            Dim sfd As New SaveFileDialog
            If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' As in Save, a failed write shows its message and leaves the tab untouched.
                Try
                    System.IO.File.WriteAllText(sfd.FileName, editor.txtCode.Text)
                    Dim name As String = New System.IO.FileInfo(sfd.FileName).Name
                    tcEditor.SelectedTab.Text = name
                    editor.fileName = name
                    editor.fullFileName = sfd.FileName
                    editor.isChanged = False
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                End Try
            End If
        End If
    End Sub

    Private Sub menuCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCut.Click
        ' Every edit command below follows one pattern: take the selected tab's editor and do
        ' nothing when none comes back.
        Dim editor As frmEditor = tabManager.GetSelectedEditor
        If editor IsNot Nothing Then
            editor.txtCode.Clipboard.Cut()
        End If
    End Sub

    Private Sub menuCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCopy.Click
        Dim editor As frmEditor = tabManager.GetSelectedEditor
        If editor IsNot Nothing Then
            editor.txtCode.Clipboard.Copy()
        End If
    End Sub

    Private Sub menuPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuPaste.Click
        Dim editor As frmEditor = tabManager.GetSelectedEditor
        If editor IsNot Nothing Then
            editor.txtCode.Clipboard.Paste()
        End If
    End Sub

    Private Sub menuUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuUndo.Click
        Dim editor As frmEditor = tabManager.GetSelectedEditor
        If editor IsNot Nothing Then
            editor.txtCode.UndoRedo.Undo()
        End If
    End Sub

    Private Sub menuRedo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuRedo.Click
        Dim editor As frmEditor = tabManager.GetSelectedEditor
        If editor IsNot Nothing Then
            editor.txtCode.UndoRedo.Redo()
        End If
    End Sub

    Private Sub menuFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFind.Click
        Dim editor As frmEditor = tabManager.GetSelectedEditor
        If editor IsNot Nothing Then
            editor.txtCode.FindReplace.ShowFind()
        End If
    End Sub

    Private Sub menuReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuReplace.Click
        Dim editor As frmEditor = tabManager.GetSelectedEditor()
        If editor IsNot Nothing Then
            editor.txtCode.FindReplace.ShowReplace()
        End If
    End Sub

    Private Sub menuComment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuComment.Click
        ' Checks for an editor tab first, because the next line uses the selected editor without a
        ' null check.
        If tabManager.IsSelectedTabEditor Then
            Dim editor As ScintillaNET.Scintilla = tabManager.GetSelectedEditor().txtCode
            ' A non-empty selection picks the multi-line comment form; with nothing selected the
            ' single-line form is used.
            If editor.Selection.Length > 0 Then
                Comment.MultipleLineComment(editor)
            Else
                Comment.SingleLineComment(editor)
            End If
        End If
    End Sub

    Private Sub menuUncomment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuUncomment.Click
        If tabManager.IsSelectedTabEditor Then
            Dim editor As ScintillaNET.Scintilla = tabManager.GetSelectedEditor().txtCode
            ' Mirrors menuComment_Click: a selection chooses the multi-line uncomment, otherwise
            ' the single-line one.
            If editor.Selection.Length > 0 Then
                Comment.MultipleLineUncomment(editor)
            Else
                Comment.SingleLineUncomment(editor)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Links tab and editor both ways: the tab's Tag points to the editor and the editor's
    ''' associateTab points to the tab, and error navigation relies on both links.
    ''' </summary>
    Private Function AddNewTab(ByVal name As String) As GrayIris.Utilities.UI.Controls.YaTabPage
        Dim ytp As New GrayIris.Utilities.UI.Controls.YaTabPage
        Dim editor As New frmEditor

        ytp.Controls.Add(editor.Panel1)
        ytp.Tag = editor
        ytp.Text = name
        editor.associateTab = ytp
        editor.fileName = name
        tcEditor.Controls.Add(ytp)
        Return ytp
    End Function

    Private Sub RemoveTab(ByVal tab As GrayIris.Utilities.UI.Controls.YaTabPage)

        ' When the closing tab was last built from the temp file, its error rows point at text
        ' that is about to disappear, so the grid is cleared; rows for saved files stay and can
        ' reopen the file.
        If tab.Tag Is lastCompiled Then
            If lastCompiled.fullFileName = "" Then
                dgvError.Rows.Clear()
            End If
            lastCompiled = Nothing
        End If
        ' Read before removal so the neighbour that slides into this slot can be selected
        ' afterwards.
        Dim index As Integer = tcEditor.Controls.IndexOf(tab)
        tcEditor.Controls.Remove(tab)
        If tcEditor.Controls.Count > 0 Then
            ' Example: with three tabs, closing index 2 leaves a count of 2, so index 1, now the
            ' last tab, is selected; closing index 0 selects the tab that moved into index 0.
            If tcEditor.Controls.Count <= index Then
                tcEditor.SelectedTab = tcEditor.Controls.Item(tcEditor.Controls.Count - 1)
            Else
                tcEditor.SelectedTab = tcEditor.Controls.Item(index)
            End If
        End If
    End Sub

    Private Function CloseTab(ByVal tab As GrayIris.Utilities.UI.Controls.YaTabPage) As Boolean
        If tabManager.IsEditor(tab) Then
            ' The tab is selected before prompting because menuSave_Click saves whichever editor
            ' is selected, not the one passed in.
            If tcEditor.SelectedTab IsNot tab Then
                tcEditor.SelectedTab = tab
            End If
            Dim editor As frmEditor = tab.Tag
            If editor.isChanged Then
                Dim msg As String
                ' A saved tab is named by its full path in the prompt; a never-saved tab by its
                ' display name.
                If editor.fullFileName <> "" Then
                    msg = "Save file """ & editor.fullFileName & """ ?"
                Else
                    msg = "Save file """ & editor.fileName & """?"
                End If
                ' Returns True only when the tab was removed; callers such as FormClosing read
                ' False as "stop".
                Select Case MsgBox(msg, MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Information)
                    Case MsgBoxResult.Yes
                        menuSave_Click(Nothing, Nothing)
                        ' A cancelled save dialog or a failed write leaves the tab changed: it
                        ' stays open, as with Cancel.
                        If editor.isChanged Then Return False
                        RemoveTab(tab)
                        Return True
                    Case MsgBoxResult.No
                        RemoveTab(tab)
                        Return True
                    Case MsgBoxResult.Cancel
                        Return False
                End Select

            Else
                RemoveTab(tab)
                Return True
            End If
        End If
    End Function

    Private Sub menuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuClose.Click
        ' Nothing happens when no tabs are open.
        If tcEditor.Controls.Count > 0 Then
            CloseTab(tcEditor.SelectedTab)
        End If
    End Sub

    Private Sub menuTabClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuTabClose.Click
        menuClose_Click(Nothing, Nothing)
    End Sub

    Private Sub menuTabCloseAllButThis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuTabCloseAllButThis.Click
        Dim selectedTab As GrayIris.Utilities.UI.Controls.YaTabPage = tcEditor.SelectedTab
        ' Walks from the end so that removing a tab never shifts the indexes still to be visited;
        ' a tab whose prompt is cancelled simply stays open.
        For i As Integer = tcEditor.Controls.Count - 1 To 0 Step -1
            Dim tab As GrayIris.Utilities.UI.Controls.YaTabPage = tcEditor.Controls(i)
            If tab IsNot selectedTab Then
                CloseTab(tab)
            End If
        Next
    End Sub

    Private Sub menuTabCloseAllLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuTabCloseAllLeft.Click
        If tcEditor.Controls.Count > 0 Then
            Dim index As Integer = tcEditor.Controls.IndexOf(tcEditor.SelectedTab)

            ' Walks from the tab just left of the selection down to index 0; removals only shift
            ' tabs already passed, so each index stays valid.
            For i As Integer = index - 1 To 0 Step -1
                CloseTab(tcEditor.Controls(i))
            Next
        End If
    End Sub

    Private Sub menuCloseAllRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuCloseAllRight.Click
        If tcEditor.Controls.Count > 0 Then
            Dim index As Integer = tcEditor.Controls.IndexOf(tcEditor.SelectedTab)

            ' Counts down from the last tab to the one right of the selection, so every removal
            ' leaves the remaining lower indexes unchanged.
            For i As Integer = tcEditor.Controls.Count - 1 To index + 1 Step -1
                CloseTab(tcEditor.Controls(i))
            Next
        End If
    End Sub

    Private Sub menuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExit.Click
        ' Exit still raises FormClosing, so the save prompts below apply here too.
        Application.Exit()
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Tabs close from last to first; the first cancelled or failed save cancels the whole
        ' close, but tabs closed before it stay closed.
        For i As Integer = tcEditor.Controls.Count - 1 To 0 Step -1
            If Not CloseTab(tcEditor.Controls(i)) Then
                e.Cancel = True
                Exit Sub
            End If
        Next

    End Sub

    '--------------------------------------------------
    '----------------------BUILD-----------------------
    '--------------------------------------------------
    Private Function Build() As CompileResult

        ' Returns Nothing when the selected tab holds no editor, and the caller checks for that
        ' before running.
        If tabManager.IsSelectedTabEditor Then
            Dim editor As frmEditor = tabManager.GetSelectedEditor
            lastCompiled = editor

            Dim fileName As String
            ' Editors with no path compile from a fixed temp\main.cpp; dgvError_CellDoubleClick
            ' recognises that path and jumps back to lastCompiled.
            If editor.fullFileName = "" Then
                fileName = Application.StartupPath & "\temp\main.cpp"
            Else
                fileName = editor.fullFileName
                ' Building a saved file writes its text over the file on disk, so the tab is
                ' marked unchanged.
                editor.SetFileChange(False)
            End If

            File.WriteAllText(fileName, editor.txtCode.Text)

            Dim c As New Compiler(Application.StartupPath & "\mingw\bin")
            ' The executable goes next to the source, with the part after the last dot replaced,
            ' e.g. "C:\work\prog.cpp" gives "C:\work\prog.exe".
            Dim result As CompileResult = c.Build(fileName, fileName.Substring(0, fileName.LastIndexOf(".")) & ".exe", menuLinkWindow.Checked)

            txtRaw.Text = result.Raw

            ' The grid is rebuilt for every build, so it only ever holds the latest compiler
            ' output.
            dgvError.Rows.Clear()
            Dim row As DataGridViewRow, em As ErrorMessage
            For Each em In result.Errors
                ' Column 0 is the icon, then file, line, column and message; the row's Tag keeps
                ' the ErrorMessage for the copy, search and jump handlers.
                row = dgvError.Rows(dgvError.Rows.Add)
                row.Tag = em
                row.Cells(1).Value = em.Filename
                row.Cells(2).Value = em.Line.ToString
                row.Cells(3).Value = em.Col.ToString
                ' Anything not typed as an error is shown as a warning in orange.
                If em.ErrorType = ErrorType.ErrorMsg Then
                    row.DefaultCellStyle.ForeColor = Color.Red
                    row.Cells(0).Value = My.Resources._error
                    row.Cells(4).Value = "[Error] " & em.Message
                Else
                    row.DefaultCellStyle.ForeColor = Color.DarkOrange
                    row.Cells(0).Value = My.Resources._warning
                    row.Cells(4).Value = "[Warning] " & em.Message
                End If

            Next

            Return result

        Else
            Return Nothing
        End If
    End Function

    Private Sub menuBuildSub_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuBuildSub.Click
        ' A build is refused while the previously started program is still alive.
        If Run.isAlive Then
            MsgBox("Process is still running. Stop it first.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Build()

    End Sub

    Private Sub tsbRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRun.Click, menuBuildAndRun.Click
        If Run.isAlive Then
            MsgBox("Process is still running. Stop it first.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim cr As CompileResult = Build()
        ' Runs only after a compile that exited with code 0; a failed build leaves its errors in
        ' the grid and starts nothing.
        If cr IsNot Nothing AndAlso cr.ExitCode = 0 Then
            tsbRun.Enabled = False
            tsbStop.Enabled = True

            ' Run stays disabled and Stop enabled until Run_Exited swaps them back.
            Run.Run(cr.Output)
        End If
    End Sub

    Private Sub menuLinkWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuLinkWindow.Click
        menuLinkWindow.Checked = Not menuLinkWindow.Checked
    End Sub

    '-------------------------------------------------
    '----------------------RUNNER---------------------
    '-------------------------------------------------
    Private Sub Run_Exited() Handles Run.Exited
        ' Restores the toolbar to its idle state once the started program ends, whether it ended
        ' on its own or through Stop.
        tsbRun.Enabled = True
        tsbStop.Enabled = False
    End Sub

    Private Sub tsbStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbStop.Click
        ' Stopping is left to the RunProcess; the button states are only reset when its Exited
        ' event fires.
        Run.StopProcess()
    End Sub

    '------------------------------------------------------------
    '----------------------Error List Menu controls--------------
    '------------------------------------------------------------
    Private Sub menuErrorCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuErrorCopy.Click
        If dgvError.SelectedRows.Count > 0 Then
            ' Copies the short message from the row's Tag; the next handler copies the FullMessage
            ' instead.
            Clipboard.SetText(dgvError.SelectedRows(0).Tag.Message)

        End If
    End Sub

    Private Sub menuErrorCopyFull_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuErrorCopyFull.Click
        If dgvError.SelectedRows.Count > 0 Then
            Clipboard.SetText(dgvError.SelectedRows(0).Tag.FullMessage)

        End If
    End Sub

    Private Sub menuErrorGoogle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuErrorGoogle.Click
        If dgvError.SelectedRows.Count > 0 Then
            ' Opens a web search for the selected row's message through the shell's default
            ' handler.
            Process.Start("https://www.google.com/search?q=" & dgvError.SelectedRows(0).Tag.Message)
        End If
    End Sub

    Private Sub dgvError_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvError.CellDoubleClick
        ' A negative row index means the header was double-clicked, which has no ErrorMessage.
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        Dim em As ErrorMessage = dgvError.Rows(e.RowIndex).Tag
        ' Errors in the temp file belong to the unsaved editor last built, so that editor's tab is
        ' selected if it is still open.
        If em.FullFilename.ToLower = (Application.StartupPath & "\temp\main.cpp").ToLower Then

            If lastCompiled IsNot Nothing Then
                tcEditor.SelectedTab = lastCompiled.associateTab
            End If
        Else
            'Search for opened file
            Dim success As Boolean = False
            ' Looks for an open tab with the same path, compared case-insensitively; if none is
            ' found the file is opened from disk.
            For i As Integer = 0 To tcEditor.Controls.Count - 1
                Dim editor As frmEditor = tabManager.GetEditorAt(i)
                If editor IsNot Nothing Then

                    If editor.fullFileName.ToLower = em.FullFilename.ToLower Then
                        tcEditor.SelectedTab = tcEditor.Controls(i)
                        success = True
                        Exit For
                    End If
                End If
            Next
            If Not success Then
                OpenFiles(New String() {em.FullFilename})

            End If
        End If

        ' By now the target tab is selected (found, reopened or the last-built editor), so the
        ' caret is placed in whichever editor is selected.
        Dim txtCode As ScintillaNET.Scintilla = tabManager.GetSelectedEditor().txtCode
        If txtCode.Lines.Count >= em.Line Then
            txtCode.CurrentPos = txtCode.Lines(em.Line - 1).StartPosition + (em.Col - 1)

        End If
        txtCode.Focus()
    End Sub

    Public Sub HandleCommandLine(ByVal commandLine() As String)
        If commandLine.Count > 0 Then
            ' Only the first argument is considered, and surrounding quotes are trimmed from it.
            If System.IO.File.Exists(commandLine(0).Trim(""""c)) Then
                OpenFiles(New String() {commandLine(0).Trim(""""c)})
                ' Brings the window to the front after the file opens.
                Me.Activate()
            End If
        End If

    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must exist before anything below runs, because opening command-line files calls into
        ' handlers that use it.
        tabManager = New TabManager(tcEditor)
        LanguagePack = New Language
        ' English is always loaded at startup; a different choice from the language menu lasts
        ' only until the program closes.
        LanguagePack.Load(Application.StartupPath & "\langs\English.xml")

        TranslateMenu()
        TranslateToolbar()
        LoadLanguageMenu()
        ' The first command-line element is the program itself, so it is dropped before the rest
        ' is handled.
        Dim params As List(Of String) = Environment.GetCommandLineArgs.ToList
        params.RemoveAt(0)

        HandleCommandLine(params.ToArray)
        ' The runner uses the same mingw\bin folder as the compiler.
        Run = New RunProcess(Application.StartupPath & "\mingw\bin", Me)
        AllowDrop = True
    End Sub

    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Opens a starter C++ tab only when no file arrived from the command line.
        If tcEditor.Controls.Count = 0 Then
            menuNewCPPFile_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub tcEditor_TabChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tcEditor.TabChanged
        ' Focuses the newly selected editor; any exception raised while doing so is discarded.
        Try
            Dim editor As frmEditor = tabManager.GetSelectedEditor

            If editor IsNot Nothing Then
                editor.txtCode.Focus()
            End If
        Catch ex As Exception

        End Try

    End Sub
End Class
