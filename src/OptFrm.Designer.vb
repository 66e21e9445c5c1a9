<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptFrm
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OptFrm))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Ver = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ScreenCount = New System.Windows.Forms.Label()
        Me.VerMode = New System.Windows.Forms.Label()
        Me.ScreenAreaWH = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NoneRadio = New System.Windows.Forms.RadioButton()
        Me.NightRadio = New System.Windows.Forms.RadioButton()
        Me.SnowRadio = New System.Windows.Forms.RadioButton()
        Me.KouyouRadio = New System.Windows.Forms.RadioButton()
        Me.SummerRadio = New System.Windows.Forms.RadioButton()
        Me.SakuraRadio = New System.Windows.Forms.RadioButton()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.RunningBar = New System.Windows.Forms.TrackBar()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.TiyeCheck = New System.Windows.Forms.CheckBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ScreenAreaXY = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Rump = New System.Windows.Forms.PictureBox()
        Me.Meter002 = New System.Windows.Forms.PictureBox()
        Me.CarName = New System.Windows.Forms.Label()
        Me.CarSelectBar = New System.Windows.Forms.VScrollBar()
        Me.CarSelect = New System.Windows.Forms.PictureBox()
        Me.Meter001 = New System.Windows.Forms.PictureBox()
        Me.Meter004 = New System.Windows.Forms.PictureBox()
        Me.Meter003 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.DrssPath = New System.Windows.Forms.Label()
        Me.Needle001 = New System.Windows.Forms.PictureBox()
        Me.Needle002 = New System.Windows.Forms.PictureBox()
        Me.Needle003 = New System.Windows.Forms.PictureBox()
        Me.Needle004 = New System.Windows.Forms.PictureBox()
        Me.RumpList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RunningBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.Rump, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Meter002, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CarSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Meter001, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Meter004, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Meter003, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Needle001, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Needle002, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Needle003, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Needle004, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(446, 281)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 27)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 21)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 21)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "キャンセル"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(251, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(202, 12)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "ドライビングスクリーンセーバー ～ドラスク～"
        '
        'Ver
        '
        Me.Ver.AutoSize = True
        Me.Ver.Location = New System.Drawing.Point(276, 28)
        Me.Ver.Name = "Ver"
        Me.Ver.Size = New System.Drawing.Size(25, 12)
        Me.Ver.TabIndex = 9
        Me.Ver.Text = "0.00"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(251, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 12)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Ver."
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(580, 257)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ScreenCount)
        Me.TabPage1.Controls.Add(Me.VerMode)
        Me.TabPage1.Controls.Add(Me.ScreenAreaWH)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.ScreenAreaXY)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Ver)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(572, 232)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "メイン"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'ScreenCount
        '
        Me.ScreenCount.AutoSize = True
        Me.ScreenCount.BackColor = System.Drawing.Color.Transparent
        Me.ScreenCount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ScreenCount.Location = New System.Drawing.Point(334, 28)
        Me.ScreenCount.Name = "ScreenCount"
        Me.ScreenCount.Size = New System.Drawing.Size(29, 12)
        Me.ScreenCount.TabIndex = 119
        Me.ScreenCount.Text = "0000"
        '
        'VerMode
        '
        Me.VerMode.AutoSize = True
        Me.VerMode.Location = New System.Drawing.Point(317, 28)
        Me.VerMode.Name = "VerMode"
        Me.VerMode.Size = New System.Drawing.Size(11, 12)
        Me.VerMode.TabIndex = 12
        Me.VerMode.Text = "-"
        '
        'ScreenAreaWH
        '
        Me.ScreenAreaWH.AutoSize = True
        Me.ScreenAreaWH.BackColor = System.Drawing.Color.Transparent
        Me.ScreenAreaWH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ScreenAreaWH.Location = New System.Drawing.Point(430, 28)
        Me.ScreenAreaWH.Name = "ScreenAreaWH"
        Me.ScreenAreaWH.Size = New System.Drawing.Size(55, 12)
        Me.ScreenAreaWH.TabIndex = 118
        Me.ScreenAreaWH.Text = "0000:0000"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.NoneRadio)
        Me.GroupBox1.Controls.Add(Me.NightRadio)
        Me.GroupBox1.Controls.Add(Me.SnowRadio)
        Me.GroupBox1.Controls.Add(Me.KouyouRadio)
        Me.GroupBox1.Controls.Add(Me.SummerRadio)
        Me.GroupBox1.Controls.Add(Me.SakuraRadio)
        Me.GroupBox1.Controls.Add(Me.PictureBox3)
        Me.GroupBox1.Controls.Add(Me.RunningBar)
        Me.GroupBox1.Controls.Add(Me.PictureBox4)
        Me.GroupBox1.Controls.Add(Me.TiyeCheck)
        Me.GroupBox1.Controls.Add(Me.PictureBox5)
        Me.GroupBox1.Location = New System.Drawing.Point(253, 49)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(300, 166)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "オプション"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(259, 137)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(17, 12)
        Me.Label14.TabIndex = 116
        Me.Label14.Text = "夜"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(226, 137)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(17, 12)
        Me.Label12.TabIndex = 115
        Me.Label12.Text = "雪"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(226, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 12)
        Me.Label10.TabIndex = 114
        Me.Label10.Text = "紅葉"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Enabled = False
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(194, 137)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(17, 12)
        Me.Label9.TabIndex = 113
        Me.Label9.Text = "？"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(194, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(17, 12)
        Me.Label8.TabIndex = 112
        Me.Label8.Text = "桜"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NoneRadio
        '
        Me.NoneRadio.AutoSize = True
        Me.NoneRadio.BackColor = System.Drawing.Color.Black
        Me.NoneRadio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.NoneRadio.Location = New System.Drawing.Point(228, 79)
        Me.NoneRadio.Name = "NoneRadio"
        Me.NoneRadio.Size = New System.Drawing.Size(14, 13)
        Me.NoneRadio.TabIndex = 57
        Me.ToolTip1.SetToolTip(Me.NoneRadio, "ノーマルモード")
        Me.NoneRadio.UseVisualStyleBackColor = False
        '
        'NightRadio
        '
        Me.NightRadio.AutoSize = True
        Me.NightRadio.BackColor = System.Drawing.Color.Black
        Me.NightRadio.Location = New System.Drawing.Point(261, 117)
        Me.NightRadio.Name = "NightRadio"
        Me.NightRadio.Size = New System.Drawing.Size(14, 13)
        Me.NightRadio.TabIndex = 55
        Me.ToolTip1.SetToolTip(Me.NightRadio, "夜モード")
        Me.NightRadio.UseVisualStyleBackColor = False
        '
        'SnowRadio
        '
        Me.SnowRadio.AutoSize = True
        Me.SnowRadio.BackColor = System.Drawing.Color.Black
        Me.SnowRadio.Location = New System.Drawing.Point(228, 117)
        Me.SnowRadio.Name = "SnowRadio"
        Me.SnowRadio.Size = New System.Drawing.Size(14, 13)
        Me.SnowRadio.TabIndex = 54
        Me.SnowRadio.TabStop = True
        Me.ToolTip1.SetToolTip(Me.SnowRadio, "雪モード")
        Me.SnowRadio.UseVisualStyleBackColor = False
        '
        'KouyouRadio
        '
        Me.KouyouRadio.AutoSize = True
        Me.KouyouRadio.BackColor = System.Drawing.Color.Black
        Me.KouyouRadio.Location = New System.Drawing.Point(228, 43)
        Me.KouyouRadio.Name = "KouyouRadio"
        Me.KouyouRadio.Size = New System.Drawing.Size(14, 13)
        Me.KouyouRadio.TabIndex = 53
        Me.KouyouRadio.TabStop = True
        Me.ToolTip1.SetToolTip(Me.KouyouRadio, "紅葉モード")
        Me.KouyouRadio.UseVisualStyleBackColor = False
        '
        'SummerRadio
        '
        Me.SummerRadio.AutoSize = True
        Me.SummerRadio.BackColor = System.Drawing.Color.Black
        Me.SummerRadio.Enabled = False
        Me.SummerRadio.Location = New System.Drawing.Point(195, 117)
        Me.SummerRadio.Name = "SummerRadio"
        Me.SummerRadio.Size = New System.Drawing.Size(14, 13)
        Me.SummerRadio.TabIndex = 52
        Me.SummerRadio.UseVisualStyleBackColor = False
        '
        'SakuraRadio
        '
        Me.SakuraRadio.AutoSize = True
        Me.SakuraRadio.BackColor = System.Drawing.Color.Black
        Me.SakuraRadio.Location = New System.Drawing.Point(195, 43)
        Me.SakuraRadio.Name = "SakuraRadio"
        Me.SakuraRadio.Size = New System.Drawing.Size(14, 13)
        Me.SakuraRadio.TabIndex = 51
        Me.SakuraRadio.TabStop = True
        Me.ToolTip1.SetToolTip(Me.SakuraRadio, "桜モード")
        Me.SakuraRadio.UseVisualStyleBackColor = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(21, 72)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(132, 12)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 49
        Me.PictureBox3.TabStop = False
        '
        'RunningBar
        '
        Me.RunningBar.Location = New System.Drawing.Point(21, 39)
        Me.RunningBar.Maximum = 2
        Me.RunningBar.Minimum = 1
        Me.RunningBar.Name = "RunningBar"
        Me.RunningBar.Size = New System.Drawing.Size(132, 45)
        Me.RunningBar.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.RunningBar, "走行台数")
        Me.RunningBar.Value = 1
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(21, 17)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(132, 21)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 50
        Me.PictureBox4.TabStop = False
        '
        'TiyeCheck
        '
        Me.TiyeCheck.AutoSize = True
        Me.TiyeCheck.Image = CType(resources.GetObject("TiyeCheck.Image"), System.Drawing.Image)
        Me.TiyeCheck.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TiyeCheck.Location = New System.Drawing.Point(21, 101)
        Me.TiyeCheck.Name = "TiyeCheck"
        Me.TiyeCheck.Size = New System.Drawing.Size(63, 48)
        Me.TiyeCheck.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.TiyeCheck, "タイヤ跡")
        Me.TiyeCheck.UseVisualStyleBackColor = True
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(179, 17)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(111, 140)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 56
        Me.PictureBox5.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(307, 28)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(11, 12)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = "/"
        '
        'ScreenAreaXY
        '
        Me.ScreenAreaXY.AutoSize = True
        Me.ScreenAreaXY.BackColor = System.Drawing.Color.Transparent
        Me.ScreenAreaXY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ScreenAreaXY.Location = New System.Drawing.Point(369, 28)
        Me.ScreenAreaXY.Name = "ScreenAreaXY"
        Me.ScreenAreaXY.Size = New System.Drawing.Size(55, 12)
        Me.ScreenAreaXY.TabIndex = 116
        Me.ScreenAreaXY.Text = "0000:0000"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(7, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(220, 220)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Rump)
        Me.TabPage2.Controls.Add(Me.Meter002)
        Me.TabPage2.Controls.Add(Me.CarName)
        Me.TabPage2.Controls.Add(Me.CarSelectBar)
        Me.TabPage2.Controls.Add(Me.CarSelect)
        Me.TabPage2.Controls.Add(Me.Meter001)
        Me.TabPage2.Controls.Add(Me.Meter004)
        Me.TabPage2.Controls.Add(Me.Meter003)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(572, 232)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "ガレージ"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Rump
        '
        Me.Rump.Image = CType(resources.GetObject("Rump.Image"), System.Drawing.Image)
        Me.Rump.Location = New System.Drawing.Point(266, 58)
        Me.Rump.Name = "Rump"
        Me.Rump.Size = New System.Drawing.Size(50, 50)
        Me.Rump.TabIndex = 112
        Me.Rump.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Rump, "モニタ数")
        '
        'Meter002
        '
        Me.Meter002.BackgroundImage = CType(resources.GetObject("Meter002.BackgroundImage"), System.Drawing.Image)
        Me.Meter002.Location = New System.Drawing.Point(251, 114)
        Me.Meter002.Name = "Meter002"
        Me.Meter002.Size = New System.Drawing.Size(80, 80)
        Me.Meter002.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Meter002.TabIndex = 109
        Me.Meter002.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Meter002, "？？？")
        '
        'CarName
        '
        Me.CarName.AutoSize = True
        Me.CarName.BackColor = System.Drawing.Color.Black
        Me.CarName.ForeColor = System.Drawing.Color.White
        Me.CarName.Location = New System.Drawing.Point(13, 207)
        Me.CarName.Name = "CarName"
        Me.CarName.Size = New System.Drawing.Size(23, 12)
        Me.CarName.TabIndex = 99
        Me.CarName.Text = "---"
        '
        'CarSelectBar
        '
        Me.CarSelectBar.LargeChange = 1
        Me.CarSelectBar.Location = New System.Drawing.Point(229, 6)
        Me.CarSelectBar.Maximum = 5
        Me.CarSelectBar.Minimum = 1
        Me.CarSelectBar.Name = "CarSelectBar"
        Me.CarSelectBar.Size = New System.Drawing.Size(17, 220)
        Me.CarSelectBar.TabIndex = 88
        Me.CarSelectBar.Value = 1
        '
        'CarSelect
        '
        Me.CarSelect.BackColor = System.Drawing.Color.Black
        Me.CarSelect.Location = New System.Drawing.Point(6, 6)
        Me.CarSelect.Name = "CarSelect"
        Me.CarSelect.Size = New System.Drawing.Size(220, 220)
        Me.CarSelect.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.CarSelect.TabIndex = 1
        Me.CarSelect.TabStop = False
        '
        'Meter001
        '
        Me.Meter001.BackgroundImage = CType(resources.GetObject("Meter001.BackgroundImage"), System.Drawing.Image)
        Me.Meter001.Location = New System.Drawing.Point(333, 44)
        Me.Meter001.Name = "Meter001"
        Me.Meter001.Size = New System.Drawing.Size(150, 150)
        Me.Meter001.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Meter001.TabIndex = 108
        Me.Meter001.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Meter001, "愛着度" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ドリフト頻度が上がります。")
        '
        'Meter004
        '
        Me.Meter004.BackgroundImage = CType(resources.GetObject("Meter004.BackgroundImage"), System.Drawing.Image)
        Me.Meter004.Location = New System.Drawing.Point(519, 114)
        Me.Meter004.Name = "Meter004"
        Me.Meter004.Size = New System.Drawing.Size(80, 80)
        Me.Meter004.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Meter004.TabIndex = 111
        Me.Meter004.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Meter004, "痛み度" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "グリップが下がります。")
        '
        'Meter003
        '
        Me.Meter003.BackgroundImage = CType(resources.GetObject("Meter003.BackgroundImage"), System.Drawing.Image)
        Me.Meter003.Location = New System.Drawing.Point(454, 114)
        Me.Meter003.Name = "Meter003"
        Me.Meter003.Size = New System.Drawing.Size(80, 80)
        Me.Meter003.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Meter003.TabIndex = 110
        Me.Meter003.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Meter003, "汚れ度" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "車が透けてきます。")
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(257, 275)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox2.TabIndex = 112
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 10
        '
        'DrssPath
        '
        Me.DrssPath.AutoSize = True
        Me.DrssPath.Location = New System.Drawing.Point(14, 272)
        Me.DrssPath.Name = "DrssPath"
        Me.DrssPath.Size = New System.Drawing.Size(69, 12)
        Me.DrssPath.TabIndex = 113
        Me.DrssPath.Text = "DRSS PATH"
        Me.DrssPath.Visible = False
        '
        'Needle001
        '
        Me.Needle001.Image = CType(resources.GetObject("Needle001.Image"), System.Drawing.Image)
        Me.Needle001.Location = New System.Drawing.Point(89, 275)
        Me.Needle001.Name = "Needle001"
        Me.Needle001.Size = New System.Drawing.Size(32, 32)
        Me.Needle001.TabIndex = 119
        Me.Needle001.TabStop = False
        Me.Needle001.Visible = False
        '
        'Needle002
        '
        Me.Needle002.Image = CType(resources.GetObject("Needle002.Image"), System.Drawing.Image)
        Me.Needle002.Location = New System.Drawing.Point(127, 275)
        Me.Needle002.Name = "Needle002"
        Me.Needle002.Size = New System.Drawing.Size(32, 32)
        Me.Needle002.TabIndex = 120
        Me.Needle002.TabStop = False
        Me.Needle002.Visible = False
        '
        'Needle003
        '
        Me.Needle003.Image = CType(resources.GetObject("Needle003.Image"), System.Drawing.Image)
        Me.Needle003.Location = New System.Drawing.Point(165, 275)
        Me.Needle003.Name = "Needle003"
        Me.Needle003.Size = New System.Drawing.Size(32, 32)
        Me.Needle003.TabIndex = 121
        Me.Needle003.TabStop = False
        Me.Needle003.Visible = False
        '
        'Needle004
        '
        Me.Needle004.Image = CType(resources.GetObject("Needle004.Image"), System.Drawing.Image)
        Me.Needle004.Location = New System.Drawing.Point(203, 275)
        Me.Needle004.Name = "Needle004"
        Me.Needle004.Size = New System.Drawing.Size(32, 32)
        Me.Needle004.TabIndex = 122
        Me.Needle004.TabStop = False
        Me.Needle004.Visible = False
        '
        'RumpList
        '
        Me.RumpList.ImageStream = CType(resources.GetObject("RumpList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.RumpList.TransparentColor = System.Drawing.Color.Transparent
        Me.RumpList.Images.SetKeyName(0, "rump000.gif")
        Me.RumpList.Images.SetKeyName(1, "rump001.gif")
        Me.RumpList.Images.SetKeyName(2, "rump002.gif")
        Me.RumpList.Images.SetKeyName(3, "rump003.gif")
        Me.RumpList.Images.SetKeyName(4, "rump004.gif")
        Me.RumpList.Images.SetKeyName(5, "rump005.gif")
        '
        'OptFrm
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(604, 319)
        Me.Controls.Add(Me.Needle004)
        Me.Controls.Add(Me.Needle003)
        Me.Controls.Add(Me.Needle002)
        Me.Controls.Add(Me.Needle001)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.DrssPath)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "OptFrm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DRSS設定"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RunningBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.Rump, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Meter002, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CarSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Meter001, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Meter004, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Meter003, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Needle001, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Needle002, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Needle003, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Needle004, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Ver As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CarSelect As System.Windows.Forms.PictureBox
    Friend WithEvents CarSelectBar As System.Windows.Forms.VScrollBar
    Friend WithEvents CarName As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents VerMode As System.Windows.Forms.Label
    Friend WithEvents DrssPath As System.Windows.Forms.Label
    Friend WithEvents ScreenAreaXY As System.Windows.Forms.Label
    Friend WithEvents ScreenAreaWH As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents NoneRadio As System.Windows.Forms.RadioButton
    Friend WithEvents NightRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SnowRadio As System.Windows.Forms.RadioButton
    Friend WithEvents KouyouRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SummerRadio As System.Windows.Forms.RadioButton
    Friend WithEvents SakuraRadio As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents RunningBar As System.Windows.Forms.TrackBar
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents TiyeCheck As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Meter001 As System.Windows.Forms.PictureBox
    Friend WithEvents Needle001 As System.Windows.Forms.PictureBox
    Friend WithEvents Meter002 As System.Windows.Forms.PictureBox
    Friend WithEvents Needle002 As System.Windows.Forms.PictureBox
    Friend WithEvents Meter004 As System.Windows.Forms.PictureBox
    Friend WithEvents Meter003 As System.Windows.Forms.PictureBox
    Friend WithEvents Needle003 As System.Windows.Forms.PictureBox
    Friend WithEvents Needle004 As System.Windows.Forms.PictureBox
    Friend WithEvents ScreenCount As System.Windows.Forms.Label
    Friend WithEvents Rump As System.Windows.Forms.PictureBox
    Friend WithEvents RumpList As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
