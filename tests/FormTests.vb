' Each test shows the real Form1 and drives it through its controls and timers; the serial tests go
' through the SerialPort stand-in to the power board stand-in (Board).
Public Class FormTests
    Implements IClassFixture(Of Board)

    ''' <summary>
    ''' One Board, with its socat pairs and board process, is shared by every test in this class, so
    ''' frames printed during one test stay in its list until cleared.
    ''' </summary>
    Private ReadOnly board As Board

    Public Sub New(board As Board)
        Me.board = board
        ' A new FormTests instance is built for each test, so clearing here means Frames holds
        ' only what this test caused.
        board.Clear()
    End Sub

    Private Shared Function Open() As Form1
        Dim form As New Form1()
        ' Show raises the form's Load, which fills the text boxes and images that the tests then
        ' read.
        form.Show()
        Return form
    End Function

    ' Runs the form's message loop, and so its timers, until the condition holds or time is up.
    Private Shared Function Pumped(condition As Func(Of Boolean), Optional seconds As Double = 5) As Boolean
        Dim deadline As Date = Now.AddSeconds(seconds)
        ' DoEvents dispatches the form's pending messages, timer ticks among them, so timers only
        ' advance while this loop runs; the short sleep keeps the wait from spinning.
        Do Until condition() OrElse Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
        ' The condition is checked once more, so one that becomes true right at the deadline still
        ' counts.
        Return condition()
    End Function

    Private Shared Sub Pump(condition As Func(Of Boolean))
        Assert.True(Pumped(condition), "timed out")
    End Sub

    ' The board's frames once it has printed nothing new for 300 ms, with the form's loop stopped.
    Private Function Settled() As String()
        ' Only the count of frames is compared: two reads 300 ms apart with equal length end the
        ' wait, so frames still in flight from timers that already fired are collected.
        Dim frames As String() = board.Frames()
        Do
            Threading.Thread.Sleep(300)
            Dim latest As String() = board.Frames()
            If latest.Length = frames.Length Then Return latest
            frames = latest
        Loop
    End Function

    ' Does the action, closing the message box it meets; returns "caption: text", or Nothing.
    Private Shared Function Dismiss(action As Action) As String
        Dim seen As String = Nothing
        ' The message box is modal, so the action does not return while it is open; this timer
        ' ticks inside the box's own message loop, finds the box and closes it, which lets the
        ' action finish.
        Using closer As New Timer With {.Interval = 50}
            AddHandler closer.Tick, Sub()
                                        For Each box As Form In Application.OpenForms
                                            If TypeOf box Is Form1 Then Continue For
                                            ' The box's text is read from the private field
                                            ' msgbox_text of the message box form, and Exit For
                                            ' closes at most one box per tick.
                                            Dim text = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)
                                            seen = box.Text & ": " & text
                                            box.Close()
                                            Exit For
                                        Next
                                    End Sub
            closer.Start()
            action()
        End Using
        ' Stays Nothing when no box other than a Form1 opened during the action.
        Return seen
    End Function

    Private Shared Sub Choose(form As Form1, port As String)
        ' The port list is filled by the form itself, so the wait lasts until the wanted port
        ' shows up in it.
        Pump(Function() form.ListBox1.Items.Contains(port))
        form.ListBox1.SelectedItem = port
        ' OnMouseClick is protected on Control, so it is invoked by reflection; that runs the
        ' form's MouseClick handling as a real click at (5, 5) would.
        GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.ListBox1, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    Private Shared Sub Connect(form As Form1)
        Choose(form, Board.Port)
        form.BT_POW.PerformClick()
        ' Timer3 runs the connection check; it stopping with no message box means the board
        ' answered, and 180 is the board's reply to the check byte.
        Assert.Null(Dismiss(Sub() Pump(Function() Not form.Timer3.Enabled)))
        Assert.Equal("Y", form.Lb_K2.Text)
        Assert.Equal("180", form.Lb_DataM.Text)
    End Sub

    Private Shared Sub SetDurations(form As Form1, ParamArray durations As String())
        ' The five stage boxes in order; durations must hold at least five values.
        Dim boxes = {form.Tx_z1, form.Tx_z2, form.Tx_z3, form.Tx_z4, form.Tx_z5}
        For i As Integer = 0 To 4
            boxes(i).Text = durations(i)
        Next
    End Sub

    ' Starts the auto run with every stage lasting the given ticks; returns the frames sent until the counter reads 2.
    Private Function TwoCycles(form As Form1, duration As String) As String()
        ' Durations are set before connecting so that the run reads them when it starts.
        SetDurations(form, duration, duration, duration, duration, duration)
        Connect(form)
        form.Bt_zidou.PerformClick()
        ' TextBox2 is the cycle counter; waiting for "2" covers two full cycles.
        Pump(Function() form.TextBox2.Text = "2")
        Return Settled()
    End Function

    <Fact>
    Public Sub StartLoadsImagesSpeedsAndDurations()
        Using form As Form1 = Open()
            Assert.NotNull(form.BT_POW.Image)
            Assert.NotNull(form.Pb_FR1.Image)
            Assert.Equal({"10", "30", "65", "100"}, {form.Tx_s2.Text, form.Tx_s3.Text, form.Tx_s4.Text, form.Tx_s5.Text})
            Assert.Equal({"30", "30", "30", "30", "30"}, {form.Tx_z1.Text, form.Tx_z2.Text, form.Tx_z3.Text, form.Tx_z4.Text, form.Tx_z5.Text})
        End Using
    End Sub

    <Fact>
    Public Sub PortListNamesTheChosenPort()
        Using form As Form1 = Open()
            Choose(form, Board.Port)
            Assert.Equal("接続先 : " & Board.Port, form.Lb_com.Text)
        End Using
    End Sub

    <Fact>
    Public Sub PowerButtonConnectsAndDisconnectStopsBothRuns()
        Using form As Form1 = Open()
            Connect(form)
            form.Bt_zidou.PerformClick()
            Assert.True(form.Timer2.Enabled)
            form.BT_POW.PerformClick()
            Assert.False(form.SerialPort1.IsOpen)
            Assert.False(form.Timer1.Enabled)
            Assert.False(form.Timer2.Enabled)
            Assert.Equal("N", form.Lb_z1.Text)
            Assert.Equal("Y", form.Lb_STOP_F.Text)
            ' A stale value is written so that the second Connect's check for "180" proves a fresh
            ' reply from the board.
            form.Lb_DataM.Text = "000"
            Connect(form)
        End Using
    End Sub

    <Fact>
    Public Sub PowerButtonErrors()
        Using form As Form1 = Open()
            Assert.Equal("COMポートエラー: 接続先がありません", Dismiss(Sub() form.BT_POW.PerformClick()))
            Choose(form, Board.Silent)
            form.BT_POW.PerformClick()
            ' The silent pair never answers, so the check runs out, reports the error and leaves
            ' the port closed.
            Assert.Equal("接続エラー: パワー基板と通信確認ができませんでした", Dismiss(Sub() Pump(Function() Not form.Timer3.Enabled)))
            Assert.Equal("20", form.Lb_K1_1.Text)
            Assert.False(form.SerialPort1.IsOpen)
        End Using
    End Sub

    <Fact>
    Public Sub ManualRunSendsPowerAndDirection()
        Using form As Form1 = Open()
            Connect(form)
            ' Frames read "power direction": forward sends direction 0 and reverse 1, and preset
            ' s3 defaults to 30, giving "30 0".
            form.Bt_F.PerformClick()
            form.Bt_s3.PerformClick()
            Pump(Function() board.Frames().Contains("30 0"))
            form.Bt_R.PerformClick()
            Pump(Function() board.Frames().Contains("30 1"))
            form.Bt_STOP.PerformClick()
            Pump(Function() board.Frames().Last() = "0 0")
        End Using
    End Sub

    <Fact>
    Public Sub SpeedPresetsRefuseBadValuesAndWaitForADirection()
        Using form As Form1 = Open()
            form.Bt_s3.PerformClick()
            ' A preset pressed before any direction is chosen leaves the track bar at 0.
            Assert.Equal(0, form.TBar1.Value)
            form.Bt_F.PerformClick()
            For Each value In {"101", "abc"}
                form.Tx_s3.Text = value
                Assert.Equal("入力エラー:  半角で 0～100 までの値を入力して下さい", Dismiss(Sub() form.Bt_s3.PerformClick()))
            Next
            Assert.Equal(0, form.TBar1.Value)
        End Using
    End Sub

    <Fact>
    Public Sub AutoRunSendsOneFramePerStageAndCountsCycles()
        Using form As Form1 = Open()
            ' With one-tick stages and default speeds 10, 30 and 65, a cycle sends 30, 65, 30, 10,
            ' 0 forward and then 10, 30, 65, 30, 10 reverse; between cycles come "0 1" and "10 0",
            ' so two cycles give 22 frames.
            Dim firstCycle = {"30 0", "65 0", "30 0", "10 0", "0 0", "10 1", "30 1", "65 1", "30 1", "10 1"}
            form.TextBox2.Text = ""
            Assert.Equal(firstCycle.Concat({"0 1", "10 0"}).Concat(firstCycle), TwoCycles(form, "1"))
            form.Button1.PerformClick()
            Assert.Equal("0", form.TextBox2.Text)
            Pump(Function() form.Lb_z2.Text = "k")
            form.Bt_STOP.PerformClick()
            form.Bt_zidou.PerformClick()
            Assert.False(form.Timer2.Enabled)
            ' Stopping the auto run resets all five stage lamps to this colour.
            Assert.All({form.Pb_1, form.Pb_2, form.Pb_3, form.Pb_4, form.Pb_5}, Sub(lamp) Assert.Equal(Color.FromArgb(255, 210, 210), lamp.BackColor))
            Pump(Function() board.Frames().Last() = "0 1")
            form.Tx_s3.Text = "abc"
            form.Bt_zidou.PerformClick()
            ' A bad speed preset text does not keep the auto run from starting and reaching a 65
            ' forward frame.
            Pump(Function() board.Frames().Last() = "65 0")
        End Using
    End Sub

    <Fact>
    Public Sub ZeroLengthStagesSendOnlyStopAndIdle()
        Using form As Form1 = Open()
            ' Zero-tick stages send no 30 or 65 frames, only the stop and idle frames, five per
            ' cycle.
            Assert.Equal({"10 0", "0 0", "10 1", "10 1", "0 1", "10 0", "10 0", "0 0", "10 1", "10 1"}, TwoCycles(form, "0"))
        End Using
    End Sub

    <Fact>
    Public Sub AutoRunRefusals()
        Using form As Form1 = Open()
            form.Tx_z2.Text = "x"
            ' A non-numeric duration is refused before the run starts, so no run flag or timer
            ' changes.
            Assert.Equal("自動運転 入力エラー:  半角で数値を入力して下さい", Dismiss(Sub() form.Bt_zidou.PerformClick()))
            Assert.Equal("N", form.Lb_z1.Text)
            Assert.False(form.Timer2.Enabled)
            form.Tx_z2.Text = "30"
            form.Bt_zidou.PerformClick()
            For Each direction In {form.Bt_F, form.Bt_R}
                Assert.Equal("エラー: 自動運転を「停止」して下さい", Dismiss(Sub() direction.PerformClick()))
                Assert.False(form.Timer1.Enabled)
            Next
            ' The second press stops the auto run, which frees the direction buttons for a manual
            ' run.
            form.Bt_zidou.PerformClick()
            form.Bt_F.PerformClick()
            Assert.Equal("入力エラー: 「停止」ボタンを押して下さい", Dismiss(Sub() form.Bt_zidou.PerformClick()))
        End Using
    End Sub

    <Fact>
    Public Sub VehicleSensorSetsClearsAndStopsTheReverseLeg()
        Using form As Form1 = Open()
            Connect(form)
            board.Type("on")
            ' Typing "on" makes the board send 200, shown as the sensor flag Y; "off" sends 190.
            Pump(Function() form.Lb_FR1.Text = "Y")
            Assert.Equal("200", form.Lb_DataM.Text)
            board.Type("off")
            Pump(Function() form.Lb_FR1.Text = "N")
            Assert.Equal("190", form.Lb_DataM.Text)

            form.CB_FR1.Checked = True
            SetDurations(form, "1", "1", "1", "1", "1")
            form.Bt_zidou.PerformClick()
            Pump(Function() form.Lb_z2.Text = "l")
            ' With the sensor box checked the run holds at stage "l": half a second passes without
            ' leaving it, until the sensor reports on.
            Assert.False(Pumped(Function() form.Lb_z2.Text <> "l", 0.5))
            board.Type("on")
            Pump(Function() form.TextBox2.Text = "1")

            form.Bt_zidou.PerformClick()
            SetDurations(form, "1", "1", "1", "1", "1000")
            form.Bt_zidou.PerformClick()
            Pump(Function() form.Lb_z2.Text = "j" AndAlso form.Lb_z_Data.Text = "Y")
            board.Type("on")
            Pump(Function() form.Lb_z2.Text = "a")
            ' The sensor cut the 1000-tick stage short, so the last two frames are the reverse
            ' legs at 65 and 10.
            Assert.Equal({"65 1", "10 1"}, Settled().Reverse().Take(2).Reverse())
        End Using
    End Sub
End Class
