' Stand-in for the power board, the device at the other end of the program's serial line: there is no
' board here. It runs on the board end of a socat pseudo-terminal pair whose program end is linked as
' /dev/ttyUSB0 (see README), named by its argument. It answers the connection check &HFB with 180,
' prints one line for each frame {&HFA, power, direction} it receives, and sends the vehicle sensor's
' 200 or 190 when "on" or "off" is typed at its console.
Module PowerBoard
    Private line As IO.FileStream

    Sub Main(args As String())
        line = New IO.FileStream(args(0), IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite, 1)
        Dim listener As New Threading.Thread(AddressOf Listen) With {.IsBackground = True}
        listener.Start()
        Dim command As String = Console.ReadLine()
        Do Until command Is Nothing
            If command = "on" Then Send(200)
            If command = "off" Then Send(190)
            command = Console.ReadLine()
        Loop
    End Sub

    Private Sub Send(value As Byte)
        SyncLock line
            line.WriteByte(value)
            line.Flush()
        End SyncLock
    End Sub

    Private Sub Listen()
        Dim frame As New List(Of Integer)
        Do
            Dim value As Integer = line.ReadByte()
            If value = &HFB Then
                Send(180)
            ElseIf value = &HFA OrElse frame.Count > 0 Then
                frame.Add(value)
                If frame.Count = 3 Then
                    Console.WriteLine("frame power {0} direction {1}", frame(1), frame(2))
                    frame.Clear()
                End If
            End If
        Loop
    End Sub
End Module
