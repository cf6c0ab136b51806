Partial Class PM_Main
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PM_Main))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.ImageList_Close = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList_Minimise = New System.Windows.Forms.ImageList(Me.components)
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ImageList_sidebuttons = New System.Windows.Forms.ImageList(Me.components)
        Me.ButtonTab1 = New System.Windows.Forms.Button()
        Me.ButtonTab2 = New System.Windows.Forms.Button()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.ButtonTab5 = New System.Windows.Forms.Button()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.ButtonTab3 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox19 = New System.Windows.Forms.PictureBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.ProfileEditor_GroupBox1_Label = New System.Windows.Forms.Label()
        Me.ProfileEditor_DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Effects_Label1 = New System.Windows.Forms.Label()
        Me.PictureBox24 = New System.Windows.Forms.PictureBox()
        Me.PictureBox31 = New System.Windows.Forms.PictureBox()
        Me.Rotate_CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.PictureBox26 = New System.Windows.Forms.PictureBox()
        Me.Rotate_CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.Rotate_CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.Rotate_CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Effect_CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.PictureBox25 = New System.Windows.Forms.PictureBox()
        Me.Rotate_CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.PictureBox27 = New System.Windows.Forms.PictureBox()
        Me.PictureBox30 = New System.Windows.Forms.PictureBox()
        Me.Effect_CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.PictureBox28 = New System.Windows.Forms.PictureBox()
        Me.Effect_CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.PictureBox29 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.ButtonQCM = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox1_Label = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.PictureBox16 = New System.Windows.Forms.PictureBox()
        Me.Formats_ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.Formats_ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Formats_ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.PictureBox18 = New System.Windows.Forms.PictureBox()
        Me.Formats_ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Formats_ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.PictureBox15 = New System.Windows.Forms.PictureBox()
        Me.Formats_ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Formats_ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.PictureBox20 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.CheckBox_Simulation = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ErrorLog_ButtonClear = New System.Windows.Forms.Button()
        Me.Previous_Panel1 = New System.Windows.Forms.Panel()
        Me.Previous_CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.Previous_CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Previous_CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Previous_Button1 = New System.Windows.Forms.Button()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.ButtonTab4 = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.UpdateForm_CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.UpdateForm_Label11 = New System.Windows.Forms.Label()
        Me.UpdateForm_ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.UpdateForm_CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.UpdateForm_Button2 = New System.Windows.Forms.Button()
        Me.UpdateForm_Button1 = New System.Windows.Forms.Button()
        Me.UpdateForm_Label5 = New System.Windows.Forms.Label()
        Me.UpdateForm_Label4 = New System.Windows.Forms.Label()
        Me.UpdateForm_Label3 = New System.Windows.Forms.Label()
        Me.UpdateForm_Label2 = New System.Windows.Forms.Label()
        Me.UpdateForm_Label1 = New System.Windows.Forms.Label()
        Me.UpdateForm_Label12 = New System.Windows.Forms.Label()
        Me.UpdateForm_Label10 = New System.Windows.Forms.Label()
        Me.UpdateForm_TextBox4 = New System.Windows.Forms.TextBox()
        Me.UpdateForm_Label9 = New System.Windows.Forms.Label()
        Me.UpdateForm_TextBox3 = New System.Windows.Forms.TextBox()
        Me.UpdateForm_Label8 = New System.Windows.Forms.Label()
        Me.UpdateForm_Label7 = New System.Windows.Forms.Label()
        Me.UpdateForm_Label6 = New System.Windows.Forms.Label()
        Me.UpdateForm_TextBox1 = New System.Windows.Forms.TextBox()
        Me.UpdateForm_TextBox2 = New System.Windows.Forms.TextBox()
        Me.UpdateForm_MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.pb = New System.Windows.Forms.PictureBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox32 = New System.Windows.Forms.PictureBox()
        Me.PictureBox23 = New System.Windows.Forms.PictureBox()
        Me.About_Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.About_Label2 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.About_Label4 = New System.Windows.Forms.Label()
        Me.About_Label3 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.About_TextBox1 = New System.Windows.Forms.TextBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.PictureBox77 = New System.Windows.Forms.PictureBox()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.PictureBox22 = New System.Windows.Forms.PictureBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProfileEditor_DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Previous_Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.pb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        CType(Me.PictureBox32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox77, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(742, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(47, 20)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'ImageList_Close
        '
        Me.ImageList_Close.ImageStream = CType(resources.GetObject("ImageList_Close.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Close.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_Close.Images.SetKeyName(0, "close.png")
        Me.ImageList_Close.Images.SetKeyName(1, "close-on.png")
        '
        'ImageList_Minimise
        '
        Me.ImageList_Minimise.ImageStream = CType(resources.GetObject("ImageList_Minimise.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Minimise.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_Minimise.Images.SetKeyName(0, "minimise.png")
        Me.ImageList_Minimise.Images.SetKeyName(1, "minimise-on.png")
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox6.Location = New System.Drawing.Point(340, 54)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox6.TabIndex = 84
        Me.PictureBox6.TabStop = False
        '
        'Button4
        '
        Me.Button4.AutoSize = True
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(363, 108)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(45, 26)
        Me.Button4.TabIndex = 4
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.AutoSize = True
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(363, 69)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(45, 26)
        Me.Button3.TabIndex = 2
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button3.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(17, 109)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(342, 24)
        Me.TextBox2.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(14, 94)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(49, 15)
        Me.Label15.TabIndex = 88
        Me.Label15.Text = "Label15"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(15, 55)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(49, 15)
        Me.Label14.TabIndex = 86
        Me.Label14.Text = "Label14"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(593, 52)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(5, 89)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 89
        Me.PictureBox4.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(113, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(113, Byte), Integer))
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(772, 32)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 90
        Me.PictureBox5.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(604, 62)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 15)
        Me.Label9.TabIndex = 94
        Me.Label9.Text = "Label9"
        '
        'ImageList_sidebuttons
        '
        Me.ImageList_sidebuttons.ImageStream = CType(resources.GetObject("ImageList_sidebuttons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_sidebuttons.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_sidebuttons.Images.SetKeyName(0, "button170.png")
        '
        'ButtonTab1
        '
        Me.ButtonTab1.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ButtonTab1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ButtonTab1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(132, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.ButtonTab1.FlatAppearance.BorderSize = 0
        Me.ButtonTab1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonTab1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonTab1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonTab1.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonTab1.ForeColor = System.Drawing.Color.Black
        Me.ButtonTab1.Image = CType(resources.GetObject("ButtonTab1.Image"), System.Drawing.Image)
        Me.ButtonTab1.Location = New System.Drawing.Point(8, 150)
        Me.ButtonTab1.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonTab1.Name = "ButtonTab1"
        Me.ButtonTab1.Size = New System.Drawing.Size(170, 72)
        Me.ButtonTab1.TabIndex = 7
        Me.ButtonTab1.Text = "ButtonTab1"
        Me.ButtonTab1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonTab1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonTab1.UseVisualStyleBackColor = False
        '
        'ButtonTab2
        '
        Me.ButtonTab2.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ButtonTab2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ButtonTab2.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(132, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.ButtonTab2.FlatAppearance.BorderSize = 0
        Me.ButtonTab2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonTab2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonTab2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonTab2.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonTab2.ForeColor = System.Drawing.Color.Black
        Me.ButtonTab2.Image = CType(resources.GetObject("ButtonTab2.Image"), System.Drawing.Image)
        Me.ButtonTab2.Location = New System.Drawing.Point(8, 230)
        Me.ButtonTab2.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonTab2.Name = "ButtonTab2"
        Me.ButtonTab2.Size = New System.Drawing.Size(170, 72)
        Me.ButtonTab2.TabIndex = 8
        Me.ButtonTab2.Text = "ButtonTab2"
        Me.ButtonTab2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonTab2.UseVisualStyleBackColor = False
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownHeight = 300
        Me.ComboBox4.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.IntegralHeight = False
        Me.ComboBox4.Location = New System.Drawing.Point(607, 85)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(172, 24)
        Me.ComboBox4.TabIndex = 6
        '
        'ButtonTab5
        '
        Me.ButtonTab5.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ButtonTab5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ButtonTab5.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(132, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.ButtonTab5.FlatAppearance.BorderSize = 0
        Me.ButtonTab5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonTab5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonTab5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonTab5.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonTab5.ForeColor = System.Drawing.Color.Black
        Me.ButtonTab5.Image = CType(resources.GetObject("ButtonTab5.Image"), System.Drawing.Image)
        Me.ButtonTab5.Location = New System.Drawing.Point(8, 487)
        Me.ButtonTab5.Name = "ButtonTab5"
        Me.ButtonTab5.Size = New System.Drawing.Size(170, 72)
        Me.ButtonTab5.TabIndex = 11
        Me.ButtonTab5.Text = "ButtonTab5"
        Me.ButtonTab5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonTab5.UseVisualStyleBackColor = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(13, 573)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(214, 15)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 104
        Me.PictureBox7.TabStop = False
        Me.PictureBox7.Visible = False
        '
        'ButtonTab3
        '
        Me.ButtonTab3.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ButtonTab3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ButtonTab3.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(132, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.ButtonTab3.FlatAppearance.BorderSize = 0
        Me.ButtonTab3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonTab3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonTab3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonTab3.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonTab3.ForeColor = System.Drawing.Color.Black
        Me.ButtonTab3.Image = CType(resources.GetObject("ButtonTab3.Image"), System.Drawing.Image)
        Me.ButtonTab3.Location = New System.Drawing.Point(8, 310)
        Me.ButtonTab3.Name = "ButtonTab3"
        Me.ButtonTab3.Size = New System.Drawing.Size(170, 72)
        Me.ButtonTab3.TabIndex = 9
        Me.ButtonTab3.Text = "ButtonTab3"
        Me.ButtonTab3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonTab3.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Panel1.Controls.Add(Me.SplitContainer4)
        Me.Panel1.Location = New System.Drawing.Point(180, 152)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(608, 350)
        Me.Panel1.TabIndex = 106
        '
        'SplitContainer4
        '
        Me.SplitContainer4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer4.Location = New System.Drawing.Point(5, 5)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.SplitContainer4.Panel1.Controls.Add(Me.TextBox5)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label11)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label6)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Button2)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer4.Panel1.Controls.Add(Me.PictureBox19)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label24)
        Me.SplitContainer4.Panel1.Controls.Add(Me.ComboBox1)
        Me.SplitContainer4.Panel1.Controls.Add(Me.TextBox6)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label5)
        Me.SplitContainer4.Panel1.Controls.Add(Me.Label8)
        Me.SplitContainer4.Panel1.Controls.Add(Me.PictureBox11)
        Me.SplitContainer4.Panel1.Controls.Add(Me.ComboBox3)
        Me.SplitContainer4.Panel1.Controls.Add(Me.PictureBox10)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.SplitContainer4.Panel2.Controls.Add(Me.ProfileEditor_GroupBox1_Label)
        Me.SplitContainer4.Panel2.Controls.Add(Me.ProfileEditor_DataGridView1)
        Me.SplitContainer4.Panel2.Controls.Add(Me.Button6)
        Me.SplitContainer4.Panel2.Controls.Add(Me.Button7)
        Me.SplitContainer4.Panel2.Controls.Add(Me.Button1)
        Me.SplitContainer4.Size = New System.Drawing.Size(598, 342)
        Me.SplitContainer4.SplitterDistance = 197
        Me.SplitContainer4.TabIndex = 100010
        '
        'TextBox5
        '
        Me.TextBox5.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.Location = New System.Drawing.Point(46, 98)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(42, 27)
        Me.TextBox5.TabIndex = 103
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(17, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(54, 16)
        Me.Label11.TabIndex = 9999
        Me.Label11.Text = "label11"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(71, 165)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 16)
        Me.Label6.TabIndex = 9999
        Me.Label6.Text = "%"
        '
        'Button2
        '
        Me.Button2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Button2.AutoSize = True
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(121, 32)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(30, 30)
        Me.Button2.TabIndex = 102
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(17, 140)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 16)
        Me.Label2.TabIndex = 9999
        Me.Label2.Text = "label2"
        '
        'PictureBox19
        '
        Me.PictureBox19.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox19.Image = CType(resources.GetObject("PictureBox19.Image"), System.Drawing.Image)
        Me.PictureBox19.Location = New System.Drawing.Point(455, 9)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(128, 128)
        Me.PictureBox19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox19.TabIndex = 100009
        Me.PictureBox19.TabStop = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(17, 75)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(54, 16)
        Me.Label24.TabIndex = 9999
        Me.Label24.Text = "label24"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownHeight = 240
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.IntegralHeight = False
        Me.ComboBox1.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100"})
        Me.ComboBox1.Location = New System.Drawing.Point(20, 161)
        Me.ComboBox1.MaxDropDownItems = 10
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(50, 24)
        Me.ComboBox1.TabIndex = 105
        '
        'TextBox6
        '
        Me.TextBox6.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox6.Location = New System.Drawing.Point(147, 98)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(42, 27)
        Me.TextBox6.TabIndex = 104
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(87, 102)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 16)
        Me.Label5.TabIndex = 9999
        Me.Label5.Text = "px"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(189, 102)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(24, 16)
        Me.Label8.TabIndex = 9999
        Me.Label8.Text = "px"
        '
        'PictureBox11
        '
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(21, 99)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox11.TabIndex = 119
        Me.PictureBox11.TabStop = False
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownHeight = 300
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.IntegralHeight = False
        Me.ComboBox3.ItemHeight = 16
        Me.ComboBox3.Location = New System.Drawing.Point(20, 36)
        Me.ComboBox3.MaxDropDownItems = 13
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(91, 24)
        Me.ComboBox3.TabIndex = 101
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(123, 99)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox10.TabIndex = 120
        Me.PictureBox10.TabStop = False
        '
        'ProfileEditor_GroupBox1_Label
        '
        Me.ProfileEditor_GroupBox1_Label.Font = New System.Drawing.Font("Lucida Sans Unicode", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProfileEditor_GroupBox1_Label.ForeColor = System.Drawing.Color.Black
        Me.ProfileEditor_GroupBox1_Label.Location = New System.Drawing.Point(17, 11)
        Me.ProfileEditor_GroupBox1_Label.Name = "ProfileEditor_GroupBox1_Label"
        Me.ProfileEditor_GroupBox1_Label.Size = New System.Drawing.Size(444, 24)
        Me.ProfileEditor_GroupBox1_Label.TabIndex = 100010
        Me.ProfileEditor_GroupBox1_Label.Text = "ProfileEditor_GroupBox1"
        '
        'ProfileEditor_DataGridView1
        '
        Me.ProfileEditor_DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.ProfileEditor_DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.ProfileEditor_DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ProfileEditor_DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.ProfileEditor_DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ProfileEditor_DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.ProfileEditor_DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.ProfileEditor_DataGridView1.Location = New System.Drawing.Point(21, 38)
        Me.ProfileEditor_DataGridView1.Name = "ProfileEditor_DataGridView1"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ProfileEditor_DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.ProfileEditor_DataGridView1.Size = New System.Drawing.Size(529, 88)
        Me.ProfileEditor_DataGridView1.TabIndex = 22
        '
        'Button6
        '
        Me.Button6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Button6.AutoSize = True
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.Location = New System.Drawing.Point(555, 95)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(30, 30)
        Me.Button6.TabIndex = 106
        Me.Button6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Button7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Button7.Image = CType(resources.GetObject("Button7.Image"), System.Drawing.Image)
        Me.Button7.Location = New System.Drawing.Point(564, 10)
        Me.Button7.Margin = New System.Windows.Forms.Padding(0)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(17, 17)
        Me.Button7.TabIndex = 108
        Me.Button7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Button1.AutoSize = True
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(556, 57)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(30, 30)
        Me.Button1.TabIndex = 107
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Panel2.Controls.Add(Me.SplitContainer1)
        Me.Panel2.Location = New System.Drawing.Point(180, 152)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(608, 356)
        Me.Panel2.TabIndex = 108
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SplitContainer1.Location = New System.Drawing.Point(5, 5)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.DateTimePicker1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckBox5)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TextBox4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckBox4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label12)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TextBox10)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckBox10)
        Me.SplitContainer1.Panel1.Controls.Add(Me.PictureBox12)
        Me.SplitContainer1.Panel1.Controls.Add(Me.PictureBox13)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckBox1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckBox3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckBox2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label16)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label17)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ComboBox2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckBox7)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label31)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label21)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TextBox3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.CheckBox9)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label30)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.SplitContainer1.Panel2.Controls.Add(Me.Effects_Label1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.PictureBox24)
        Me.SplitContainer1.Panel2.Controls.Add(Me.PictureBox31)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Rotate_CheckBox1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.PictureBox26)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Rotate_CheckBox4)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Rotate_CheckBox5)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Rotate_CheckBox2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Effect_CheckBox2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.PictureBox25)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Rotate_CheckBox3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.PictureBox27)
        Me.SplitContainer1.Panel2.Controls.Add(Me.PictureBox30)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Effect_CheckBox3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.PictureBox28)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Effect_CheckBox1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.PictureBox29)
        Me.SplitContainer1.Size = New System.Drawing.Size(597, 342)
        Me.SplitContainer1.SplitterDistance = 410
        Me.SplitContainer1.TabIndex = 100018
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Enabled = False
        Me.DateTimePicker1.Location = New System.Drawing.Point(35, 233)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(238, 24)
        Me.DateTimePicker1.TabIndex = 10023
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox5.ForeColor = System.Drawing.Color.Black
        Me.CheckBox5.Location = New System.Drawing.Point(15, 214)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(91, 20)
        Me.CheckBox5.TabIndex = 10020
        Me.CheckBox5.Text = "CheckBox5"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'TextBox4
        '
        Me.TextBox4.Enabled = False
        Me.TextBox4.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(154, 138)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(42, 24)
        Me.TextBox4.TabIndex = 10007
        Me.TextBox4.Text = "0"
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox4.ForeColor = System.Drawing.Color.Black
        Me.CheckBox4.Location = New System.Drawing.Point(15, 313)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(91, 20)
        Me.CheckBox4.TabIndex = 10012
        Me.CheckBox4.Text = "CheckBox4"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DimGray
        Me.Label12.Location = New System.Drawing.Point(90, 189)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(49, 15)
        Me.Label12.TabIndex = 10019
        Me.Label12.Text = "Label12"
        '
        'TextBox10
        '
        Me.TextBox10.Enabled = False
        Me.TextBox10.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox10.Location = New System.Drawing.Point(35, 185)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(51, 24)
        Me.TextBox10.TabIndex = 10009
        Me.TextBox10.Text = "0"
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox10.ForeColor = System.Drawing.Color.Black
        Me.CheckBox10.Location = New System.Drawing.Point(15, 167)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(99, 20)
        Me.CheckBox10.TabIndex = 10008
        Me.CheckBox10.Text = "CheckBox10"
        Me.CheckBox10.UseVisualStyleBackColor = True
        '
        'PictureBox12
        '
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(129, 137)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox12.TabIndex = 10001
        Me.PictureBox12.TabStop = False
        '
        'PictureBox13
        '
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(33, 138)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox13.TabIndex = 10000
        Me.PictureBox13.TabStop = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.ForeColor = System.Drawing.Color.Black
        Me.CheckBox1.Location = New System.Drawing.Point(15, 8)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(91, 20)
        Me.CheckBox1.TabIndex = 10002
        Me.CheckBox1.Text = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox3.ForeColor = System.Drawing.Color.Black
        Me.CheckBox3.Location = New System.Drawing.Point(15, 262)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(91, 20)
        Me.CheckBox3.TabIndex = 10010
        Me.CheckBox3.Text = "CheckBox3"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.ForeColor = System.Drawing.Color.Black
        Me.CheckBox2.Location = New System.Drawing.Point(15, 45)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(91, 20)
        Me.CheckBox2.TabIndex = 10003
        Me.CheckBox2.Text = "CheckBox2"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DimGray
        Me.Label16.Location = New System.Drawing.Point(31, 25)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(49, 15)
        Me.Label16.TabIndex = 10017
        Me.Label16.Text = "Label16"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DimGray
        Me.Label17.Location = New System.Drawing.Point(31, 62)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(49, 15)
        Me.Label17.TabIndex = 10016
        Me.Label17.Text = "Label17"
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Enabled = False
        Me.ComboBox2.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"BMP", "GIF", "JPG", "PNG", "TIF"})
        Me.ComboBox2.Location = New System.Drawing.Point(35, 282)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(51, 23)
        Me.ComboBox2.TabIndex = 10011
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox7.ForeColor = System.Drawing.Color.Black
        Me.CheckBox7.Location = New System.Drawing.Point(15, 82)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(91, 20)
        Me.CheckBox7.TabIndex = 10004
        Me.CheckBox7.Text = "CheckBox7"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.DimGray
        Me.Label31.Location = New System.Drawing.Point(195, 141)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(21, 15)
        Me.Label31.TabIndex = 10018
        Me.Label31.Text = "px"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DimGray
        Me.Label21.Location = New System.Drawing.Point(32, 99)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(49, 15)
        Me.Label21.TabIndex = 10013
        Me.Label21.Text = "Label21"
        '
        'TextBox3
        '
        Me.TextBox3.Enabled = False
        Me.TextBox3.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(58, 138)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(42, 24)
        Me.TextBox3.TabIndex = 10006
        Me.TextBox3.Text = "0"
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox9.ForeColor = System.Drawing.Color.Black
        Me.CheckBox9.Location = New System.Drawing.Point(15, 119)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(91, 20)
        Me.CheckBox9.TabIndex = 10005
        Me.CheckBox9.Text = "CheckBox9"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DimGray
        Me.Label30.Location = New System.Drawing.Point(99, 142)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(21, 15)
        Me.Label30.TabIndex = 10014
        Me.Label30.Text = "px"
        '
        'Effects_Label1
        '
        Me.Effects_Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Effects_Label1.Font = New System.Drawing.Font("Lucida Sans Unicode", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Effects_Label1.ForeColor = System.Drawing.Color.Black
        Me.Effects_Label1.Location = New System.Drawing.Point(6, 2)
        Me.Effects_Label1.Name = "Effects_Label1"
        Me.Effects_Label1.Size = New System.Drawing.Size(172, 25)
        Me.Effects_Label1.TabIndex = 10020
        Me.Effects_Label1.Text = "Effects"
        Me.Effects_Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox24
        '
        Me.PictureBox24.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox24.Image = CType(resources.GetObject("PictureBox24.Image"), System.Drawing.Image)
        Me.PictureBox24.Location = New System.Drawing.Point(9, 35)
        Me.PictureBox24.Name = "PictureBox24"
        Me.PictureBox24.Size = New System.Drawing.Size(30, 24)
        Me.PictureBox24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox24.TabIndex = 100009
        Me.PictureBox24.TabStop = False
        '
        'PictureBox31
        '
        Me.PictureBox31.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox31.Image = CType(resources.GetObject("PictureBox31.Image"), System.Drawing.Image)
        Me.PictureBox31.Location = New System.Drawing.Point(6, 297)
        Me.PictureBox31.Name = "PictureBox31"
        Me.PictureBox31.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox31.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox31.TabIndex = 100017
        Me.PictureBox31.TabStop = False
        '
        'Rotate_CheckBox1
        '
        Me.Rotate_CheckBox1.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rotate_CheckBox1.ForeColor = System.Drawing.Color.Black
        Me.Rotate_CheckBox1.Location = New System.Drawing.Point(45, 139)
        Me.Rotate_CheckBox1.Name = "Rotate_CheckBox1"
        Me.Rotate_CheckBox1.Size = New System.Drawing.Size(125, 34)
        Me.Rotate_CheckBox1.TabIndex = 10005
        Me.Rotate_CheckBox1.Text = "Rotate 90"
        Me.Rotate_CheckBox1.UseVisualStyleBackColor = True
        '
        'PictureBox26
        '
        Me.PictureBox26.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox26.Image = CType(resources.GetObject("PictureBox26.Image"), System.Drawing.Image)
        Me.PictureBox26.Location = New System.Drawing.Point(9, 101)
        Me.PictureBox26.Name = "PictureBox26"
        Me.PictureBox26.Size = New System.Drawing.Size(30, 24)
        Me.PictureBox26.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox26.TabIndex = 100011
        Me.PictureBox26.TabStop = False
        '
        'Rotate_CheckBox4
        '
        Me.Rotate_CheckBox4.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rotate_CheckBox4.ForeColor = System.Drawing.Color.Black
        Me.Rotate_CheckBox4.Location = New System.Drawing.Point(45, 260)
        Me.Rotate_CheckBox4.Name = "Rotate_CheckBox4"
        Me.Rotate_CheckBox4.Size = New System.Drawing.Size(125, 34)
        Me.Rotate_CheckBox4.TabIndex = 10004
        Me.Rotate_CheckBox4.Text = "Flip Horizontal"
        Me.Rotate_CheckBox4.UseVisualStyleBackColor = True
        '
        'Rotate_CheckBox5
        '
        Me.Rotate_CheckBox5.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rotate_CheckBox5.ForeColor = System.Drawing.Color.Black
        Me.Rotate_CheckBox5.Location = New System.Drawing.Point(45, 296)
        Me.Rotate_CheckBox5.Name = "Rotate_CheckBox5"
        Me.Rotate_CheckBox5.Size = New System.Drawing.Size(125, 34)
        Me.Rotate_CheckBox5.TabIndex = 100016
        Me.Rotate_CheckBox5.Text = "Flip Vertical"
        Me.Rotate_CheckBox5.UseVisualStyleBackColor = True
        '
        'Rotate_CheckBox2
        '
        Me.Rotate_CheckBox2.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rotate_CheckBox2.ForeColor = System.Drawing.Color.Black
        Me.Rotate_CheckBox2.Location = New System.Drawing.Point(45, 176)
        Me.Rotate_CheckBox2.Name = "Rotate_CheckBox2"
        Me.Rotate_CheckBox2.Size = New System.Drawing.Size(125, 34)
        Me.Rotate_CheckBox2.TabIndex = 10006
        Me.Rotate_CheckBox2.Text = "Rotate 180"
        Me.Rotate_CheckBox2.UseVisualStyleBackColor = True
        '
        'Effect_CheckBox2
        '
        Me.Effect_CheckBox2.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Effect_CheckBox2.ForeColor = System.Drawing.Color.Black
        Me.Effect_CheckBox2.Location = New System.Drawing.Point(45, 63)
        Me.Effect_CheckBox2.Name = "Effect_CheckBox2"
        Me.Effect_CheckBox2.Size = New System.Drawing.Size(130, 34)
        Me.Effect_CheckBox2.TabIndex = 10002
        Me.Effect_CheckBox2.Text = "Negative"
        Me.Effect_CheckBox2.UseVisualStyleBackColor = True
        '
        'PictureBox25
        '
        Me.PictureBox25.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox25.Image = CType(resources.GetObject("PictureBox25.Image"), System.Drawing.Image)
        Me.PictureBox25.Location = New System.Drawing.Point(9, 68)
        Me.PictureBox25.Name = "PictureBox25"
        Me.PictureBox25.Size = New System.Drawing.Size(30, 24)
        Me.PictureBox25.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox25.TabIndex = 100010
        Me.PictureBox25.TabStop = False
        '
        'Rotate_CheckBox3
        '
        Me.Rotate_CheckBox3.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rotate_CheckBox3.ForeColor = System.Drawing.Color.Black
        Me.Rotate_CheckBox3.Location = New System.Drawing.Point(45, 214)
        Me.Rotate_CheckBox3.Name = "Rotate_CheckBox3"
        Me.Rotate_CheckBox3.Size = New System.Drawing.Size(125, 34)
        Me.Rotate_CheckBox3.TabIndex = 10007
        Me.Rotate_CheckBox3.Text = "Rotate 270"
        Me.Rotate_CheckBox3.UseVisualStyleBackColor = True
        '
        'PictureBox27
        '
        Me.PictureBox27.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox27.Image = CType(resources.GetObject("PictureBox27.Image"), System.Drawing.Image)
        Me.PictureBox27.Location = New System.Drawing.Point(6, 140)
        Me.PictureBox27.Name = "PictureBox27"
        Me.PictureBox27.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox27.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox27.TabIndex = 100012
        Me.PictureBox27.TabStop = False
        '
        'PictureBox30
        '
        Me.PictureBox30.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox30.Image = CType(resources.GetObject("PictureBox30.Image"), System.Drawing.Image)
        Me.PictureBox30.Location = New System.Drawing.Point(6, 260)
        Me.PictureBox30.Name = "PictureBox30"
        Me.PictureBox30.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox30.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox30.TabIndex = 100015
        Me.PictureBox30.TabStop = False
        '
        'Effect_CheckBox3
        '
        Me.Effect_CheckBox3.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Effect_CheckBox3.ForeColor = System.Drawing.Color.Black
        Me.Effect_CheckBox3.Location = New System.Drawing.Point(45, 95)
        Me.Effect_CheckBox3.Name = "Effect_CheckBox3"
        Me.Effect_CheckBox3.Size = New System.Drawing.Size(130, 34)
        Me.Effect_CheckBox3.TabIndex = 10003
        Me.Effect_CheckBox3.Text = "Greyscale"
        Me.Effect_CheckBox3.UseVisualStyleBackColor = True
        '
        'PictureBox28
        '
        Me.PictureBox28.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox28.Image = CType(resources.GetObject("PictureBox28.Image"), System.Drawing.Image)
        Me.PictureBox28.Location = New System.Drawing.Point(6, 177)
        Me.PictureBox28.Name = "PictureBox28"
        Me.PictureBox28.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox28.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox28.TabIndex = 100013
        Me.PictureBox28.TabStop = False
        '
        'Effect_CheckBox1
        '
        Me.Effect_CheckBox1.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Effect_CheckBox1.ForeColor = System.Drawing.Color.Black
        Me.Effect_CheckBox1.Location = New System.Drawing.Point(45, 30)
        Me.Effect_CheckBox1.Name = "Effect_CheckBox1"
        Me.Effect_CheckBox1.Size = New System.Drawing.Size(130, 34)
        Me.Effect_CheckBox1.TabIndex = 10001
        Me.Effect_CheckBox1.Text = "Sepia"
        Me.Effect_CheckBox1.UseVisualStyleBackColor = True
        '
        'PictureBox29
        '
        Me.PictureBox29.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox29.Image = CType(resources.GetObject("PictureBox29.Image"), System.Drawing.Image)
        Me.PictureBox29.Location = New System.Drawing.Point(6, 214)
        Me.PictureBox29.Name = "PictureBox29"
        Me.PictureBox29.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox29.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox29.TabIndex = 100014
        Me.PictureBox29.TabStop = False
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(413, 52)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(5, 89)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox9.TabIndex = 109
        Me.PictureBox9.TabStop = False
        '
        'ButtonQCM
        '
        Me.ButtonQCM.BackColor = System.Drawing.Color.Transparent
        Me.ButtonQCM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ButtonQCM.Enabled = False
        Me.ButtonQCM.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(132, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.ButtonQCM.FlatAppearance.BorderSize = 0
        Me.ButtonQCM.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonQCM.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonQCM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonQCM.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonQCM.ForeColor = System.Drawing.Color.Black
        Me.ButtonQCM.Image = CType(resources.GetObject("ButtonQCM.Image"), System.Drawing.Image)
        Me.ButtonQCM.Location = New System.Drawing.Point(420, 60)
        Me.ButtonQCM.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonQCM.Name = "ButtonQCM"
        Me.ButtonQCM.Size = New System.Drawing.Size(170, 72)
        Me.ButtonQCM.TabIndex = 5
        Me.ButtonQCM.Text = "QCMToolStripMenuItem"
        Me.ButtonQCM.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ButtonQCM.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonQCM.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Panel3.Controls.Add(Me.SplitContainer3)
        Me.Panel3.Location = New System.Drawing.Point(180, 152)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(608, 344)
        Me.Panel3.TabIndex = 128
        '
        'SplitContainer3
        '
        Me.SplitContainer3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer3.Location = New System.Drawing.Point(5, 5)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.SplitContainer3.Panel1.Controls.Add(Me.GroupBox1_Label)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Label25)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Label19)
        Me.SplitContainer3.Panel1.Controls.Add(Me.PictureBox16)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Formats_ComboBox5)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Formats_ComboBox4)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Label10)
        Me.SplitContainer3.Panel1.Controls.Add(Me.PictureBox17)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Label20)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Formats_ComboBox6)
        Me.SplitContainer3.Panel1.Controls.Add(Me.PictureBox18)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Formats_ComboBox3)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Label99)
        Me.SplitContainer3.Panel1.Controls.Add(Me.PictureBox14)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Label22)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Formats_ComboBox7)
        Me.SplitContainer3.Panel1.Controls.Add(Me.PictureBox15)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Formats_ComboBox2)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Formats_ComboBox1)
        Me.SplitContainer3.Panel1.Controls.Add(Me.PictureBox20)
        Me.SplitContainer3.Panel1.Controls.Add(Me.PictureBox3)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Label23)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.SplitContainer3.Panel2.Controls.Add(Me.CheckBox_Simulation)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label7)
        Me.SplitContainer3.Panel2.Controls.Add(Me.ErrorLog_ButtonClear)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Previous_Panel1)
        Me.SplitContainer3.Panel2.Controls.Add(Me.ComboBox5)
        Me.SplitContainer3.Size = New System.Drawing.Size(596, 342)
        Me.SplitContainer3.SplitterDistance = 296
        Me.SplitContainer3.TabIndex = 10000
        '
        'GroupBox1_Label
        '
        Me.GroupBox1_Label.Font = New System.Drawing.Font("Lucida Sans Unicode", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1_Label.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1_Label.Location = New System.Drawing.Point(7, 8)
        Me.GroupBox1_Label.Name = "GroupBox1_Label"
        Me.GroupBox1_Label.Size = New System.Drawing.Size(280, 46)
        Me.GroupBox1_Label.TabIndex = 10000
        Me.GroupBox1_Label.Text = "Label4"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(68, 82)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(35, 16)
        Me.Label25.TabIndex = 9999
        Me.Label25.Text = "DDS"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(62, 222)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(44, 16)
        Me.Label19.TabIndex = 9999
        Me.Label19.Text = "WBMP"
        '
        'PictureBox16
        '
        Me.PictureBox16.Image = CType(resources.GetObject("PictureBox16.Image"), System.Drawing.Image)
        Me.PictureBox16.Location = New System.Drawing.Point(120, 290)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox16.TabIndex = 90
        Me.PictureBox16.TabStop = False
        '
        'Formats_ComboBox5
        '
        Me.Formats_ComboBox5.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Formats_ComboBox5.FormattingEnabled = True
        Me.Formats_ComboBox5.Items.AddRange(New Object() {"BMP", "GIF", "JPG", "PNG", "TIF"})
        Me.Formats_ComboBox5.Location = New System.Drawing.Point(163, 219)
        Me.Formats_ComboBox5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Formats_ComboBox5.Name = "Formats_ComboBox5"
        Me.Formats_ComboBox5.Size = New System.Drawing.Size(67, 24)
        Me.Formats_ComboBox5.TabIndex = 310
        Me.Formats_ComboBox5.Text = "JPG"
        '
        'Formats_ComboBox4
        '
        Me.Formats_ComboBox4.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Formats_ComboBox4.FormattingEnabled = True
        Me.Formats_ComboBox4.Items.AddRange(New Object() {"BMP", "GIF", "JPG", "PNG", "TIF"})
        Me.Formats_ComboBox4.Location = New System.Drawing.Point(163, 184)
        Me.Formats_ComboBox4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Formats_ComboBox4.Name = "Formats_ComboBox4"
        Me.Formats_ComboBox4.Size = New System.Drawing.Size(67, 24)
        Me.Formats_ComboBox4.TabIndex = 309
        Me.Formats_ComboBox4.Text = "JPG"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(67, 258)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(37, 16)
        Me.Label10.TabIndex = 9999
        Me.Label10.Text = "WMF"
        '
        'PictureBox17
        '
        Me.PictureBox17.Image = CType(resources.GetObject("PictureBox17.Image"), System.Drawing.Image)
        Me.PictureBox17.Location = New System.Drawing.Point(120, 255)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox17.TabIndex = 89
        Me.PictureBox17.TabStop = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(54, 188)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(51, 16)
        Me.Label20.TabIndex = 9999
        Me.Label20.Text = "TARGA"
        '
        'Formats_ComboBox6
        '
        Me.Formats_ComboBox6.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Formats_ComboBox6.FormattingEnabled = True
        Me.Formats_ComboBox6.Items.AddRange(New Object() {"BMP", "GIF", "JPG", "PNG", "TIF"})
        Me.Formats_ComboBox6.Location = New System.Drawing.Point(163, 255)
        Me.Formats_ComboBox6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Formats_ComboBox6.Name = "Formats_ComboBox6"
        Me.Formats_ComboBox6.Size = New System.Drawing.Size(67, 24)
        Me.Formats_ComboBox6.TabIndex = 311
        Me.Formats_ComboBox6.Text = "JPG"
        '
        'PictureBox18
        '
        Me.PictureBox18.Image = CType(resources.GetObject("PictureBox18.Image"), System.Drawing.Image)
        Me.PictureBox18.Location = New System.Drawing.Point(120, 219)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox18.TabIndex = 88
        Me.PictureBox18.TabStop = False
        '
        'Formats_ComboBox3
        '
        Me.Formats_ComboBox3.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Formats_ComboBox3.FormattingEnabled = True
        Me.Formats_ComboBox3.Items.AddRange(New Object() {"BMP", "GIF", "JPG", "PNG", "TIF"})
        Me.Formats_ComboBox3.Location = New System.Drawing.Point(163, 149)
        Me.Formats_ComboBox3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Formats_ComboBox3.Name = "Formats_ComboBox3"
        Me.Formats_ComboBox3.Size = New System.Drawing.Size(67, 24)
        Me.Formats_ComboBox3.TabIndex = 308
        Me.Formats_ComboBox3.Text = "JPG"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.Black
        Me.Label99.Location = New System.Drawing.Point(67, 293)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(36, 16)
        Me.Label99.TabIndex = 9999
        Me.Label99.Text = "RAW"
        '
        'PictureBox14
        '
        Me.PictureBox14.Image = CType(resources.GetObject("PictureBox14.Image"), System.Drawing.Image)
        Me.PictureBox14.Location = New System.Drawing.Point(120, 184)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox14.TabIndex = 87
        Me.PictureBox14.TabStop = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(72, 152)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(32, 16)
        Me.Label22.TabIndex = 9999
        Me.Label22.Text = "PSD"
        '
        'Formats_ComboBox7
        '
        Me.Formats_ComboBox7.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Formats_ComboBox7.FormattingEnabled = True
        Me.Formats_ComboBox7.Items.AddRange(New Object() {"BMP", "GIF", "JPG", "PNG", "TIF"})
        Me.Formats_ComboBox7.Location = New System.Drawing.Point(163, 290)
        Me.Formats_ComboBox7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Formats_ComboBox7.Name = "Formats_ComboBox7"
        Me.Formats_ComboBox7.Size = New System.Drawing.Size(67, 24)
        Me.Formats_ComboBox7.TabIndex = 312
        Me.Formats_ComboBox7.Text = "JPG"
        '
        'PictureBox15
        '
        Me.PictureBox15.Image = CType(resources.GetObject("PictureBox15.Image"), System.Drawing.Image)
        Me.PictureBox15.Location = New System.Drawing.Point(120, 149)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox15.TabIndex = 86
        Me.PictureBox15.TabStop = False
        '
        'Formats_ComboBox2
        '
        Me.Formats_ComboBox2.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Formats_ComboBox2.FormattingEnabled = True
        Me.Formats_ComboBox2.Items.AddRange(New Object() {"BMP", "GIF", "JPG", "PNG", "TIF"})
        Me.Formats_ComboBox2.Location = New System.Drawing.Point(163, 113)
        Me.Formats_ComboBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Formats_ComboBox2.Name = "Formats_ComboBox2"
        Me.Formats_ComboBox2.Size = New System.Drawing.Size(67, 24)
        Me.Formats_ComboBox2.TabIndex = 307
        Me.Formats_ComboBox2.Text = "JPG"
        '
        'Formats_ComboBox1
        '
        Me.Formats_ComboBox1.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Formats_ComboBox1.FormattingEnabled = True
        Me.Formats_ComboBox1.Items.AddRange(New Object() {"BMP", "GIF", "JPG", "PNG", "TIF"})
        Me.Formats_ComboBox1.Location = New System.Drawing.Point(163, 78)
        Me.Formats_ComboBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Formats_ComboBox1.Name = "Formats_ComboBox1"
        Me.Formats_ComboBox1.Size = New System.Drawing.Size(67, 24)
        Me.Formats_ComboBox1.TabIndex = 306
        Me.Formats_ComboBox1.Text = "JPG"
        '
        'PictureBox20
        '
        Me.PictureBox20.Image = CType(resources.GetObject("PictureBox20.Image"), System.Drawing.Image)
        Me.PictureBox20.Location = New System.Drawing.Point(120, 78)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox20.TabIndex = 84
        Me.PictureBox20.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(120, 113)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 85
        Me.PictureBox3.TabStop = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(72, 117)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(32, 16)
        Me.Label23.TabIndex = 9999
        Me.Label23.Text = "PCX"
        '
        'CheckBox_Simulation
        '
        Me.CheckBox_Simulation.AutoSize = True
        Me.CheckBox_Simulation.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_Simulation.ForeColor = System.Drawing.Color.Black
        Me.CheckBox_Simulation.Location = New System.Drawing.Point(29, 15)
        Me.CheckBox_Simulation.Name = "CheckBox_Simulation"
        Me.CheckBox_Simulation.Size = New System.Drawing.Size(95, 19)
        Me.CheckBox_Simulation.TabIndex = 306
        Me.CheckBox_Simulation.Text = "CheckBox6"
        Me.CheckBox_Simulation.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(27, 45)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 15)
        Me.Label7.TabIndex = 9999
        Me.Label7.Text = "Label7"
        '
        'ErrorLog_ButtonClear
        '
        Me.ErrorLog_ButtonClear.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorLog_ButtonClear.Image = CType(resources.GetObject("ErrorLog_ButtonClear.Image"), System.Drawing.Image)
        Me.ErrorLog_ButtonClear.Location = New System.Drawing.Point(43, 284)
        Me.ErrorLog_ButtonClear.Name = "ErrorLog_ButtonClear"
        Me.ErrorLog_ButtonClear.Size = New System.Drawing.Size(210, 42)
        Me.ErrorLog_ButtonClear.TabIndex = 313
        Me.ErrorLog_ButtonClear.Text = "ErrorLog_ButtonClear"
        Me.ErrorLog_ButtonClear.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ErrorLog_ButtonClear.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ErrorLog_ButtonClear.UseVisualStyleBackColor = True
        '
        'Previous_Panel1
        '
        Me.Previous_Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Previous_Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Previous_Panel1.Controls.Add(Me.Previous_CheckBox3)
        Me.Previous_Panel1.Controls.Add(Me.Previous_CheckBox2)
        Me.Previous_Panel1.Controls.Add(Me.Previous_CheckBox1)
        Me.Previous_Panel1.Controls.Add(Me.Previous_Button1)
        Me.Previous_Panel1.Enabled = False
        Me.Previous_Panel1.Location = New System.Drawing.Point(12, 99)
        Me.Previous_Panel1.Name = "Previous_Panel1"
        Me.Previous_Panel1.Size = New System.Drawing.Size(269, 172)
        Me.Previous_Panel1.TabIndex = 125
        '
        'Previous_CheckBox3
        '
        Me.Previous_CheckBox3.AutoSize = True
        Me.Previous_CheckBox3.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Previous_CheckBox3.ForeColor = System.Drawing.Color.Black
        Me.Previous_CheckBox3.Location = New System.Drawing.Point(12, 86)
        Me.Previous_CheckBox3.Name = "Previous_CheckBox3"
        Me.Previous_CheckBox3.Size = New System.Drawing.Size(138, 19)
        Me.Previous_CheckBox3.TabIndex = 304
        Me.Previous_CheckBox3.Text = "Previous_CheckBox3"
        Me.Previous_CheckBox3.UseVisualStyleBackColor = True
        '
        'Previous_CheckBox2
        '
        Me.Previous_CheckBox2.AutoSize = True
        Me.Previous_CheckBox2.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Previous_CheckBox2.ForeColor = System.Drawing.Color.Black
        Me.Previous_CheckBox2.Location = New System.Drawing.Point(12, 52)
        Me.Previous_CheckBox2.Name = "Previous_CheckBox2"
        Me.Previous_CheckBox2.Size = New System.Drawing.Size(138, 19)
        Me.Previous_CheckBox2.TabIndex = 303
        Me.Previous_CheckBox2.Text = "Previous_CheckBox2"
        Me.Previous_CheckBox2.UseVisualStyleBackColor = True
        '
        'Previous_CheckBox1
        '
        Me.Previous_CheckBox1.AutoSize = True
        Me.Previous_CheckBox1.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Previous_CheckBox1.ForeColor = System.Drawing.Color.Black
        Me.Previous_CheckBox1.Location = New System.Drawing.Point(12, 19)
        Me.Previous_CheckBox1.Name = "Previous_CheckBox1"
        Me.Previous_CheckBox1.Size = New System.Drawing.Size(138, 19)
        Me.Previous_CheckBox1.TabIndex = 302
        Me.Previous_CheckBox1.Text = "Previous_CheckBox1"
        Me.Previous_CheckBox1.UseVisualStyleBackColor = True
        '
        'Previous_Button1
        '
        Me.Previous_Button1.FlatAppearance.BorderSize = 0
        Me.Previous_Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Previous_Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Previous_Button1.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Previous_Button1.ForeColor = System.Drawing.Color.Black
        Me.Previous_Button1.Image = CType(resources.GetObject("Previous_Button1.Image"), System.Drawing.Image)
        Me.Previous_Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Previous_Button1.Location = New System.Drawing.Point(29, 116)
        Me.Previous_Button1.Name = "Previous_Button1"
        Me.Previous_Button1.Size = New System.Drawing.Size(211, 42)
        Me.Previous_Button1.TabIndex = 305
        Me.Previous_Button1.Text = "Previous_Button1"
        Me.Previous_Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Previous_Button1.UseVisualStyleBackColor = True
        '
        'ComboBox5
        '
        Me.ComboBox5.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(30, 63)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(96, 24)
        Me.ComboBox5.TabIndex = 301
        '
        'ButtonTab4
        '
        Me.ButtonTab4.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ButtonTab4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ButtonTab4.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(132, Byte), Integer), CType(CType(132, Byte), Integer))
        Me.ButtonTab4.FlatAppearance.BorderSize = 0
        Me.ButtonTab4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.ButtonTab4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.ButtonTab4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonTab4.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonTab4.ForeColor = System.Drawing.Color.Black
        Me.ButtonTab4.Image = CType(resources.GetObject("ButtonTab4.Image"), System.Drawing.Image)
        Me.ButtonTab4.Location = New System.Drawing.Point(8, 407)
        Me.ButtonTab4.Name = "ButtonTab4"
        Me.ButtonTab4.Size = New System.Drawing.Size(170, 72)
        Me.ButtonTab4.TabIndex = 10
        Me.ButtonTab4.Text = "ButtonTab4"
        Me.ButtonTab4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonTab4.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(115, Byte), Integer), CType(CType(115, Byte), Integer), CType(CType(115, Byte), Integer))
        Me.Panel4.Controls.Add(Me.Label34)
        Me.Panel4.Controls.Add(Me.WebBrowser1)
        Me.Panel4.Location = New System.Drawing.Point(234, 12)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(111, 34)
        Me.Panel4.TabIndex = 129
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.Location = New System.Drawing.Point(88, 95)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(0, 16)
        Me.Label34.TabIndex = 81
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScriptErrorsSuppressed = True
        Me.WebBrowser1.Size = New System.Drawing.Size(111, 34)
        Me.WebBrowser1.TabIndex = 82
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Panel5.Controls.Add(Me.SplitContainer2)
        Me.Panel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel5.Location = New System.Drawing.Point(182, 152)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(607, 401)
        Me.Panel5.TabIndex = 130
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer2.Location = New System.Drawing.Point(5, 5)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.UpdateForm_CheckBox2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.UpdateForm_Label11)
        Me.SplitContainer2.Panel1.Controls.Add(Me.UpdateForm_ProgressBar1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.UpdateForm_CheckBox1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.UpdateForm_Button2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.UpdateForm_Button1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.UpdateForm_Label5)
        Me.SplitContainer2.Panel1.Controls.Add(Me.UpdateForm_Label4)
        Me.SplitContainer2.Panel1.Controls.Add(Me.UpdateForm_Label3)
        Me.SplitContainer2.Panel1.Controls.Add(Me.UpdateForm_Label2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.UpdateForm_Label1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.SplitContainer2.Panel2.Controls.Add(Me.UpdateForm_Label12)
        Me.SplitContainer2.Panel2.Controls.Add(Me.UpdateForm_Label10)
        Me.SplitContainer2.Panel2.Controls.Add(Me.UpdateForm_TextBox4)
        Me.SplitContainer2.Panel2.Controls.Add(Me.UpdateForm_Label9)
        Me.SplitContainer2.Panel2.Controls.Add(Me.UpdateForm_TextBox3)
        Me.SplitContainer2.Panel2.Controls.Add(Me.UpdateForm_Label8)
        Me.SplitContainer2.Panel2.Controls.Add(Me.UpdateForm_Label7)
        Me.SplitContainer2.Panel2.Controls.Add(Me.UpdateForm_Label6)
        Me.SplitContainer2.Panel2.Controls.Add(Me.UpdateForm_TextBox1)
        Me.SplitContainer2.Panel2.Controls.Add(Me.UpdateForm_TextBox2)
        Me.SplitContainer2.Panel2.Controls.Add(Me.UpdateForm_MaskedTextBox1)
        Me.SplitContainer2.Size = New System.Drawing.Size(596, 391)
        Me.SplitContainer2.SplitterDistance = 266
        Me.SplitContainer2.TabIndex = 10000
        '
        'UpdateForm_CheckBox2
        '
        Me.UpdateForm_CheckBox2.AutoSize = True
        Me.UpdateForm_CheckBox2.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateForm_CheckBox2.ForeColor = System.Drawing.Color.Black
        Me.UpdateForm_CheckBox2.Location = New System.Drawing.Point(185, 215)
        Me.UpdateForm_CheckBox2.Name = "UpdateForm_CheckBox2"
        Me.UpdateForm_CheckBox2.Size = New System.Drawing.Size(159, 19)
        Me.UpdateForm_CheckBox2.TabIndex = 10002
        Me.UpdateForm_CheckBox2.Text = "UpdateForm_CheckBox2"
        Me.UpdateForm_CheckBox2.UseVisualStyleBackColor = True
        '
        'UpdateForm_Label11
        '
        Me.UpdateForm_Label11.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateForm_Label11.ForeColor = System.Drawing.Color.Black
        Me.UpdateForm_Label11.Location = New System.Drawing.Point(415, 190)
        Me.UpdateForm_Label11.Name = "UpdateForm_Label11"
        Me.UpdateForm_Label11.Size = New System.Drawing.Size(66, 15)
        Me.UpdateForm_Label11.TabIndex = 10008
        Me.UpdateForm_Label11.Text = "..."
        Me.UpdateForm_Label11.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'UpdateForm_ProgressBar1
        '
        Me.UpdateForm_ProgressBar1.Location = New System.Drawing.Point(185, 189)
        Me.UpdateForm_ProgressBar1.Name = "UpdateForm_ProgressBar1"
        Me.UpdateForm_ProgressBar1.Size = New System.Drawing.Size(226, 18)
        Me.UpdateForm_ProgressBar1.TabIndex = 10004
        '
        'UpdateForm_CheckBox1
        '
        Me.UpdateForm_CheckBox1.AutoSize = True
        Me.UpdateForm_CheckBox1.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateForm_CheckBox1.ForeColor = System.Drawing.Color.Black
        Me.UpdateForm_CheckBox1.Location = New System.Drawing.Point(185, 238)
        Me.UpdateForm_CheckBox1.Name = "UpdateForm_CheckBox1"
        Me.UpdateForm_CheckBox1.Size = New System.Drawing.Size(159, 19)
        Me.UpdateForm_CheckBox1.TabIndex = 10003
        Me.UpdateForm_CheckBox1.Text = "UpdateForm_CheckBox1"
        Me.UpdateForm_CheckBox1.UseVisualStyleBackColor = True
        '
        'UpdateForm_Button2
        '
        Me.UpdateForm_Button2.AutoSize = True
        Me.UpdateForm_Button2.Enabled = False
        Me.UpdateForm_Button2.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateForm_Button2.Image = CType(resources.GetObject("UpdateForm_Button2.Image"), System.Drawing.Image)
        Me.UpdateForm_Button2.Location = New System.Drawing.Point(185, 146)
        Me.UpdateForm_Button2.Name = "UpdateForm_Button2"
        Me.UpdateForm_Button2.Size = New System.Drawing.Size(228, 36)
        Me.UpdateForm_Button2.TabIndex = 10001
        Me.UpdateForm_Button2.Text = "UpdateForm_Button2"
        Me.UpdateForm_Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.UpdateForm_Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UpdateForm_Button2.UseVisualStyleBackColor = True
        '
        'UpdateForm_Button1
        '
        Me.UpdateForm_Button1.AutoSize = True
        Me.UpdateForm_Button1.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateForm_Button1.Image = CType(resources.GetObject("UpdateForm_Button1.Image"), System.Drawing.Image)
        Me.UpdateForm_Button1.Location = New System.Drawing.Point(185, 10)
        Me.UpdateForm_Button1.Name = "UpdateForm_Button1"
        Me.UpdateForm_Button1.Size = New System.Drawing.Size(226, 35)
        Me.UpdateForm_Button1.TabIndex = 10000
        Me.UpdateForm_Button1.Text = "UpdateForm_Button1"
        Me.UpdateForm_Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.UpdateForm_Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.UpdateForm_Button1.UseVisualStyleBackColor = True
        '
        'UpdateForm_Label5
        '
        Me.UpdateForm_Label5.AutoSize = True
        Me.UpdateForm_Label5.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateForm_Label5.ForeColor = System.Drawing.Color.Black
        Me.UpdateForm_Label5.Location = New System.Drawing.Point(307, 89)
        Me.UpdateForm_Label5.Name = "UpdateForm_Label5"
        Me.UpdateForm_Label5.Size = New System.Drawing.Size(16, 15)
        Me.UpdateForm_Label5.TabIndex = 10009
        Me.UpdateForm_Label5.Text = "..."
        '
        'UpdateForm_Label4
        '
        Me.UpdateForm_Label4.AutoSize = True
        Me.UpdateForm_Label4.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateForm_Label4.ForeColor = System.Drawing.Color.Black
        Me.UpdateForm_Label4.Location = New System.Drawing.Point(307, 60)
        Me.UpdateForm_Label4.Name = "UpdateForm_Label4"
        Me.UpdateForm_Label4.Size = New System.Drawing.Size(16, 15)
        Me.UpdateForm_Label4.TabIndex = 10010
        Me.UpdateForm_Label4.Text = "..."
        '
        'UpdateForm_Label3
        '
        Me.UpdateForm_Label3.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateForm_Label3.ForeColor = System.Drawing.Color.Black
        Me.UpdateForm_Label3.Location = New System.Drawing.Point(10, 117)
        Me.UpdateForm_Label3.Name = "UpdateForm_Label3"
        Me.UpdateForm_Label3.Size = New System.Drawing.Size(577, 15)
        Me.UpdateForm_Label3.TabIndex = 10005
        Me.UpdateForm_Label3.Text = "..."
        Me.UpdateForm_Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UpdateForm_Label2
        '
        Me.UpdateForm_Label2.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateForm_Label2.ForeColor = System.Drawing.Color.Black
        Me.UpdateForm_Label2.Location = New System.Drawing.Point(137, 87)
        Me.UpdateForm_Label2.Name = "UpdateForm_Label2"
        Me.UpdateForm_Label2.Size = New System.Drawing.Size(164, 17)
        Me.UpdateForm_Label2.TabIndex = 10006
        Me.UpdateForm_Label2.Text = "UpdateForm_Label2"
        Me.UpdateForm_Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UpdateForm_Label1
        '
        Me.UpdateForm_Label1.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateForm_Label1.ForeColor = System.Drawing.Color.Black
        Me.UpdateForm_Label1.Location = New System.Drawing.Point(143, 58)
        Me.UpdateForm_Label1.Name = "UpdateForm_Label1"
        Me.UpdateForm_Label1.Size = New System.Drawing.Size(158, 17)
        Me.UpdateForm_Label1.TabIndex = 10007
        Me.UpdateForm_Label1.Text = "UpdateForm_Label1"
        Me.UpdateForm_Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'UpdateForm_Label12
        '
        Me.UpdateForm_Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateForm_Label12.ForeColor = System.Drawing.Color.Black
        Me.UpdateForm_Label12.Location = New System.Drawing.Point(386, 10)
        Me.UpdateForm_Label12.Name = "UpdateForm_Label12"
        Me.UpdateForm_Label12.Size = New System.Drawing.Size(201, 43)
        Me.UpdateForm_Label12.TabIndex = 10011
        Me.UpdateForm_Label12.Text = "UpdateForm_Label12"
        Me.UpdateForm_Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UpdateForm_Label10
        '
        Me.UpdateForm_Label10.AutoSize = True
        Me.UpdateForm_Label10.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateForm_Label10.ForeColor = System.Drawing.Color.Black
        Me.UpdateForm_Label10.Location = New System.Drawing.Point(383, 65)
        Me.UpdateForm_Label10.Name = "UpdateForm_Label10"
        Me.UpdateForm_Label10.Size = New System.Drawing.Size(122, 15)
        Me.UpdateForm_Label10.TabIndex = 10005
        Me.UpdateForm_Label10.Text = "UpdateForm_Label10"
        '
        'UpdateForm_TextBox4
        '
        Me.UpdateForm_TextBox4.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateForm_TextBox4.ForeColor = System.Drawing.Color.Black
        Me.UpdateForm_TextBox4.Location = New System.Drawing.Point(386, 85)
        Me.UpdateForm_TextBox4.Name = "UpdateForm_TextBox4"
        Me.UpdateForm_TextBox4.Size = New System.Drawing.Size(53, 24)
        Me.UpdateForm_TextBox4.TabIndex = 10004
        '
        'UpdateForm_Label9
        '
        Me.UpdateForm_Label9.AutoSize = True
        Me.UpdateForm_Label9.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateForm_Label9.ForeColor = System.Drawing.Color.Black
        Me.UpdateForm_Label9.Location = New System.Drawing.Point(193, 65)
        Me.UpdateForm_Label9.Name = "UpdateForm_Label9"
        Me.UpdateForm_Label9.Size = New System.Drawing.Size(115, 15)
        Me.UpdateForm_Label9.TabIndex = 10007
        Me.UpdateForm_Label9.Text = "UpdateForm_Label9"
        '
        'UpdateForm_TextBox3
        '
        Me.UpdateForm_TextBox3.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateForm_TextBox3.ForeColor = System.Drawing.Color.Black
        Me.UpdateForm_TextBox3.Location = New System.Drawing.Point(197, 85)
        Me.UpdateForm_TextBox3.Name = "UpdateForm_TextBox3"
        Me.UpdateForm_TextBox3.Size = New System.Drawing.Size(183, 24)
        Me.UpdateForm_TextBox3.TabIndex = 10003
        '
        'UpdateForm_Label8
        '
        Me.UpdateForm_Label8.AutoSize = True
        Me.UpdateForm_Label8.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateForm_Label8.ForeColor = System.Drawing.Color.Black
        Me.UpdateForm_Label8.Location = New System.Drawing.Point(6, 65)
        Me.UpdateForm_Label8.Name = "UpdateForm_Label8"
        Me.UpdateForm_Label8.Size = New System.Drawing.Size(115, 15)
        Me.UpdateForm_Label8.TabIndex = 10008
        Me.UpdateForm_Label8.Text = "UpdateForm_Label8"
        '
        'UpdateForm_Label7
        '
        Me.UpdateForm_Label7.AutoSize = True
        Me.UpdateForm_Label7.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateForm_Label7.ForeColor = System.Drawing.Color.Black
        Me.UpdateForm_Label7.Location = New System.Drawing.Point(196, 10)
        Me.UpdateForm_Label7.Name = "UpdateForm_Label7"
        Me.UpdateForm_Label7.Size = New System.Drawing.Size(115, 15)
        Me.UpdateForm_Label7.TabIndex = 10009
        Me.UpdateForm_Label7.Text = "UpdateForm_Label7"
        '
        'UpdateForm_Label6
        '
        Me.UpdateForm_Label6.AutoSize = True
        Me.UpdateForm_Label6.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateForm_Label6.ForeColor = System.Drawing.Color.Black
        Me.UpdateForm_Label6.Location = New System.Drawing.Point(6, 10)
        Me.UpdateForm_Label6.Name = "UpdateForm_Label6"
        Me.UpdateForm_Label6.Size = New System.Drawing.Size(115, 15)
        Me.UpdateForm_Label6.TabIndex = 10006
        Me.UpdateForm_Label6.Text = "UpdateForm_Label6"
        '
        'UpdateForm_TextBox1
        '
        Me.UpdateForm_TextBox1.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateForm_TextBox1.ForeColor = System.Drawing.Color.Black
        Me.UpdateForm_TextBox1.Location = New System.Drawing.Point(7, 30)
        Me.UpdateForm_TextBox1.Name = "UpdateForm_TextBox1"
        Me.UpdateForm_TextBox1.Size = New System.Drawing.Size(183, 24)
        Me.UpdateForm_TextBox1.TabIndex = 10000
        '
        'UpdateForm_TextBox2
        '
        Me.UpdateForm_TextBox2.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateForm_TextBox2.ForeColor = System.Drawing.Color.Black
        Me.UpdateForm_TextBox2.Location = New System.Drawing.Point(7, 85)
        Me.UpdateForm_TextBox2.Name = "UpdateForm_TextBox2"
        Me.UpdateForm_TextBox2.Size = New System.Drawing.Size(183, 24)
        Me.UpdateForm_TextBox2.TabIndex = 10002
        '
        'UpdateForm_MaskedTextBox1
        '
        Me.UpdateForm_MaskedTextBox1.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateForm_MaskedTextBox1.ForeColor = System.Drawing.Color.Black
        Me.UpdateForm_MaskedTextBox1.Location = New System.Drawing.Point(197, 30)
        Me.UpdateForm_MaskedTextBox1.Name = "UpdateForm_MaskedTextBox1"
        Me.UpdateForm_MaskedTextBox1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.UpdateForm_MaskedTextBox1.Size = New System.Drawing.Size(183, 24)
        Me.UpdateForm_MaskedTextBox1.TabIndex = 10001
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "UK")
        Me.ImageList1.Images.SetKeyName(1, "Armenian")
        Me.ImageList1.Images.SetKeyName(2, "Chinese")
        Me.ImageList1.Images.SetKeyName(3, "Danish")
        Me.ImageList1.Images.SetKeyName(4, "Dutch")
        Me.ImageList1.Images.SetKeyName(5, "French")
        Me.ImageList1.Images.SetKeyName(6, "German")
        Me.ImageList1.Images.SetKeyName(7, "Greek")
        Me.ImageList1.Images.SetKeyName(8, "Italian")
        Me.ImageList1.Images.SetKeyName(9, "Japanese")
        Me.ImageList1.Images.SetKeyName(10, "Korean")
        Me.ImageList1.Images.SetKeyName(11, "Norwegian")
        Me.ImageList1.Images.SetKeyName(12, "Polish")
        Me.ImageList1.Images.SetKeyName(13, "Russian")
        Me.ImageList1.Images.SetKeyName(14, "Serbian")
        Me.ImageList1.Images.SetKeyName(15, "Spanish")
        Me.ImageList1.Images.SetKeyName(16, "Swedish")
        Me.ImageList1.Images.SetKeyName(17, "Turkish")
        Me.ImageList1.Images.SetKeyName(18, "Ukrainian")
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "accept.png")
        Me.ImageList2.Images.SetKeyName(1, "1306703701_Close.png")
        '
        'pb
        '
        Me.pb.BackColor = System.Drawing.Color.Transparent
        Me.pb.Location = New System.Drawing.Point(643, 3)
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(48, 48)
        Me.pb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pb.TabIndex = 131
        Me.pb.TabStop = False
        '
        'Button5
        '
        Me.Button5.Enabled = False
        Me.Button5.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.Location = New System.Drawing.Point(246, 508)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(480, 45)
        Me.Button5.TabIndex = 106
        Me.Button5.Text = "Button 5"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Black
        Me.Panel6.Controls.Add(Me.Label1)
        Me.Panel6.Controls.Add(Me.PictureBox32)
        Me.Panel6.Controls.Add(Me.PictureBox23)
        Me.Panel6.Controls.Add(Me.About_Label1)
        Me.Panel6.Controls.Add(Me.Label3)
        Me.Panel6.Controls.Add(Me.About_Label2)
        Me.Panel6.Controls.Add(Me.Label28)
        Me.Panel6.Controls.Add(Me.About_Label4)
        Me.Panel6.Controls.Add(Me.About_Label3)
        Me.Panel6.Controls.Add(Me.Label33)
        Me.Panel6.Controls.Add(Me.About_TextBox1)
        Me.Panel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel6.Location = New System.Drawing.Point(182, 152)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(608, 407)
        Me.Panel6.TabIndex = 100007
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gold
        Me.Label1.Location = New System.Drawing.Point(290, 268)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(309, 15)
        Me.Label1.TabIndex = 100008
        Me.Label1.Text = "Use coupon code  50OFF  to get 50% off advertised price"
        '
        'PictureBox32
        '
        Me.PictureBox32.Image = CType(resources.GetObject("PictureBox32.Image"), System.Drawing.Image)
        Me.PictureBox32.Location = New System.Drawing.Point(295, 10)
        Me.PictureBox32.Name = "PictureBox32"
        Me.PictureBox32.Size = New System.Drawing.Size(300, 250)
        Me.PictureBox32.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox32.TabIndex = 100007
        Me.PictureBox32.TabStop = False
        '
        'PictureBox23
        '
        Me.PictureBox23.Image = CType(resources.GetObject("PictureBox23.Image"), System.Drawing.Image)
        Me.PictureBox23.Location = New System.Drawing.Point(52, 114)
        Me.PictureBox23.Name = "PictureBox23"
        Me.PictureBox23.Size = New System.Drawing.Size(200, 96)
        Me.PictureBox23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox23.TabIndex = 100006
        Me.PictureBox23.TabStop = False
        '
        'About_Label1
        '
        Me.About_Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.About_Label1.AutoSize = True
        Me.About_Label1.Font = New System.Drawing.Font("Lucida Sans Unicode", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.About_Label1.ForeColor = System.Drawing.Color.White
        Me.About_Label1.Location = New System.Drawing.Point(19, 9)
        Me.About_Label1.Name = "About_Label1"
        Me.About_Label1.Size = New System.Drawing.Size(144, 45)
        Me.About_Label1.TabIndex = 70
        Me.About_Label1.Text = "Label1"
        Me.About_Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(24, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(253, 15)
        Me.Label3.TabIndex = 71
        Me.Label3.Text = "Email: support@vendor.example"
        '
        'About_Label2
        '
        Me.About_Label2.AutoSize = True
        Me.About_Label2.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.About_Label2.ForeColor = System.Drawing.Color.Yellow
        Me.About_Label2.Location = New System.Drawing.Point(24, 60)
        Me.About_Label2.Name = "About_Label2"
        Me.About_Label2.Size = New System.Drawing.Size(230, 15)
        Me.About_Label2.TabIndex = 72
        Me.About_Label2.Text = "http://www.vendor.example"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Location = New System.Drawing.Point(34, 218)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(229, 15)
        Me.Label28.TabIndex = 73
        Me.Label28.Text = "Image Library suppiled by FreeImage.NET"
        '
        'About_Label4
        '
        Me.About_Label4.AutoSize = True
        Me.About_Label4.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.About_Label4.ForeColor = System.Drawing.Color.YellowGreen
        Me.About_Label4.Location = New System.Drawing.Point(39, 275)
        Me.About_Label4.Name = "About_Label4"
        Me.About_Label4.Size = New System.Drawing.Size(197, 15)
        Me.About_Label4.TabIndex = 100001
        Me.About_Label4.Text = "http://facebooksdk.codeplex.com/"
        '
        'About_Label3
        '
        Me.About_Label3.AutoSize = True
        Me.About_Label3.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.About_Label3.ForeColor = System.Drawing.Color.YellowGreen
        Me.About_Label3.Location = New System.Drawing.Point(39, 233)
        Me.About_Label3.Name = "About_Label3"
        Me.About_Label3.Size = New System.Drawing.Size(193, 15)
        Me.About_Label3.TabIndex = 75
        Me.About_Label3.Text = "http://freeimage.sourceforge.net/"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Location = New System.Drawing.Point(34, 260)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(234, 15)
        Me.Label33.TabIndex = 100000
        Me.Label33.Text = "Facebook Uploader uses Facebook C# SDK"
        '
        'About_TextBox1
        '
        Me.About_TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.About_TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.About_TextBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.About_TextBox1.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.About_TextBox1.ForeColor = System.Drawing.Color.White
        Me.About_TextBox1.Location = New System.Drawing.Point(13, 320)
        Me.About_TextBox1.Margin = New System.Windows.Forms.Padding(10)
        Me.About_TextBox1.Multiline = True
        Me.About_TextBox1.Name = "About_TextBox1"
        Me.About_TextBox1.ReadOnly = True
        Me.About_TextBox1.Size = New System.Drawing.Size(580, 71)
        Me.About_TextBox1.TabIndex = 99999
        Me.About_TextBox1.TabStop = False
        Me.About_TextBox1.Text = resources.GetString("About_TextBox1.Text")
        '
        'PictureBox77
        '
        Me.PictureBox77.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PictureBox77.Image = CType(resources.GetObject("PictureBox77.Image"), System.Drawing.Image)
        Me.PictureBox77.Location = New System.Drawing.Point(12, 388)
        Me.PictureBox77.Name = "PictureBox77"
        Me.PictureBox77.Size = New System.Drawing.Size(161, 17)
        Me.PictureBox77.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox77.TabIndex = 97
        Me.PictureBox77.TabStop = False
        '
        'PictureBox22
        '
        Me.PictureBox22.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox22.Image = CType(resources.GetObject("PictureBox22.Image"), System.Drawing.Image)
        Me.PictureBox22.Location = New System.Drawing.Point(694, 21)
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.Size = New System.Drawing.Size(75, 32)
        Me.PictureBox22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox22.TabIndex = 100008
        Me.PictureBox22.TabStop = False
        '
        'TextBox1
        '
        Me.TextBox1.AllowDrop = True
        Me.TextBox1.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(17, 70)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(342, 24)
        Me.TextBox1.TabIndex = 1
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(713, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(29, 20)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'PM_Main
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.ButtonTab4)
        Me.Controls.Add(Me.pb)
        Me.Controls.Add(Me.PictureBox22)
        Me.Controls.Add(Me.ButtonQCM)
        Me.Controls.Add(Me.PictureBox9)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.ButtonTab3)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.ButtonTab5)
        Me.Controls.Add(Me.ComboBox4)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ButtonTab2)
        Me.Controls.Add(Me.ButtonTab1)
        Me.Controls.Add(Me.PictureBox77)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel5)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PM_Main"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CymeVel 2"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel1.PerformLayout()
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        Me.SplitContainer4.Panel2.PerformLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProfileEditor_DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.PerformLayout()
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.Panel2.PerformLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Previous_Panel1.ResumeLayout(False)
        Me.Previous_Panel1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.pb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.PictureBox32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox77, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
