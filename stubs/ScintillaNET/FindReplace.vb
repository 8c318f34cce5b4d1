' Stand-in for the ScintillaNET editor control: its find and replace box. Matches are exact
' (case-sensitive); Find Next searches after the selection and wraps at the end of the text.

Public Class FindReplace
    Private ReadOnly editor As Scintilla
    Private dialog As FindReplaceDialog

    Friend Sub New(ByVal editor As Scintilla)
        Me.editor = editor
    End Sub

    Public Sub ShowFind()
        ShowDialog(False)
    End Sub

    Public Sub ShowReplace()
        ShowDialog(True)
    End Sub

    Private Sub ShowDialog(ByVal replace As Boolean)
        If dialog Is Nothing OrElse dialog.IsDisposed Then dialog = New FindReplaceDialog(editor)
        dialog.SetReplaceMode(replace)
        If Not dialog.Visible Then dialog.Show(editor.FindForm())
        dialog.Activate()
    End Sub
End Class

Friend Class FindReplaceDialog
    Inherits Form

    Private ReadOnly editor As Scintilla
    Private ReadOnly txtFind As New TextBox With {.Name = "txtFind", .Location = New Point(100, 12), .Width = 180}
    Private ReadOnly lblReplace As New Label With {.Text = "Replace with:", .Location = New Point(10, 42), .AutoSize = True}
    Private ReadOnly txtReplace As New TextBox With {.Name = "txtReplace", .Location = New Point(100, 40), .Width = 180}
    Private ReadOnly btnFindNext As New Button With {.Name = "btnFindNext", .Text = "Find Next", .Location = New Point(290, 10), .Width = 90}
    Private ReadOnly btnReplace As New Button With {.Name = "btnReplace", .Text = "Replace", .Location = New Point(290, 38), .Width = 90}
    Private ReadOnly btnReplaceAll As New Button With {.Name = "btnReplaceAll", .Text = "Replace All", .Location = New Point(290, 66), .Width = 90}

    Public Sub New(ByVal editor As Scintilla)
        Me.editor = editor
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        ShowInTaskbar = False
        Controls.Add(New Label With {.Text = "Find what:", .Location = New Point(10, 14), .AutoSize = True})
        Controls.AddRange(New Control() {txtFind, lblReplace, txtReplace, btnFindNext, btnReplace, btnReplaceAll})
        AcceptButton = btnFindNext
        AddHandler btnFindNext.Click, AddressOf FindNext
        AddHandler btnReplace.Click, AddressOf Replace
        AddHandler btnReplaceAll.Click, AddressOf ReplaceAll
    End Sub

    Public Sub SetReplaceMode(ByVal replace As Boolean)
        Text = If(replace, "Replace", "Find")
        ClientSize = New Size(390, If(replace, 100, 44))
        lblReplace.Visible = replace
        txtReplace.Visible = replace
        btnReplace.Visible = replace
        btnReplaceAll.Visible = replace
    End Sub

    Private Sub FindNext(ByVal sender As Object, ByVal e As EventArgs)
        Dim what As String = txtFind.Text
        If what = "" Then Exit Sub
        Dim text As String = editor.Text
        Dim position As Integer = text.IndexOf(what, Math.Min(editor.SelectionEnd, text.Length), StringComparison.Ordinal)
        If position < 0 Then position = text.IndexOf(what, StringComparison.Ordinal)
        If position >= 0 Then
            editor.Select(position, what.Length)
            editor.ScrollToCaret()
        End If
    End Sub

    ''' <summary>Replaces the selection when it is the text looked for, then finds the next one.</summary>
    Private Sub Replace(ByVal sender As Object, ByVal e As EventArgs)
        If txtFind.Text <> "" AndAlso String.Equals(editor.SelectedText, txtFind.Text, StringComparison.Ordinal) Then
            editor.SelectedText = txtReplace.Text
        End If
        FindNext(sender, e)
    End Sub

    Private Sub ReplaceAll(ByVal sender As Object, ByVal e As EventArgs)
        If txtFind.Text <> "" Then editor.Text = editor.Text.Replace(txtFind.Text, txtReplace.Text)
    End Sub
End Class
