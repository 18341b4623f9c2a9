' Stand-in for System.IO.Ports.SerialPort, compiled into the program on builds off Windows only (see
' src/WindowsApplication1.vbproj); a Windows build keeps the framework's class. Mono's own class never
' raises DataReceived and cannot open a pseudo-terminal. This one opens the device named by PortName as
' a file and raises DataReceived from a background thread when bytes arrive; like the real one, it is
' closed when the form's components are disposed. It has only the members Form1 calls; BaudRate and
' Parity are kept but not applied, as a pseudo-terminal has no line settings.
Namespace Global.System.IO.Ports

    Public Class SerialPort
        Inherits ComponentModel.Component
        Private stream As FileStream
        Private ReadOnly received As New Collections.Generic.Queue(Of Byte)
        Private ReadOnly gate As New Object

        Public Event DataReceived As SerialDataReceivedEventHandler

        Public Sub New(container As ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Property PortName As String
        Public Property BaudRate As Integer
        Public Property Parity As Parity

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return stream IsNot Nothing
            End Get
        End Property

        Public Sub Open()
            Dim opened As New FileStream(PortName, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
            SyncLock gate
                received.Clear()
                stream = opened
            End SyncLock
            Dim listener As New Threading.Thread(AddressOf Listen) With {.IsBackground = True}
            listener.Start(opened)
        End Sub

        Public Sub Close()
            SyncLock gate
                If stream IsNot Nothing Then stream.Close()
                stream = Nothing
                received.Clear()
            End SyncLock
        End Sub

        Public Sub Write(buffer As Byte(), offset As Integer, count As Integer)
            If stream Is Nothing Then Throw New InvalidOperationException("The port is closed.")
            stream.Write(buffer, offset, count)
            stream.Flush()
        End Sub

        Public ReadOnly Property BytesToRead As Integer
            Get
                SyncLock gate
                    Return received.Count
                End SyncLock
            End Get
        End Property

        Public Function Read(buffer As Byte(), offset As Integer, count As Integer) As Integer
            SyncLock gate
                Dim taken As Integer = Math.Min(count, received.Count)
                For i As Integer = 0 To taken - 1
                    buffer(offset + i) = received.Dequeue()
                Next
                Return taken
            End SyncLock
        End Function

        ' Waits for bytes on one opened device. It reads only when poll says bytes are there, and
        ' only under the lock that Close takes, so once Close returns no byte of the line is taken
        ' by this connection, and the next one gets them all.
        Private Sub Listen(state As Object)
            Dim opened As FileStream = state
            Dim fds() As PollFd = {New PollFd With {.fd = opened.SafeFileHandle.DangerousGetHandle().ToInt32(), .events = POLLIN}}
            Dim chunk(255) As Byte
            Do
                poll(fds, 1, 100)
                SyncLock gate
                    If stream IsNot opened Then Exit Sub
                    If fds(0).revents = 0 Then Continue Do
                    Try
                        Dim count As Integer = opened.Read(chunk, 0, chunk.Length)
                        For i As Integer = 0 To count - 1
                            received.Enqueue(chunk(i))
                        Next
                    Catch ex As IOException
                        Exit Sub
                    End Try
                End SyncLock
                RaiseEvent DataReceived(Me, Nothing)
            Loop
        End Sub

        Private Const POLLIN As Short = 1

        Private Structure PollFd
            Public fd As Integer
            Public events As Short
            Public revents As Short
        End Structure

        <Runtime.InteropServices.DllImport("libc")>
        Private Shared Function poll(fds() As PollFd, count As UInteger, timeout As Integer) As Integer
        End Function
    End Class

End Namespace
