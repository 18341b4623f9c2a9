<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TBar1 = New System.Windows.Forms.TrackBar()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PB_023 = New System.Windows.Forms.PictureBox()
        Me.Bt_STOP = New System.Windows.Forms.Button()
        Me.Bt_R = New System.Windows.Forms.Button()
        Me.PB_022 = New System.Windows.Forms.PictureBox()
        Me.Bt_F = New System.Windows.Forms.Button()
        Me.PB_021 = New System.Windows.Forms.PictureBox()
        Me.PB_T1 = New System.Windows.Forms.PictureBox()
        Me.PB_T3 = New System.Windows.Forms.PictureBox()
        Me.PB_T2 = New System.Windows.Forms.PictureBox()
        Me.PB_020 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Tx_s5 = New System.Windows.Forms.TextBox()
        Me.Tx_s4 = New System.Windows.Forms.TextBox()
        Me.Tx_s3 = New System.Windows.Forms.TextBox()
        Me.Tx_s2 = New System.Windows.Forms.TextBox()
        Me.PB_001 = New System.Windows.Forms.PictureBox()
        Me.PB_006 = New System.Windows.Forms.PictureBox()
        Me.PB_005 = New System.Windows.Forms.PictureBox()
        Me.PB_004 = New System.Windows.Forms.PictureBox()
        Me.PB_002 = New System.Windows.Forms.PictureBox()
        Me.PB_003 = New System.Windows.Forms.PictureBox()
        Me.PB_S5 = New System.Windows.Forms.PictureBox()
        Me.PB_S4 = New System.Windows.Forms.PictureBox()
        Me.PB_S3 = New System.Windows.Forms.PictureBox()
        Me.PB_S2 = New System.Windows.Forms.PictureBox()
        Me.PB_S1 = New System.Windows.Forms.PictureBox()
        Me.Bt_s5 = New System.Windows.Forms.Button()
        Me.Bt_s4 = New System.Windows.Forms.Button()
        Me.Bt_s3 = New System.Windows.Forms.Button()
        Me.Bt_s2 = New System.Windows.Forms.Button()
        Me.Bt_s1 = New System.Windows.Forms.Button()
        Me.PB_007 = New System.Windows.Forms.PictureBox()
        Me.PB_024 = New System.Windows.Forms.PictureBox()
        Me.L001 = New System.Windows.Forms.Label()
        Me.BT_POW = New System.Windows.Forms.Button()
        Me.L002 = New System.Windows.Forms.Label()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.D2_0 = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.CB_FR1 = New System.Windows.Forms.CheckBox()
        Me.Tx_z5 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Pb_5 = New System.Windows.Forms.PictureBox()
        Me.Pb_4 = New System.Windows.Forms.PictureBox()
        Me.Pb_3 = New System.Windows.Forms.PictureBox()
        Me.Pb_2 = New System.Windows.Forms.PictureBox()
        Me.Pb_R = New System.Windows.Forms.PictureBox()
        Me.Pb_F = New System.Windows.Forms.PictureBox()
        Me.Pb_1 = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Tx_z4 = New System.Windows.Forms.TextBox()
        Me.Tx_z3 = New System.Windows.Forms.TextBox()
        Me.Tx_z2 = New System.Windows.Forms.TextBox()
        Me.Tx_z1 = New System.Windows.Forms.TextBox()
        Me.Bt_zidou = New System.Windows.Forms.Button()
        Me.Lb_z1 = New System.Windows.Forms.Label()
        Me.Lb_STOP_F = New System.Windows.Forms.Label()
        Me.Lb_z2 = New System.Windows.Forms.Label()
        Me.Lb_z_time1 = New System.Windows.Forms.Label()
        Me.Lb_z_S = New System.Windows.Forms.Label()
        Me.Lb_z_N = New System.Windows.Forms.Label()
        Me.Lb_z_L = New System.Windows.Forms.Label()
        Me.Lb_z_Data = New System.Windows.Forms.Label()
        Me.Lb_z_Data2 = New System.Windows.Forms.Label()
        Me.Lb_z_H1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Lb_z_H2 = New System.Windows.Forms.Label()
        Me.Pb_FR1 = New System.Windows.Forms.PictureBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Lb_FR1 = New System.Windows.Forms.Label()
        Me.Lb_K1_1 = New System.Windows.Forms.Label()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Lb_K2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.D2_F = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Lb_DataM = New System.Windows.Forms.Label()
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Lb_com2 = New System.Windows.Forms.Label()
        Me.Lb_com1 = New System.Windows.Forms.Label()
        Me.Lb_com = New System.Windows.Forms.Label()
        Me.Lb_com3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        CType(Me.TBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PB_023, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_022, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_021, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_T1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_T3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_T2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_020, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_001, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_006, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_005, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_004, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_002, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_003, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_S5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_S4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_S3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_S2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_S1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_007, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_024, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.Pb_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_R, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_F, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pb_FR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TBar1
        '
        Me.TBar1.Enabled = False
        Me.TBar1.LargeChange = 10
        Me.TBar1.Location = New System.Drawing.Point(20, 177)
        Me.TBar1.Maximum = 100
        Me.TBar1.Name = "TBar1"
        Me.TBar1.Size = New System.Drawing.Size(290, 45)
        Me.TBar1.TabIndex = 0
        Me.TBar1.TickFrequency = 10
        '
        'Timer1
        '
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1.Location = New System.Drawing.Point(252, 150)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(40, 19)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.Text = "0"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.PB_023)
        Me.GroupBox1.Controls.Add(Me.Bt_STOP)
        Me.GroupBox1.Controls.Add(Me.Bt_R)
        Me.GroupBox1.Controls.Add(Me.PB_022)
        Me.GroupBox1.Controls.Add(Me.Bt_F)
        Me.GroupBox1.Controls.Add(Me.PB_021)
        Me.GroupBox1.Controls.Add(Me.PB_T1)
        Me.GroupBox1.Controls.Add(Me.PB_T3)
        Me.GroupBox1.Controls.Add(Me.PB_T2)
        Me.GroupBox1.Controls.Add(Me.PB_020)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Tx_s5)
        Me.GroupBox1.Controls.Add(Me.Tx_s4)
        Me.GroupBox1.Controls.Add(Me.Tx_s3)
        Me.GroupBox1.Controls.Add(Me.Tx_s2)
        Me.GroupBox1.Controls.Add(Me.PB_001)
        Me.GroupBox1.Controls.Add(Me.PB_006)
        Me.GroupBox1.Controls.Add(Me.PB_005)
        Me.GroupBox1.Controls.Add(Me.PB_004)
        Me.GroupBox1.Controls.Add(Me.PB_002)
        Me.GroupBox1.Controls.Add(Me.PB_003)
        Me.GroupBox1.Controls.Add(Me.PB_S5)
        Me.GroupBox1.Controls.Add(Me.PB_S4)
        Me.GroupBox1.Controls.Add(Me.PB_S3)
        Me.GroupBox1.Controls.Add(Me.PB_S2)
        Me.GroupBox1.Controls.Add(Me.PB_S1)
        Me.GroupBox1.Controls.Add(Me.Bt_s5)
        Me.GroupBox1.Controls.Add(Me.Bt_s4)
        Me.GroupBox1.Controls.Add(Me.Bt_s3)
        Me.GroupBox1.Controls.Add(Me.Bt_s2)
        Me.GroupBox1.Controls.Add(Me.Bt_s1)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.TBar1)
        Me.GroupBox1.Controls.Add(Me.PB_007)
        Me.GroupBox1.Controls.Add(Me.PB_024)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 85)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(330, 369)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "運転制御 (手動)"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(165, 154)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(84, 12)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "パワー値(0-100)"
        '
        'PB_023
        '
        Me.PB_023.Location = New System.Drawing.Point(190, 30)
        Me.PB_023.Name = "PB_023"
        Me.PB_023.Size = New System.Drawing.Size(10, 50)
        Me.PB_023.TabIndex = 9
        Me.PB_023.TabStop = False
        '
        'Bt_STOP
        '
        Me.Bt_STOP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Bt_STOP.Location = New System.Drawing.Point(140, 80)
        Me.Bt_STOP.Name = "Bt_STOP"
        Me.Bt_STOP.Size = New System.Drawing.Size(50, 50)
        Me.Bt_STOP.TabIndex = 8
        Me.Bt_STOP.Text = "運転" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "停止"
        Me.Bt_STOP.UseVisualStyleBackColor = False
        '
        'Bt_R
        '
        Me.Bt_R.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Bt_R.Location = New System.Drawing.Point(80, 80)
        Me.Bt_R.Name = "Bt_R"
        Me.Bt_R.Size = New System.Drawing.Size(50, 50)
        Me.Bt_R.TabIndex = 6
        Me.Bt_R.Text = "後退"
        Me.Bt_R.UseVisualStyleBackColor = False
        '
        'PB_022
        '
        Me.PB_022.Location = New System.Drawing.Point(130, 30)
        Me.PB_022.Name = "PB_022"
        Me.PB_022.Size = New System.Drawing.Size(10, 50)
        Me.PB_022.TabIndex = 9
        Me.PB_022.TabStop = False
        '
        'Bt_F
        '
        Me.Bt_F.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Bt_F.Location = New System.Drawing.Point(20, 80)
        Me.Bt_F.Name = "Bt_F"
        Me.Bt_F.Size = New System.Drawing.Size(50, 50)
        Me.Bt_F.TabIndex = 5
        Me.Bt_F.Text = "前進"
        Me.Bt_F.UseVisualStyleBackColor = False
        '
        'PB_021
        '
        Me.PB_021.Location = New System.Drawing.Point(70, 30)
        Me.PB_021.Name = "PB_021"
        Me.PB_021.Size = New System.Drawing.Size(10, 50)
        Me.PB_021.TabIndex = 9
        Me.PB_021.TabStop = False
        '
        'PB_T1
        '
        Me.PB_T1.Location = New System.Drawing.Point(20, 30)
        Me.PB_T1.Name = "PB_T1"
        Me.PB_T1.Size = New System.Drawing.Size(50, 50)
        Me.PB_T1.TabIndex = 9
        Me.PB_T1.TabStop = False
        '
        'PB_T3
        '
        Me.PB_T3.Location = New System.Drawing.Point(140, 30)
        Me.PB_T3.Name = "PB_T3"
        Me.PB_T3.Size = New System.Drawing.Size(50, 50)
        Me.PB_T3.TabIndex = 9
        Me.PB_T3.TabStop = False
        '
        'PB_T2
        '
        Me.PB_T2.Location = New System.Drawing.Point(80, 30)
        Me.PB_T2.Name = "PB_T2"
        Me.PB_T2.Size = New System.Drawing.Size(50, 50)
        Me.PB_T2.TabIndex = 9
        Me.PB_T2.TabStop = False
        '
        'PB_020
        '
        Me.PB_020.Location = New System.Drawing.Point(10, 30)
        Me.PB_020.Name = "PB_020"
        Me.PB_020.Size = New System.Drawing.Size(10, 50)
        Me.PB_020.TabIndex = 9
        Me.PB_020.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 156)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 12)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "パワーコントロール"
        '
        'Tx_s5
        '
        Me.Tx_s5.Location = New System.Drawing.Point(260, 332)
        Me.Tx_s5.Name = "Tx_s5"
        Me.Tx_s5.Size = New System.Drawing.Size(50, 19)
        Me.Tx_s5.TabIndex = 4
        Me.Tx_s5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Tx_s4
        '
        Me.Tx_s4.Location = New System.Drawing.Point(200, 332)
        Me.Tx_s4.Name = "Tx_s4"
        Me.Tx_s4.Size = New System.Drawing.Size(50, 19)
        Me.Tx_s4.TabIndex = 4
        Me.Tx_s4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Tx_s3
        '
        Me.Tx_s3.Location = New System.Drawing.Point(140, 332)
        Me.Tx_s3.Name = "Tx_s3"
        Me.Tx_s3.Size = New System.Drawing.Size(50, 19)
        Me.Tx_s3.TabIndex = 4
        Me.Tx_s3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Tx_s2
        '
        Me.Tx_s2.Location = New System.Drawing.Point(80, 332)
        Me.Tx_s2.Name = "Tx_s2"
        Me.Tx_s2.Size = New System.Drawing.Size(50, 19)
        Me.Tx_s2.TabIndex = 4
        Me.Tx_s2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PB_001
        '
        Me.PB_001.BackColor = System.Drawing.Color.Silver
        Me.PB_001.Location = New System.Drawing.Point(10, 230)
        Me.PB_001.Name = "PB_001"
        Me.PB_001.Size = New System.Drawing.Size(10, 50)
        Me.PB_001.TabIndex = 3
        Me.PB_001.TabStop = False
        '
        'PB_006
        '
        Me.PB_006.BackColor = System.Drawing.Color.Silver
        Me.PB_006.Location = New System.Drawing.Point(310, 230)
        Me.PB_006.Name = "PB_006"
        Me.PB_006.Size = New System.Drawing.Size(10, 50)
        Me.PB_006.TabIndex = 3
        Me.PB_006.TabStop = False
        '
        'PB_005
        '
        Me.PB_005.BackColor = System.Drawing.Color.Silver
        Me.PB_005.Location = New System.Drawing.Point(250, 230)
        Me.PB_005.Name = "PB_005"
        Me.PB_005.Size = New System.Drawing.Size(10, 50)
        Me.PB_005.TabIndex = 3
        Me.PB_005.TabStop = False
        '
        'PB_004
        '
        Me.PB_004.BackColor = System.Drawing.Color.Silver
        Me.PB_004.Location = New System.Drawing.Point(190, 230)
        Me.PB_004.Name = "PB_004"
        Me.PB_004.Size = New System.Drawing.Size(10, 50)
        Me.PB_004.TabIndex = 3
        Me.PB_004.TabStop = False
        '
        'PB_002
        '
        Me.PB_002.BackColor = System.Drawing.Color.Silver
        Me.PB_002.Location = New System.Drawing.Point(70, 230)
        Me.PB_002.Name = "PB_002"
        Me.PB_002.Size = New System.Drawing.Size(10, 50)
        Me.PB_002.TabIndex = 3
        Me.PB_002.TabStop = False
        '
        'PB_003
        '
        Me.PB_003.BackColor = System.Drawing.Color.Silver
        Me.PB_003.Location = New System.Drawing.Point(130, 230)
        Me.PB_003.Name = "PB_003"
        Me.PB_003.Size = New System.Drawing.Size(10, 50)
        Me.PB_003.TabIndex = 3
        Me.PB_003.TabStop = False
        '
        'PB_S5
        '
        Me.PB_S5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PB_S5.Location = New System.Drawing.Point(260, 230)
        Me.PB_S5.Name = "PB_S5"
        Me.PB_S5.Size = New System.Drawing.Size(50, 50)
        Me.PB_S5.TabIndex = 3
        Me.PB_S5.TabStop = False
        '
        'PB_S4
        '
        Me.PB_S4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PB_S4.Location = New System.Drawing.Point(200, 230)
        Me.PB_S4.Name = "PB_S4"
        Me.PB_S4.Size = New System.Drawing.Size(50, 50)
        Me.PB_S4.TabIndex = 3
        Me.PB_S4.TabStop = False
        '
        'PB_S3
        '
        Me.PB_S3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PB_S3.Location = New System.Drawing.Point(140, 230)
        Me.PB_S3.Name = "PB_S3"
        Me.PB_S3.Size = New System.Drawing.Size(50, 50)
        Me.PB_S3.TabIndex = 3
        Me.PB_S3.TabStop = False
        '
        'PB_S2
        '
        Me.PB_S2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PB_S2.Location = New System.Drawing.Point(80, 230)
        Me.PB_S2.Name = "PB_S2"
        Me.PB_S2.Size = New System.Drawing.Size(50, 50)
        Me.PB_S2.TabIndex = 3
        Me.PB_S2.TabStop = False
        '
        'PB_S1
        '
        Me.PB_S1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PB_S1.Location = New System.Drawing.Point(20, 230)
        Me.PB_S1.Name = "PB_S1"
        Me.PB_S1.Size = New System.Drawing.Size(50, 50)
        Me.PB_S1.TabIndex = 3
        Me.PB_S1.TabStop = False
        '
        'Bt_s5
        '
        Me.Bt_s5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Bt_s5.Location = New System.Drawing.Point(260, 280)
        Me.Bt_s5.Name = "Bt_s5"
        Me.Bt_s5.Size = New System.Drawing.Size(50, 50)
        Me.Bt_s5.TabIndex = 2
        Me.Bt_s5.Text = "高速"
        Me.Bt_s5.UseVisualStyleBackColor = False
        '
        'Bt_s4
        '
        Me.Bt_s4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Bt_s4.Location = New System.Drawing.Point(200, 280)
        Me.Bt_s4.Name = "Bt_s4"
        Me.Bt_s4.Size = New System.Drawing.Size(50, 50)
        Me.Bt_s4.TabIndex = 2
        Me.Bt_s4.Text = "中速"
        Me.Bt_s4.UseVisualStyleBackColor = False
        '
        'Bt_s3
        '
        Me.Bt_s3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Bt_s3.Location = New System.Drawing.Point(140, 280)
        Me.Bt_s3.Name = "Bt_s3"
        Me.Bt_s3.Size = New System.Drawing.Size(50, 50)
        Me.Bt_s3.TabIndex = 2
        Me.Bt_s3.Text = "低速"
        Me.Bt_s3.UseVisualStyleBackColor = False
        '
        'Bt_s2
        '
        Me.Bt_s2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Bt_s2.Location = New System.Drawing.Point(80, 280)
        Me.Bt_s2.Name = "Bt_s2"
        Me.Bt_s2.Size = New System.Drawing.Size(50, 50)
        Me.Bt_s2.TabIndex = 2
        Me.Bt_s2.Text = "アイドル"
        Me.Bt_s2.UseVisualStyleBackColor = False
        '
        'Bt_s1
        '
        Me.Bt_s1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Bt_s1.Location = New System.Drawing.Point(20, 280)
        Me.Bt_s1.Name = "Bt_s1"
        Me.Bt_s1.Size = New System.Drawing.Size(50, 50)
        Me.Bt_s1.TabIndex = 2
        Me.Bt_s1.Text = "停止"
        Me.Bt_s1.UseVisualStyleBackColor = False
        '
        'PB_007
        '
        Me.PB_007.BackColor = System.Drawing.Color.Silver
        Me.PB_007.Location = New System.Drawing.Point(10, 280)
        Me.PB_007.Name = "PB_007"
        Me.PB_007.Size = New System.Drawing.Size(310, 75)
        Me.PB_007.TabIndex = 3
        Me.PB_007.TabStop = False
        '
        'PB_024
        '
        Me.PB_024.Location = New System.Drawing.Point(10, 80)
        Me.PB_024.Name = "PB_024"
        Me.PB_024.Size = New System.Drawing.Size(190, 60)
        Me.PB_024.TabIndex = 9
        Me.PB_024.TabStop = False
        '
        'L001
        '
        Me.L001.AutoSize = True
        Me.L001.ForeColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.L001.Location = New System.Drawing.Point(482, 9)
        Me.L001.Name = "L001"
        Me.L001.Size = New System.Drawing.Size(29, 12)
        Me.L001.TabIndex = 10
        Me.L001.Text = "L001"
        '
        'BT_POW
        '
        Me.BT_POW.Location = New System.Drawing.Point(4, 4)
        Me.BT_POW.Name = "BT_POW"
        Me.BT_POW.Size = New System.Drawing.Size(66, 46)
        Me.BT_POW.TabIndex = 5
        Me.BT_POW.UseVisualStyleBackColor = True
        '
        'L002
        '
        Me.L002.AutoSize = True
        Me.L002.ForeColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.L002.Location = New System.Drawing.Point(517, 9)
        Me.L002.Name = "L002"
        Me.L002.Size = New System.Drawing.Size(29, 12)
        Me.L002.TabIndex = 10
        Me.L002.Text = "L002"
        '
        'SerialPort1
        '
        '
        'D2_0
        '
        Me.D2_0.AutoSize = True
        Me.D2_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.D2_0.Location = New System.Drawing.Point(135, 470)
        Me.D2_0.Name = "D2_0"
        Me.D2_0.Size = New System.Drawing.Size(11, 12)
        Me.D2_0.TabIndex = 12
        Me.D2_0.Text = "0"
        '
        'Timer2
        '
        Me.Timer2.Interval = 70
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CB_FR1)
        Me.GroupBox4.Controls.Add(Me.Tx_z5)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Pb_5)
        Me.GroupBox4.Controls.Add(Me.Pb_4)
        Me.GroupBox4.Controls.Add(Me.Pb_3)
        Me.GroupBox4.Controls.Add(Me.Pb_2)
        Me.GroupBox4.Controls.Add(Me.Pb_R)
        Me.GroupBox4.Controls.Add(Me.Pb_F)
        Me.GroupBox4.Controls.Add(Me.Pb_1)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Tx_z4)
        Me.GroupBox4.Controls.Add(Me.Tx_z3)
        Me.GroupBox4.Controls.Add(Me.Tx_z2)
        Me.GroupBox4.Controls.Add(Me.Tx_z1)
        Me.GroupBox4.Controls.Add(Me.Bt_zidou)
        Me.GroupBox4.Location = New System.Drawing.Point(350, 85)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(186, 240)
        Me.GroupBox4.TabIndex = 13
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "運転制御 (自動)"
        '
        'CB_FR1
        '
        Me.CB_FR1.AutoSize = True
        Me.CB_FR1.Location = New System.Drawing.Point(18, 218)
        Me.CB_FR1.Name = "CB_FR1"
        Me.CB_FR1.Size = New System.Drawing.Size(130, 16)
        Me.CB_FR1.TabIndex = 6
        Me.CB_FR1.Text = "後退時のオートストップ"
        Me.CB_FR1.UseVisualStyleBackColor = True
        '
        'Tx_z5
        '
        Me.Tx_z5.Location = New System.Drawing.Point(90, 193)
        Me.Tx_z5.Name = "Tx_z5"
        Me.Tx_z5.Size = New System.Drawing.Size(40, 19)
        Me.Tx_z5.TabIndex = 5
        Me.Tx_z5.Text = "0"
        Me.Tx_z5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(133, 99)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 12)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "x100ms"
        '
        'Pb_5
        '
        Me.Pb_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Pb_5.Location = New System.Drawing.Point(18, 196)
        Me.Pb_5.Name = "Pb_5"
        Me.Pb_5.Size = New System.Drawing.Size(14, 14)
        Me.Pb_5.TabIndex = 3
        Me.Pb_5.TabStop = False
        '
        'Pb_4
        '
        Me.Pb_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Pb_4.Location = New System.Drawing.Point(18, 172)
        Me.Pb_4.Name = "Pb_4"
        Me.Pb_4.Size = New System.Drawing.Size(14, 14)
        Me.Pb_4.TabIndex = 3
        Me.Pb_4.TabStop = False
        '
        'Pb_3
        '
        Me.Pb_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Pb_3.Location = New System.Drawing.Point(18, 148)
        Me.Pb_3.Name = "Pb_3"
        Me.Pb_3.Size = New System.Drawing.Size(14, 14)
        Me.Pb_3.TabIndex = 3
        Me.Pb_3.TabStop = False
        '
        'Pb_2
        '
        Me.Pb_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Pb_2.Location = New System.Drawing.Point(18, 124)
        Me.Pb_2.Name = "Pb_2"
        Me.Pb_2.Size = New System.Drawing.Size(14, 14)
        Me.Pb_2.TabIndex = 3
        Me.Pb_2.TabStop = False
        '
        'Pb_R
        '
        Me.Pb_R.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Pb_R.Location = New System.Drawing.Point(74, 76)
        Me.Pb_R.Name = "Pb_R"
        Me.Pb_R.Size = New System.Drawing.Size(14, 14)
        Me.Pb_R.TabIndex = 3
        Me.Pb_R.TabStop = False
        '
        'Pb_F
        '
        Me.Pb_F.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Pb_F.Location = New System.Drawing.Point(18, 76)
        Me.Pb_F.Name = "Pb_F"
        Me.Pb_F.Size = New System.Drawing.Size(14, 14)
        Me.Pb_F.TabIndex = 3
        Me.Pb_F.TabStop = False
        '
        'Pb_1
        '
        Me.Pb_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Pb_1.Location = New System.Drawing.Point(18, 100)
        Me.Pb_1.Name = "Pb_1"
        Me.Pb_1.Size = New System.Drawing.Size(14, 14)
        Me.Pb_1.TabIndex = 3
        Me.Pb_1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(38, 196)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "中速(後)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(38, 172)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 12)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "中速(前)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(38, 148)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "低速"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(38, 124)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 12)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "アイドル"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(94, 76)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 12)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "後退"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(38, 76)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "前進"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(38, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "停止"
        '
        'Tx_z4
        '
        Me.Tx_z4.Location = New System.Drawing.Point(90, 169)
        Me.Tx_z4.Name = "Tx_z4"
        Me.Tx_z4.Size = New System.Drawing.Size(40, 19)
        Me.Tx_z4.TabIndex = 1
        Me.Tx_z4.Text = "0"
        Me.Tx_z4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Tx_z3
        '
        Me.Tx_z3.Location = New System.Drawing.Point(90, 145)
        Me.Tx_z3.Name = "Tx_z3"
        Me.Tx_z3.Size = New System.Drawing.Size(40, 19)
        Me.Tx_z3.TabIndex = 1
        Me.Tx_z3.Text = "0"
        Me.Tx_z3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Tx_z2
        '
        Me.Tx_z2.Location = New System.Drawing.Point(90, 121)
        Me.Tx_z2.Name = "Tx_z2"
        Me.Tx_z2.Size = New System.Drawing.Size(40, 19)
        Me.Tx_z2.TabIndex = 1
        Me.Tx_z2.Text = "0"
        Me.Tx_z2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Tx_z1
        '
        Me.Tx_z1.Location = New System.Drawing.Point(90, 97)
        Me.Tx_z1.Name = "Tx_z1"
        Me.Tx_z1.Size = New System.Drawing.Size(40, 19)
        Me.Tx_z1.TabIndex = 1
        Me.Tx_z1.Text = "0"
        Me.Tx_z1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Bt_zidou
        '
        Me.Bt_zidou.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Bt_zidou.Location = New System.Drawing.Point(33, 15)
        Me.Bt_zidou.Name = "Bt_zidou"
        Me.Bt_zidou.Size = New System.Drawing.Size(120, 50)
        Me.Bt_zidou.TabIndex = 0
        Me.Bt_zidou.Text = "往復運転"
        Me.Bt_zidou.UseVisualStyleBackColor = False
        '
        'Lb_z1
        '
        Me.Lb_z1.AutoSize = True
        Me.Lb_z1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Lb_z1.Location = New System.Drawing.Point(150, 470)
        Me.Lb_z1.Name = "Lb_z1"
        Me.Lb_z1.Size = New System.Drawing.Size(13, 12)
        Me.Lb_z1.TabIndex = 14
        Me.Lb_z1.Text = "N"
        '
        'Lb_STOP_F
        '
        Me.Lb_STOP_F.AutoSize = True
        Me.Lb_STOP_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Lb_STOP_F.Location = New System.Drawing.Point(165, 470)
        Me.Lb_STOP_F.Name = "Lb_STOP_F"
        Me.Lb_STOP_F.Size = New System.Drawing.Size(12, 12)
        Me.Lb_STOP_F.TabIndex = 14
        Me.Lb_STOP_F.Text = "Y"
        '
        'Lb_z2
        '
        Me.Lb_z2.AutoSize = True
        Me.Lb_z2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Lb_z2.Location = New System.Drawing.Point(310, 470)
        Me.Lb_z2.Name = "Lb_z2"
        Me.Lb_z2.Size = New System.Drawing.Size(13, 12)
        Me.Lb_z2.TabIndex = 14
        Me.Lb_z2.Text = "N"
        '
        'Lb_z_time1
        '
        Me.Lb_z_time1.AutoSize = True
        Me.Lb_z_time1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Lb_z_time1.Location = New System.Drawing.Point(330, 470)
        Me.Lb_z_time1.Name = "Lb_z_time1"
        Me.Lb_z_time1.Size = New System.Drawing.Size(13, 12)
        Me.Lb_z_time1.TabIndex = 14
        Me.Lb_z_time1.Text = "N"
        '
        'Lb_z_S
        '
        Me.Lb_z_S.AutoSize = True
        Me.Lb_z_S.ForeColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Lb_z_S.Location = New System.Drawing.Point(200, 470)
        Me.Lb_z_S.Name = "Lb_z_S"
        Me.Lb_z_S.Size = New System.Drawing.Size(13, 12)
        Me.Lb_z_S.TabIndex = 14
        Me.Lb_z_S.Text = "N"
        '
        'Lb_z_N
        '
        Me.Lb_z_N.AutoSize = True
        Me.Lb_z_N.ForeColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Lb_z_N.Location = New System.Drawing.Point(215, 470)
        Me.Lb_z_N.Name = "Lb_z_N"
        Me.Lb_z_N.Size = New System.Drawing.Size(13, 12)
        Me.Lb_z_N.TabIndex = 14
        Me.Lb_z_N.Text = "N"
        '
        'Lb_z_L
        '
        Me.Lb_z_L.AutoSize = True
        Me.Lb_z_L.ForeColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Lb_z_L.Location = New System.Drawing.Point(230, 470)
        Me.Lb_z_L.Name = "Lb_z_L"
        Me.Lb_z_L.Size = New System.Drawing.Size(13, 12)
        Me.Lb_z_L.TabIndex = 14
        Me.Lb_z_L.Text = "N"
        '
        'Lb_z_Data
        '
        Me.Lb_z_Data.AutoSize = True
        Me.Lb_z_Data.ForeColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Lb_z_Data.Location = New System.Drawing.Point(350, 470)
        Me.Lb_z_Data.Name = "Lb_z_Data"
        Me.Lb_z_Data.Size = New System.Drawing.Size(13, 12)
        Me.Lb_z_Data.TabIndex = 14
        Me.Lb_z_Data.Text = "N"
        '
        'Lb_z_Data2
        '
        Me.Lb_z_Data2.AutoSize = True
        Me.Lb_z_Data2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Lb_z_Data2.Location = New System.Drawing.Point(290, 470)
        Me.Lb_z_Data2.Name = "Lb_z_Data2"
        Me.Lb_z_Data2.Size = New System.Drawing.Size(13, 12)
        Me.Lb_z_Data2.TabIndex = 14
        Me.Lb_z_Data2.Text = "N"
        '
        'Lb_z_H1
        '
        Me.Lb_z_H1.AutoSize = True
        Me.Lb_z_H1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Lb_z_H1.Location = New System.Drawing.Point(245, 470)
        Me.Lb_z_H1.Name = "Lb_z_H1"
        Me.Lb_z_H1.Size = New System.Drawing.Size(13, 12)
        Me.Lb_z_H1.TabIndex = 14
        Me.Lb_z_H1.Text = "N"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Gray
        Me.Label10.Location = New System.Drawing.Point(11, 464)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(261, 12)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "電子工作ページ http://hobby-site.example/"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.Gray
        Me.Label11.Location = New System.Drawing.Point(479, 460)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 12)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "161226A_0"
        '
        'Lb_z_H2
        '
        Me.Lb_z_H2.AutoSize = True
        Me.Lb_z_H2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Lb_z_H2.Location = New System.Drawing.Point(260, 470)
        Me.Lb_z_H2.Name = "Lb_z_H2"
        Me.Lb_z_H2.Size = New System.Drawing.Size(13, 12)
        Me.Lb_z_H2.TabIndex = 14
        Me.Lb_z_H2.Text = "N"
        '
        'Pb_FR1
        '
        Me.Pb_FR1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.Pb_FR1.Location = New System.Drawing.Point(350, 19)
        Me.Pb_FR1.Name = "Pb_FR1"
        Me.Pb_FR1.Size = New System.Drawing.Size(186, 45)
        Me.Pb_FR1.TabIndex = 17
        Me.Pb_FR1.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(415, 3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 12)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "車両検知"
        '
        'Lb_FR1
        '
        Me.Lb_FR1.AutoSize = True
        Me.Lb_FR1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Lb_FR1.Location = New System.Drawing.Point(430, 470)
        Me.Lb_FR1.Name = "Lb_FR1"
        Me.Lb_FR1.Size = New System.Drawing.Size(13, 12)
        Me.Lb_FR1.TabIndex = 19
        Me.Lb_FR1.Text = "N"
        '
        'Lb_K1_1
        '
        Me.Lb_K1_1.AutoSize = True
        Me.Lb_K1_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Lb_K1_1.Location = New System.Drawing.Point(400, 470)
        Me.Lb_K1_1.Name = "Lb_K1_1"
        Me.Lb_K1_1.Size = New System.Drawing.Size(13, 12)
        Me.Lb_K1_1.TabIndex = 19
        Me.Lb_K1_1.Text = "N"
        '
        'Timer3
        '
        '
        'Lb_K2
        '
        Me.Lb_K2.AutoSize = True
        Me.Lb_K2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Lb_K2.Location = New System.Drawing.Point(415, 470)
        Me.Lb_K2.Name = "Lb_K2"
        Me.Lb_K2.Size = New System.Drawing.Size(13, 12)
        Me.Lb_K2.TabIndex = 19
        Me.Lb_K2.Text = "N"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.Location = New System.Drawing.Point(250, 40)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(70, 20)
        Me.Button1.TabIndex = 20
        Me.Button1.Text = "リセット"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(265, 6)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 12)
        Me.Label14.TabIndex = 18
        Me.Label14.Text = "カウンタ"
        '
        'D2_F
        '
        Me.D2_F.AutoSize = True
        Me.D2_F.ForeColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.D2_F.Location = New System.Drawing.Point(120, 470)
        Me.D2_F.Name = "D2_F"
        Me.D2_F.Size = New System.Drawing.Size(13, 12)
        Me.D2_F.TabIndex = 12
        Me.D2_F.Text = "N"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 12
        Me.ListBox1.Location = New System.Drawing.Point(78, 6)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(70, 40)
        Me.ListBox1.TabIndex = 21
        '
        'Lb_DataM
        '
        Me.Lb_DataM.AutoSize = True
        Me.Lb_DataM.ForeColor = System.Drawing.Color.Silver
        Me.Lb_DataM.Location = New System.Drawing.Point(517, 442)
        Me.Lb_DataM.Name = "Lb_DataM"
        Me.Lb_DataM.Size = New System.Drawing.Size(23, 12)
        Me.Lb_DataM.TabIndex = 23
        Me.Lb_DataM.Text = "000"
        '
        'Timer4
        '
        Me.Timer4.Enabled = True
        Me.Timer4.Interval = 500
        '
        'TextBox2
        '
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(250, 20)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(70, 20)
        Me.TextBox2.TabIndex = 24
        Me.TextBox2.Text = "0"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lb_com2
        '
        Me.Lb_com2.AutoSize = True
        Me.Lb_com2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Lb_com2.Location = New System.Drawing.Point(302, 70)
        Me.Lb_com2.Name = "Lb_com2"
        Me.Lb_com2.Size = New System.Drawing.Size(11, 12)
        Me.Lb_com2.TabIndex = 26
        Me.Lb_com2.Text = "0"
        '
        'Lb_com1
        '
        Me.Lb_com1.AutoSize = True
        Me.Lb_com1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Lb_com1.Location = New System.Drawing.Point(248, 70)
        Me.Lb_com1.Name = "Lb_com1"
        Me.Lb_com1.Size = New System.Drawing.Size(11, 12)
        Me.Lb_com1.TabIndex = 26
        Me.Lb_com1.Text = "0"
        '
        'Lb_com
        '
        Me.Lb_com.AutoSize = True
        Me.Lb_com.Location = New System.Drawing.Point(8, 54)
        Me.Lb_com.Name = "Lb_com"
        Me.Lb_com.Size = New System.Drawing.Size(51, 12)
        Me.Lb_com.TabIndex = 27
        Me.Lb_com.Text = "接続先 : "
        '
        'Lb_com3
        '
        Me.Lb_com3.AutoSize = True
        Me.Lb_com3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.Lb_com3.Location = New System.Drawing.Point(196, 70)
        Me.Lb_com3.Name = "Lb_com3"
        Me.Lb_com3.Size = New System.Drawing.Size(11, 12)
        Me.Lb_com3.TabIndex = 26
        Me.Lb_com3.Text = "0"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.Controls.Add(Me.Lb_com)
        Me.Panel1.Controls.Add(Me.ListBox1)
        Me.Panel1.Controls.Add(Me.BT_POW)
        Me.Panel1.Location = New System.Drawing.Point(10, 10)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(160, 70)
        Me.Panel1.TabIndex = 28
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(544, 478)
        Me.Controls.Add(Me.Lb_com1)
        Me.Controls.Add(Me.Lb_com3)
        Me.Controls.Add(Me.Lb_com2)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Lb_DataM)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Lb_K2)
        Me.Controls.Add(Me.Lb_K1_1)
        Me.Controls.Add(Me.Lb_FR1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Pb_FR1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Lb_z_Data2)
        Me.Controls.Add(Me.Lb_z_Data)
        Me.Controls.Add(Me.Lb_z_H1)
        Me.Controls.Add(Me.Lb_z_H2)
        Me.Controls.Add(Me.Lb_z_L)
        Me.Controls.Add(Me.Lb_z_N)
        Me.Controls.Add(Me.Lb_z_S)
        Me.Controls.Add(Me.Lb_z_time1)
        Me.Controls.Add(Me.Lb_z2)
        Me.Controls.Add(Me.Lb_STOP_F)
        Me.Controls.Add(Me.Lb_z1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.D2_F)
        Me.Controls.Add(Me.D2_0)
        Me.Controls.Add(Me.L002)
        Me.Controls.Add(Me.L001)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Form1"
        Me.Text = "Nゲージ運転アプリ (A)"
        CType(Me.TBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PB_023, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_022, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_021, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_T1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_T3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_T2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_020, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_001, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_006, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_005, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_004, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_002, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_003, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_S5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_S4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_S3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_S2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_S1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_007, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_024, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.Pb_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_R, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_F, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pb_FR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Bt_s5 As System.Windows.Forms.Button
    Friend WithEvents Bt_s4 As System.Windows.Forms.Button
    Friend WithEvents Bt_s3 As System.Windows.Forms.Button
    Friend WithEvents Bt_s2 As System.Windows.Forms.Button
    Friend WithEvents Bt_s1 As System.Windows.Forms.Button
    Friend WithEvents PB_001 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_006 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_005 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_004 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_002 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_003 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_S5 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_S4 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_S3 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_S2 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_S1 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_007 As System.Windows.Forms.PictureBox
    Friend WithEvents Tx_s5 As System.Windows.Forms.TextBox
    Friend WithEvents Tx_s4 As System.Windows.Forms.TextBox
    Friend WithEvents Tx_s3 As System.Windows.Forms.TextBox
    Friend WithEvents Tx_s2 As System.Windows.Forms.TextBox
    Friend WithEvents Bt_F As System.Windows.Forms.Button
    Friend WithEvents Bt_R As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Bt_STOP As System.Windows.Forms.Button
    Friend WithEvents PB_024 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_023 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_022 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_021 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_T1 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_T3 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_T2 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_020 As System.Windows.Forms.PictureBox
    Friend WithEvents L001 As System.Windows.Forms.Label
    Friend WithEvents BT_POW As System.Windows.Forms.Button
    Friend WithEvents L002 As System.Windows.Forms.Label
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents D2_0 As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Bt_zidou As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Tx_z1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Tx_z4 As System.Windows.Forms.TextBox
    Friend WithEvents Tx_z3 As System.Windows.Forms.TextBox
    Friend WithEvents Tx_z2 As System.Windows.Forms.TextBox
    Friend WithEvents Lb_z1 As System.Windows.Forms.Label
    Friend WithEvents Lb_STOP_F As System.Windows.Forms.Label
    Friend WithEvents Lb_z2 As System.Windows.Forms.Label
    Friend WithEvents Lb_z_time1 As System.Windows.Forms.Label
    Friend WithEvents Lb_z_S As System.Windows.Forms.Label
    Friend WithEvents Lb_z_N As System.Windows.Forms.Label
    Friend WithEvents Lb_z_L As System.Windows.Forms.Label
    Friend WithEvents Lb_z_Data As System.Windows.Forms.Label
    Friend WithEvents Pb_3 As System.Windows.Forms.PictureBox
    Friend WithEvents Pb_2 As System.Windows.Forms.PictureBox
    Friend WithEvents Pb_1 As System.Windows.Forms.PictureBox
    Friend WithEvents Pb_4 As System.Windows.Forms.PictureBox
    Friend WithEvents Lb_z_Data2 As System.Windows.Forms.Label
    Friend WithEvents Lb_z_H1 As System.Windows.Forms.Label
    Friend WithEvents Pb_R As System.Windows.Forms.PictureBox
    Friend WithEvents Pb_F As System.Windows.Forms.PictureBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Tx_z5 As System.Windows.Forms.TextBox
    Friend WithEvents Lb_z_H2 As System.Windows.Forms.Label
    Friend WithEvents Pb_5 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Pb_FR1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents CB_FR1 As System.Windows.Forms.CheckBox
    Friend WithEvents Lb_FR1 As System.Windows.Forms.Label
    Friend WithEvents Lb_K1_1 As System.Windows.Forms.Label
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Lb_K2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents D2_F As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Lb_DataM As System.Windows.Forms.Label
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Lb_com2 As System.Windows.Forms.Label
    Friend WithEvents Lb_com1 As System.Windows.Forms.Label
    Friend WithEvents Lb_com As System.Windows.Forms.Label
    Friend WithEvents Lb_com3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

End Class
