' Runs MinGW's g++ on one source file and reads back only its standard error. It passes that text
' to ErrorAnalyzer.GetErrorMessages, then stores the exit code, raw text, parsed messages and
' output path in a CompileResult.
Imports System.Diagnostics

Public Class Compiler
    Dim _mingwPath As String

    Public Sub New(ByVal mingwPath As String)
        _mingwPath = mingwPath
    End Sub

    Public Function Build(ByVal input As String, ByVal output As String, ByVal windowMode As Boolean) As CompileResult
        Dim prc As New Process

        prc.StartInfo.FileName = _mingwPath + "/g++.exe"
        If windowMode Then
            ' Window mode adds static linking, the GUI subsystem and -Wall, so warnings appear
            ' only in this mode; console mode passes no extra flags.
            prc.StartInfo.Arguments = """" + input + """ -o """ + output + """ -static -mwindows -Wall"
        Else
            prc.StartInfo.Arguments = """" + input + """ -o """ + output + """"
        End If
        With prc.StartInfo.EnvironmentVariables
            ' Only the child's copy of PATH is extended; this process's environment stays as it
            ' was.
            .Item("PATH") = .Item("PATH") + ";" + _mingwPath + ";"
        End With
        prc.StartInfo.RedirectStandardError = True
        prc.StartInfo.UseShellExecute = False
        prc.StartInfo.CreateNoWindow = True
        prc.Start()

        Dim r As New CompileResult
        ' Standard error is read to the end before WaitForExit, so a full pipe buffer cannot stall
        ' g++ while this thread waits.
        r.Raw = prc.StandardError.ReadToEnd()
        prc.WaitForExit()
        r.ExitCode = prc.ExitCode
        prc.Dispose()
        r.Errors = ErrorAnalyzer.GetErrorMessages(r.Raw)
        r.Output = output

        Return r
    End Function

End Class

Public Class CompileResult
    Public ExitCode As Integer
    Public Raw As String
    Public Output As String
    Public Errors As List(Of ErrorMessage)
End Class
