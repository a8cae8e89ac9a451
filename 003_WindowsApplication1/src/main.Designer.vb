<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(main))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.Menu_Main_01 = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Main_01_Sub_01 = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Main_01_Sub_01_a = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Main_01_Sub_01_b = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Main_01_Sub_02 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.Menu_Main_01_End = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Main_02 = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Main_02_Sub_01 = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Main_02_Sub_01_en = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Main_02_Sub_01_de = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Main_03 = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu_Main_03_Sub_01 = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox_main = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.MenuLeiste = New System.Windows.Forms.PictureBox
        Me.GroupBox_LuxAirports = New System.Windows.Forms.GroupBox
        Me.PicLuxMipMap = New System.Windows.Forms.PictureBox
        Me.lblMipMaps = New System.Windows.Forms.Label
        Me.GroupBox_Info = New System.Windows.Forms.GroupBox
        Me.Image18 = New System.Windows.Forms.PictureBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.PicLuxAES = New System.Windows.Forms.PictureBox
        Me.PicLuxstatic = New System.Windows.Forms.PictureBox
        Me.lblLuxAES = New System.Windows.Forms.Label
        Me.lblLuxStatic = New System.Windows.Forms.Label
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.GroupBox_Saison = New System.Windows.Forms.GroupBox
        Me.PicSeason4 = New System.Windows.Forms.PictureBox
        Me.PicSeason3 = New System.Windows.Forms.PictureBox
        Me.PicSeason2 = New System.Windows.Forms.PictureBox
        Me.PicSeason1 = New System.Windows.Forms.PictureBox
        Me.lblWinter = New System.Windows.Forms.Label
        Me.lblautumn = New System.Windows.Forms.Label
        Me.lblSummer = New System.Windows.Forms.Label
        Me.lblSpring = New System.Windows.Forms.Label
        Me.cmdSave = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.cmdClose = New System.Windows.Forms.Button
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox_Airfields = New System.Windows.Forms.GroupBox
        Me.PicAirfieldsAI = New System.Windows.Forms.PictureBox
        Me.lblAirfieldsAI = New System.Windows.Forms.Label
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox_main.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MenuLeiste, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_LuxAirports.SuspendLayout()
        CType(Me.PicLuxMipMap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Info.SuspendLayout()
        CType(Me.Image18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLuxAES, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicLuxstatic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Saison.SuspendLayout()
        CType(Me.PicSeason4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicSeason3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicSeason2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicSeason1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Airfields.SuspendLayout()
        CType(Me.PicAirfieldsAI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Main_01, Me.Menu_Main_02, Me.Menu_Main_03})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(742, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'Menu_Main_01
        '
        Me.Menu_Main_01.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Main_01_Sub_01, Me.Menu_Main_01_Sub_02, Me.ToolStripSeparator1, Me.Menu_Main_01_End})
        Me.Menu_Main_01.Name = "Menu_Main_01"
        Me.Menu_Main_01.Size = New System.Drawing.Size(67, 20)
        Me.Menu_Main_01.Text = "Programm"
        '
        'Menu_Main_01_Sub_01
        '
        Me.Menu_Main_01_Sub_01.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Main_01_Sub_01_a, Me.Menu_Main_01_Sub_01_b})
        Me.Menu_Main_01_Sub_01.Name = "Menu_Main_01_Sub_01"
        Me.Menu_Main_01_Sub_01.Size = New System.Drawing.Size(194, 22)
        Me.Menu_Main_01_Sub_01.Text = "Flugplatz konfigurieren"
        '
        'Menu_Main_01_Sub_01_a
        '
        Me.Menu_Main_01_Sub_01_a.Name = "Menu_Main_01_Sub_01_a"
        Me.Menu_Main_01_Sub_01_a.Size = New System.Drawing.Size(185, 22)
        Me.Menu_Main_01_Sub_01_a.Text = "Luxembourg Airports"
        '
        'Menu_Main_01_Sub_01_b
        '
        Me.Menu_Main_01_Sub_01_b.Name = "Menu_Main_01_Sub_01_b"
        Me.Menu_Main_01_Sub_01_b.Size = New System.Drawing.Size(185, 22)
        Me.Menu_Main_01_Sub_01_b.Text = "German Airfields"
        '
        'Menu_Main_01_Sub_02
        '
        Me.Menu_Main_01_Sub_02.Name = "Menu_Main_01_Sub_02"
        Me.Menu_Main_01_Sub_02.Size = New System.Drawing.Size(194, 22)
        Me.Menu_Main_01_Sub_02.Text = "Jahreszeiten einstellen"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(191, 6)
        '
        'Menu_Main_01_End
        '
        Me.Menu_Main_01_End.Name = "Menu_Main_01_End"
        Me.Menu_Main_01_End.Size = New System.Drawing.Size(194, 22)
        Me.Menu_Main_01_End.Text = "Beenden"
        '
        'Menu_Main_02
        '
        Me.Menu_Main_02.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Main_02_Sub_01})
        Me.Menu_Main_02.Name = "Menu_Main_02"
        Me.Menu_Main_02.Size = New System.Drawing.Size(82, 20)
        Me.Menu_Main_02.Text = "Einstellungen"
        '
        'Menu_Main_02_Sub_01
        '
        Me.Menu_Main_02_Sub_01.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Main_02_Sub_01_en, Me.Menu_Main_02_Sub_01_de})
        Me.Menu_Main_02_Sub_01.Name = "Menu_Main_02_Sub_01"
        Me.Menu_Main_02_Sub_01.Size = New System.Drawing.Size(152, 22)
        Me.Menu_Main_02_Sub_01.Text = "Sprache"
        '
        'Menu_Main_02_Sub_01_en
        '
        Me.Menu_Main_02_Sub_01_en.Name = "Menu_Main_02_Sub_01_en"
        Me.Menu_Main_02_Sub_01_en.Size = New System.Drawing.Size(124, 22)
        Me.Menu_Main_02_Sub_01_en.Text = "English"
        '
        'Menu_Main_02_Sub_01_de
        '
        Me.Menu_Main_02_Sub_01_de.Name = "Menu_Main_02_Sub_01_de"
        Me.Menu_Main_02_Sub_01_de.Size = New System.Drawing.Size(124, 22)
        Me.Menu_Main_02_Sub_01_de.Text = "Deutsch"
        '
        'Menu_Main_03
        '
        Me.Menu_Main_03.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Main_03_Sub_01})
        Me.Menu_Main_03.Name = "Menu_Main_03"
        Me.Menu_Main_03.Size = New System.Drawing.Size(24, 20)
        Me.Menu_Main_03.Text = "?"
        '
        'Menu_Main_03_Sub_01
        '
        Me.Menu_Main_03_Sub_01.Name = "Menu_Main_03_Sub_01"
        Me.Menu_Main_03_Sub_01.Size = New System.Drawing.Size(152, 22)
        Me.Menu_Main_03_Sub_01.Text = "Info zu..."
        '
        'GroupBox_main
        '
        Me.GroupBox_main.Controls.Add(Me.Label2)
        Me.GroupBox_main.Controls.Add(Me.PictureBox2)
        Me.GroupBox_main.Controls.Add(Me.Label1)
        Me.GroupBox_main.Controls.Add(Me.PictureBox1)
        Me.GroupBox_main.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_main.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox_main.Location = New System.Drawing.Point(33, 36)
        Me.GroupBox_main.Name = "GroupBox_main"
        Me.GroupBox_main.Size = New System.Drawing.Size(718, 447)
        Me.GroupBox_main.TabIndex = 1
        Me.GroupBox_main.TabStop = False
        Me.GroupBox_main.Text = "Flugplätze konfigurieren"
        Me.GroupBox_main.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label2.Location = New System.Drawing.Point(91, 400)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(212, 23)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Luxembourg Airports"
        '
        'PictureBox2
        '
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(92, 39)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(210, 358)
        Me.PictureBox2.TabIndex = 2
        Me.PictureBox2.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label1.Location = New System.Drawing.Point(437, 400)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "German Airfields"
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(420, 39)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(210, 358)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'MenuLeiste
        '
        Me.MenuLeiste.BackColor = System.Drawing.SystemColors.Control
        Me.MenuLeiste.Cursor = System.Windows.Forms.Cursors.Default
        Me.MenuLeiste.Image = CType(resources.GetObject("MenuLeiste.Image"), System.Drawing.Image)
        Me.MenuLeiste.Location = New System.Drawing.Point(0, 480)
        Me.MenuLeiste.Name = "MenuLeiste"
        Me.MenuLeiste.Size = New System.Drawing.Size(902, 42)
        Me.MenuLeiste.TabIndex = 18
        Me.MenuLeiste.TabStop = False
        '
        'GroupBox_LuxAirports
        '
        Me.GroupBox_LuxAirports.Controls.Add(Me.PicLuxMipMap)
        Me.GroupBox_LuxAirports.Controls.Add(Me.lblMipMaps)
        Me.GroupBox_LuxAirports.Controls.Add(Me.PicLuxAES)
        Me.GroupBox_LuxAirports.Controls.Add(Me.PicLuxstatic)
        Me.GroupBox_LuxAirports.Controls.Add(Me.lblLuxAES)
        Me.GroupBox_LuxAirports.Controls.Add(Me.lblLuxStatic)
        Me.GroupBox_LuxAirports.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_LuxAirports.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox_LuxAirports.Location = New System.Drawing.Point(511, 27)
        Me.GroupBox_LuxAirports.Name = "GroupBox_LuxAirports"
        Me.GroupBox_LuxAirports.Size = New System.Drawing.Size(718, 447)
        Me.GroupBox_LuxAirports.TabIndex = 19
        Me.GroupBox_LuxAirports.TabStop = False
        Me.GroupBox_LuxAirports.Text = "Luxembourg Airports"
        Me.GroupBox_LuxAirports.Visible = False
        '
        'PicLuxMipMap
        '
        Me.PicLuxMipMap.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicLuxMipMap.Image = CType(resources.GetObject("PicLuxMipMap.Image"), System.Drawing.Image)
        Me.PicLuxMipMap.Location = New System.Drawing.Point(497, 270)
        Me.PicLuxMipMap.Name = "PicLuxMipMap"
        Me.PicLuxMipMap.Size = New System.Drawing.Size(100, 100)
        Me.PicLuxMipMap.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicLuxMipMap.TabIndex = 25
        Me.PicLuxMipMap.TabStop = False
        '
        'lblMipMaps
        '
        Me.lblMipMaps.AutoSize = True
        Me.lblMipMaps.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMipMaps.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblMipMaps.Location = New System.Drawing.Point(47, 313)
        Me.lblMipMaps.Name = "lblMipMaps"
        Me.lblMipMaps.Size = New System.Drawing.Size(162, 20)
        Me.lblMipMaps.TabIndex = 24
        Me.lblMipMaps.Text = "MipMaps aktivieren"
        '
        'GroupBox_Info
        '
        Me.GroupBox_Info.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox_Info.Controls.Add(Me.Image18)
        Me.GroupBox_Info.Controls.Add(Me.Label6)
        Me.GroupBox_Info.Controls.Add(Me.Label5)
        Me.GroupBox_Info.Controls.Add(Me.Label4)
        Me.GroupBox_Info.Controls.Add(Me.Label3)
        Me.GroupBox_Info.Controls.Add(Me.Label7)
        Me.GroupBox_Info.Controls.Add(Me.Label8)
        Me.GroupBox_Info.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox_Info.Location = New System.Drawing.Point(675, 27)
        Me.GroupBox_Info.Name = "GroupBox_Info"
        Me.GroupBox_Info.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox_Info.Size = New System.Drawing.Size(718, 447)
        Me.GroupBox_Info.TabIndex = 23
        Me.GroupBox_Info.TabStop = False
        Me.GroupBox_Info.Visible = False
        '
        'Image18
        '
        Me.Image18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image18.Image = CType(resources.GetObject("Image18.Image"), System.Drawing.Image)
        Me.Image18.Location = New System.Drawing.Point(16, 24)
        Me.Image18.Name = "Image18"
        Me.Image18.Size = New System.Drawing.Size(200, 99)
        Me.Image18.TabIndex = 0
        Me.Image18.TabStop = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(239, 298)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(169, 17)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "info@zalsario.example"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(239, 282)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(177, 17)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "www.zalsario.example"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(239, 266)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(89, 17)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Support:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 448)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(281, 17)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "© Copyright by ZalsaRio, 1999-2008"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(235, 184)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(179, 17)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Version 1.0"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(235, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(240, 65)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "ZalsaRio Airport Config Tool"
        '
        'PicLuxAES
        '
        Me.PicLuxAES.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicLuxAES.Image = CType(resources.GetObject("PicLuxAES.Image"), System.Drawing.Image)
        Me.PicLuxAES.Location = New System.Drawing.Point(497, 151)
        Me.PicLuxAES.Name = "PicLuxAES"
        Me.PicLuxAES.Size = New System.Drawing.Size(100, 100)
        Me.PicLuxAES.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicLuxAES.TabIndex = 4
        Me.PicLuxAES.TabStop = False
        '
        'PicLuxstatic
        '
        Me.PicLuxstatic.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicLuxstatic.Image = CType(resources.GetObject("PicLuxstatic.Image"), System.Drawing.Image)
        Me.PicLuxstatic.Location = New System.Drawing.Point(497, 32)
        Me.PicLuxstatic.Name = "PicLuxstatic"
        Me.PicLuxstatic.Size = New System.Drawing.Size(100, 100)
        Me.PicLuxstatic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicLuxstatic.TabIndex = 3
        Me.PicLuxstatic.TabStop = False
        '
        'lblLuxAES
        '
        Me.lblLuxAES.AutoSize = True
        Me.lblLuxAES.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLuxAES.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblLuxAES.Location = New System.Drawing.Point(47, 187)
        Me.lblLuxAES.Name = "lblLuxAES"
        Me.lblLuxAES.Size = New System.Drawing.Size(177, 20)
        Me.lblLuxAES.TabIndex = 1
        Me.lblLuxAES.Text = "AESLite deaktivieren"
        '
        'lblLuxStatic
        '
        Me.lblLuxStatic.AutoSize = True
        Me.lblLuxStatic.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLuxStatic.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblLuxStatic.Location = New System.Drawing.Point(47, 62)
        Me.lblLuxStatic.Name = "lblLuxStatic"
        Me.lblLuxStatic.Size = New System.Drawing.Size(276, 20)
        Me.lblLuxStatic.TabIndex = 0
        Me.lblLuxStatic.Text = "Statische Flugzeuge deaktivieren"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'GroupBox_Saison
        '
        Me.GroupBox_Saison.Controls.Add(Me.PicSeason4)
        Me.GroupBox_Saison.Controls.Add(Me.PicSeason3)
        Me.GroupBox_Saison.Controls.Add(Me.PicSeason2)
        Me.GroupBox_Saison.Controls.Add(Me.PicSeason1)
        Me.GroupBox_Saison.Controls.Add(Me.lblWinter)
        Me.GroupBox_Saison.Controls.Add(Me.lblautumn)
        Me.GroupBox_Saison.Controls.Add(Me.lblSummer)
        Me.GroupBox_Saison.Controls.Add(Me.lblSpring)
        Me.GroupBox_Saison.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_Saison.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox_Saison.Location = New System.Drawing.Point(532, 12)
        Me.GroupBox_Saison.Name = "GroupBox_Saison"
        Me.GroupBox_Saison.Size = New System.Drawing.Size(718, 447)
        Me.GroupBox_Saison.TabIndex = 20
        Me.GroupBox_Saison.TabStop = False
        Me.GroupBox_Saison.Text = "Jahreszeiten einstellen"
        '
        'PicSeason4
        '
        Me.PicSeason4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicSeason4.Image = CType(resources.GetObject("PicSeason4.Image"), System.Drawing.Image)
        Me.PicSeason4.Location = New System.Drawing.Point(561, 337)
        Me.PicSeason4.Name = "PicSeason4"
        Me.PicSeason4.Size = New System.Drawing.Size(100, 100)
        Me.PicSeason4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicSeason4.TabIndex = 7
        Me.PicSeason4.TabStop = False
        '
        'PicSeason3
        '
        Me.PicSeason3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicSeason3.Image = CType(resources.GetObject("PicSeason3.Image"), System.Drawing.Image)
        Me.PicSeason3.Location = New System.Drawing.Point(561, 231)
        Me.PicSeason3.Name = "PicSeason3"
        Me.PicSeason3.Size = New System.Drawing.Size(100, 100)
        Me.PicSeason3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicSeason3.TabIndex = 6
        Me.PicSeason3.TabStop = False
        '
        'PicSeason2
        '
        Me.PicSeason2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicSeason2.Image = CType(resources.GetObject("PicSeason2.Image"), System.Drawing.Image)
        Me.PicSeason2.Location = New System.Drawing.Point(561, 125)
        Me.PicSeason2.Name = "PicSeason2"
        Me.PicSeason2.Size = New System.Drawing.Size(100, 100)
        Me.PicSeason2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicSeason2.TabIndex = 5
        Me.PicSeason2.TabStop = False
        '
        'PicSeason1
        '
        Me.PicSeason1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicSeason1.Image = CType(resources.GetObject("PicSeason1.Image"), System.Drawing.Image)
        Me.PicSeason1.Location = New System.Drawing.Point(561, 19)
        Me.PicSeason1.Name = "PicSeason1"
        Me.PicSeason1.Size = New System.Drawing.Size(100, 100)
        Me.PicSeason1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicSeason1.TabIndex = 4
        Me.PicSeason1.TabStop = False
        '
        'lblWinter
        '
        Me.lblWinter.AutoSize = True
        Me.lblWinter.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWinter.Location = New System.Drawing.Point(49, 380)
        Me.lblWinter.Name = "lblWinter"
        Me.lblWinter.Size = New System.Drawing.Size(61, 20)
        Me.lblWinter.TabIndex = 3
        Me.lblWinter.Text = "Winter"
        '
        'lblautumn
        '
        Me.lblautumn.AutoSize = True
        Me.lblautumn.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblautumn.Location = New System.Drawing.Point(49, 258)
        Me.lblautumn.Name = "lblautumn"
        Me.lblautumn.Size = New System.Drawing.Size(69, 20)
        Me.lblautumn.TabIndex = 2
        Me.lblautumn.Text = "autumn"
        '
        'lblSummer
        '
        Me.lblSummer.AutoSize = True
        Me.lblSummer.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSummer.Location = New System.Drawing.Point(49, 165)
        Me.lblSummer.Name = "lblSummer"
        Me.lblSummer.Size = New System.Drawing.Size(75, 20)
        Me.lblSummer.TabIndex = 1
        Me.lblSummer.Text = "Summer"
        '
        'lblSpring
        '
        Me.lblSpring.AutoSize = True
        Me.lblSpring.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpring.Location = New System.Drawing.Point(49, 59)
        Me.lblSpring.Name = "lblSpring"
        Me.lblSpring.Size = New System.Drawing.Size(61, 20)
        Me.lblSpring.TabIndex = 0
        Me.lblSpring.Text = "Spring"
        '
        'cmdSave
        '
        Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmdSave.Location = New System.Drawing.Point(188, 489)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(130, 22)
        Me.cmdSave.TabIndex = 21
        Me.cmdSave.Text = "Button1"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'cmdClose
        '
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.cmdClose.Location = New System.Drawing.Point(343, 489)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(130, 22)
        Me.cmdClose.TabIndex = 22
        Me.cmdClose.Text = "Button1"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'Timer2
        '
        Me.Timer2.Interval = 7000
        '
        'GroupBox_Airfields
        '
        Me.GroupBox_Airfields.Controls.Add(Me.PicAirfieldsAI)
        Me.GroupBox_Airfields.Controls.Add(Me.lblAirfieldsAI)
        Me.GroupBox_Airfields.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_Airfields.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox_Airfields.Location = New System.Drawing.Point(223, 30)
        Me.GroupBox_Airfields.Name = "GroupBox_Airfields"
        Me.GroupBox_Airfields.Size = New System.Drawing.Size(718, 447)
        Me.GroupBox_Airfields.TabIndex = 24
        Me.GroupBox_Airfields.TabStop = False
        Me.GroupBox_Airfields.Text = "German Airfields"
        Me.GroupBox_Airfields.Visible = False
        '
        'PicAirfieldsAI
        '
        Me.PicAirfieldsAI.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicAirfieldsAI.Image = CType(resources.GetObject("PicAirfieldsAI.Image"), System.Drawing.Image)
        Me.PicAirfieldsAI.Location = New System.Drawing.Point(497, 32)
        Me.PicAirfieldsAI.Name = "PicAirfieldsAI"
        Me.PicAirfieldsAI.Size = New System.Drawing.Size(100, 100)
        Me.PicAirfieldsAI.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicAirfieldsAI.TabIndex = 3
        Me.PicAirfieldsAI.TabStop = False
        '
        'lblAirfieldsAI
        '
        Me.lblAirfieldsAI.AutoSize = True
        Me.lblAirfieldsAI.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAirfieldsAI.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblAirfieldsAI.Location = New System.Drawing.Point(47, 62)
        Me.lblAirfieldsAI.Name = "lblAirfieldsAI"
        Me.lblAirfieldsAI.Size = New System.Drawing.Size(167, 20)
        Me.lblAirfieldsAI.TabIndex = 0
        Me.lblAirfieldsAI.Text = "AI-Traffic entfernen"
        '
        'main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(742, 523)
        Me.Controls.Add(Me.GroupBox_Airfields)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.GroupBox_Info)
        Me.Controls.Add(Me.GroupBox_LuxAirports)
        Me.Controls.Add(Me.GroupBox_Saison)
        Me.Controls.Add(Me.GroupBox_main)
        Me.Controls.Add(Me.MenuLeiste)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ZalsaRio Airport Config Tool"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox_main.ResumeLayout(False)
        Me.GroupBox_main.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MenuLeiste, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_LuxAirports.ResumeLayout(False)
        Me.GroupBox_LuxAirports.PerformLayout()
        CType(Me.PicLuxMipMap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Info.ResumeLayout(False)
        CType(Me.Image18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLuxAES, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicLuxstatic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Saison.ResumeLayout(False)
        Me.GroupBox_Saison.PerformLayout()
        CType(Me.PicSeason4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicSeason3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicSeason2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicSeason1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Airfields.ResumeLayout(False)
        Me.GroupBox_Airfields.PerformLayout()
        CType(Me.PicAirfieldsAI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents Menu_Main_01 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Main_01_Sub_01 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Main_01_Sub_02 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Menu_Main_01_End As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Main_02 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Main_02_Sub_01 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Main_02_Sub_01_en As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Main_02_Sub_01_de As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox_main As System.Windows.Forms.GroupBox
    Friend WithEvents Menu_Main_03 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Main_03_Sub_01 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuLeiste As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_LuxAirports As System.Windows.Forms.GroupBox
    Friend WithEvents lblLuxStatic As System.Windows.Forms.Label
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents lblLuxAES As System.Windows.Forms.Label
    Friend WithEvents PicLuxstatic As System.Windows.Forms.PictureBox
    Friend WithEvents PicLuxAES As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox_Saison As System.Windows.Forms.GroupBox
    Friend WithEvents Menu_Main_01_Sub_01_a As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Main_01_Sub_01_b As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblWinter As System.Windows.Forms.Label
    Friend WithEvents lblautumn As System.Windows.Forms.Label
    Friend WithEvents lblSummer As System.Windows.Forms.Label
    Friend WithEvents lblSpring As System.Windows.Forms.Label
    Friend WithEvents PicSeason1 As System.Windows.Forms.PictureBox
    Friend WithEvents PicSeason2 As System.Windows.Forms.PictureBox
    Friend WithEvents PicSeason4 As System.Windows.Forms.PictureBox
    Friend WithEvents PicSeason3 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents GroupBox_Info As System.Windows.Forms.GroupBox
    Public WithEvents Image18 As System.Windows.Forms.PictureBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents lblMipMaps As System.Windows.Forms.Label
    Friend WithEvents PicLuxMipMap As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox_Airfields As System.Windows.Forms.GroupBox
    Friend WithEvents PicAirfieldsAI As System.Windows.Forms.PictureBox
    Friend WithEvents lblAirfieldsAI As System.Windows.Forms.Label

End Class
