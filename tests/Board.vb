' The test line: the power board stand-in on a socat pair whose program end is /dev/ttyUSB9, and a
' second pair, /dev/ttyUSB8, with nothing at its far end. The test host is not the program, so it also
' names the program as the process's first argument, which Application.StartupPath reads under Mono:
' Form1 then finds its images beside it, as when it is started itself.
Public Class Board
    Implements IDisposable

    Public Const Port As String = "/dev/ttyUSB9"
    Public Const Silent As String = "/dev/ttyUSB8"
    Private Const BoardEnd As String = "/tmp/test-powerboard"
    Private ReadOnly started As New List(Of Process)
    Private ReadOnly printed As New List(Of String)
    Private ReadOnly powerBoard As Process

    <Runtime.InteropServices.DllImport("__Internal")>
    Private Shared Function mono_runtime_set_main_args(count As Integer, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPArray, ArraySubType:=Runtime.InteropServices.UnmanagedType.LPStr)> args As String()) As Integer
    End Function

    Public Sub New()
        mono_runtime_set_main_args(1, {IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WindowsApplication1.exe")})
        Start("socat", $"pty,raw,echo=0,link={Port} pty,raw,echo=0,link={BoardEnd}")
        Start("socat", $"pty,raw,echo=0,link={Silent} pty,raw,echo=0")
        Dim deadline As Date = Now.AddSeconds(5)
        Do Until IO.File.Exists(BoardEnd) AndAlso IO.File.Exists(Silent) OrElse Now > deadline
            Threading.Thread.Sleep(50)
        Loop
        powerBoard = Start("mono", IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PowerBoard.exe") & " " & BoardEnd)
        AddHandler powerBoard.OutputDataReceived, Sub(sender, e)
                                                       If e.Data Is Nothing Then Return
                                                       SyncLock printed
                                                           printed.Add(e.Data.Replace("frame power ", "").Replace(" direction", ""))
                                                       End SyncLock
                                                   End Sub
        powerBoard.BeginOutputReadLine()
        Threading.Thread.Sleep(1000)
    End Sub

    Private Function Start(program As String, arguments As String) As Process
        Dim info As New ProcessStartInfo(program, arguments) With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True}
        Dim process As Process = Process.Start(info)
        started.Add(process)
        Return process
    End Function

    ''' <summary>Types a command ("on" or "off") at the board's console.</summary>
    Public Sub Type(command As String)
        powerBoard.StandardInput.WriteLine(command)
    End Sub

    ''' <summary>The frames the board has printed, each as "power direction".</summary>
    Public Function Frames() As String()
        SyncLock printed
            Return printed.ToArray()
        End SyncLock
    End Function

    Public Sub Clear()
        SyncLock printed
            printed.Clear()
        End SyncLock
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each process As Process In started
            process.Kill()
        Next
        For Each link As String In {Port, Silent, BoardEnd}
            IO.File.Delete(link)
        Next
    End Sub
End Class
