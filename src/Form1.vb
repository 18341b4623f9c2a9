' A serial control panel for a power board, driven over a 9600 bps port. The power button opens
' the port, and Timer3 runs a handshake: it sends &HFB and waits for the board to reply with byte
' 180. In manual mode, the F and R buttons pick a direction and the speed buttons set the slider,
' and Timer1 then sends a three-byte frame of &HFA, power and direction on every tick. In auto
' mode, Timer2 steps a lettered stage machine held in Lb_z2 through stop, idle, low and mid
' stages, forward and then back, and Tx_Data sends each stage's frame once. Bytes that arrive go
' through DataReceived to Rx_Main, which records the sensor state and the handshake reply and can
' shorten the reverse leg. All state lives in control Text values such as "Y"/"N" flags, stage
' letters and tick counters, so the handlers share it through the form and not through fields.
Imports System.IO.Ports

''' <summary>
''' Flags shared across handlers: Lb_z1 is "Y" while auto runs, Lb_STOP_F is "Y" after a manual stop
''' and is needed to start auto, L001 "1" lets the speed buttons act, D2_0 holds the direction bit,
''' Lb_z2 holds the stage letter, Lb_z_Data is the send latch and Lb_K2 records the handshake reply.
''' </summary>
Public Class Form1

    ''''' Nゲージ自動運転アプリケーション  161121A-0  '''''

    Private Sub BT_POW_Click(sender As Object, e As EventArgs) Handles BT_POW.Click
        ' A port must be picked first. The list is rebuilt by Timer4 when the port count changes,
        ' which clears the selection, so the user must pick again after that.
        If ListBox1.SelectedIndex = -1 Then
            MsgBox("接続先がありません", MsgBoxStyle.OkOnly, "COMポートエラー")
            Exit Sub
        End If
        ' The button toggles: when the port is closed it opens it and starts the handshake, and
        ' when it is open it closes it and stops everything.
        If SerialPort1.IsOpen = False Then
            ' シリアルポートを開く
            SerialPort1.PortName = Lb_com3.Text              ' 選択したポートに設定
            SerialPort1.BaudRate = 9600                      ' 「9600bps」に設定
            SerialPort1.Parity = Parity.None                 ' 「パリティビットなし」に設定
            ' Timer3 starts before Open, so the Catch has to turn it off again when the port
            ' cannot be opened.
            Timer3.Enabled = True
            ' The counter is reset so Timer3 counts from 1. Lb_K2 is reset so a "Y" from an
            ' earlier session cannot pass the new handshake.
            Lb_K1_1.Text = 0              'リセット(カウンタ)
            Lb_K2.Text = "N"
            Try
                SerialPort1.Open()
            Catch ex As Exception
                ' 例外が発生した時の処理
                MessageBox.Show(ex.Message, "エラー")
                ' After a failed open the port stays closed, so the next click goes through this
                ' branch again and retries.
                BT_POW.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/power_off.gif")
                Timer3.Enabled = False
                Exit Sub
            End Try

        Else
            '' SerialPort1を閉じる
            If SerialPort1.IsOpen = True Then
                BT_POW.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/power_off.gif")
                Try
                    SerialPort1.Close()      ' COMポート切断
                    ' STOP1 and STOP2 run after Close, so the Tx_Data call inside STOP2 sends
                    ' nothing. If Close throws, both calls are skipped.
                    STOP1()
                    STOP2()
                Catch ex As Exception
                    ' 例外が発生した時の処理
                    MessageBox.Show(ex.Message, "エラー")
                End Try
                ' Both timers are disabled after the stop calls, because STOP2 turns Timer1 back
                ' on.
                Timer1.Enabled = False
                Timer3.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Manual mode: while Timer1 is enabled, every tick sends the slider position and direction, so
    ''' the board keeps getting the current setting even when nothing changes.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        'パワーコントロール REF
        Dim D_REF As Byte = TBar1.Value
        ' This only mirrors the outgoing power value for display.
        Me.TextBox1.Text = D_REF

        '往復運転スイッチ
        Dim D1(7) As Byte
        ' D2_0 holds "0" or "1", set by the F/R buttons and by the auto stages.
        D1(0) = D2_0.Text

        Dim D2 As Byte
        Dim M As String
        ' The direction digit is padded to eight binary digits and parsed in base 2. For example,
        ' "1" gives "00000001", which is 1, so slider 30 in reverse sends the bytes FA 1E 01.
        M = "0000000" & D1(0)
        D2 = Convert.ToUInt32(M, 2)

        ' With the port closed, ticks do nothing, so Timer1 can stay enabled without errors.
        If SerialPort1.IsOpen = True Then
            Try
                SerialPort1.Parity = Parity.None
                Dim TxMsg() As Byte = {&HFA, D_REF, D2}
                SerialPort1.Write(TxMsg, 0, TxMsg.Length)
            Catch ex As Exception
                ' A failed write is dropped, and the next tick sends the whole frame again.
                Exit Sub
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Handshake timeout: it counts ticks after the port opens, sends &amp;HFB on the second tick,
    ''' and either shows the power-on icon once Rx_Main has seen byte 180, or gives up.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick

        ' The counter lives in Lb_K1_1, which BT_POW resets to 0, so the first tick gives K = 1.
        Dim K As Integer = Lb_K1_1.Text
        K = K + 1
        Lb_K1_1.Text = K

        ' The query goes out only on tick 2. The board's 180 reply sets Lb_K2 to "Y" through
        ' Rx_Main.
        If K = 2 Then
            ' シリアルポートへデータを送信
            Try
                SerialPort1.Parity = Parity.None
                Dim TxMsg() As Byte = {&HFB}
                SerialPort1.Write(TxMsg, 0, TxMsg.Length)
            Catch ex As Exception
                Exit Sub
            End Try

        ElseIf K = 20 Then
            ' Tick 20 is the deadline. Ticks 3 to 19 are the window in which a reply can be
            ' recognised.
            Timer3.Enabled = False
            BT_POW.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/power_off.gif")
            '' SerialPort1を閉じる
            Try
                SerialPort1.Close()      ' COMポート切断
            Catch ex As Exception
                ' 例外が発生した時の処理
                MessageBox.Show(ex.Message, "エラー")
            End Try
            MessageBox.Show("パワー基板と通信確認ができませんでした", "接続エラー")

        Else
            ' This test runs on every tick except 2 and 20. Ticks keep counting until the reply is
            ' seen or the deadline is reached.
            If Lb_K2.Text = "Y" Then
                BT_POW.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/power_on.gif")
                Timer3.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets the startup lamps: power lamp 1 and the stop lamp lit, the rest off, and the power icon
    ''' off.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        PB_S1.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_r_ON2.gif")
        PB_S2.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_r_OFF.gif")
        PB_S3.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_b_OFF.gif")
        PB_S4.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_b_OFF.gif")
        PB_S5.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_b_OFF.gif")
        PB_001.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/sp1.gif")
        PB_002.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/sp1.gif")
        PB_003.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/sp1.gif")
        PB_004.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/sp1.gif")
        PB_005.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/sp1.gif")
        PB_006.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/sp1.gif")
        PB_007.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/sp2.gif")

        PB_T1.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_b_OFF.gif")
        PB_T2.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_b_OFF.gif")
        PB_T3.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_r_ON2.gif")
        PB_020.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/sp1.gif")
        PB_021.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/sp1.gif")
        PB_022.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/sp1.gif")
        PB_023.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/sp1.gif")
        PB_024.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/sp3.gif")

        BT_POW.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/power_off.gif")

        'タイトバー カメラマークリセット
        Pb_FR1.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/k01_OFF.gif")

        ' These are default power values. Tx_s2 is the idle power, Tx_s3 the low power and Tx_s4
        ' the mid power; auto mode reads all three, while Tx_s5 is used only by Bt_s5.
        Tx_s2.Text = 10
        Tx_s3.Text = 30
        Tx_s4.Text = 65
        Tx_s5.Text = 100
        ' These are the default stage lengths for auto mode, counted in Timer2 ticks: stop, idle,
        ' low, mid forward and mid reverse.
        Tx_z1.Text = 30
        Tx_z2.Text = 30
        Tx_z3.Text = 30
        Tx_z4.Text = 30
        Tx_z5.Text = 30
        ' L001 = 0 leaves the speed buttons inert until F or R is pressed.
        L001.Text = 0
        L002.Text = 0

    End Sub

    ''' <summary>
    ''' Setting power to 0 has no L001 gate, so it works even while the speed buttons are locked.
    ''' </summary>
    Private Sub Bt_s1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_s1.Click
        PB_S1.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_r_ON2.gif")
        PB_S2.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_r_OFF.gif")
        PB_S3.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_b_OFF.gif")
        PB_S4.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_b_OFF.gif")
        PB_S5.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_b_OFF.gif")
        TBar1.Value = 0
    End Sub

    Private Sub Bt_s2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_s2.Click
        ' The speed buttons act only after F or R has set L001 to 1. STOP1 sets it back to 0.
        If L001.Text = 1 Then
            Try
                ' The comparison converts the text to a number, so text that is not a number
                ' throws into the Catch. A value that passes but lies outside the slider's range
                ' throws on the Value assignment and also lands in the Catch.
                If Tx_s2.Text <= 100 Then
                    PB_S1.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_r_OFF.gif")
                    PB_S2.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_r_ON2.gif")
                    PB_S3.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_b_OFF.gif")
                    PB_S4.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_b_OFF.gif")
                    PB_S5.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_b_OFF.gif")
                    ' Changing the slider alone is enough, because Timer1 sends its value on the
                    ' next tick.
                    TBar1.Value = CInt(Tx_s2.Text)
                Else
                    MessageBox.Show(" 半角で 0～100 までの値を入力して下さい", "入力エラー")
                End If
            Catch ex As Exception
                MessageBox.Show(" 半角で 0～100 までの値を入力して下さい", "入力エラー")
            End Try
        End If
    End Sub

    Private Sub Bt_s3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_s3.Click
        ' Same flow as Bt_s2, using Tx_s3. Tx_s3 is also the power for every low-speed auto stage.
        If L001.Text = 1 Then
            Try
                If Tx_s3.Text <= 100 Then
                    PB_S1.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_r_OFF.gif")
                    PB_S2.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_r_OFF.gif")
                    PB_S3.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_b_ON.gif")
                    PB_S4.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_b_OFF.gif")
                    PB_S5.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_b_OFF.gif")
                    TBar1.Value = CInt(Tx_s3.Text)
                Else
                    MessageBox.Show(" 半角で 0～100 までの値を入力して下さい", "入力エラー")
                End If
            Catch ex As Exception
                MessageBox.Show(" 半角で 0～100 までの値を入力して下さい", "入力エラー")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same flow, using Tx_s4. Tx_s4 is also the power for both mid-speed auto stages.
    ''' </summary>
    Private Sub Bt_s4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_s4.Click
        If L001.Text = 1 Then
            Try
                If Tx_s4.Text <= 100 Then
                    PB_S1.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_r_OFF.gif")
                    PB_S2.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_r_OFF.gif")
                    PB_S3.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_b_OFF.gif")
                    PB_S4.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_b_ON.gif")
                    PB_S5.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_b_OFF.gif")
                    TBar1.Value = CInt(Tx_s4.Text)
                Else
                    MessageBox.Show(" 半角で 0～100 までの値を入力して下さい", "入力エラー")
                End If
            Catch ex As Exception
                MessageBox.Show(" 半角で 0～100 までの値を入力して下さい", "入力エラー")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same flow, using Tx_s5. No auto stage reads Tx_s5.
    ''' </summary>
    Private Sub Bt_s5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_s5.Click
        If L001.Text = 1 Then
            Try
                If Tx_s5.Text <= 100 Then
                    PB_S1.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_r_OFF.gif")
                    PB_S2.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_r_OFF.gif")
                    PB_S3.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_b_OFF.gif")
                    PB_S4.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_b_OFF.gif")
                    PB_S5.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_b_ON.gif")
                    TBar1.Value = CInt(Tx_s5.Text)
                Else
                    MessageBox.Show(" 半角で 0～100 までの値を入力して下さい", "入力エラー")
                End If
            Catch ex As Exception
                MessageBox.Show(" 半角で 0～100 までの値を入力して下さい", "入力エラー")
            End Try
        End If
    End Sub

    Private Sub Bt_F_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_F.Click
        ' Manual direction can only change while auto mode is off.
        If Lb_z1.Text = "N" Then
            Timer1.Enabled = True
            TBar1.Enabled = True
            ' Enabling the speed buttons and clearing Lb_STOP_F means auto mode cannot start again
            ' until STOP is pressed.
            L001.Text = 1
            Lb_STOP_F.Text = "N"
            PB_T1.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_b_ON.gif")
            PB_T2.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_b_OFF.gif")
            PB_T3.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_r_OFF.gif")
            ' A direction bit of 0 is sent as forward, and the lamps show F.
            D2_0.Text = 0
            D2_F.Text = "Y"
        Else
            MessageBox.Show("自動運転を「停止」して下さい", "エラー")
        End If
    End Sub

    Private Sub Bt_R_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_R.Click
        ' Same gate and flags as Bt_F.
        If Lb_z1.Text = "N" Then
            Timer1.Enabled = True
            TBar1.Enabled = True
            L001.Text = 1
            Lb_STOP_F.Text = "N"
            PB_T1.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_b_OFF.gif")
            PB_T2.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_b_ON.gif")
            PB_T3.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_r_OFF.gif")
            ' A direction bit of 1 selects reverse. The lamps show R.
            D2_0.Text = 1
            D2_F.Text = "Y"
        Else
            MessageBox.Show("自動運転を「停止」して下さい", "エラー")
        End If
    End Sub

    Private Sub Bt_STOP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_STOP.Click
        ' The stop button is the only way to set Lb_STOP_F to "Y", so auto mode can start only
        ' after it.
        STOP1()
    End Sub

    'STOP1  運転停止 Ver2  ** 0配列変更無し **
    Private Sub STOP1()
        ' Manual stop. It sets power to 0, locks the slider, disables the speed buttons through
        ' L001 = 0, and sets Lb_STOP_F to "Y", which allows the auto run to start. It leaves both
        ' timers as they are, so a running Timer1 now sends power 0. During an auto run the
        ' direction is the run's, so it is kept.
        TBar1.Enabled = False
        L001.Text = 0
        If Lb_z1.Text = "N" Then D2_0.Text = 0 ' 手動運転変更後
        Lb_STOP_F.Text = "Y"
        PB_S1.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_r_ON2.gif")
        PB_S2.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_r_OFF.gif")
        PB_S3.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_b_OFF.gif")
        PB_S4.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_b_OFF.gif")
        PB_S5.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_b_OFF.gif")
        TBar1.Value = 0
        PB_T1.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_b_OFF.gif")
        PB_T2.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_b_OFF.gif")
        PB_T3.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/B_r_ON2.gif")
    End Sub

    'STOP2 自動停止（ボタン）Ver2   ** 0配列変更 (Tx_Dataあり)  **
    Private Sub STOP2()
        ' This ends auto mode. Its steps match the stop branch of Bt_zidou, and BT_POW also calls
        ' it when the port closes.
        Bt_zidou.BackColor = Color.FromArgb(255, 128, 128)
        Lb_z1.Text = "N"
        Timer2.Enabled = False   ' 自動運転 OFF
        ' Auto start requires a prior STOP1, which left the slider at 0 and disabled it, and F/R
        ' stay blocked during auto. So the resumed Timer1 frames carry power 0 with the last auto
        ' direction.
        Timer1.Enabled = True    ' 手動 ON
        Lb_z_Data2.Text = 0
        ' If the current stage had already latched Lb_z_Data to "Y", this call sends nothing, and
        ' the zero reaches the board through Timer1's next frame.
        Tx_Data()
        Pb_1.BackColor = Color.FromArgb(255, 210, 210)
        Pb_2.BackColor = Color.FromArgb(255, 210, 210)
        Pb_3.BackColor = Color.FromArgb(255, 210, 210)
        Pb_4.BackColor = Color.FromArgb(255, 210, 210)
        Pb_5.BackColor = Color.FromArgb(255, 210, 210)
        Pb_F.BackColor = Color.FromArgb(255, 210, 210)
        Pb_R.BackColor = Color.FromArgb(255, 210, 210)
    End Sub

    'Bt_zidou クリック時 自動運転の開始／停止
    Private Sub Bt_zidou_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_zidou.Click
        ' Auto start is refused until STOP has been pressed since the last F/R.
        If Lb_STOP_F.Text = "Y" Then
            ' The same button toggles: it starts auto when auto is off and stops it when auto is
            ' on.
            If Lb_z1.Text = "N" Then
                Try
                    ' The colour and flag are set before the conversions so that the Catch can put
                    ' both back when an entry is invalid.
                    Bt_zidou.BackColor = Color.Lime
                    Lb_z1.Text = "Y"
                    Dim Tx_z As Integer
                    ' Each assignment converts one duration box to Integer, so text that is not a
                    ' number throws into the Catch before any stage state is written.
                    Tx_z = Tx_z1.Text
                    Tx_z = Tx_z2.Text
                    Tx_z = Tx_z3.Text
                    Tx_z = Tx_z4.Text
                    Tx_z = Tx_z5.Text
                    ' Durations are copied into labels at start, as whole ticks; a negative one
                    ' throws into the Catch. Editing Tx_z1 to Tx_z5 during a run has no effect
                    ' until the next start.
                    Lb_z_S.Text = CUInt(Tx_z1.Text)
                    Lb_z_N.Text = CUInt(Tx_z2.Text)
                    Lb_z_L.Text = CUInt(Tx_z3.Text)
                    Lb_z_H1.Text = CUInt(Tx_z4.Text)
                    Lb_z_H2.Text = CUInt(Tx_z5.Text)
                    Lb_z_Data.Text = "N"
                    ' The stage tick counter starts at 0.
                    Lb_z_time1.Text = 0          '自動運転画面 色変換カウンタ
                    ' The cycle enters at the forward low-speed stage "c", not at the stop stage
                    ' "a". The first full pass therefore runs c through m, and a later pass starts
                    ' at "a".
                    Lb_z2.Text = "c"             '自動運転サイクル
                    ' Auto starts forward. Only the stages "b" and "h" change the direction after
                    ' this.
                    D2_0.Text = 0
                    ' Only one timer sends frames at a time. Manual frames would otherwise
                    ' overwrite the stage power.
                    Timer1.Enabled = False       '手動運転 OFF
                    Timer2.Enabled = True        '自動運転 ON
                Catch ex As Exception
                    MessageBox.Show(" 半角で数値を入力して下さい", "自動運転 入力エラー")
                    Bt_zidou.BackColor = Color.FromArgb(255, 128, 128)
                    Lb_z1.Text = "N"
                    Exit Sub
                End Try
            Else
                ' Stopping auto: the Else branch does the same work as STOP2.
                Bt_zidou.BackColor = Color.FromArgb(255, 128, 128)
                Lb_z1.Text = "N"
                Timer2.Enabled = False   ' 自動運転 OFF
                Timer1.Enabled = True    ' 手動 ON
                Lb_z_Data2.Text = 0
                Tx_Data()
                Pb_1.BackColor = Color.FromArgb(255, 210, 210)
                Pb_2.BackColor = Color.FromArgb(255, 210, 210)
                Pb_3.BackColor = Color.FromArgb(255, 210, 210)
                Pb_4.BackColor = Color.FromArgb(255, 210, 210)
                Pb_5.BackColor = Color.FromArgb(255, 210, 210)
                Pb_F.BackColor = Color.FromArgb(255, 210, 210)
                Pb_R.BackColor = Color.FromArgb(255, 210, 210)
            End If
        Else
            MessageBox.Show("「停止」ボタンを押して下さい", "入力エラー")
        End If
    End Sub

    ''' <summary>
    ''' Sends one {&amp;HFA, power, direction} frame per stage. Lb_z_Data is a once-only latch. "N"
    ''' allows one send, after which it becomes "Y" and later ticks of the same stage send nothing.
    ''' Each stage change sets it back to "N". With the port closed it still latches to "Y", while a
    ''' failed Write, or a speed that is not a number from 0 to 255, leaves "N" so the next tick
    ''' tries again.
    ''' </summary>
    Private Sub Tx_Data()
        If Lb_z_Data.Text = "N" Then
            If SerialPort1.IsOpen = True Then

                Try
                    Dim D_REF2 As Byte = Lb_z_Data2.Text
                    Dim D1(7) As Byte
                    ' The direction is read at send time, which is why stages "b" and "h" set D2_0
                    ' before they call Tx_Data.
                    D1(0) = D2_0.Text

                    Dim D2 As Byte
                    Dim M As String
                    M = "0000000" & D1(0)
                    D2 = Convert.ToUInt32(M, 2)

                    SerialPort1.Parity = Parity.None
                    Dim TxMsg() As Byte = {&HFA, D_REF2, D2}
                    SerialPort1.Write(TxMsg, 0, TxMsg.Length)
                Catch ex As Exception
                    Exit Sub
                End Try
            End If
            Lb_z_Data.Text = "Y"
        End If
    End Sub

    'Timer2_Tick (Ver2.2)
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Dim T As Integer
        ' T counts the ticks spent in the current stage. It is kept in Lb_z_time1 and reset to 0
        ' on every stage change.
        T = Lb_z_time1.Text

        'データ書き込み (Seq1)
        If Lb_z2.Text = "a" Then
            ' Lamps Pb_1 to Pb_5 mark the stage kind: stop, idle, low, mid forward and mid
            ' reverse. Pb_F and Pb_R mark the direction.
            Pb_1.BackColor = Color.Blue
            Pb_2.BackColor = Color.FromArgb(255, 210, 210)
            Pb_3.BackColor = Color.FromArgb(255, 210, 210)
            Pb_4.BackColor = Color.FromArgb(255, 210, 210)
            Pb_5.BackColor = Color.FromArgb(255, 210, 210)
            ' Stage "a" is the stop stage, at power 0.
            Lb_z_Data2.Text = 0
            Tx_Data()                     ' PB送信
            ' The stop, idle and reverse-idle stages call Tx_Data before testing for zero. Even a
            ' zero-length stage therefore sends its value once, and the reset to "N" lets the next
            ' stage send as well.
            If Lb_z_S.Text = 0 Then
                Lb_z2.Text = "b"
                Lb_z_Data.Text = "N"       ' 0のときのデータの再セット 0,0 つながり
            Else
                ' Worked example with Lb_z_S = 30: T counts 1 to 30, and on tick 30 the stage
                ' switches to "b", so the stop lasts 30 ticks. The latch is set back to "N" so "b"
                ' sends on its first tick.
                T = T + 1
                Lb_z_time1.Text = T
                If Lb_z_S.Text = T Then
                    Lb_z2.Text = "b"
                    Lb_z_time1.Text = 0
                    Lb_z_Data.Text = "N"   ' 0のときのデータの再セット
                End If
            End If

            'データ書き込み (Seq2) 前進 ( 送信時は半角数字で 10～45MAX ) x 0はすぐ通過
        ElseIf Lb_z2.Text = "b" Then
            Pb_1.BackColor = Color.FromArgb(255, 210, 210)
            Pb_2.BackColor = Color.Blue
            Pb_3.BackColor = Color.FromArgb(255, 210, 210)
            Pb_4.BackColor = Color.FromArgb(255, 210, 210)
            Pb_5.BackColor = Color.FromArgb(255, 210, 210)
            Pb_F.BackColor = Color.Blue
            Pb_R.BackColor = Color.FromArgb(255, 210, 210)
            ' Stage "b" is the forward idle stage, and it sets the direction before sending.
            D2_0.Text = 0
            ' Stage power is read live from the text box, so an edited speed takes effect at the
            ' next stage that uses it. Within a stage the latch blocks a resend.
            Lb_z_Data2.Text = Tx_s2.Text
            Tx_Data()   '前進
            If Lb_z_N.Text = 0 Then
                Lb_z2.Text = "c"
                Lb_z_Data.Text = "N"      ' 0のとき 0,0 つながり
            Else
                T = T + 1
                Lb_z_time1.Text = T
                If Lb_z_N.Text = T Then
                    Lb_z2.Text = "c"
                    Lb_z_time1.Text = 0
                    Lb_z_Data.Text = "N"      ' 0のときのデータの再セット
                End If
            End If

            'データ書き込み (Seq3) 低速
        ElseIf Lb_z2.Text = "c" Then
            ' In the low-speed stage the frame is sent only inside the counting branch. A
            ' zero-length stage "c" therefore passes through without sending anything.
            Pb_1.BackColor = Color.FromArgb(255, 210, 210)
            Pb_2.BackColor = Color.FromArgb(255, 210, 210)
            Pb_3.BackColor = Color.Blue
            Pb_4.BackColor = Color.FromArgb(255, 210, 210)
            Pb_5.BackColor = Color.FromArgb(255, 210, 210)
            Pb_F.BackColor = Color.Blue
            If Lb_z_L.Text = 0 Then
                Lb_z2.Text = "d"
                Lb_z_Data.Text = "N"
            Else
                T = T + 1
                Lb_z_time1.Text = T
                Lb_z_Data2.Text = Tx_s3.Text
                Tx_Data()
                If Lb_z_L.Text = T Then
                    Lb_z2.Text = "d"
                    Lb_z_time1.Text = 0
                    Lb_z_Data.Text = "N"      ' 0のときのデータの再セット
                End If
            End If

            'データ書き込み (Seq4) 中速(前)
        ElseIf Lb_z2.Text = "d" Then
            ' Stage "d" is mid speed forward and runs for Lb_z_H1 ticks.
            Pb_1.BackColor = Color.FromArgb(255, 210, 210)
            Pb_2.BackColor = Color.FromArgb(255, 210, 210)
            Pb_3.BackColor = Color.FromArgb(255, 210, 210)
            Pb_4.BackColor = Color.Blue
            Pb_5.BackColor = Color.FromArgb(255, 210, 210)
            If Lb_z_H1.Text = 0 Then
                Lb_z2.Text = "e"
                Lb_z_Data.Text = "N"
            Else
                T = T + 1
                Lb_z_time1.Text = T
                Lb_z_Data2.Text = Tx_s4.Text      ' PB
                Tx_Data()
                If Lb_z_H1.Text = T Then
                    Lb_z2.Text = "e"
                    Lb_z_time1.Text = 0
                    Lb_z_Data.Text = "N"      ' 0のときのデータの再セット
                End If
            End If

            'データ書き込み (Seq5) 低速
        ElseIf Lb_z2.Text = "e" Then
            ' Stage "e" is low speed again. Like "c", a zero length skips it without sending.
            Pb_1.BackColor = Color.FromArgb(255, 210, 210)
            Pb_2.BackColor = Color.FromArgb(255, 210, 210)
            Pb_3.BackColor = Color.Blue
            Pb_4.BackColor = Color.FromArgb(255, 210, 210)
            Pb_5.BackColor = Color.FromArgb(255, 210, 210)
            If Lb_z_L.Text = 0 Then
                Lb_z2.Text = "f"
                Lb_z_Data.Text = "N"
            Else
                T = T + 1
                Lb_z_time1.Text = T
                Lb_z_Data2.Text = Tx_s3.Text      ' PB
                Tx_Data()
                If Lb_z_L.Text = T Then
                    Lb_z2.Text = "f"
                    Lb_z_time1.Text = 0
                    Lb_z_Data.Text = "N"      ' 0のときのデータの再セット
                End If
            End If

            'データ書き込み (Seq6) アイドル
        ElseIf Lb_z2.Text = "f" Then
            ' Stage "f" is idle, still forward, because D2_0 is unchanged since "b".
            Pb_1.BackColor = Color.FromArgb(255, 210, 210)
            Pb_2.BackColor = Color.Blue
            Pb_3.BackColor = Color.FromArgb(255, 210, 210)
            Pb_4.BackColor = Color.FromArgb(255, 210, 210)
            Pb_5.BackColor = Color.FromArgb(255, 210, 210)
            Lb_z_Data2.Text = Tx_s2.Text
            Tx_Data()
            If Lb_z_N.Text = 0 Then
                Lb_z2.Text = "g"
                Lb_z_Data.Text = "N"      ' 0のときのデータの再セット
            Else
                T = T + 1
                Lb_z_time1.Text = T
                If Lb_z_N.Text = T Then
                    Lb_z2.Text = "g"
                    Lb_z_time1.Text = 0
                    Lb_z_Data.Text = "N"      ' 0のときのデータの再セット
                End If
            End If

            'データ書き込み (Seq7) 停止
        ElseIf Lb_z2.Text = "g" Then
            ' Stage "g" is the stop stage at power 0 and uses the same length as "a".
            Pb_1.BackColor = Color.Blue
            Pb_2.BackColor = Color.FromArgb(255, 210, 210)
            Pb_3.BackColor = Color.FromArgb(255, 210, 210)
            Pb_4.BackColor = Color.FromArgb(255, 210, 210)
            Pb_5.BackColor = Color.FromArgb(255, 210, 210)
            Lb_z_Data2.Text = 0
            Tx_Data()
            If Lb_z_S.Text = 0 Then
                Lb_z2.Text = "h"
                Lb_z_Data.Text = "N"      ' 0のときのデータの再セット
            Else
                T = T + 1
                Lb_z_time1.Text = T
                If Lb_z_S.Text = T Then
                    Lb_z2.Text = "h"
                    Lb_z_time1.Text = 0
                    Lb_z_Data.Text = "N"      ' 0のときのデータの再セット
                End If
            End If

            'データ書き込み (Seq8) 後退 ( 送信時は半角数字で 10～45MAX ) x 0はすぐ通過
        ElseIf Lb_z2.Text = "h" Then
            ' Stage "h" starts the reverse leg by setting D2_0 to 1 before it sends idle power.
            Pb_1.BackColor = Color.FromArgb(255, 210, 210)
            Pb_2.BackColor = Color.Blue
            Pb_3.BackColor = Color.FromArgb(255, 210, 210)
            Pb_4.BackColor = Color.FromArgb(255, 210, 210)
            Pb_5.BackColor = Color.FromArgb(255, 210, 210)
            Pb_F.BackColor = Color.FromArgb(255, 210, 210)
            Pb_R.BackColor = Color.Blue
            D2_0.Text = 1
            Lb_z_Data2.Text = Tx_s2.Text
            Tx_Data() '後退
            If Lb_z_N.Text = 0 Then
                Lb_z2.Text = "i"
                Lb_z_Data.Text = "N"      ' 0のときのデータの再セット
            Else
                T = T + 1
                Lb_z_time1.Text = T
                If Lb_z_N.Text = T Then
                    Lb_z2.Text = "i"
                    Lb_z_time1.Text = 0
                    Lb_z_Data.Text = "N"      ' 0のときのデータの再セット
                End If
            End If

            'データ書き込み (Seq9) 低速
        ElseIf Lb_z2.Text = "i" Then
            ' Stage "i" is low speed in reverse. Rx_Main can jump from here straight to "m" when
            ' the sensor fires.
            Pb_1.BackColor = Color.FromArgb(255, 210, 210)
            Pb_2.BackColor = Color.FromArgb(255, 210, 210)
            Pb_3.BackColor = Color.Blue
            Pb_4.BackColor = Color.FromArgb(255, 210, 210)
            Pb_5.BackColor = Color.FromArgb(255, 210, 210)
            If Lb_z_L.Text = 0 Then
                Lb_z2.Text = "j"
                Lb_z_Data.Text = "N"      ' 0のとき 0,0 つながり
            Else
                T = T + 1
                Lb_z_time1.Text = T
                Lb_z_Data2.Text = Tx_s3.Text
                Tx_Data()
                If Lb_z_L.Text = T Then
                    Lb_z2.Text = "j"
                    Lb_z_time1.Text = 0
                    Lb_z_Data.Text = "N"      ' 0のときのデータの再セット
                End If
            End If

            'データ書き込み (Seq10) 中速(後)
        ElseIf Lb_z2.Text = "j" Then
            ' Stage "j" is mid speed in reverse and runs for Lb_z_H2 ticks. Rx_Main can also cut
            ' it short.
            Pb_1.BackColor = Color.FromArgb(255, 210, 210)
            Pb_2.BackColor = Color.FromArgb(255, 210, 210)
            Pb_3.BackColor = Color.FromArgb(255, 210, 210)
            Pb_4.BackColor = Color.FromArgb(255, 210, 210)
            Pb_5.BackColor = Color.Blue
            If Lb_z_H2.Text = 0 Then
                Lb_z2.Text = "k"
                Lb_z_Data.Text = "N"
            Else
                T = T + 1
                Lb_z_time1.Text = T
                Lb_z_Data2.Text = Tx_s4.Text
                Tx_Data()
                If Lb_z_H2.Text = T Then
                    Lb_z2.Text = "k"
                    Lb_z_time1.Text = 0
                    Lb_z_Data.Text = "N"      ' 0のときのデータの再セット
                End If
            End If

            'データ書き込み (Seq11) 低速
        ElseIf Lb_z2.Text = "k" Then
            ' Stage "k" is the last low-speed stage in reverse, and it too can be cut short by
            ' Rx_Main.
            Pb_1.BackColor = Color.FromArgb(255, 210, 210)
            Pb_2.BackColor = Color.FromArgb(255, 210, 210)
            Pb_3.BackColor = Color.Blue
            Pb_4.BackColor = Color.FromArgb(255, 210, 210)
            Pb_5.BackColor = Color.FromArgb(255, 210, 210)
            If Lb_z_L.Text = 0 Then
                Lb_z2.Text = "l"
                Lb_z_Data.Text = "N"
            Else
                T = T + 1
                Lb_z_time1.Text = T
                Lb_z_Data2.Text = Tx_s3.Text
                Tx_Data()
                If Lb_z_L.Text = T Then
                    Lb_z2.Text = "l"
                    Lb_z_time1.Text = 0
                    Lb_z_Data.Text = "N"      ' 0のときのデータの再セット
                End If
            End If

        ElseIf Lb_z2.Text = "l" Then   ''' Fr1 車両検知 後退時動作なし
            ' Stage "l" sends no frame, so the power of the last frame sent stays on while it
            ' waits. With CB_FR1 checked, it holds until Lb_FR1 is "Y". Without it, it moves on at
            ' once.
            If CB_FR1.Checked = True Then
                ' Lb_FR1 stays "Y" from a 200 byte until a 190 byte clears it. If the sensor was
                ' still on from earlier, this wait ends on the next tick.
                If Lb_FR1.Text = "Y" Then
                    Lb_z2.Text = "m"
                    Lb_z_time1.Text = 0
                    Lb_z_Data.Text = "N"      ' 0のときのデータの再セット
                Else
                End If
            Else
                Lb_z2.Text = "m"
                Lb_z_time1.Text = 0
                Lb_z_Data.Text = "N"      ' 0のときのデータの再セット
            End If

            'データ書き込み (Seq12) アイドル
        ElseIf Lb_z2.Text = "m" Then
            ' Stage "m" is the final reverse idle stage. Leaving it returns to "a" and adds one
            ' completed cycle to TextBox2.
            Pb_1.BackColor = Color.FromArgb(255, 210, 210)
            Pb_2.BackColor = Color.Blue
            Pb_3.BackColor = Color.FromArgb(255, 210, 210)
            Pb_4.BackColor = Color.FromArgb(255, 210, 210)
            Pb_5.BackColor = Color.FromArgb(255, 210, 210)
            Lb_z_Data2.Text = Tx_s2.Text
            Tx_Data()
            If Lb_z_N.Text = 0 Then
                Lb_z2.Text = "a"
                Lb_z_Data.Text = "N"
                Dim Oc As Integer
                ' Val yields 0 when the text does not start with a number, so a blank counter goes
                ' to 1.
                Oc = Val(TextBox2.Text)                         'カウンタ
                Oc = Oc + 1
                TextBox2.Text = Oc
            Else
                T = T + 1
                Lb_z_time1.Text = T
                If Lb_z_N.Text = T Then
                    Lb_z2.Text = "a"
                    Lb_z_time1.Text = 0
                    Lb_z_Data.Text = "N"      ' 0のときのデータの再セット
                    Dim Or1 As Integer
                    Or1 = Val(TextBox2.Text)                    'カウンタ
                    Or1 = Or1 + 1
                    TextBox2.Text = Or1
                End If
            End If
        End If

    End Sub

    Private Sub SerialPort1_DataReceived(sender As Object, e As SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived

        ' DataReceived runs on a secondary thread, so each byte goes to Rx_Main through
        ' Me.BeginInvoke, because Rx_Main touches controls. Bytes are handled one at a time, so
        ' several status bytes in one read are each acted on. Exceptions, such as BeginInvoke
        ' failing while the form closes, are dropped. When BytesToRead is 0 the array is empty and
        ' the loop does nothing.
        Dim d_Act As MyDelegate = AddressOf Rx_Main                 ' 1バイトの返信確認
        Dim nBytesAvailable As Integer = SerialPort1.BytesToRead
        Dim data(nBytesAvailable - 1) As Byte
        Try
            SerialPort1.Read(data, 0, nBytesAvailable)              ' データの個数を読み込む
            For i As Integer = 0 To data.Length - 1                 ' 受信したデータを処理する
                ' BeginInvoke queues each byte for the UI thread without waiting for it, so a
                ' Close on the UI thread cannot wait on this thread; bytes keep their order.
                Me.BeginInvoke(d_Act, data(i))
            Next
        Catch ex As Exception

        End Try

    End Sub

    'Rx_Main (Data受信)
    Private Sub Rx_Main(ByVal SP1Data As Integer)

        ' The value is always a single received byte, so the conversion cannot overflow.
        Dim SP1Data2 As Byte = CByte(SP1Data)

        ' Every byte is shown here, including values that have no action below.
        Lb_DataM.Text = SP1Data2

        ' Byte 200 means the sensor is on. It is latched in Lb_FR1 for stage "l".
        If SP1Data2 = 200 Then
            Lb_FR1.Text = "Y"
            Pb_FR1.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/k01_ON.gif")

            ' With CB_FR1 checked, a sensor hit during the reverse stages "i", "j" or "k" skips
            ' the rest of the reverse leg and goes to idle "m". Resetting the tick counter and the
            ' latch lets "m" send its idle power on the next tick.
            If CB_FR1.Checked Then         '後退時動作なし
                If Lb_z2.Text = "i" Then
                    Lb_z2.Text = "m"
                    Lb_z_time1.Text = 0
                    Lb_z_Data.Text = "N"      ' 0のときのデータの再セット
                ElseIf Lb_z2.Text = "j" Then
                    Lb_z2.Text = "m"
                    Lb_z_time1.Text = 0
                    Lb_z_Data.Text = "N"      ' 0のときのデータの再セット
                ElseIf Lb_z2.Text = "k" Then
                    Lb_z2.Text = "m"
                    Lb_z_time1.Text = 0
                    Lb_z_Data.Text = "N"      ' 0のときのデータの再セット
                End If
            End If

        ElseIf SP1Data2 = 190 Then
            ' Byte 190 clears the sensor latch, so stage "l" waits again.
            Lb_FR1.Text = "N"
            Pb_FR1.Image = System.Drawing.Image.FromFile(Application.StartupPath & "/images/k01_OFF.gif")
        ElseIf SP1Data2 = 180 Then
            ' Byte 180 is the handshake reply that Timer3 looks for.
            Lb_K2.Text = "Y"
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' This resets the completed-cycle counter that stage "m" increments.
        TextBox2.Text = 0
    End Sub

    ''' <summary>
    ''' Names are appended without clearing, so callers clear ListBox1 first to avoid duplicates.
    ''' </summary>
    Public Sub GetSerialPortNames()
        '// SerialPortNameコレクション(ReadOnlyCollection(Of String)) 
        Dim sp As String
        For Each sp In My.Computer.Ports.SerialPortNames
            ListBox1.Items.Add(sp)
        Next
    End Sub

    ' "見つけたSerialPortコントロール"をコントロールに追加する
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '// SerialPortNameコレクション(ReadOnlyCollection(Of String)) 
        ListBox1.Items.Clear()
        ' The list is cleared before the fresh names are appended.
        GetSerialPortNames()
    End Sub

    'ListBoxを更新
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        ' The port list is polled. N holds up to 31 names and ci counts them.
        Dim N(30) As String
        Dim ci As Integer = 0

        Dim OD As Integer = 0
        ' Lb_com1 holds the count seen on the previous poll.
        OD = Lb_com1.Text

        For Each sp2 As String In My.Computer.Ports.SerialPortNames
            Lb_com2.Text = sp2
            N(ci) = Lb_com2.Text
            ci = ci + 1
        Next

        Lb_com1.Text = ci

        ' Only the number of ports is compared, so the list is rebuilt only when that number
        ' changes. For example, going from COM1 and COM3 to just COM1 changes the count from 2 to
        ' 1 and triggers a rebuild.
        If OD = ci Then
            Exit Sub

        ElseIf ci = -1 Then
            ListBox1.Items.Clear()

        Else
            ' The rebuild also clears the selection. BT_POW then refuses to open until a port is
            ' picked again.
            ListBox1.Items.Clear()
            For i As Integer = 0 To (ci - 1)
                ListBox1.Items.Add(N(i))
            Next
        End If
    End Sub

    'ListBox クリック
    Private Sub ListBox1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox1.MouseClick
        ' Lb_com3 is the port name that BT_POW uses when it opens the port.
        Lb_com3.Text = ListBox1.Text
        If SerialPort1.IsOpen = False Then
            ' The label is updated only while the port is closed, so it keeps showing the open
            ' port even if another entry is clicked.
            Lb_com.Text = "接続先 : " & Lb_com3.Text
        End If
    End Sub

    ''' <summary>
    ''' This counts the current ports without touching ListBox1.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim N(10) As String
        Dim ci As Integer = 0

        For Each sp2 As String In My.Computer.Ports.SerialPortNames
            Lb_com2.Text = sp2
            N(ci) = Lb_com2.Text
            ci = ci + 1
        Next

        ' Writing the count into Lb_com1 also sets Timer4's baseline, so the next Timer4 tick sees
        ' no change and does not rebuild the list.
        Lb_com1.Text = ci

    End Sub

    ''' <summary>
    ''' The signature matches Rx_Main so it can be passed to Me.BeginInvoke.
    ''' </summary>
    Delegate Sub MyDelegate(ByVal RxData As Integer)

End Class
