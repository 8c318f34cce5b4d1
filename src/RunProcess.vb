' Runs a built program through cb_console_runner.exe, one at a time, and raises Exited on the
' parent form's thread when it ends. prc and _isAlive are shared between the caller's thread and
' the thread that runs ProcessExited; StopProcess and ProcessExited guard them with prcLock.
Imports System.Diagnostics
Imports System.Windows.Forms

Public Class RunProcess
    Dim Parent As Form
    Dim _mingwPath As String
    Public Event Exited()
    Dim prc As Process = Nothing
    Dim prcLock As New Object
    Dim _isAlive As Boolean = False
    Private Delegate Sub RaiseExitedEventDelegate()
    ''' <summary>
    ''' Built once so that Control.Invoke can run RaiseExitedEvent on the form's thread.
    ''' </summary>
    Private RaiseExitedEventInvoke As New RaiseExitedEventDelegate(AddressOf RaiseExitedEvent)

    Public ReadOnly Property isAlive() As Boolean
        Get
            Return _isAlive
        End Get
    End Property

    Public Sub New(ByVal mingwPath As String, ByVal pParent As Form)
        Parent = pParent
        _mingwPath = mingwPath
    End Sub

    Public Function Run(ByVal file As String) As Boolean
        ' A second call returns False until ProcessExited has cleared prc, even after the program
        ' has ended.
        If prc Is Nothing Then
            prc = New Process
            prc.StartInfo.FileName = "cb_console_runner.exe"
            prc.StartInfo.Arguments = """" + file + """"
            With prc.StartInfo.EnvironmentVariables
                ' Lets the program find DLLs in the MinGW directory, as console builds are not
                ' linked statically.
                .Item("PATH") = .Item("PATH") + ";" + _mingwPath
            End With
            prc.StartInfo.UseShellExecute = False
            ' Without this, Exited never fires and prc is never cleared.
            prc.EnableRaisingEvents = True
            AddHandler prc.Exited, AddressOf ProcessExited
            prc.Start()
            _isAlive = True
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Only kills the process. The cleanup is done by ProcessExited, which takes the same lock, so
    ''' the process is not disposed between the check and the kill.
    ''' </summary>
    Public Sub StopProcess()
        SyncLock prcLock
            If Not prc Is Nothing AndAlso Not prc.HasExited Then
                prc.Kill()
            End If
        End SyncLock
    End Sub

    Private Sub ProcessExited(ByVal sender As Object, ByVal e As System.EventArgs)
        SyncLock prcLock
            RemoveHandler prc.Exited, AddressOf ProcessExited
            prc.Dispose()
            prc = Nothing
            _isAlive = False
        End SyncLock

        ' Invoke is called outside the lock because it waits for the form thread. An Exited
        ' handler that calls StopProcess would otherwise deadlock on prcLock.
        Parent.Invoke(RaiseExitedEventInvoke)
    End Sub

    Private Sub RaiseExitedEvent()
        RaiseEvent Exited()
    End Sub
End Class
