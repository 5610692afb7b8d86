<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RadioButton12 = New System.Windows.Forms.RadioButton()
        Me.RadioButton13 = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.DomainUpDown4 = New System.Windows.Forms.DomainUpDown()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.DomainUpDown1 = New System.Windows.Forms.DomainUpDown()
        Me.DomainUpDown2 = New System.Windows.Forms.DomainUpDown()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.RadioButton11 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.TextBox26 = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.TextBox27 = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.TextBox23 = New System.Windows.Forms.TextBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.RadioButton10 = New System.Windows.Forms.RadioButton()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.TextBox25 = New System.Windows.Forms.TextBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.DomainUpDown3 = New System.Windows.Forms.DomainUpDown()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertCopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.GoToMaualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GoToTheApplicationManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IGBTModuleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IGBTIPMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IGBTModuleUSeriesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IGBTModuleSSeriesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IGBTModuleU2SeriesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IGBTModuleU41200VSeriesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IGBTModuleU41700VSeriesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PortalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LatestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sitelanguage = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnglishToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.JapaneseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChineseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EnglishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.JapaneseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CheckToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InputNewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModifyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip5 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.BinaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CsvToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConvertTextToBinToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.ContextMenuStrip4.SuspendLayout()
        Me.ContextMenuStrip5.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(6, 38)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(622, 517)
        Me.TabControl1.TabIndex = 0
        '
        'Button24
        '
        Me.Button24.Location = New System.Drawing.Point(452, 6)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(84, 26)
        Me.Button24.TabIndex = 1
        Me.Button24.Text = "Language"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(542, 6)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(84, 26)
        Me.Button22.TabIndex = 2
        Me.Button22.Text = "Help"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(12, 12)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(4, 15)
        Me.Label24.TabIndex = 3
        Me.Label24.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(40, 12)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(10, 15)
        Me.Label25.TabIndex = 4
        Me.Label25.Text = "0"
        Me.Label25.Visible = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(614, 489)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Button13)
        Me.TabPage3.Controls.Add(Me.Button14)
        Me.TabPage3.Controls.Add(Me.Button4)
        Me.TabPage3.Controls.Add(Me.TextBox1)
        Me.TabPage3.Controls.Add(Me.GroupBox6)
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(614, 489)
        Me.TabPage3.TabIndex = 1
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label65)
        Me.TabPage2.Controls.Add(Me.Button3)
        Me.TabPage2.Controls.Add(Me.Button15)
        Me.TabPage2.Controls.Add(Me.Button16)
        Me.TabPage2.Controls.Add(Me.GroupBox10)
        Me.TabPage2.Controls.Add(Me.GroupBox8)
        Me.TabPage2.Controls.Add(Me.GroupBox9)
        Me.TabPage2.Controls.Add(Me.GroupBox7)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(614, 489)
        Me.TabPage2.TabIndex = 2
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Button19)
        Me.TabPage4.Controls.Add(Me.Button18)
        Me.TabPage4.Controls.Add(Me.Button17)
        Me.TabPage4.Controls.Add(Me.Button20)
        Me.TabPage4.Controls.Add(Me.Button10)
        Me.TabPage4.Controls.Add(Me.DataGridView1)
        Me.TabPage4.Controls.Add(Me.GroupBox16)
        Me.TabPage4.Controls.Add(Me.GroupBox13)
        Me.TabPage4.Controls.Add(Me.GroupBox14)
        Me.TabPage4.Controls.Add(Me.GroupBox11)
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(614, 489)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ComboBox5)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Button9)
        Me.GroupBox1.Controls.Add(Me.Button8)
        Me.GroupBox1.Controls.Add(Me.ComboBox4)
        Me.GroupBox1.Controls.Add(Me.Label72)
        Me.GroupBox1.Controls.Add(Me.Button7)
        Me.GroupBox1.Controls.Add(Me.ComboBox3)
        Me.GroupBox1.Controls.Add(Me.Label71)
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.ComboBox2)
        Me.GroupBox1.Controls.Add(Me.Label70)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(598, 196)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(31, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Series:"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(110, 28)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(240, 23)
        Me.ComboBox1.TabIndex = 1
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(358, 27)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(80, 25)
        Me.Button5.TabIndex = 2
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(28, 62)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(54, 15)
        Me.Label70.TabIndex = 3
        Me.Label70.Text = "Circuit:"
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(110, 58)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(240, 23)
        Me.ComboBox2.TabIndex = 4
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(358, 57)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(80, 25)
        Me.Button6.TabIndex = 5
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(28, 92)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(54, 15)
        Me.Label71.TabIndex = 6
        Me.Label71.Text = "VCES[V]:"
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(110, 88)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(240, 23)
        Me.ComboBox3.TabIndex = 7
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(358, 87)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(80, 25)
        Me.Button7.TabIndex = 8
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(35, 122)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(41, 15)
        Me.Label72.TabIndex = 9
        Me.Label72.Text = "IC[A]:"
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(110, 118)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(240, 23)
        Me.ComboBox4.TabIndex = 10
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(358, 117)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(80, 25)
        Me.Button8.TabIndex = 11
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(450, 72)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(100, 25)
        Me.Button9.TabIndex = 12
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 160)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 15)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Module type:"
        '
        'ComboBox5
        '
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(110, 156)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(328, 23)
        Me.ComboBox5.TabIndex = 14
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PictureBox1)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Label63)
        Me.GroupBox2.Controls.Add(Me.Label56)
        Me.GroupBox2.Controls.Add(Me.Label62)
        Me.GroupBox2.Controls.Add(Me.Label52)
        Me.GroupBox2.Controls.Add(Me.Label61)
        Me.GroupBox2.Controls.Add(Me.Label51)
        Me.GroupBox2.Controls.Add(Me.Label60)
        Me.GroupBox2.Controls.Add(Me.Label50)
        Me.GroupBox2.Controls.Add(Me.Label59)
        Me.GroupBox2.Controls.Add(Me.Label49)
        Me.GroupBox2.Controls.Add(Me.Label58)
        Me.GroupBox2.Controls.Add(Me.Label48)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 210)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(598, 270)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(14, 30)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(50, 15)
        Me.Label48.TabIndex = 0
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(110, 30)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(10, 15)
        Me.Label58.TabIndex = 1
        Me.Label58.Text = "-"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(14, 56)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(50, 15)
        Me.Label49.TabIndex = 2
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(110, 56)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(10, 15)
        Me.Label59.TabIndex = 3
        Me.Label59.Text = "-"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(14, 82)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(50, 15)
        Me.Label50.TabIndex = 4
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(110, 82)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(10, 15)
        Me.Label60.TabIndex = 5
        Me.Label60.Text = "-"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(14, 108)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(50, 15)
        Me.Label51.TabIndex = 6
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(110, 108)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(10, 15)
        Me.Label61.TabIndex = 7
        Me.Label61.Text = "-"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(14, 134)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(50, 15)
        Me.Label52.TabIndex = 8
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(110, 134)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(10, 15)
        Me.Label62.TabIndex = 9
        Me.Label62.Text = "-"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(14, 160)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(50, 15)
        Me.Label56.TabIndex = 10
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(110, 160)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(10, 15)
        Me.Label63.TabIndex = 11
        Me.Label63.Text = "-"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(14, 222)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(220, 30)
        Me.Button2.TabIndex = 12
        Me.Button2.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(330, 24)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(256, 234)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.DomainUpDown4)
        Me.GroupBox3.Controls.Add(Me.TextBox2)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.RadioButton13)
        Me.GroupBox3.Controls.Add(Me.RadioButton12)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(296, 92)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        '
        'RadioButton12
        '
        Me.RadioButton12.AutoSize = True
        Me.RadioButton12.Location = New System.Drawing.Point(14, 28)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(100, 19)
        Me.RadioButton12.TabIndex = 0
        Me.RadioButton12.UseVisualStyleBackColor = True
        '
        'RadioButton13
        '
        Me.RadioButton13.AutoSize = True
        Me.RadioButton13.Location = New System.Drawing.Point(150, 28)
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton13.Size = New System.Drawing.Size(95, 19)
        Me.RadioButton13.TabIndex = 1
        Me.RadioButton13.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Rth(c-f) [K/W]"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(110, 58)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(80, 21)
        Me.TextBox2.TabIndex = 3
        '
        'DomainUpDown4
        '
        Me.DomainUpDown4.Location = New System.Drawing.Point(200, 58)
        Me.DomainUpDown4.Name = "DomainUpDown4"
        Me.DomainUpDown4.Size = New System.Drawing.Size(80, 21)
        Me.DomainUpDown4.TabIndex = 4
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.DomainUpDown2)
        Me.GroupBox4.Controls.Add(Me.DomainUpDown1)
        Me.GroupBox4.Controls.Add(Me.TextBox3)
        Me.GroupBox4.Controls.Add(Me.TextBox11)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.TextBox7)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.TextBox10)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.TextBox6)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.TextBox9)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.TextBox5)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.TextBox8)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.TextBox4)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.RadioButton6)
        Me.GroupBox4.Controls.Add(Me.RadioButton5)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 106)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(296, 266)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(14, 28)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(100, 19)
        Me.RadioButton5.TabIndex = 0
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(150, 28)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(95, 19)
        Me.RadioButton6.TabIndex = 1
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(14, 58)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(110, 15)
        Me.Label21.TabIndex = 2
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(150, 58)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(85, 15)
        Me.Label22.TabIndex = 3
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(14, 84)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 15)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Rth1"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(52, 80)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(80, 21)
        Me.TextBox4.TabIndex = 5
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(150, 84)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 15)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "Tth1"
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(188, 80)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(80, 21)
        Me.TextBox8.TabIndex = 7
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(14, 112)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 15)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "Rth2"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(52, 108)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(80, 21)
        Me.TextBox5.TabIndex = 9
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(150, 112)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(29, 15)
        Me.Label18.TabIndex = 10
        Me.Label18.Text = "Tth2"
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(188, 108)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(80, 21)
        Me.TextBox9.TabIndex = 11
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(14, 140)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 15)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "Rth3"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(52, 136)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(80, 21)
        Me.TextBox6.TabIndex = 13
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(150, 140)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(29, 15)
        Me.Label19.TabIndex = 14
        Me.Label19.Text = "Tth3"
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(188, 136)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(80, 21)
        Me.TextBox10.TabIndex = 15
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(14, 168)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(29, 15)
        Me.Label16.TabIndex = 16
        Me.Label16.Text = "Rth4"
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(52, 164)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(80, 21)
        Me.TextBox7.TabIndex = 17
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(150, 168)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(29, 15)
        Me.Label20.TabIndex = 18
        Me.Label20.Text = "Tth4"
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(188, 164)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(80, 21)
        Me.TextBox11.TabIndex = 19
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(52, 192)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(80, 21)
        Me.TextBox3.TabIndex = 20
        '
        'DomainUpDown1
        '
        Me.DomainUpDown1.Location = New System.Drawing.Point(52, 228)
        Me.DomainUpDown1.Name = "DomainUpDown1"
        Me.DomainUpDown1.Size = New System.Drawing.Size(80, 21)
        Me.DomainUpDown1.TabIndex = 21
        '
        'DomainUpDown2
        '
        Me.DomainUpDown2.Location = New System.Drawing.Point(188, 228)
        Me.DomainUpDown2.Name = "DomainUpDown2"
        Me.DomainUpDown2.Size = New System.Drawing.Size(80, 21)
        Me.DomainUpDown2.TabIndex = 22
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.PictureBox2)
        Me.GroupBox6.Location = New System.Drawing.Point(312, 8)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(294, 364)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(10, 26)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(274, 326)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(8, 380)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(598, 62)
        Me.TextBox1.TabIndex = 3
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(8, 450)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(240, 30)
        Me.Button4.TabIndex = 4
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(432, 450)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(84, 30)
        Me.Button14.TabIndex = 5
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(522, 450)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(84, 30)
        Me.Button13.TabIndex = 6
        Me.Button13.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.RadioButton2)
        Me.GroupBox7.Controls.Add(Me.RadioButton1)
        Me.GroupBox7.Controls.Add(Me.RadioButton11)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(300, 56)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        '
        'RadioButton11
        '
        Me.RadioButton11.AutoSize = True
        Me.RadioButton11.Location = New System.Drawing.Point(14, 26)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(75, 19)
        Me.RadioButton11.TabIndex = 0
        Me.RadioButton11.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(110, 26)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(65, 19)
        Me.RadioButton1.TabIndex = 1
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(200, 26)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(65, 19)
        Me.RadioButton2.TabIndex = 2
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.TextBox22)
        Me.GroupBox9.Controls.Add(Me.Label46)
        Me.GroupBox9.Controls.Add(Me.TextBox26)
        Me.GroupBox9.Controls.Add(Me.Label54)
        Me.GroupBox9.Controls.Add(Me.RadioButton4)
        Me.GroupBox9.Controls.Add(Me.RadioButton3)
        Me.GroupBox9.Location = New System.Drawing.Point(8, 70)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(300, 110)
        Me.GroupBox9.TabIndex = 1
        Me.GroupBox9.TabStop = False
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(14, 26)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(155, 19)
        Me.RadioButton3.TabIndex = 0
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(14, 50)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(125, 19)
        Me.RadioButton4.TabIndex = 1
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(24, 82)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(16, 15)
        Me.Label54.TabIndex = 2
        Me.Label54.Text = "Ta"
        '
        'TextBox26
        '
        Me.TextBox26.Location = New System.Drawing.Point(56, 78)
        Me.TextBox26.Name = "TextBox26"
        Me.TextBox26.Size = New System.Drawing.Size(70, 21)
        Me.TextBox26.TabIndex = 3
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(160, 82)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(16, 15)
        Me.Label46.TabIndex = 4
        Me.Label46.Text = "Tc"
        '
        'TextBox22
        '
        Me.TextBox22.Location = New System.Drawing.Point(190, 78)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(70, 21)
        Me.TextBox22.TabIndex = 5
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.CheckBox1)
        Me.GroupBox8.Controls.Add(Me.Label38)
        Me.GroupBox8.Controls.Add(Me.Label45)
        Me.GroupBox8.Controls.Add(Me.TextBox21)
        Me.GroupBox8.Controls.Add(Me.Label36)
        Me.GroupBox8.Controls.Add(Me.Label44)
        Me.GroupBox8.Controls.Add(Me.TextBox20)
        Me.GroupBox8.Controls.Add(Me.Label35)
        Me.GroupBox8.Controls.Add(Me.Label43)
        Me.GroupBox8.Controls.Add(Me.TextBox19)
        Me.GroupBox8.Controls.Add(Me.Label34)
        Me.GroupBox8.Controls.Add(Me.Label42)
        Me.GroupBox8.Controls.Add(Me.TextBox18)
        Me.GroupBox8.Controls.Add(Me.Label33)
        Me.GroupBox8.Controls.Add(Me.Label41)
        Me.GroupBox8.Controls.Add(Me.TextBox17)
        Me.GroupBox8.Controls.Add(Me.Label32)
        Me.GroupBox8.Controls.Add(Me.Label40)
        Me.GroupBox8.Controls.Add(Me.TextBox16)
        Me.GroupBox8.Controls.Add(Me.Label31)
        Me.GroupBox8.Controls.Add(Me.Label39)
        Me.GroupBox8.Controls.Add(Me.TextBox15)
        Me.GroupBox8.Controls.Add(Me.Label30)
        Me.GroupBox8.Controls.Add(Me.Label37)
        Me.GroupBox8.Controls.Add(Me.TextBox14)
        Me.GroupBox8.Controls.Add(Me.Label29)
        Me.GroupBox8.Location = New System.Drawing.Point(8, 186)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(300, 290)
        Me.GroupBox8.TabIndex = 2
        Me.GroupBox8.TabStop = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(14, 30)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(90, 15)
        Me.Label29.TabIndex = 0
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(150, 26)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(70, 21)
        Me.TextBox14.TabIndex = 1
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(226, 30)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(29, 15)
        Me.Label37.TabIndex = 2
        Me.Label37.Text = "[Hz]"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(14, 56)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(90, 15)
        Me.Label30.TabIndex = 3
        '
        'TextBox15
        '
        Me.TextBox15.Location = New System.Drawing.Point(150, 52)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(70, 21)
        Me.TextBox15.TabIndex = 4
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(226, 56)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(35, 15)
        Me.Label39.TabIndex = 5
        Me.Label39.Text = "[kHz]"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(14, 82)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(90, 15)
        Me.Label31.TabIndex = 6
        '
        'TextBox16
        '
        Me.TextBox16.Location = New System.Drawing.Point(150, 78)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(70, 21)
        Me.TextBox16.TabIndex = 7
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(226, 82)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(41, 15)
        Me.Label40.TabIndex = 8
        Me.Label40.Text = "[Arms]"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(14, 108)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(90, 15)
        Me.Label32.TabIndex = 9
        '
        'TextBox17
        '
        Me.TextBox17.Location = New System.Drawing.Point(150, 104)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(70, 21)
        Me.TextBox17.TabIndex = 10
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(226, 108)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(48, 15)
        Me.Label41.TabIndex = 11
        Me.Label41.Text = "-1 to 1"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(14, 134)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(90, 15)
        Me.Label33.TabIndex = 12
        '
        'TextBox18
        '
        Me.TextBox18.Location = New System.Drawing.Point(150, 130)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(70, 21)
        Me.TextBox18.TabIndex = 13
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(226, 134)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(41, 15)
        Me.Label42.TabIndex = 14
        Me.Label42.Text = "0 to 1"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(14, 160)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(90, 15)
        Me.Label34.TabIndex = 15
        '
        'TextBox19
        '
        Me.TextBox19.Location = New System.Drawing.Point(150, 156)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(70, 21)
        Me.TextBox19.TabIndex = 16
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(226, 160)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(22, 15)
        Me.Label43.TabIndex = 17
        Me.Label43.Text = "[V]"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(14, 186)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(90, 15)
        Me.Label35.TabIndex = 18
        '
        'TextBox20
        '
        Me.TextBox20.Location = New System.Drawing.Point(150, 182)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(70, 21)
        Me.TextBox20.TabIndex = 19
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(226, 186)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(35, 15)
        Me.Label44.TabIndex = 20
        Me.Label44.Text = "[ohm]"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(14, 212)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(90, 15)
        Me.Label36.TabIndex = 21
        '
        'TextBox21
        '
        Me.TextBox21.Location = New System.Drawing.Point(150, 208)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(70, 21)
        Me.TextBox21.TabIndex = 22
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(226, 212)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(35, 15)
        Me.Label45.TabIndex = 23
        Me.Label45.Text = "[ohm]"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(14, 246)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(130, 15)
        Me.Label38.TabIndex = 24
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(150, 246)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 25
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.PictureBox3)
        Me.GroupBox10.Location = New System.Drawing.Point(316, 8)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(290, 360)
        Me.GroupBox10.TabIndex = 3
        Me.GroupBox10.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(10, 26)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(270, 324)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabIndex = 0
        Me.PictureBox3.TabStop = False
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(316, 378)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(90, 30)
        Me.Button16.TabIndex = 4
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(412, 378)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(90, 30)
        Me.Button15.TabIndex = 5
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(316, 420)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(186, 36)
        Me.Button3.TabIndex = 6
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(512, 431)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(4, 15)
        Me.Label65.TabIndex = 7
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.TextBox23)
        Me.GroupBox11.Controls.Add(Me.Label69)
        Me.GroupBox11.Controls.Add(Me.TextBox27)
        Me.GroupBox11.Controls.Add(Me.Label57)
        Me.GroupBox11.Controls.Add(Me.RadioButton8)
        Me.GroupBox11.Controls.Add(Me.RadioButton7)
        Me.GroupBox11.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(200, 106)
        Me.GroupBox11.TabIndex = 0
        Me.GroupBox11.TabStop = False
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(8, 24)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(155, 19)
        Me.RadioButton7.TabIndex = 0
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Location = New System.Drawing.Point(8, 48)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(125, 19)
        Me.RadioButton8.TabIndex = 1
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(16, 82)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(16, 15)
        Me.Label57.TabIndex = 2
        Me.Label57.Text = "Ta"
        '
        'TextBox27
        '
        Me.TextBox27.Location = New System.Drawing.Point(40, 78)
        Me.TextBox27.Name = "TextBox27"
        Me.TextBox27.Size = New System.Drawing.Size(52, 21)
        Me.TextBox27.TabIndex = 3
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(104, 82)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(16, 15)
        Me.Label69.TabIndex = 4
        Me.Label69.Text = "Tc"
        '
        'TextBox23
        '
        Me.TextBox23.Location = New System.Drawing.Point(128, 78)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(52, 21)
        Me.TextBox23.TabIndex = 5
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.RadioButton9)
        Me.GroupBox14.Controls.Add(Me.RadioButton10)
        Me.GroupBox14.Location = New System.Drawing.Point(214, 6)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(112, 106)
        Me.GroupBox14.TabIndex = 1
        Me.GroupBox14.TabStop = False
        '
        'RadioButton10
        '
        Me.RadioButton10.AutoSize = True
        Me.RadioButton10.Location = New System.Drawing.Point(12, 30)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(60, 19)
        Me.RadioButton10.TabIndex = 0
        Me.RadioButton10.UseVisualStyleBackColor = True
        '
        'RadioButton9
        '
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.Location = New System.Drawing.Point(12, 60)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(60, 19)
        Me.RadioButton9.TabIndex = 1
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.TextBox25)
        Me.GroupBox13.Controls.Add(Me.Label76)
        Me.GroupBox13.Controls.Add(Me.TextBox24)
        Me.GroupBox13.Controls.Add(Me.Label74)
        Me.GroupBox13.Location = New System.Drawing.Point(332, 6)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(130, 106)
        Me.GroupBox13.TabIndex = 2
        Me.GroupBox13.TabStop = False
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(12, 34)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(48, 15)
        Me.Label74.TabIndex = 0
        Me.Label74.Text = "Rg (on)"
        '
        'TextBox24
        '
        Me.TextBox24.Location = New System.Drawing.Point(70, 30)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New System.Drawing.Size(52, 21)
        Me.TextBox24.TabIndex = 1
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(9, 70)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(54, 15)
        Me.Label76.TabIndex = 2
        Me.Label76.Text = "Rg (off)"
        '
        'TextBox25
        '
        Me.TextBox25.Location = New System.Drawing.Point(70, 66)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New System.Drawing.Size(52, 21)
        Me.TextBox25.TabIndex = 3
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Label79)
        Me.GroupBox16.Controls.Add(Me.Label80)
        Me.GroupBox16.Controls.Add(Me.DomainUpDown3)
        Me.GroupBox16.Controls.Add(Me.Label77)
        Me.GroupBox16.Location = New System.Drawing.Point(468, 6)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(138, 106)
        Me.GroupBox16.TabIndex = 3
        Me.GroupBox16.TabStop = False
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(10, 34)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(60, 15)
        Me.Label77.TabIndex = 0
        Me.Label77.Text = "point # ="
        '
        'DomainUpDown3
        '
        Me.DomainUpDown3.Location = New System.Drawing.Point(82, 30)
        Me.DomainUpDown3.Name = "DomainUpDown3"
        Me.DomainUpDown3.Size = New System.Drawing.Size(50, 21)
        Me.DomainUpDown3.TabIndex = 1
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(4, 70)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(73, 15)
        Me.Label80.TabIndex = 2
        Me.Label80.Text = "Rest time ="
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(82, 70)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(10, 15)
        Me.Label79.TabIndex = 3
        Me.Label79.Text = "0"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.ColumnHeadersHeight = 110
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column9, Me.Column11})
        Me.DataGridView1.AllowUserToAddRows = True
        Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataGridView1.Location = New System.Drawing.Point(8, 118)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidth = 30
        Me.DataGridView1.Size = New System.Drawing.Size(598, 324)
        Me.DataGridView1.TabIndex = 4
        '
        'Column1
        '
        Me.Column1.Name = "0"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 60
        '
        'Column2
        '
        Me.Column2.Name = "1"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 60
        '
        'Column3
        '
        Me.Column3.Name = "2"
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 60
        '
        'Column4
        '
        Me.Column4.Name = "3"
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 60
        '
        'Column5
        '
        Me.Column5.Name = "4"
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 60
        '
        'Column6
        '
        Me.Column6.Name = "5"
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.Width = 60
        '
        'Column7
        '
        Me.Column7.Name = "6"
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.Width = 60
        '
        'Column9
        '
        Me.Column9.Name = "7"
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column9.Width = 60
        '
        'Column11
        '
        Me.Column11.Name = "8"
        Me.Column11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column11.Width = 60
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(8, 450)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(140, 30)
        Me.Button10.TabIndex = 5
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(154, 450)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(90, 30)
        Me.Button20.TabIndex = 6
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(318, 450)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(84, 30)
        Me.Button17.TabIndex = 7
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(408, 450)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(84, 30)
        Me.Button18.TabIndex = 8
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(498, 450)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(108, 30)
        Me.Button19.TabIndex = 9
        Me.Button19.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 300
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 300
        Me.ToolTip1.ReshowDelay = 60
        Me.ToolTip1.ShowAlways = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToolStripMenuItem, Me.CutToolStripMenuItem, Me.PasteToolStripMenuItem, Me.InsertToolStripMenuItem, Me.InsertCopyToolStripMenuItem, Me.ClearToolStripMenuItem, Me.DeleteToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(250, 158)
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        '
        'InsertToolStripMenuItem
        '
        Me.InsertToolStripMenuItem.Name = "InsertToolStripMenuItem"
        Me.InsertToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        '
        'InsertCopyToolStripMenuItem
        '
        Me.InsertCopyToolStripMenuItem.Name = "InsertCopyToolStripMenuItem"
        Me.InsertCopyToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        '
        'ClearToolStripMenuItem
        '
        Me.ClearToolStripMenuItem.Name = "ClearToolStripMenuItem"
        Me.ClearToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GoToMaualToolStripMenuItem, Me.GoToTheApplicationManualToolStripMenuItem, Me.PortalToolStripMenuItem, Me.LatestToolStripMenuItem, Me.Sitelanguage})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(250, 114)
        '
        'GoToMaualToolStripMenuItem
        '
        Me.GoToMaualToolStripMenuItem.Name = "GoToMaualToolStripMenuItem"
        Me.GoToMaualToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        '
        'GoToTheApplicationManualToolStripMenuItem
        '
        Me.GoToTheApplicationManualToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IGBTModuleToolStripMenuItem, Me.IGBTIPMToolStripMenuItem, Me.IGBTModuleUSeriesToolStripMenuItem, Me.IGBTModuleSSeriesToolStripMenuItem, Me.IGBTModuleU2SeriesToolStripMenuItem, Me.IGBTModuleU41200VSeriesToolStripMenuItem, Me.IGBTModuleU41700VSeriesToolStripMenuItem})
        Me.GoToTheApplicationManualToolStripMenuItem.Name = "GoToTheApplicationManualToolStripMenuItem"
        Me.GoToTheApplicationManualToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        '
        'IGBTModuleToolStripMenuItem
        '
        Me.IGBTModuleToolStripMenuItem.Name = "IGBTModuleToolStripMenuItem"
        Me.IGBTModuleToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        '
        'IGBTIPMToolStripMenuItem
        '
        Me.IGBTIPMToolStripMenuItem.Name = "IGBTIPMToolStripMenuItem"
        Me.IGBTIPMToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        '
        'IGBTModuleUSeriesToolStripMenuItem
        '
        Me.IGBTModuleUSeriesToolStripMenuItem.Name = "IGBTModuleUSeriesToolStripMenuItem"
        Me.IGBTModuleUSeriesToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        '
        'IGBTModuleSSeriesToolStripMenuItem
        '
        Me.IGBTModuleSSeriesToolStripMenuItem.Name = "IGBTModuleSSeriesToolStripMenuItem"
        Me.IGBTModuleSSeriesToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        '
        'IGBTModuleU2SeriesToolStripMenuItem
        '
        Me.IGBTModuleU2SeriesToolStripMenuItem.Name = "IGBTModuleU2SeriesToolStripMenuItem"
        Me.IGBTModuleU2SeriesToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        '
        'IGBTModuleU41200VSeriesToolStripMenuItem
        '
        Me.IGBTModuleU41200VSeriesToolStripMenuItem.Name = "IGBTModuleU41200VSeriesToolStripMenuItem"
        Me.IGBTModuleU41200VSeriesToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        '
        'IGBTModuleU41700VSeriesToolStripMenuItem
        '
        Me.IGBTModuleU41700VSeriesToolStripMenuItem.Name = "IGBTModuleU41700VSeriesToolStripMenuItem"
        Me.IGBTModuleU41700VSeriesToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        '
        'PortalToolStripMenuItem
        '
        Me.PortalToolStripMenuItem.Name = "PortalToolStripMenuItem"
        Me.PortalToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.PortalToolStripMenuItem.Text = "Technical portal"
        '
        'LatestToolStripMenuItem
        '
        Me.LatestToolStripMenuItem.Name = "LatestToolStripMenuItem"
        Me.LatestToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        '
        'Sitelanguage
        '
        Me.Sitelanguage.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnglishToolStripMenuItem1, Me.JapaneseToolStripMenuItem1, Me.ChineseToolStripMenuItem})
        Me.Sitelanguage.Name = "Sitelanguage"
        Me.Sitelanguage.Size = New System.Drawing.Size(250, 22)
        '
        'EnglishToolStripMenuItem1
        '
        Me.EnglishToolStripMenuItem1.Name = "EnglishToolStripMenuItem1"
        Me.EnglishToolStripMenuItem1.Size = New System.Drawing.Size(220, 22)
        '
        'JapaneseToolStripMenuItem1
        '
        Me.JapaneseToolStripMenuItem1.Name = "JapaneseToolStripMenuItem1"
        Me.JapaneseToolStripMenuItem1.Size = New System.Drawing.Size(220, 22)
        '
        'ChineseToolStripMenuItem
        '
        Me.ChineseToolStripMenuItem.Name = "ChineseToolStripMenuItem"
        Me.ChineseToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnglishToolStripMenuItem, Me.JapaneseToolStripMenuItem})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(250, 48)
        '
        'EnglishToolStripMenuItem
        '
        Me.EnglishToolStripMenuItem.Name = "EnglishToolStripMenuItem"
        Me.EnglishToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        '
        'JapaneseToolStripMenuItem
        '
        Me.JapaneseToolStripMenuItem.Name = "JapaneseToolStripMenuItem"
        Me.JapaneseToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        '
        'ContextMenuStrip4
        '
        Me.ContextMenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CheckToolStripMenuItem, Me.InputNewToolStripMenuItem, Me.ModifyToolStripMenuItem, Me.DeleteToolStripMenuItem1})
        Me.ContextMenuStrip4.Name = "ContextMenuStrip4"
        Me.ContextMenuStrip4.Size = New System.Drawing.Size(250, 92)
        '
        'CheckToolStripMenuItem
        '
        Me.CheckToolStripMenuItem.Name = "CheckToolStripMenuItem"
        Me.CheckToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.CheckToolStripMenuItem.Text = "Check"
        '
        'InputNewToolStripMenuItem
        '
        Me.InputNewToolStripMenuItem.Name = "InputNewToolStripMenuItem"
        Me.InputNewToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.InputNewToolStripMenuItem.Text = "Input new"
        '
        'ModifyToolStripMenuItem
        '
        Me.ModifyToolStripMenuItem.Name = "ModifyToolStripMenuItem"
        Me.ModifyToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.ModifyToolStripMenuItem.Text = "Modify"
        '
        'DeleteToolStripMenuItem1
        '
        Me.DeleteToolStripMenuItem1.Name = "DeleteToolStripMenuItem1"
        Me.DeleteToolStripMenuItem1.Size = New System.Drawing.Size(250, 22)
        Me.DeleteToolStripMenuItem1.Text = "Delete"
        '
        'ContextMenuStrip5
        '
        Me.ContextMenuStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BinaryToolStripMenuItem, Me.CsvToolStripMenuItem, Me.ConvertTextToBinToolStripMenuItem})
        Me.ContextMenuStrip5.Name = "ContextMenuStrip5"
        Me.ContextMenuStrip5.Size = New System.Drawing.Size(250, 70)
        '
        'BinaryToolStripMenuItem
        '
        Me.BinaryToolStripMenuItem.Name = "BinaryToolStripMenuItem"
        Me.BinaryToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.BinaryToolStripMenuItem.Text = "Binary"
        '
        'CsvToolStripMenuItem
        '
        Me.CsvToolStripMenuItem.Name = "CsvToolStripMenuItem"
        Me.CsvToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.CsvToolStripMenuItem.Text = "Csv"
        '
        'ConvertTextToBinToolStripMenuItem
        '
        Me.ConvertTextToBinToolStripMenuItem.Name = "ConvertTextToBinToolStripMenuItem"
        Me.ConvertTextToBinToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.ConvertTextToBinToolStripMenuItem.Text = "Convert text to bin"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(634, 561)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Button22)
        Me.Controls.Add(Me.Button24)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "Brilanix IGBT simulator"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ContextMenuStrip4.ResumeLayout(False)
        Me.ContextMenuStrip5.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DomainUpDown1 As System.Windows.Forms.DomainUpDown
    Friend WithEvents DomainUpDown2 As System.Windows.Forms.DomainUpDown
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents DomainUpDown3 As System.Windows.Forms.DomainUpDown
    Friend WithEvents Sitelanguage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnglishToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JapaneseToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChineseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DomainUpDown4 As System.Windows.Forms.DomainUpDown
    Friend WithEvents RadioButton13 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertCopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
