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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.SWB1 = New System.Windows.Forms.Button()
        Me.SWB2 = New System.Windows.Forms.Button()
        Me.SWB3 = New System.Windows.Forms.Button()
        Me.SWB4 = New System.Windows.Forms.Button()
        Me.SWB5 = New System.Windows.Forms.Button()
        Me.SWB6 = New System.Windows.Forms.Button()
        Me.SWB7 = New System.Windows.Forms.Button()
        Me.SWB8 = New System.Windows.Forms.Button()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.USA_TXT = New System.Windows.Forms.Label()
        Me.GMT_TXT = New System.Windows.Forms.Label()
        Me.But_OnOff = New System.Windows.Forms.Button()
        Me.USA = New System.Windows.Forms.Label()
        Me.GMT = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.But_R = New System.Windows.Forms.Button()
        Me.But_STP = New System.Windows.Forms.Button()
        Me.But_L = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.SWA8 = New System.Windows.Forms.Button()
        Me.SWA7 = New System.Windows.Forms.Button()
        Me.SWA6 = New System.Windows.Forms.Button()
        Me.SWA5 = New System.Windows.Forms.Button()
        Me.SWA4 = New System.Windows.Forms.Button()
        Me.SWA3 = New System.Windows.Forms.Button()
        Me.SWA2 = New System.Windows.Forms.Button()
        Me.SWA1 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.But_Location = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.SW_Option = New System.Windows.Forms.CheckBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.JF1UVJ = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.JA4BUA = New System.Windows.Forms.Button()
        Me.MITATIA = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TimeOnOff = New System.Windows.Forms.CheckBox()
        Me.JST = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.JST_TXT = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(12, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "設定角度 = "
        Me.ToolTip1.SetToolTip(Me.Label2, "コントローラへの指示角度です。")
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabControl1.HotTrack = True
        Me.TabControl1.Location = New System.Drawing.Point(5, 44)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(335, 522)
        Me.TabControl1.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.TabControl1, "コントローラの各スイッチをＯＮ・ＯＦＦします。")
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.NumericUpDown1)
        Me.TabPage1.Controls.Add(Me.USA_TXT)
        Me.TabPage1.Controls.Add(Me.GMT_TXT)
        Me.TabPage1.Controls.Add(Me.But_OnOff)
        Me.TabPage1.Controls.Add(Me.USA)
        Me.TabPage1.Controls.Add(Me.GMT)
        Me.TabPage1.Controls.Add(Me.ComboBox1)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.But_R)
        Me.TabPage1.Controls.Add(Me.But_STP)
        Me.TabPage1.Controls.Add(Me.But_L)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(327, 492)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "　Ｒ　Ｔ　Ｃ　"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox4.Controls.Add(Me.FlowLayoutPanel1)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox4.Location = New System.Drawing.Point(3, 380)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(321, 109)
        Me.GroupBox4.TabIndex = 11
        Me.GroupBox4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox4, "コントローラの各スイッチをＯＮ・ＯＦＦします。")
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoScrollMargin = New System.Drawing.Size(10, 10)
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowLayoutPanel1.Controls.Add(Me.SWB1)
        Me.FlowLayoutPanel1.Controls.Add(Me.SWB2)
        Me.FlowLayoutPanel1.Controls.Add(Me.SWB3)
        Me.FlowLayoutPanel1.Controls.Add(Me.SWB4)
        Me.FlowLayoutPanel1.Controls.Add(Me.SWB5)
        Me.FlowLayoutPanel1.Controls.Add(Me.SWB6)
        Me.FlowLayoutPanel1.Controls.Add(Me.SWB7)
        Me.FlowLayoutPanel1.Controls.Add(Me.SWB8)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 20)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(315, 86)
        Me.FlowLayoutPanel1.TabIndex = 8
        '
        'SWB1
        '
        Me.SWB1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.SWB1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SWB1.Location = New System.Drawing.Point(3, 3)
        Me.SWB1.Name = "SWB1"
        Me.SWB1.Size = New System.Drawing.Size(57, 37)
        Me.SWB1.TabIndex = 1
        Me.SWB1.Text = "0123456789012"
        Me.SWB1.UseVisualStyleBackColor = False
        '
        'SWB2
        '
        Me.SWB2.Location = New System.Drawing.Point(66, 3)
        Me.SWB2.Name = "SWB2"
        Me.SWB2.Size = New System.Drawing.Size(57, 37)
        Me.SWB2.TabIndex = 2
        Me.SWB2.Text = "SW2"
        Me.SWB2.UseVisualStyleBackColor = True
        '
        'SWB3
        '
        Me.SWB3.Location = New System.Drawing.Point(129, 3)
        Me.SWB3.Name = "SWB3"
        Me.SWB3.Size = New System.Drawing.Size(57, 37)
        Me.SWB3.TabIndex = 3
        Me.SWB3.Text = "SW3"
        Me.SWB3.UseVisualStyleBackColor = True
        '
        'SWB4
        '
        Me.SWB4.Location = New System.Drawing.Point(192, 3)
        Me.SWB4.Name = "SWB4"
        Me.SWB4.Size = New System.Drawing.Size(57, 37)
        Me.SWB4.TabIndex = 4
        Me.SWB4.Text = "SW4"
        Me.SWB4.UseVisualStyleBackColor = True
        '
        'SWB5
        '
        Me.SWB5.Location = New System.Drawing.Point(255, 3)
        Me.SWB5.Name = "SWB5"
        Me.SWB5.Size = New System.Drawing.Size(57, 37)
        Me.SWB5.TabIndex = 5
        Me.SWB5.Text = "SW5"
        Me.SWB5.UseVisualStyleBackColor = True
        '
        'SWB6
        '
        Me.SWB6.Location = New System.Drawing.Point(3, 46)
        Me.SWB6.Name = "SWB6"
        Me.SWB6.Size = New System.Drawing.Size(57, 37)
        Me.SWB6.TabIndex = 6
        Me.SWB6.Text = "SW6"
        Me.SWB6.UseVisualStyleBackColor = True
        '
        'SWB7
        '
        Me.SWB7.Location = New System.Drawing.Point(66, 46)
        Me.SWB7.Name = "SWB7"
        Me.SWB7.Size = New System.Drawing.Size(57, 37)
        Me.SWB7.TabIndex = 7
        Me.SWB7.Text = "SW7"
        Me.SWB7.UseVisualStyleBackColor = True
        '
        'SWB8
        '
        Me.SWB8.Location = New System.Drawing.Point(129, 46)
        Me.SWB8.Name = "SWB8"
        Me.SWB8.Size = New System.Drawing.Size(57, 37)
        Me.SWB8.TabIndex = 8
        Me.SWB8.Text = "SW8"
        Me.SWB8.UseVisualStyleBackColor = True
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.NumericUpDown1.Location = New System.Drawing.Point(8, 45)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(42, 23)
        Me.NumericUpDown1.TabIndex = 16
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NumericUpDown1, "画像の大きさを設定します。（小）1 ⇔ 5（大）")
        Me.NumericUpDown1.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'USA_TXT
        '
        Me.USA_TXT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.USA_TXT.AutoSize = True
        Me.USA_TXT.BackColor = System.Drawing.Color.Blue
        Me.USA_TXT.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.USA_TXT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.USA_TXT.Location = New System.Drawing.Point(289, 96)
        Me.USA_TXT.Name = "USA_TXT"
        Me.USA_TXT.Size = New System.Drawing.Size(29, 11)
        Me.USA_TXT.TabIndex = 15
        Me.USA_TXT.Text = "USA"
        '
        'GMT_TXT
        '
        Me.GMT_TXT.AutoSize = True
        Me.GMT_TXT.BackColor = System.Drawing.Color.Blue
        Me.GMT_TXT.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GMT_TXT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GMT_TXT.Location = New System.Drawing.Point(10, 96)
        Me.GMT_TXT.Name = "GMT_TXT"
        Me.GMT_TXT.Size = New System.Drawing.Size(29, 11)
        Me.GMT_TXT.TabIndex = 14
        Me.GMT_TXT.Text = "GMT"
        '
        'But_OnOff
        '
        Me.But_OnOff.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.But_OnOff.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.But_OnOff.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.But_OnOff.FlatAppearance.BorderSize = 3
        Me.But_OnOff.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.But_OnOff.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.But_OnOff.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.But_OnOff.ForeColor = System.Drawing.Color.Black
        Me.But_OnOff.Location = New System.Drawing.Point(256, 44)
        Me.But_OnOff.Name = "But_OnOff"
        Me.But_OnOff.Size = New System.Drawing.Size(69, 25)
        Me.But_OnOff.TabIndex = 4
        Me.But_OnOff.Text = "OnOff"
        Me.ToolTip1.SetToolTip(Me.But_OnOff, "接続招待の表示です。（コムポートへの接続をＯＮ・ＯＦＦします。）")
        Me.But_OnOff.UseVisualStyleBackColor = False
        '
        'USA
        '
        Me.USA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.USA.AutoSize = True
        Me.USA.BackColor = System.Drawing.Color.Blue
        Me.USA.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.USA.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.USA.Location = New System.Drawing.Point(246, 79)
        Me.USA.Name = "USA"
        Me.USA.Size = New System.Drawing.Size(41, 16)
        Me.USA.TabIndex = 13
        Me.USA.Text = "USA"
        '
        'GMT
        '
        Me.GMT.AutoSize = True
        Me.GMT.BackColor = System.Drawing.Color.Blue
        Me.GMT.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GMT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GMT.Location = New System.Drawing.Point(8, 79)
        Me.GMT.Name = "GMT"
        Me.GMT.Size = New System.Drawing.Size(43, 16)
        Me.GMT.TabIndex = 12
        Me.GMT.Text = "GMT"
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ComboBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"WORLD1.bmp", "WORLD2.bmp", "WORLD3.bmp", "WORLD4.bmp", "WORLD5.bmp"})
        Me.ComboBox1.Location = New System.Drawing.Point(52, 47)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(86, 21)
        Me.ComboBox1.TabIndex = 8
        Me.ComboBox1.Text = "地図選択"
        Me.ToolTip1.SetToolTip(Me.ComboBox1, "地図（画像）を選択してください。")
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.GALTEVIO.My.Resources.Resources.WORLD1
        Me.PictureBox1.Location = New System.Drawing.Point(6, 74)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(300, 300)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(202, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 24)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "000"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Label1, "ローテーターの角度を表示します。")
        '
        'But_R
        '
        Me.But_R.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.But_R.Image = Global.GALTEVIO.My.Resources.Resources.arw08rt
        Me.But_R.Location = New System.Drawing.Point(136, 12)
        Me.But_R.Name = "But_R"
        Me.But_R.Size = New System.Drawing.Size(59, 30)
        Me.But_R.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.But_R, "右179度まで連続回転をします。「■」ボタンでストップします。")
        Me.But_R.UseVisualStyleBackColor = False
        '
        'But_STP
        '
        Me.But_STP.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.But_STP.Image = Global.GALTEVIO.My.Resources.Resources.stp
        Me.But_STP.Location = New System.Drawing.Point(71, 11)
        Me.But_STP.Name = "But_STP"
        Me.But_STP.Size = New System.Drawing.Size(59, 30)
        Me.But_STP.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.But_STP, "回転動作をストップします。")
        Me.But_STP.UseVisualStyleBackColor = False
        '
        'But_L
        '
        Me.But_L.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.But_L.Image = Global.GALTEVIO.My.Resources.Resources.arw08lt
        Me.But_L.Location = New System.Drawing.Point(7, 12)
        Me.But_L.Name = "But_L"
        Me.But_L.Size = New System.Drawing.Size(59, 30)
        Me.But_L.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.But_L, "左184度まで連続回転をします。「■」ボタンでストップします。")
        Me.But_L.UseVisualStyleBackColor = False
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(327, 492)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = " 環境設定 "
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 440)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(320, 39)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "15/06/08 VUP はBGARTC マニアルの「SW名の変更方法」" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "はマニアルの「5/9ページ」をご覧になっ" & _
    "てください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "各ボタンクリック状態を自動保存するようにしました。"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox3.Controls.Add(Me.SWA8)
        Me.GroupBox3.Controls.Add(Me.SWA7)
        Me.GroupBox3.Controls.Add(Me.SWA6)
        Me.GroupBox3.Controls.Add(Me.SWA5)
        Me.GroupBox3.Controls.Add(Me.SWA4)
        Me.GroupBox3.Controls.Add(Me.SWA3)
        Me.GroupBox3.Controls.Add(Me.SWA2)
        Me.GroupBox3.Controls.Add(Me.SWA1)
        Me.GroupBox3.Location = New System.Drawing.Point(4, 319)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(321, 109)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "ﾛｰﾃｰﾀｰｵﾌﾟｼｮﾝ ｽｲｯﾁ"
        '
        'SWA8
        '
        Me.SWA8.Location = New System.Drawing.Point(248, 64)
        Me.SWA8.Name = "SWA8"
        Me.SWA8.Size = New System.Drawing.Size(58, 37)
        Me.SWA8.TabIndex = 7
        Me.SWA8.Text = "SW8"
        Me.SWA8.UseVisualStyleBackColor = True
        '
        'SWA7
        '
        Me.SWA7.Location = New System.Drawing.Point(171, 64)
        Me.SWA7.Name = "SWA7"
        Me.SWA7.Size = New System.Drawing.Size(58, 37)
        Me.SWA7.TabIndex = 6
        Me.SWA7.Text = "SW7"
        Me.SWA7.UseVisualStyleBackColor = True
        '
        'SWA6
        '
        Me.SWA6.Location = New System.Drawing.Point(94, 64)
        Me.SWA6.Name = "SWA6"
        Me.SWA6.Size = New System.Drawing.Size(58, 37)
        Me.SWA6.TabIndex = 5
        Me.SWA6.Text = "SW6"
        Me.SWA6.UseVisualStyleBackColor = True
        '
        'SWA5
        '
        Me.SWA5.Location = New System.Drawing.Point(17, 64)
        Me.SWA5.Name = "SWA5"
        Me.SWA5.Size = New System.Drawing.Size(58, 37)
        Me.SWA5.TabIndex = 4
        Me.SWA5.Text = "SW5"
        Me.SWA5.UseVisualStyleBackColor = True
        '
        'SWA4
        '
        Me.SWA4.Location = New System.Drawing.Point(248, 21)
        Me.SWA4.Name = "SWA4"
        Me.SWA4.Size = New System.Drawing.Size(58, 37)
        Me.SWA4.TabIndex = 3
        Me.SWA4.Text = "SW4"
        Me.SWA4.UseVisualStyleBackColor = True
        '
        'SWA3
        '
        Me.SWA3.Location = New System.Drawing.Point(171, 23)
        Me.SWA3.Name = "SWA3"
        Me.SWA3.Size = New System.Drawing.Size(58, 37)
        Me.SWA3.TabIndex = 2
        Me.SWA3.Text = "SW3"
        Me.SWA3.UseVisualStyleBackColor = True
        '
        'SWA2
        '
        Me.SWA2.Location = New System.Drawing.Point(94, 23)
        Me.SWA2.Name = "SWA2"
        Me.SWA2.Size = New System.Drawing.Size(58, 37)
        Me.SWA2.TabIndex = 1
        Me.SWA2.Text = "SW2"
        Me.SWA2.UseVisualStyleBackColor = True
        '
        'SWA1
        '
        Me.SWA1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SWA1.Location = New System.Drawing.Point(17, 23)
        Me.SWA1.Name = "SWA1"
        Me.SWA1.Size = New System.Drawing.Size(58, 37)
        Me.SWA1.TabIndex = 0
        Me.SWA1.Text = "1234567890"
        Me.SWA1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Button8)
        Me.GroupBox2.Controls.Add(Me.TextBox4)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 259)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(318, 53)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ﾛｰﾃｰﾀｰ設定"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(13, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "ｺﾏﾝﾄﾞ入力"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(209, 18)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(95, 25)
        Me.Button8.TabIndex = 1
        Me.Button8.Text = "ﾃﾞｰﾀ送信"
        Me.ToolTip1.SetToolTip(Me.Button8, "コマント゛をコントローラへ送信します。")
        Me.Button8.UseVisualStyleBackColor = True
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(97, 20)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(102, 23)
        Me.TextBox4.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.TextBox4, "コントローラへのコマンド（「V」等）を入力してデータ送信ボタンを押してください。「Enter」は自動" & _
        "で付加されますので入力不要です。")
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.But_Location)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.ComboBox2)
        Me.GroupBox1.Controls.Add(Me.TextBox3)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.SW_Option)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(314, 244)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "環境設定"
        '
        'But_Location
        '
        Me.But_Location.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.But_Location.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.But_Location.Location = New System.Drawing.Point(6, 195)
        Me.But_Location.Name = "But_Location"
        Me.But_Location.Size = New System.Drawing.Size(190, 22)
        Me.But_Location.TabIndex = 16
        Me.But_Location.Text = "現在の画面位置登録"
        Me.ToolTip1.SetToolTip(Me.But_Location, "現在の表示位置の登録" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　現在の表示のＢＧＡＲ" & _
    "ＴＣの位置を登録します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　次回の初期起動時からは、この設定位置に表示されます。")
        Me.But_Location.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(12, 29)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(296, 32)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "FolderName"
        Me.ToolTip1.SetToolTip(Me.Label12, "環境設定のある位置のフォルダー名です。（参考）")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ 明朝", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(217, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "ﾎﾟｰﾄNo　　ﾎﾞｰﾚｲﾄ等  　 　ｵﾌｾｯﾄ"
        '
        'ComboBox2
        '
        Me.ComboBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ComboBox2.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(7, 117)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(104, 20)
        Me.ComboBox2.TabIndex = 9
        Me.ComboBox2.Text = "有効ﾎﾟｰﾄ確認"
        Me.ToolTip1.SetToolTip(Me.ComboBox2, "表示された有効ポートをクリックするとポート欄に取り込まれます。")
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox3.Location = New System.Drawing.Point(183, 77)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(42, 23)
        Me.TextBox3.TabIndex = 6
        Me.TextBox3.Text = "0"
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBox3, "アンテナのずれが有る場合に設定します。標準値は「0」")
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(68, 77)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(96, 23)
        Me.TextBox2.TabIndex = 5
        Me.TextBox2.Text = "9600,N,8,1"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBox2, "通常は設定値で使用してください。（変更も可能です）　標準値は「9600,N,8,1」" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　※　変更時はＢＧＡＲＴＣを再起動してください。")
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox1.Location = New System.Drawing.Point(7, 77)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(42, 23)
        Me.TextBox1.TabIndex = 4
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.TextBox1, "ＣＯＭポートを設定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　※　変更時はＢＧＡＲＴＣを再起動してください。")
        '
        'SW_Option
        '
        Me.SW_Option.AutoSize = True
        Me.SW_Option.Location = New System.Drawing.Point(7, 155)
        Me.SW_Option.Name = "SW_Option"
        Me.SW_Option.Size = New System.Drawing.Size(102, 20)
        Me.SW_Option.TabIndex = 3
        Me.SW_Option.Text = "ｽｲｯﾁ表示"
        Me.ToolTip1.SetToolTip(Me.SW_Option, "チェックを入れると「ＲＴＣ」欄にローテーターオプションを表示します。")
        Me.SW_Option.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabPage3.Controls.Add(Me.Label13)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.JF1UVJ)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.JA4BUA)
        Me.TabPage3.Controls.Add(Me.MITATIA)
        Me.TabPage3.Controls.Add(Me.Button10)
        Me.TabPage3.Controls.Add(Me.Button9)
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(327, 492)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = " HLP"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(16, 333)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(297, 68)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "ＢＧＡＲＴＣの内、ＶＢ６で作成した次のバージョンは廃版となりました。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
    "・　「ＢＧＡＲＴＣ＿Ｊ（ＪＡ用）」、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "・　「ＢＧＡＲＴＣ＿Ｅ（ＤＸ）」" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
    "利用可能な方のみ利用してください。"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(20, 128)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(293, 89)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "　今後の開発はネットフレームワークを用いてバージョンアッフ゜を行っていきますので" & _
    "了解願います。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　次のＥＤＸＧ" & _
    "ホームページにアマチュア無線業務日誌「ＢＧＡＬＯＧ」（フリーソフト）の説明も有りますので使用を希望される方は連絡願います。"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(251, 469)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 11)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "By　JA０ZZZ"
        '
        'JF1UVJ
        '
        Me.JF1UVJ.Location = New System.Drawing.Point(23, 290)
        Me.JF1UVJ.Name = "JF1UVJ"
        Me.JF1UVJ.Size = New System.Drawing.Size(283, 28)
        Me.JF1UVJ.TabIndex = 13
        Me.JF1UVJ.Text = "JA0XXX　ホームページ"
        Me.ToolTip1.SetToolTip(Me.JF1UVJ, "完成品コントローラを求めたい方はこちらです。")
        Me.JF1UVJ.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(27, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(210, 16)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "ＢＧＡＲＴＣ　Ver = 2015/07/31"
        '
        'JA4BUA
        '
        Me.JA4BUA.Location = New System.Drawing.Point(23, 256)
        Me.JA4BUA.Name = "JA4BUA"
        Me.JA4BUA.Size = New System.Drawing.Size(283, 28)
        Me.JA4BUA.TabIndex = 3
        Me.JA4BUA.Text = "JA0YYY　ホームページ"
        Me.ToolTip1.SetToolTip(Me.JA4BUA, "コントローラを自分で組み立てたい方はこちらです。")
        Me.JA4BUA.UseVisualStyleBackColor = True
        '
        'MITATIA
        '
        Me.MITATIA.Location = New System.Drawing.Point(23, 222)
        Me.MITATIA.Name = "MITATIA"
        Me.MITATIA.Size = New System.Drawing.Size(283, 28)
        Me.MITATIA.TabIndex = 2
        Me.MITATIA.Text = "ＥＤＸＧ　ホームページ"
        Me.ToolTip1.SetToolTip(Me.MITATIA, "ＥＤＸＧ、ＢＧＡＬＯＧ、等ＪＡ０ＺＺＺ作成のホームページです。")
        Me.MITATIA.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(23, 86)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(283, 28)
        Me.Button10.TabIndex = 1
        Me.Button10.Text = "GALTEVIO バージョンアップ確認"
        Me.ToolTip1.SetToolTip(Me.Button10, "ダウンロードページを表示します。（上記の日付より新しい日付の「GALTEVIO_VUP」が有ればダウンロードして解凍" & _
        "後、必要ファイルを上書きして差し替えてください。）")
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(23, 52)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(283, 28)
        Me.Button9.TabIndex = 0
        Me.Button9.Text = "ＢＧＡＲＴＣ マニアル"
        Me.ToolTip1.SetToolTip(Me.Button9, "インターネット経由でマニアルを表示します。")
        Me.Button9.UseVisualStyleBackColor = True
        '
        'SerialPort1
        '
        Me.SerialPort1.DtrEnable = True
        Me.SerialPort1.RtsEnable = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(12, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 12)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Label3"
        Me.ToolTip1.SetToolTip(Me.Label3, "接続状態等のメッセージを表示します。")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(89, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 12)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Label5"
        Me.ToolTip1.SetToolTip(Me.Label5, "コントローラへの指示角度です。")
        '
        'TimeOnOff
        '
        Me.TimeOnOff.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TimeOnOff.AutoSize = True
        Me.TimeOnOff.Checked = True
        Me.TimeOnOff.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TimeOnOff.Location = New System.Drawing.Point(325, 3)
        Me.TimeOnOff.Name = "TimeOnOff"
        Me.TimeOnOff.Size = New System.Drawing.Size(15, 14)
        Me.TimeOnOff.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.TimeOnOff, "レ = 時間を表示、　□ = 表示")
        Me.TimeOnOff.UseVisualStyleBackColor = True
        '
        'JST
        '
        Me.JST.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.JST.AutoSize = True
        Me.JST.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.JST.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.JST.Location = New System.Drawing.Point(226, 19)
        Me.JST.Name = "JST"
        Me.JST.Size = New System.Drawing.Size(96, 19)
        Me.JST.TabIndex = 6
        Me.JST.Text = "JST_TIME"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'JST_TXT
        '
        Me.JST_TXT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.JST_TXT.AutoSize = True
        Me.JST_TXT.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.JST_TXT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.JST_TXT.Location = New System.Drawing.Point(227, 4)
        Me.JST_TXT.Name = "JST_TXT"
        Me.JST_TXT.Size = New System.Drawing.Size(33, 13)
        Me.JST_TXT.TabIndex = 7
        Me.JST_TXT.Text = "JST"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(344, 571)
        Me.Controls.Add(Me.TimeOnOff)
        Me.Controls.Add(Me.JST_TXT)
        Me.Controls.Add(Me.JST)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "GALTEVIO"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents But_R As System.Windows.Forms.Button
    Friend WithEvents But_STP As System.Windows.Forms.Button
    Friend WithEvents But_L As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents But_OnOff As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents SW_Option As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents SWA8 As System.Windows.Forms.Button
    Friend WithEvents SWA7 As System.Windows.Forms.Button
    Friend WithEvents SWA6 As System.Windows.Forms.Button
    Friend WithEvents SWA5 As System.Windows.Forms.Button
    Friend WithEvents SWA4 As System.Windows.Forms.Button
    Friend WithEvents SWA3 As System.Windows.Forms.Button
    Friend WithEvents SWA2 As System.Windows.Forms.Button
    Friend WithEvents SWA1 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents MITATIA As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents JA4BUA As System.Windows.Forms.Button
    Friend WithEvents JF1UVJ As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents JST As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents GMT As System.Windows.Forms.Label
    Friend WithEvents JST_TXT As System.Windows.Forms.Label
    Friend WithEvents USA As System.Windows.Forms.Label
    Friend WithEvents USA_TXT As System.Windows.Forms.Label
    Friend WithEvents GMT_TXT As System.Windows.Forms.Label
    Friend WithEvents TimeOnOff As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents SWB1 As System.Windows.Forms.Button
    Friend WithEvents SWB2 As System.Windows.Forms.Button
    Friend WithEvents SWB3 As System.Windows.Forms.Button
    Friend WithEvents SWB4 As System.Windows.Forms.Button
    Friend WithEvents SWB5 As System.Windows.Forms.Button
    Friend WithEvents SWB6 As System.Windows.Forms.Button
    Friend WithEvents SWB7 As System.Windows.Forms.Button
    Friend WithEvents SWB8 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents But_Location As System.Windows.Forms.Button

End Class
