<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Main
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Main))
        Me.ImageList_CPU = New System.Windows.Forms.ImageList(Me.components)
        Me.NotifyIcon_CPU = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.CMS_SysTray = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSM_BW_Options = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Blink = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Blink_OFF = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Blink_95 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Blink_90 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Blink_85 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Blink_80 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_Warning = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Warning_OFF = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Warning_95 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Warning_90 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Warning_85 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Warning_80 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_CPU_Style_Rainbow = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_CPU_Style_Gradient = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_HIDE_CPU_P = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_HIDE_CPU_G = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_Autostart = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_CkUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_Donate = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_About = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer_CPU = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList_Various = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList_CPUGFX_R = New System.Windows.Forms.ImageList(Me.components)
        Me.NotifyIcon_GFX = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ImageList_CPUGFX_G = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer_Hide = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Update = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Close = New System.Windows.Forms.Timer(Me.components)
        Me.CMS_SysTray.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList_CPU
        '
        Me.ImageList_CPU.ImageStream = CType(resources.GetObject("ImageList_CPU.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_CPU.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_CPU.Images.SetKeyName(0, "cpu00.ico")
        Me.ImageList_CPU.Images.SetKeyName(1, "cpu01.ico")
        Me.ImageList_CPU.Images.SetKeyName(2, "cpu02.ico")
        Me.ImageList_CPU.Images.SetKeyName(3, "cpu03.ico")
        Me.ImageList_CPU.Images.SetKeyName(4, "cpu04.ico")
        Me.ImageList_CPU.Images.SetKeyName(5, "cpu05.ico")
        Me.ImageList_CPU.Images.SetKeyName(6, "cpu06.ico")
        Me.ImageList_CPU.Images.SetKeyName(7, "cpu07.ico")
        Me.ImageList_CPU.Images.SetKeyName(8, "cpu08.ico")
        Me.ImageList_CPU.Images.SetKeyName(9, "cpu09.ico")
        Me.ImageList_CPU.Images.SetKeyName(10, "cpu10.ico")
        Me.ImageList_CPU.Images.SetKeyName(11, "cpu11.ico")
        Me.ImageList_CPU.Images.SetKeyName(12, "cpu12.ico")
        Me.ImageList_CPU.Images.SetKeyName(13, "cpu13.ico")
        Me.ImageList_CPU.Images.SetKeyName(14, "cpu14.ico")
        Me.ImageList_CPU.Images.SetKeyName(15, "cpu15.ico")
        Me.ImageList_CPU.Images.SetKeyName(16, "cpu16.ico")
        Me.ImageList_CPU.Images.SetKeyName(17, "cpu17.ico")
        Me.ImageList_CPU.Images.SetKeyName(18, "cpu18.ico")
        Me.ImageList_CPU.Images.SetKeyName(19, "cpu19.ico")
        Me.ImageList_CPU.Images.SetKeyName(20, "cpu20.ico")
        Me.ImageList_CPU.Images.SetKeyName(21, "cpu21.ico")
        Me.ImageList_CPU.Images.SetKeyName(22, "cpu22.ico")
        Me.ImageList_CPU.Images.SetKeyName(23, "cpu23.ico")
        Me.ImageList_CPU.Images.SetKeyName(24, "cpu24.ico")
        Me.ImageList_CPU.Images.SetKeyName(25, "cpu25.ico")
        Me.ImageList_CPU.Images.SetKeyName(26, "cpu26.ico")
        Me.ImageList_CPU.Images.SetKeyName(27, "cpu27.ico")
        Me.ImageList_CPU.Images.SetKeyName(28, "cpu28.ico")
        Me.ImageList_CPU.Images.SetKeyName(29, "cpu29.ico")
        Me.ImageList_CPU.Images.SetKeyName(30, "cpu30.ico")
        Me.ImageList_CPU.Images.SetKeyName(31, "cpu31.ico")
        Me.ImageList_CPU.Images.SetKeyName(32, "cpu32.ico")
        Me.ImageList_CPU.Images.SetKeyName(33, "cpu33.ico")
        Me.ImageList_CPU.Images.SetKeyName(34, "cpu34.ico")
        Me.ImageList_CPU.Images.SetKeyName(35, "cpu35.ico")
        Me.ImageList_CPU.Images.SetKeyName(36, "cpu36.ico")
        Me.ImageList_CPU.Images.SetKeyName(37, "cpu37.ico")
        Me.ImageList_CPU.Images.SetKeyName(38, "cpu38.ico")
        Me.ImageList_CPU.Images.SetKeyName(39, "cpu39.ico")
        Me.ImageList_CPU.Images.SetKeyName(40, "cpu40.ico")
        Me.ImageList_CPU.Images.SetKeyName(41, "cpu41.ico")
        Me.ImageList_CPU.Images.SetKeyName(42, "cpu42.ico")
        Me.ImageList_CPU.Images.SetKeyName(43, "cpu43.ico")
        Me.ImageList_CPU.Images.SetKeyName(44, "cpu44.ico")
        Me.ImageList_CPU.Images.SetKeyName(45, "cpu45.ico")
        Me.ImageList_CPU.Images.SetKeyName(46, "cpu46.ico")
        Me.ImageList_CPU.Images.SetKeyName(47, "cpu47.ico")
        Me.ImageList_CPU.Images.SetKeyName(48, "cpu48.ico")
        Me.ImageList_CPU.Images.SetKeyName(49, "cpu49.ico")
        Me.ImageList_CPU.Images.SetKeyName(50, "cpu50.ico")
        Me.ImageList_CPU.Images.SetKeyName(51, "cpu51.ico")
        Me.ImageList_CPU.Images.SetKeyName(52, "cpu52.ico")
        Me.ImageList_CPU.Images.SetKeyName(53, "cpu53.ico")
        Me.ImageList_CPU.Images.SetKeyName(54, "cpu54.ico")
        Me.ImageList_CPU.Images.SetKeyName(55, "cpu55.ico")
        Me.ImageList_CPU.Images.SetKeyName(56, "cpu56.ico")
        Me.ImageList_CPU.Images.SetKeyName(57, "cpu57.ico")
        Me.ImageList_CPU.Images.SetKeyName(58, "cpu58.ico")
        Me.ImageList_CPU.Images.SetKeyName(59, "cpu59.ico")
        Me.ImageList_CPU.Images.SetKeyName(60, "cpu60.ico")
        Me.ImageList_CPU.Images.SetKeyName(61, "cpu61.ico")
        Me.ImageList_CPU.Images.SetKeyName(62, "cpu62.ico")
        Me.ImageList_CPU.Images.SetKeyName(63, "cpu63.ico")
        Me.ImageList_CPU.Images.SetKeyName(64, "cpu64.ico")
        Me.ImageList_CPU.Images.SetKeyName(65, "cpu65.ico")
        Me.ImageList_CPU.Images.SetKeyName(66, "cpu66.ico")
        Me.ImageList_CPU.Images.SetKeyName(67, "cpu67.ico")
        Me.ImageList_CPU.Images.SetKeyName(68, "cpu68.ico")
        Me.ImageList_CPU.Images.SetKeyName(69, "cpu69.ico")
        Me.ImageList_CPU.Images.SetKeyName(70, "cpu70.ico")
        Me.ImageList_CPU.Images.SetKeyName(71, "cpu71.ico")
        Me.ImageList_CPU.Images.SetKeyName(72, "cpu72.ico")
        Me.ImageList_CPU.Images.SetKeyName(73, "cpu73.ico")
        Me.ImageList_CPU.Images.SetKeyName(74, "cpu74.ico")
        Me.ImageList_CPU.Images.SetKeyName(75, "cpu75.ico")
        Me.ImageList_CPU.Images.SetKeyName(76, "cpu76.ico")
        Me.ImageList_CPU.Images.SetKeyName(77, "cpu77.ico")
        Me.ImageList_CPU.Images.SetKeyName(78, "cpu78.ico")
        Me.ImageList_CPU.Images.SetKeyName(79, "cpu79.ico")
        Me.ImageList_CPU.Images.SetKeyName(80, "cpu80.ico")
        Me.ImageList_CPU.Images.SetKeyName(81, "cpu81.ico")
        Me.ImageList_CPU.Images.SetKeyName(82, "cpu82.ico")
        Me.ImageList_CPU.Images.SetKeyName(83, "cpu83.ico")
        Me.ImageList_CPU.Images.SetKeyName(84, "cpu84.ico")
        Me.ImageList_CPU.Images.SetKeyName(85, "cpu85.ico")
        Me.ImageList_CPU.Images.SetKeyName(86, "cpu86.ico")
        Me.ImageList_CPU.Images.SetKeyName(87, "cpu87.ico")
        Me.ImageList_CPU.Images.SetKeyName(88, "cpu88.ico")
        Me.ImageList_CPU.Images.SetKeyName(89, "cpu89.ico")
        Me.ImageList_CPU.Images.SetKeyName(90, "cpu90.ico")
        Me.ImageList_CPU.Images.SetKeyName(91, "cpu91.ico")
        Me.ImageList_CPU.Images.SetKeyName(92, "cpu92.ico")
        Me.ImageList_CPU.Images.SetKeyName(93, "cpu93.ico")
        Me.ImageList_CPU.Images.SetKeyName(94, "cpu94.ico")
        Me.ImageList_CPU.Images.SetKeyName(95, "cpu95.ico")
        Me.ImageList_CPU.Images.SetKeyName(96, "cpu96.ico")
        Me.ImageList_CPU.Images.SetKeyName(97, "cpu97.ico")
        Me.ImageList_CPU.Images.SetKeyName(98, "cpu98.ico")
        Me.ImageList_CPU.Images.SetKeyName(99, "cpu99.ico")
        Me.ImageList_CPU.Images.SetKeyName(100, "cpu100.ico")
        '
        'NotifyIcon_CPU
        '
        Me.NotifyIcon_CPU.ContextMenuStrip = Me.CMS_SysTray
        Me.NotifyIcon_CPU.Text = "My CPU Monitor"
        '
        'CMS_SysTray
        '
        Me.CMS_SysTray.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CMS_SysTray.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_BW_Options, Me.ToolStripSeparator3, Me.TSM_CPU_Style_Rainbow, Me.TSM_CPU_Style_Gradient, Me.ToolStripSeparator5, Me.TSM_HIDE_CPU_P, Me.TSM_HIDE_CPU_G, Me.ToolStripSeparator1, Me.TSM_Autostart, Me.ToolStripSeparator4, Me.TSM_CkUpdate, Me.ToolStripSeparator2, Me.TSM_Donate, Me.TSM_About, Me.TSM_Exit})
        Me.CMS_SysTray.Name = "CMS_SysTray"
        Me.CMS_SysTray.Size = New System.Drawing.Size(214, 254)
        '
        'TSM_BW_Options
        '
        Me.TSM_BW_Options.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TSM_BW_Options.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_Blink, Me.TSM_Blink_OFF, Me.TSM_Blink_95, Me.TSM_Blink_90, Me.TSM_Blink_85, Me.TSM_Blink_80, Me.ToolStripSeparator8, Me.TSM_Warning, Me.TSM_Warning_OFF, Me.TSM_Warning_95, Me.TSM_Warning_90, Me.TSM_Warning_85, Me.TSM_Warning_80})
        Me.TSM_BW_Options.Name = "TSM_BW_Options"
        Me.TSM_BW_Options.Size = New System.Drawing.Size(213, 22)
        Me.TSM_BW_Options.Text = "Blink and warning options"
        '
        'TSM_Blink
        '
        Me.TSM_Blink.Name = "TSM_Blink"
        Me.TSM_Blink.Size = New System.Drawing.Size(246, 22)
        Me.TSM_Blink.Text = "Blink icon when:"
        '
        'TSM_Blink_OFF
        '
        Me.TSM_Blink_OFF.Name = "TSM_Blink_OFF"
        Me.TSM_Blink_OFF.Size = New System.Drawing.Size(246, 22)
        Me.TSM_Blink_OFF.Tag = "666"
        Me.TSM_Blink_OFF.Text = "     don't blink icon"
        '
        'TSM_Blink_95
        '
        Me.TSM_Blink_95.Name = "TSM_Blink_95"
        Me.TSM_Blink_95.Size = New System.Drawing.Size(246, 22)
        Me.TSM_Blink_95.Tag = "95"
        Me.TSM_Blink_95.Text = "     CPU usage is higher than 95%"
        '
        'TSM_Blink_90
        '
        Me.TSM_Blink_90.Name = "TSM_Blink_90"
        Me.TSM_Blink_90.Size = New System.Drawing.Size(246, 22)
        Me.TSM_Blink_90.Tag = "90"
        Me.TSM_Blink_90.Text = "     CPU usage is higher than 90%"
        '
        'TSM_Blink_85
        '
        Me.TSM_Blink_85.Name = "TSM_Blink_85"
        Me.TSM_Blink_85.Size = New System.Drawing.Size(246, 22)
        Me.TSM_Blink_85.Tag = "85"
        Me.TSM_Blink_85.Text = "     CPU usage is higher than 85%"
        '
        'TSM_Blink_80
        '
        Me.TSM_Blink_80.Name = "TSM_Blink_80"
        Me.TSM_Blink_80.Size = New System.Drawing.Size(246, 22)
        Me.TSM_Blink_80.Tag = "80"
        Me.TSM_Blink_80.Text = "     CPU usage is higher than 80%"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(243, 6)
        '
        'TSM_Warning
        '
        Me.TSM_Warning.Name = "TSM_Warning"
        Me.TSM_Warning.Size = New System.Drawing.Size(246, 22)
        Me.TSM_Warning.Text = "Display a warning when:"
        '
        'TSM_Warning_OFF
        '
        Me.TSM_Warning_OFF.Name = "TSM_Warning_OFF"
        Me.TSM_Warning_OFF.Size = New System.Drawing.Size(246, 22)
        Me.TSM_Warning_OFF.Tag = "666"
        Me.TSM_Warning_OFF.Text = "     don't display a warning"
        '
        'TSM_Warning_95
        '
        Me.TSM_Warning_95.Name = "TSM_Warning_95"
        Me.TSM_Warning_95.Size = New System.Drawing.Size(246, 22)
        Me.TSM_Warning_95.Tag = "95"
        Me.TSM_Warning_95.Text = "     CPU usage is higher than 95%"
        '
        'TSM_Warning_90
        '
        Me.TSM_Warning_90.Name = "TSM_Warning_90"
        Me.TSM_Warning_90.Size = New System.Drawing.Size(246, 22)
        Me.TSM_Warning_90.Tag = "90"
        Me.TSM_Warning_90.Text = "     CPU usage is higher than 90%"
        '
        'TSM_Warning_85
        '
        Me.TSM_Warning_85.Name = "TSM_Warning_85"
        Me.TSM_Warning_85.Size = New System.Drawing.Size(246, 22)
        Me.TSM_Warning_85.Tag = "85"
        Me.TSM_Warning_85.Text = "     CPU usage is higher than 85%"
        '
        'TSM_Warning_80
        '
        Me.TSM_Warning_80.Name = "TSM_Warning_80"
        Me.TSM_Warning_80.Size = New System.Drawing.Size(246, 22)
        Me.TSM_Warning_80.Tag = "80"
        Me.TSM_Warning_80.Text = "     CPU usage is higher than 80%"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(210, 6)
        '
        'TSM_CPU_Style_Rainbow
        '
        Me.TSM_CPU_Style_Rainbow.Name = "TSM_CPU_Style_Rainbow"
        Me.TSM_CPU_Style_Rainbow.Size = New System.Drawing.Size(213, 22)
        Me.TSM_CPU_Style_Rainbow.Tag = "R"
        Me.TSM_CPU_Style_Rainbow.Text = "CPU style: rainbow"
        '
        'TSM_CPU_Style_Gradient
        '
        Me.TSM_CPU_Style_Gradient.Name = "TSM_CPU_Style_Gradient"
        Me.TSM_CPU_Style_Gradient.Size = New System.Drawing.Size(213, 22)
        Me.TSM_CPU_Style_Gradient.Tag = "G"
        Me.TSM_CPU_Style_Gradient.Text = "CPU style: gradient"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(210, 6)
        '
        'TSM_HIDE_CPU_P
        '
        Me.TSM_HIDE_CPU_P.Name = "TSM_HIDE_CPU_P"
        Me.TSM_HIDE_CPU_P.Size = New System.Drawing.Size(213, 22)
        Me.TSM_HIDE_CPU_P.Text = "Hide CPU percentage icon"
        '
        'TSM_HIDE_CPU_G
        '
        Me.TSM_HIDE_CPU_G.Name = "TSM_HIDE_CPU_G"
        Me.TSM_HIDE_CPU_G.Size = New System.Drawing.Size(213, 22)
        Me.TSM_HIDE_CPU_G.Text = "Hide CPU graphics icon"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(210, 6)
        '
        'TSM_Autostart
        '
        Me.TSM_Autostart.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TSM_Autostart.Name = "TSM_Autostart"
        Me.TSM_Autostart.Size = New System.Drawing.Size(213, 22)
        Me.TSM_Autostart.Text = "Autostart with Windows"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(210, 6)
        '
        'TSM_CkUpdate
        '
        Me.TSM_CkUpdate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TSM_CkUpdate.Name = "TSM_CkUpdate"
        Me.TSM_CkUpdate.Size = New System.Drawing.Size(213, 22)
        Me.TSM_CkUpdate.Text = "Check for new version"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(210, 6)
        '
        'TSM_Donate
        '
        Me.TSM_Donate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TSM_Donate.Name = "TSM_Donate"
        Me.TSM_Donate.Size = New System.Drawing.Size(213, 22)
        Me.TSM_Donate.Text = "Donate and register"
        '
        'TSM_About
        '
        Me.TSM_About.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TSM_About.Name = "TSM_About"
        Me.TSM_About.Size = New System.Drawing.Size(213, 22)
        Me.TSM_About.Text = "About"
        '
        'TSM_Exit
        '
        Me.TSM_Exit.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TSM_Exit.Name = "TSM_Exit"
        Me.TSM_Exit.Size = New System.Drawing.Size(213, 22)
        Me.TSM_Exit.Text = "Exit"
        '
        'Timer_CPU
        '
        Me.Timer_CPU.Interval = 500
        '
        'ImageList_Various
        '
        Me.ImageList_Various.ImageStream = CType(resources.GetObject("ImageList_Various.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_Various.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_Various.Images.SetKeyName(0, "cpu_wait.ico")
        Me.ImageList_Various.Images.SetKeyName(1, "cpu_blank.ico")
        '
        'ImageList_CPUGFX_R
        '
        Me.ImageList_CPUGFX_R.ImageStream = CType(resources.GetObject("ImageList_CPUGFX_R.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_CPUGFX_R.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_CPUGFX_R.Images.SetKeyName(0, "CPU_GFX_16.png")
        Me.ImageList_CPUGFX_R.Images.SetKeyName(1, "CPU_GFX_15.png")
        Me.ImageList_CPUGFX_R.Images.SetKeyName(2, "CPU_GFX_14.png")
        Me.ImageList_CPUGFX_R.Images.SetKeyName(3, "CPU_GFX_13.png")
        Me.ImageList_CPUGFX_R.Images.SetKeyName(4, "CPU_GFX_12.png")
        Me.ImageList_CPUGFX_R.Images.SetKeyName(5, "CPU_GFX_11.png")
        Me.ImageList_CPUGFX_R.Images.SetKeyName(6, "CPU_GFX_10.png")
        Me.ImageList_CPUGFX_R.Images.SetKeyName(7, "CPU_GFX_09.png")
        Me.ImageList_CPUGFX_R.Images.SetKeyName(8, "CPU_GFX_08.png")
        Me.ImageList_CPUGFX_R.Images.SetKeyName(9, "CPU_GFX_07.png")
        Me.ImageList_CPUGFX_R.Images.SetKeyName(10, "CPU_GFX_06.png")
        Me.ImageList_CPUGFX_R.Images.SetKeyName(11, "CPU_GFX_05.png")
        Me.ImageList_CPUGFX_R.Images.SetKeyName(12, "CPU_GFX_04.png")
        Me.ImageList_CPUGFX_R.Images.SetKeyName(13, "CPU_GFX_03.png")
        Me.ImageList_CPUGFX_R.Images.SetKeyName(14, "CPU_GFX_02.png")
        Me.ImageList_CPUGFX_R.Images.SetKeyName(15, "CPU_GFX_01.png")
        Me.ImageList_CPUGFX_R.Images.SetKeyName(16, "CPU_GFX_00.png")
        '
        'NotifyIcon_GFX
        '
        Me.NotifyIcon_GFX.ContextMenuStrip = Me.CMS_SysTray
        Me.NotifyIcon_GFX.Text = "My CPU Monitor"
        '
        'ImageList_CPUGFX_G
        '
        Me.ImageList_CPUGFX_G.ImageStream = CType(resources.GetObject("ImageList_CPUGFX_G.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList_CPUGFX_G.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList_CPUGFX_G.Images.SetKeyName(0, "CPU_GFX2_16.png")
        Me.ImageList_CPUGFX_G.Images.SetKeyName(1, "CPU_GFX2_15.png")
        Me.ImageList_CPUGFX_G.Images.SetKeyName(2, "CPU_GFX2_14.png")
        Me.ImageList_CPUGFX_G.Images.SetKeyName(3, "CPU_GFX2_13.png")
        Me.ImageList_CPUGFX_G.Images.SetKeyName(4, "CPU_GFX2_12.png")
        Me.ImageList_CPUGFX_G.Images.SetKeyName(5, "CPU_GFX2_11.png")
        Me.ImageList_CPUGFX_G.Images.SetKeyName(6, "CPU_GFX2_10.png")
        Me.ImageList_CPUGFX_G.Images.SetKeyName(7, "CPU_GFX2_09.png")
        Me.ImageList_CPUGFX_G.Images.SetKeyName(8, "CPU_GFX2_08.png")
        Me.ImageList_CPUGFX_G.Images.SetKeyName(9, "CPU_GFX2_07.png")
        Me.ImageList_CPUGFX_G.Images.SetKeyName(10, "CPU_GFX2_06.png")
        Me.ImageList_CPUGFX_G.Images.SetKeyName(11, "CPU_GFX2_05.png")
        Me.ImageList_CPUGFX_G.Images.SetKeyName(12, "CPU_GFX2_04.png")
        Me.ImageList_CPUGFX_G.Images.SetKeyName(13, "CPU_GFX2_03.png")
        Me.ImageList_CPUGFX_G.Images.SetKeyName(14, "CPU_GFX2_02.png")
        Me.ImageList_CPUGFX_G.Images.SetKeyName(15, "CPU_GFX2_01.png")
        Me.ImageList_CPUGFX_G.Images.SetKeyName(16, "CPU_GFX2_00.png")
        '
        'Timer_Hide
        '
        Me.Timer_Hide.Interval = 2000
        '
        'Timer_Update
        '
        Me.Timer_Update.Interval = 30000
        '
        'Timer_Close
        '
        Me.Timer_Close.Interval = 10000
        '
        'Form_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(199, 40)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Main"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "My CPU Monitor"
        Me.CMS_SysTray.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageList_CPU As System.Windows.Forms.ImageList
    Friend WithEvents NotifyIcon_CPU As System.Windows.Forms.NotifyIcon
    Friend WithEvents Timer_CPU As System.Windows.Forms.Timer
    Friend WithEvents ImageList_Various As System.Windows.Forms.ImageList
    Friend WithEvents ImageList_CPUGFX_R As System.Windows.Forms.ImageList
    Friend WithEvents NotifyIcon_GFX As System.Windows.Forms.NotifyIcon
    Friend WithEvents CMS_SysTray As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSM_BW_Options As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Blink As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Blink_OFF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Blink_95 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Blink_90 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Blink_85 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Blink_80 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSM_Warning As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Warning_95 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Warning_90 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Warning_85 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSM_HIDE_CPU_P As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Autostart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSM_CkUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSM_Donate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Warning_80 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Warning_OFF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_HIDE_CPU_G As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSM_CPU_Style_Rainbow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList_CPUGFX_G As System.Windows.Forms.ImageList
    Friend WithEvents TSM_CPU_Style_Gradient As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Timer_Hide As System.Windows.Forms.Timer
    Friend WithEvents Timer_Update As System.Windows.Forms.Timer
    Friend WithEvents Timer_Close As System.Windows.Forms.Timer

End Class
