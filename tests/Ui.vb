Imports System.Reflection
Imports System.Threading

''' <summary>
''' Drives frmMain as a user does: its default instance (the one frmEditor reports to) shown, modal
''' dialogs answered through their buttons, and the message loop run while the program works.
''' </summary>
Module Ui
    Public ReadOnly Property Program As String = Application.StartupPath

    Public Function ShowMain() As frmMain
        Dim form As frmMain = Global.NewbieIDE.My.MyProject.Forms.frmMain
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>Closes frmMain with no questions: the tabs are marked as saved first.</summary>
    Public Sub CloseMain(ByVal form As frmMain)
        For Each page As Control In form.tcEditor.Controls
            CType(page.Tag, frmEditor).isChanged = False
        Next
        form.Close()
        form.Dispose()
    End Sub

    Public Function Editor(ByVal form As frmMain) As ScintillaNET.Scintilla
        Return CType(form.tcEditor.SelectedTab.Tag, frmEditor).txtCode
    End Function

    Public Function Titles(ByVal form As frmMain) As String
        Return String.Join(",", form.tcEditor.Controls.Cast(Of Control).Select(Function(c) c.Text))
    End Function

    ''' <summary>
    ''' Answers the next modal dialogs in turn, each by clicking the button with the given text; an
    ''' answer "Button|name" first types the name into a file dialog. Returns the titles of the
    ''' dialogs answered.
    ''' </summary>
    Public Function Answer(ByVal ParamArray buttons() As String) As List(Of String)
        Dim answered As New List(Of String)
        Dim last As Form = Nothing
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                Dim dialog As Form = Application.OpenForms.Cast(Of Form).ToList().LastOrDefault(Function(f) f.Modal AndAlso f IsNot last)
                If dialog Is Nothing Then Exit Sub
                last = dialog
                Dim parts() As String = buttons(answered.Count).Split("|"c)
                answered.Add(dialog.Text)
                If answered.Count = buttons.Length Then timer.Stop()
                Dim controls As List(Of Control) = dialog.Controls.Cast(Of Control).ToList()
                If parts.Length > 1 Then controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = parts(1)
                controls.OfType(Of Button).First(Function(b) b.Text = parts(0)).PerformClick()
            End Sub
        timer.Start()
        Return answered
    End Function

    ''' <summary>Runs the message loop until the condition holds, for at most 20 seconds.</summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim deadline As Date = Date.Now.AddSeconds(20)
        While Not condition() AndAlso Date.Now < deadline
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Assert.True(condition())
    End Sub

    ''' <summary>Calls a control's protected On... method, as Windows Forms does for an event.</summary>
    Public Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    ''' <summary>Hands keys, and the characters of strings, to a control's window procedure, as the keyboard does.</summary>
    Public Sub Type(ByVal target As Control, ByVal ParamArray keys() As Object)
        Dim windowProcedure As MethodInfo = GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each key As Object In keys
            If TypeOf key Is Keys Then
                windowProcedure.Invoke(target, {Message.Create(target.Handle, &H100, New IntPtr(CInt(key)), IntPtr.Zero)}) ' WM_KEYDOWN
            Else
                For Each c As Char In CStr(key)
                    windowProcedure.Invoke(target, {Message.Create(target.Handle, &H102, New IntPtr(AscW(c)), IntPtr.Zero)}) ' WM_CHAR
                Next
            End If
        Next
    End Sub

    Public Sub Drop(ByVal form As frmMain, ByVal ParamArray files() As String)
        Raise(form, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub

    ''' <summary>A new file under the program's C: folder, so that its path keeps one drive colon.</summary>
    Public Function NewFile(ByVal name As String, Optional ByVal text As String = "int x;") As String
        Dim folder As String = Path.Combine(Program, "files")
        Directory.CreateDirectory(folder)
        Dim file As String = Path.Combine(folder, name)
        If Directory.Exists(file) Then Directory.Delete(file)
        IO.File.WriteAllText(file, text)
        Return file
    End Function
End Module
