' An editor form that keeps its tab title in step with unsaved edits and shows the caret position
' on the main window. Inserts and deletes both go through TextChange. TextChange widens the
' line-number margin when the line count gains digits, and marks the file changed once. Focus and
' selection changes refresh the line and column labels.
Imports GrayIris.Utilities.UI.Controls

Public Class frmEditor
    Public associateTab As YaTabPage
    Public isChanged As Boolean = False
    Public fileName As String = ""
    Public fullFileName As String = ""
    ''' <summary>
    ''' -1 never equals a digit count, so the first edit always sizes the margin.
    ''' </summary>
    Private lastMeasuredLineMargin As Integer = -1

    Public Sub SetFileChange(ByVal changed As Boolean)
        If changed Then
            associateTab.Text = "*" & fileName
        Else
            associateTab.Text = fileName
        End If
        isChanged = changed
    End Sub

    Private Sub UpdateLineColStatus()
        Dim line = txtCode.Selection.Range.StartingLine
        frmMain.lbStatusLine.Text = "Line: " & (line.Number + 1)
        ' The column is the caret's offset from the line start, shown one-based.
        frmMain.lbStatusCol.Text = "Col: " & (line.SelectionStartPosition - line.StartPosition + 1)
    End Sub

    Private Sub txtCode_GotFocus(sender As Object, e As System.EventArgs) Handles txtCode.GotFocus
        UpdateLineColStatus()
    End Sub

    Private Sub txtCode_SelectionChanged(sender As Object, e As System.EventArgs) Handles txtCode.SelectionChanged
        UpdateLineColStatus()
    End Sub

    Private Sub txtCode_TextDeleted(sender As Object, e As ScintillaNET.TextModifiedEventArgs) Handles txtCode.TextDeleted
        TextChange()
    End Sub

    Private Sub txtCode_TextInserted(sender As Object, e As ScintillaNET.TextModifiedEventArgs) Handles txtCode.TextInserted
        TextChange()
    End Sub

    Private Sub TextChange()
        Dim len = txtCode.Lines.Count.ToString().Length
        If lastMeasuredLineMargin <> len Then
            lastMeasuredLineMargin = len
            ' With 120 lines, len is 3, so the width of "999", the widest three-digit label, is
            ' measured.
            txtCode.Margins(0).Width = TextRenderer.MeasureText("999999999".Substring(0, len), txtCode.Font).Width
        End If
        ' Only the first edit after a save-state reset rewrites the tab title.
        If Not isChanged Then SetFileChange(True)
    End Sub

End Class
