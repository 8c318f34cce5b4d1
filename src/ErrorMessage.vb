''' <summary>
''' Turns g++ diagnostic text into ErrorMessage records. A record is made from each line that splits
''' on colons into at least six fields, with numeric third and fourth fields.
''' </summary>
Public Class ErrorAnalyzer
    Public Shared Function GetErrorMessages(ByVal raw As String) As List(Of ErrorMessage)
        ' Only CR is split on, so a following LF stays at the line start until Trim removes it.
        Dim lines() As String = raw.Split(vbCr)
        Dim result As New List(Of ErrorMessage)

        For Each l As String In lines
            Dim e As New ErrorMessage
            ' For example, "C:\src\a.cpp:12:5: error: x" splits into C, \src\a.cpp, 12, 5, error
            ' and x, so fields 0 and 1 are rejoined as the path. A path without a drive letter
            ' shifts the numbers out of place and the line is skipped.
            Dim d() As String = l.Trim().Split(":")
            Dim lineNo, colNo As Integer
            If d.Count > 5 AndAlso Integer.TryParse(d(2), lineNo) AndAlso Integer.TryParse(d(3), colNo) Then
                e.FullMessage = l.Trim
                e.FullFilename = d(0) + ":" + d(1)
                e.Filename = e.FullFilename.Substring(e.FullFilename.LastIndexOf("\") + 1)
                e.Line = lineNo
                e.Col = colNo
                ' Any other kind keeps ErrorType's default value and is still added.
                Select Case d(4).Trim()
                    Case "error"
                        e.ErrorType = ErrorType.ErrorMsg
                    Case "warning"
                        e.ErrorType = ErrorType.WarningMsg
                    Case "note"
                        ' A note only explains the error or warning before it, so it is not listed.
                        Continue For
                End Select
                ' The remaining fields are rejoined with ":" so colons inside the message text are
                ' kept.
                e.Message = String.Join(":", d, 5, d.Length - 5)
                result.Add(e)
            End If
        Next
        Return result
    End Function
End Class

Public Class ErrorMessage
    Public ErrorType As ErrorType
    Public Col As Integer
    Public Line As Integer
    Public Filename As String
    Public FullFilename As String
    Public Message As String
    Public FullMessage As String
End Class
