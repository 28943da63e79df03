<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするため dispose をオーバーライドします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmb_hzai = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txt_hukasa = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txt_pich1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_tool = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmb_mneji = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Radiotu = New System.Windows.Forms.RadioButton()
        Me.Radiotm = New System.Windows.Forms.RadioButton()
        Me.Radiots = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txt_ae2 = New System.Windows.Forms.TextBox()
        Me.txt_fz2 = New System.Windows.Forms.TextBox()
        Me.txt_kaisu2 = New System.Windows.Forms.TextBox()
        Me.txt_vf2 = New System.Windows.Forms.TextBox()
        Me.txt_rpm2 = New System.Windows.Forms.TextBox()
        Me.txt_hcatch = New System.Windows.Forms.TextBox()
        Me.txt_hrh = New System.Windows.Forms.TextBox()
        Me.txt_ae = New System.Windows.Forms.TextBox()
        Me.txt_fz = New System.Windows.Forms.TextBox()
        Me.txt_kaisu1 = New System.Windows.Forms.TextBox()
        Me.txt_vf1 = New System.Windows.Forms.TextBox()
        Me.txt_rpm1 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Radioucut = New System.Windows.Forms.RadioButton()
        Me.Radiodcut = New System.Windows.Forms.RadioButton()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Radiosub = New System.Windows.Forms.RadioButton()
        Me.Radiomain = New System.Windows.Forms.RadioButton()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Radiodpe = New System.Windows.Forms.RadioButton()
        Me.Radiodpn = New System.Windows.Forms.RadioButton()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Radioinc = New System.Windows.Forms.RadioButton()
        Me.Radioabs = New System.Windows.Forms.RadioButton()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.rtxt_main = New System.Windows.Forms.RichTextBox()
        Me.cmd_calcu = New System.Windows.Forms.Button()
        Me.cmd_out = New System.Windows.Forms.Button()
        Me.cmd_fin = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Button_to_Terms_of_service = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.cmb_hzai)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.txt_hukasa)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txt_pich1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txt_tool)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cmb_mneji)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 4)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(411, 270)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tool shape and work material "
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(225, 212)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(37, 15)
        Me.Label22.TabIndex = 19
        Me.Label22.Text = "(mm)"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(156, 156)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(37, 15)
        Me.Label20.TabIndex = 18
        Me.Label20.Text = "(mm)"
        '
        'TextBox2
        '
        Me.TextBox2.Enabled = False
        Me.TextBox2.Location = New System.Drawing.Point(222, 181)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(111, 21)
        Me.TextBox2.TabIndex = 17
        Me.TextBox2.Text = "Male Screw"
        Me.TextBox2.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(89, 181)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(111, 21)
        Me.TextBox1.TabIndex = 16
        Me.TextBox1.Text = "Female Screw"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 184)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(66, 15)
        Me.Label18.TabIndex = 15
        Me.Label18.Text = "Screw type"
        '
        'cmb_hzai
        '
        Me.cmb_hzai.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_hzai.FormattingEnabled = True
        Me.cmb_hzai.Location = New System.Drawing.Point(103, 241)
        Me.cmb_hzai.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmb_hzai.Name = "cmb_hzai"
        Me.cmb_hzai.Size = New System.Drawing.Size(161, 23)
        Me.cmb_hzai.TabIndex = 14
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 245)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(81, 15)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Work Material"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(307, 208)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(93, 23)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "Check Depth"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txt_hukasa
        '
        Me.txt_hukasa.Location = New System.Drawing.Point(157, 209)
        Me.txt_hukasa.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_hukasa.Name = "txt_hukasa"
        Me.txt_hukasa.Size = New System.Drawing.Size(65, 21)
        Me.txt_hukasa.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 212)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(141, 15)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Machining Thread Depth"
        '
        'txt_pich1
        '
        Me.txt_pich1.Location = New System.Drawing.Point(89, 153)
        Me.txt_pich1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_pich1.Name = "txt_pich1"
        Me.txt_pich1.ReadOnly = True
        Me.txt_pich1.Size = New System.Drawing.Size(65, 21)
        Me.txt_pich1.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 156)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 15)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Thread pitch"
        '
        'txt_tool
        '
        Me.txt_tool.Location = New System.Drawing.Point(89, 125)
        Me.txt_tool.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_tool.Name = "txt_tool"
        Me.txt_tool.ReadOnly = True
        Me.txt_tool.Size = New System.Drawing.Size(222, 21)
        Me.txt_tool.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 128)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 15)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Tool size"
        '
        'cmb_mneji
        '
        Me.cmb_mneji.FormattingEnabled = True
        Me.cmb_mneji.Location = New System.Drawing.Point(89, 95)
        Me.cmb_mneji.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmb_mneji.Name = "cmb_mneji"
        Me.cmb_mneji.Size = New System.Drawing.Size(161, 23)
        Me.cmb_mneji.TabIndex = 2
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Radiotu)
        Me.GroupBox2.Controls.Add(Me.Radiotm)
        Me.GroupBox2.Controls.Add(Me.Radiots)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 21)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(397, 70)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tool type"
        '
        'Radiotu
        '
        Me.Radiotu.AutoSize = True
        Me.Radiotu.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Radiotu.Location = New System.Drawing.Point(26, 44)
        Me.Radiotu.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Radiotu.Name = "Radiotu"
        Me.Radiotu.Size = New System.Drawing.Size(137, 19)
        Me.Radiotu.TabIndex = 2
        Me.Radiotu.TabStop = True
        Me.Radiotu.Text = "MMTU(Unify screws)"
        Me.Radiotu.UseVisualStyleBackColor = True
        '
        'Radiotm
        '
        Me.Radiotm.AutoSize = True
        Me.Radiotm.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Radiotm.Location = New System.Drawing.Point(226, 22)
        Me.Radiotm.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Radiotm.Name = "Radiotm"
        Me.Radiotm.Size = New System.Drawing.Size(142, 19)
        Me.Radiotm.TabIndex = 1
        Me.Radiotm.TabStop = True
        Me.Radiotm.Text = "MMTM(Metric screws)"
        Me.Radiotm.UseVisualStyleBackColor = True
        '
        'Radiots
        '
        Me.Radiots.AutoSize = True
        Me.Radiots.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Radiots.Location = New System.Drawing.Point(26, 22)
        Me.Radiots.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Radiots.Name = "Radiots"
        Me.Radiots.Size = New System.Drawing.Size(159, 19)
        Me.Radiots.TabIndex = 0
        Me.Radiots.TabStop = True
        Me.Radiots.Text = "MMTS(Miniature screws)"
        Me.Radiots.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 99)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Thread Size"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox4.Controls.Add(Me.Label29)
        Me.GroupBox4.Controls.Add(Me.PictureBox5)
        Me.GroupBox4.Controls.Add(Me.PictureBox4)
        Me.GroupBox4.Controls.Add(Me.PictureBox3)
        Me.GroupBox4.Controls.Add(Me.PictureBox2)
        Me.GroupBox4.Controls.Add(Me.PictureBox1)
        Me.GroupBox4.Controls.Add(Me.Label28)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.Label24)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.txt_ae2)
        Me.GroupBox4.Controls.Add(Me.txt_fz2)
        Me.GroupBox4.Controls.Add(Me.txt_kaisu2)
        Me.GroupBox4.Controls.Add(Me.txt_vf2)
        Me.GroupBox4.Controls.Add(Me.txt_rpm2)
        Me.GroupBox4.Controls.Add(Me.txt_hcatch)
        Me.GroupBox4.Controls.Add(Me.txt_hrh)
        Me.GroupBox4.Controls.Add(Me.txt_ae)
        Me.GroupBox4.Controls.Add(Me.txt_fz)
        Me.GroupBox4.Controls.Add(Me.txt_kaisu1)
        Me.GroupBox4.Controls.Add(Me.txt_vf1)
        Me.GroupBox4.Controls.Add(Me.txt_rpm1)
        Me.GroupBox4.Controls.Add(Me.Button2)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.GroupBox5)
        Me.GroupBox4.Controls.Add(Me.CheckBox2)
        Me.GroupBox4.Controls.Add(Me.CheckBox1)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 278)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox4.Size = New System.Drawing.Size(411, 346)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Cutting Parameters"
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = Global.NC_CodeGeneratorForThreadMill_V2_1.My.Resources.Resources.arrow
        Me.PictureBox5.Location = New System.Drawing.Point(324, 23)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(17, 19)
        Me.PictureBox5.TabIndex = 38
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = Global.NC_CodeGeneratorForThreadMill_V2_1.My.Resources.Resources.arrow
        Me.PictureBox4.Location = New System.Drawing.Point(324, 60)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(17, 19)
        Me.PictureBox4.TabIndex = 37
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = Global.NC_CodeGeneratorForThreadMill_V2_1.My.Resources.Resources.arrow
        Me.PictureBox3.Location = New System.Drawing.Point(324, 97)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(17, 19)
        Me.PictureBox3.TabIndex = 36
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.NC_CodeGeneratorForThreadMill_V2_1.My.Resources.Resources.arrow
        Me.PictureBox2.Location = New System.Drawing.Point(324, 134)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(17, 19)
        Me.PictureBox2.TabIndex = 35
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.NC_CodeGeneratorForThreadMill_V2_1.My.Resources.Resources.arrow
        Me.PictureBox1.Location = New System.Drawing.Point(324, 172)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(17, 19)
        Me.PictureBox1.TabIndex = 34
        Me.PictureBox1.TabStop = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(266, 241)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(37, 15)
        Me.Label28.TabIndex = 33
        Me.Label28.Text = "(mm)"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(215, 207)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(37, 15)
        Me.Label27.TabIndex = 32
        Me.Label27.Text = "(mm)"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(155, 174)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(37, 15)
        Me.Label26.TabIndex = 31
        Me.Label26.Text = "(mm)"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(165, 136)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(67, 15)
        Me.Label25.TabIndex = 30
        Me.Label25.Text = "(mm/tooth)"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(114, 62)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(61, 15)
        Me.Label24.TabIndex = 29
        Me.Label24.Text = "(mm/min)"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(165, 25)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(48, 15)
        Me.Label23.TabIndex = 28
        Me.Label23.Text = "(min    )"
        '
        'txt_ae2
        '
        Me.txt_ae2.Enabled = False
        Me.txt_ae2.Location = New System.Drawing.Point(341, 171)
        Me.txt_ae2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_ae2.Name = "txt_ae2"
        Me.txt_ae2.Size = New System.Drawing.Size(65, 21)
        Me.txt_ae2.TabIndex = 27
        '
        'txt_fz2
        '
        Me.txt_fz2.Enabled = False
        Me.txt_fz2.Location = New System.Drawing.Point(341, 133)
        Me.txt_fz2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_fz2.Name = "txt_fz2"
        Me.txt_fz2.Size = New System.Drawing.Size(65, 21)
        Me.txt_fz2.TabIndex = 26
        '
        'txt_kaisu2
        '
        Me.txt_kaisu2.Location = New System.Drawing.Point(341, 96)
        Me.txt_kaisu2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_kaisu2.Name = "txt_kaisu2"
        Me.txt_kaisu2.Size = New System.Drawing.Size(65, 21)
        Me.txt_kaisu2.TabIndex = 25
        '
        'txt_vf2
        '
        Me.txt_vf2.Location = New System.Drawing.Point(341, 59)
        Me.txt_vf2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_vf2.Name = "txt_vf2"
        Me.txt_vf2.Size = New System.Drawing.Size(65, 21)
        Me.txt_vf2.TabIndex = 24
        '
        'txt_rpm2
        '
        Me.txt_rpm2.Location = New System.Drawing.Point(341, 22)
        Me.txt_rpm2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_rpm2.Name = "txt_rpm2"
        Me.txt_rpm2.Size = New System.Drawing.Size(65, 21)
        Me.txt_rpm2.TabIndex = 23
        '
        'txt_hcatch
        '
        Me.txt_hcatch.Enabled = False
        Me.txt_hcatch.Location = New System.Drawing.Point(200, 238)
        Me.txt_hcatch.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_hcatch.Name = "txt_hcatch"
        Me.txt_hcatch.Size = New System.Drawing.Size(63, 21)
        Me.txt_hcatch.TabIndex = 22
        '
        'txt_hrh
        '
        Me.txt_hrh.Location = New System.Drawing.Point(150, 204)
        Me.txt_hrh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_hrh.Name = "txt_hrh"
        Me.txt_hrh.Size = New System.Drawing.Size(63, 21)
        Me.txt_hrh.TabIndex = 21
        '
        'txt_ae
        '
        Me.txt_ae.Enabled = False
        Me.txt_ae.Location = New System.Drawing.Point(90, 171)
        Me.txt_ae.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_ae.Name = "txt_ae"
        Me.txt_ae.Size = New System.Drawing.Size(63, 21)
        Me.txt_ae.TabIndex = 20
        '
        'txt_fz
        '
        Me.txt_fz.Enabled = False
        Me.txt_fz.Location = New System.Drawing.Point(100, 133)
        Me.txt_fz.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_fz.Name = "txt_fz"
        Me.txt_fz.Size = New System.Drawing.Size(63, 21)
        Me.txt_fz.TabIndex = 19
        '
        'txt_kaisu1
        '
        Me.txt_kaisu1.Enabled = False
        Me.txt_kaisu1.Location = New System.Drawing.Point(145, 96)
        Me.txt_kaisu1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_kaisu1.Name = "txt_kaisu1"
        Me.txt_kaisu1.Size = New System.Drawing.Size(63, 21)
        Me.txt_kaisu1.TabIndex = 18
        '
        'txt_vf1
        '
        Me.txt_vf1.Enabled = False
        Me.txt_vf1.Location = New System.Drawing.Point(48, 59)
        Me.txt_vf1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_vf1.Name = "txt_vf1"
        Me.txt_vf1.Size = New System.Drawing.Size(63, 21)
        Me.txt_vf1.TabIndex = 17
        '
        'txt_rpm1
        '
        Me.txt_rpm1.Enabled = False
        Me.txt_rpm1.Location = New System.Drawing.Point(101, 22)
        Me.txt_rpm1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txt_rpm1.Name = "txt_rpm1"
        Me.txt_rpm1.Size = New System.Drawing.Size(63, 21)
        Me.txt_rpm1.TabIndex = 16
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(333, 234)
        Me.Button2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 29)
        Me.Button2.TabIndex = 15
        Me.Button2.Text = "Input"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label17.Location = New System.Drawing.Point(233, 174)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(92, 15)
        Me.Label17.TabIndex = 14
        Me.Label17.Text = "Setting Change"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label16.Location = New System.Drawing.Point(233, 136)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(92, 15)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "Setting Change"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label15.Location = New System.Drawing.Point(233, 99)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(92, 15)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "Setting Change"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Radioucut)
        Me.GroupBox5.Controls.Add(Me.Radiodcut)
        Me.GroupBox5.Location = New System.Drawing.Point(7, 271)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox5.Size = New System.Drawing.Size(280, 43)
        Me.GroupBox5.TabIndex = 11
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Cutting direction"
        '
        'Radioucut
        '
        Me.Radioucut.AutoSize = True
        Me.Radioucut.Location = New System.Drawing.Point(152, 20)
        Me.Radioucut.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Radioucut.Name = "Radioucut"
        Me.Radioucut.Size = New System.Drawing.Size(63, 19)
        Me.Radioucut.TabIndex = 1
        Me.Radioucut.TabStop = True
        Me.Radioucut.Text = "Up Cut"
        Me.Radioucut.UseVisualStyleBackColor = True
        '
        'Radiodcut
        '
        Me.Radiodcut.AutoSize = True
        Me.Radiodcut.Location = New System.Drawing.Point(26, 20)
        Me.Radiodcut.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Radiodcut.Name = "Radiodcut"
        Me.Radiodcut.Size = New System.Drawing.Size(79, 19)
        Me.Radiodcut.TabIndex = 0
        Me.Radiodcut.TabStop = True
        Me.Radiodcut.Text = "Down Cut"
        Me.Radiodcut.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(195, 321)
        Me.CheckBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(73, 19)
        Me.CheckBox2.TabIndex = 10
        Me.CheckBox2.Text = "Zero Cut"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(10, 321)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(80, 19)
        Me.CheckBox1.TabIndex = 9
        Me.CheckBox1.Text = "Arc output"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label14.Location = New System.Drawing.Point(233, 62)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(92, 15)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "Setting Change"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 241)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(182, 15)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "Pilot hole diameter for reference"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 207)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(139, 15)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Helical R compensation"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label11.Location = New System.Drawing.Point(233, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(92, 15)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Setting Change"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 173)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(75, 15)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Depth of Cut"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 136)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(89, 15)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Feed per Tooth"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 99)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(131, 15)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Number of times to cut"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 15)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Feed"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 15)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Spindle Speed"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GroupBox6.Controls.Add(Me.GroupBox8)
        Me.GroupBox6.Controls.Add(Me.GroupBox9)
        Me.GroupBox6.Controls.Add(Me.GroupBox7)
        Me.GroupBox6.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.GroupBox6.Location = New System.Drawing.Point(418, 6)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox6.Size = New System.Drawing.Size(250, 172)
        Me.GroupBox6.TabIndex = 3
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "NC Output Settings"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Radiosub)
        Me.GroupBox8.Controls.Add(Me.Radiomain)
        Me.GroupBox8.Location = New System.Drawing.Point(3, 121)
        Me.GroupBox8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox8.Size = New System.Drawing.Size(242, 45)
        Me.GroupBox8.TabIndex = 3
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Output Program"
        '
        'Radiosub
        '
        Me.Radiosub.AutoSize = True
        Me.Radiosub.Location = New System.Drawing.Point(141, 22)
        Me.Radiosub.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Radiosub.Name = "Radiosub"
        Me.Radiosub.Size = New System.Drawing.Size(98, 19)
        Me.Radiosub.TabIndex = 1
        Me.Radiosub.TabStop = True
        Me.Radiosub.Text = "Sub Program"
        Me.Radiosub.UseVisualStyleBackColor = True
        '
        'Radiomain
        '
        Me.Radiomain.AutoSize = True
        Me.Radiomain.Location = New System.Drawing.Point(16, 22)
        Me.Radiomain.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Radiomain.Name = "Radiomain"
        Me.Radiomain.Size = New System.Drawing.Size(102, 19)
        Me.Radiomain.TabIndex = 0
        Me.Radiomain.TabStop = True
        Me.Radiomain.Text = "Main Program"
        Me.Radiomain.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Radiodpe)
        Me.GroupBox9.Controls.Add(Me.Radiodpn)
        Me.GroupBox9.Location = New System.Drawing.Point(3, 71)
        Me.GroupBox9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox9.Size = New System.Drawing.Size(242, 45)
        Me.GroupBox9.TabIndex = 2
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Feed"
        '
        'Radiodpe
        '
        Me.Radiodpe.AutoSize = True
        Me.Radiodpe.Location = New System.Drawing.Point(141, 22)
        Me.Radiodpe.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Radiodpe.Name = "Radiodpe"
        Me.Radiodpe.Size = New System.Drawing.Size(101, 19)
        Me.Radiodpe.TabIndex = 1
        Me.Radiodpe.TabStop = True
        Me.Radiodpe.Text = "Decimal point"
        Me.Radiodpe.UseVisualStyleBackColor = True
        '
        'Radiodpn
        '
        Me.Radiodpn.AutoSize = True
        Me.Radiodpn.Location = New System.Drawing.Point(16, 22)
        Me.Radiodpn.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Radiodpn.Name = "Radiodpn"
        Me.Radiodpn.Size = New System.Drawing.Size(118, 19)
        Me.Radiodpn.TabIndex = 0
        Me.Radiodpn.TabStop = True
        Me.Radiodpn.Text = "No decimal point"
        Me.Radiodpn.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Radioinc)
        Me.GroupBox7.Controls.Add(Me.Radioabs)
        Me.GroupBox7.Location = New System.Drawing.Point(3, 21)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox7.Size = New System.Drawing.Size(242, 45)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Output type"
        '
        'Radioinc
        '
        Me.Radioinc.AutoSize = True
        Me.Radioinc.Location = New System.Drawing.Point(141, 22)
        Me.Radioinc.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Radioinc.Name = "Radioinc"
        Me.Radioinc.Size = New System.Drawing.Size(80, 19)
        Me.Radioinc.TabIndex = 1
        Me.Radioinc.TabStop = True
        Me.Radioinc.Text = "G91 (INC)"
        Me.Radioinc.UseVisualStyleBackColor = True
        '
        'Radioabs
        '
        Me.Radioabs.AutoSize = True
        Me.Radioabs.Location = New System.Drawing.Point(16, 22)
        Me.Radioabs.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Radioabs.Name = "Radioabs"
        Me.Radioabs.Size = New System.Drawing.Size(82, 19)
        Me.Radioabs.TabIndex = 0
        Me.Radioabs.TabStop = True
        Me.Radioabs.Text = "G90 (ABS)"
        Me.Radioabs.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label21.Location = New System.Drawing.Point(417, 185)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(54, 15)
        Me.Label21.TabIndex = 11
        Me.Label21.Text = "NC Data"
        '
        'rtxt_main
        '
        Me.rtxt_main.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.rtxt_main.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rtxt_main.Location = New System.Drawing.Point(418, 203)
        Me.rtxt_main.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rtxt_main.Name = "rtxt_main"
        Me.rtxt_main.Size = New System.Drawing.Size(250, 389)
        Me.rtxt_main.TabIndex = 12
        Me.rtxt_main.Text = ""
        Me.rtxt_main.WordWrap = False
        '
        'cmd_calcu
        '
        Me.cmd_calcu.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.cmd_calcu.Location = New System.Drawing.Point(418, 595)
        Me.cmd_calcu.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmd_calcu.Name = "cmd_calcu"
        Me.cmd_calcu.Size = New System.Drawing.Size(80, 29)
        Me.cmd_calcu.TabIndex = 13
        Me.cmd_calcu.Text = "Calculation"
        Me.cmd_calcu.UseVisualStyleBackColor = True
        '
        'cmd_out
        '
        Me.cmd_out.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.cmd_out.Location = New System.Drawing.Point(503, 595)
        Me.cmd_out.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmd_out.Name = "cmd_out"
        Me.cmd_out.Size = New System.Drawing.Size(80, 29)
        Me.cmd_out.TabIndex = 14
        Me.cmd_out.Text = "Output"
        Me.cmd_out.UseVisualStyleBackColor = True
        '
        'cmd_fin
        '
        Me.cmd_fin.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.cmd_fin.Location = New System.Drawing.Point(588, 595)
        Me.cmd_fin.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmd_fin.Name = "cmd_fin"
        Me.cmd_fin.Size = New System.Drawing.Size(80, 29)
        Me.cmd_fin.TabIndex = 15
        Me.cmd_fin.Text = "Close"
        Me.cmd_fin.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label19.Location = New System.Drawing.Point(3, 631)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(533, 16)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "Please note that we are not responsible for any disadvantage or damage caused by " &
    "the use of this program."
        '
        'Button_to_Terms_of_service
        '
        Me.Button_to_Terms_of_service.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Button_to_Terms_of_service.Location = New System.Drawing.Point(562, 625)
        Me.Button_to_Terms_of_service.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button_to_Terms_of_service.Name = "Button_to_Terms_of_service"
        Me.Button_to_Terms_of_service.Size = New System.Drawing.Size(106, 29)
        Me.Button_to_Terms_of_service.TabIndex = 17
        Me.Button_to_Terms_of_service.Text = "Terms of Use"
        Me.Button_to_Terms_of_service.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Label29.Location = New System.Drawing.Point(194, 24)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(12, 10)
        Me.Label29.TabIndex = 39
        Me.Label29.Text = "-1"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(669, 656)
        Me.Controls.Add(Me.Button_to_Terms_of_service)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.cmd_fin)
        Me.Controls.Add(Me.cmd_out)
        Me.Controls.Add(Me.cmd_calcu)
        Me.Controls.Add(Me.rtxt_main)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(685, 695)
        Me.MinimumSize = New System.Drawing.Size(289, 190)
        Me.Name = "Form1"
        Me.Text = "NC Code Generator For Thread Mill V2.1"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents cmb_hzai As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents txt_hukasa As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txt_pich1 As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txt_tool As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents cmb_mneji As ComboBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Radiotu As RadioButton
    Friend WithEvents Radiotm As RadioButton
    Friend WithEvents Radiots As RadioButton
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents txt_ae2 As TextBox
    Friend WithEvents txt_fz2 As TextBox
    Friend WithEvents txt_kaisu2 As TextBox
    Friend WithEvents txt_vf2 As TextBox
    Friend WithEvents txt_rpm2 As TextBox
    Friend WithEvents txt_hcatch As TextBox
    Friend WithEvents txt_hrh As TextBox
    Friend WithEvents txt_ae As TextBox
    Friend WithEvents txt_fz As TextBox
    Friend WithEvents txt_kaisu1 As TextBox
    Friend WithEvents txt_vf1 As TextBox
    Friend WithEvents txt_rpm1 As TextBox
    Friend WithEvents Button2 As Button
    Friend WithEvents Label17 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents Radioucut As RadioButton
    Friend WithEvents Radiodcut As RadioButton
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents Radiosub As RadioButton
    Friend WithEvents Radiomain As RadioButton
    Friend WithEvents GroupBox9 As GroupBox
    Friend WithEvents Radiodpe As RadioButton
    Friend WithEvents Radiodpn As RadioButton
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents Radioinc As RadioButton
    Friend WithEvents Radioabs As RadioButton
    Friend WithEvents Label21 As Label
    Friend WithEvents rtxt_main As RichTextBox
    Friend WithEvents cmd_calcu As Button
    Friend WithEvents cmd_out As Button
    Friend WithEvents cmd_fin As Button
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Button_to_Terms_of_service As Button
    Friend WithEvents Label20 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents Label29 As Label
End Class
