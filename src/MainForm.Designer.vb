Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AsSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConnectorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisConnectorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ReadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WriteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.WriteTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ReadTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolOpen = New System.Windows.Forms.ToolStripButton()
        Me.ToolSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Connect_Button = New System.Windows.Forms.ToolStripButton()
        Me.DisConnect_Button = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ReadCommand = New System.Windows.Forms.ToolStripButton()
        Me.WriteCommand = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.OverviewComment_Label = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.OperatingDownload_Checkbox = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Send_Checkbox1 = New System.Windows.Forms.CheckBox()
        Me.Send_Checkbox2 = New System.Windows.Forms.CheckBox()
        Me.Send_Checkbox3 = New System.Windows.Forms.CheckBox()
        Me.Send_Checkbox4 = New System.Windows.Forms.CheckBox()
        Me.Send_Checkbox5 = New System.Windows.Forms.CheckBox()
        Me.Send_Checkbox6 = New System.Windows.Forms.CheckBox()
        Me.SendCommand_Label = New System.Windows.Forms.Label()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.AOCCurrentBar_Label = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CLOChartX_Label = New System.Windows.Forms.Label()
        Me.CLOChartY_Label = New System.Windows.Forms.Label()
        Me.CLO_Chart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.CheckBox14 = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.LearningOnTime_ComboBox = New System.Windows.Forms.ComboBox()
        Me.MidpointShift_Label = New System.Windows.Forms.Label()
        Me.BT_Midpoint = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Time4_Bar = New System.Windows.Forms.TrackBar()
        Me.Time3_Bar = New System.Windows.Forms.TrackBar()
        Me.Time2_Bar = New System.Windows.Forms.TrackBar()
        Me.Time4_TextBox = New System.Windows.Forms.MaskedTextBox()
        Me.Time1_Bar = New System.Windows.Forms.TrackBar()
        Me.Time1_TextBox = New System.Windows.Forms.MaskedTextBox()
        Me.Time3_TextBox = New System.Windows.Forms.MaskedTextBox()
        Me.Time2_TextBox = New System.Windows.Forms.MaskedTextBox()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Level1_TextBox = New System.Windows.Forms.MaskedTextBox()
        Me.Level5_TextBox = New System.Windows.Forms.MaskedTextBox()
        Me.Level4_TextBox = New System.Windows.Forms.MaskedTextBox()
        Me.Level3_TextBox = New System.Windows.Forms.MaskedTextBox()
        Me.Level2_TextBox = New System.Windows.Forms.MaskedTextBox()
        Me.Level5_Bar = New System.Windows.Forms.TrackBar()
        Me.Level4_Bar = New System.Windows.Forms.TrackBar()
        Me.Level3_Bar = New System.Windows.Forms.TrackBar()
        Me.Level2_Bar = New System.Windows.Forms.TrackBar()
        Me.Level1_Bar = New System.Windows.Forms.TrackBar()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.CheckBox16 = New System.Windows.Forms.CheckBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Interval_Label5 = New System.Windows.Forms.Label()
        Me.Interval_Label4 = New System.Windows.Forms.Label()
        Me.Interval_Label3 = New System.Windows.Forms.Label()
        Me.Interval_Label2 = New System.Windows.Forms.Label()
        Me.Interval_Label1 = New System.Windows.Forms.Label()
        Me.TrackBar6 = New System.Windows.Forms.TrackBar()
        Me.CheckBox18 = New System.Windows.Forms.CheckBox()
        Me.TrackBar5 = New System.Windows.Forms.TrackBar()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TrackBar4 = New System.Windows.Forms.TrackBar()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TrackBar3 = New System.Windows.Forms.TrackBar()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TrackBar2 = New System.Windows.Forms.TrackBar()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Lifetime_LEDWorkTime_CheckBox = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.DayLog_TextBox8 = New System.Windows.Forms.TextBox()
        Me.DayLog_Label8 = New System.Windows.Forms.Label()
        Me.DayLog_TextBox7 = New System.Windows.Forms.TextBox()
        Me.DayLog_Label7 = New System.Windows.Forms.Label()
        Me.DayLog_TextBox6 = New System.Windows.Forms.TextBox()
        Me.DayLog_Label6 = New System.Windows.Forms.Label()
        Me.DayLog_TextBox5 = New System.Windows.Forms.TextBox()
        Me.DayLog_Label5 = New System.Windows.Forms.Label()
        Me.DayLog_TextBox4 = New System.Windows.Forms.TextBox()
        Me.DayLog_Label4 = New System.Windows.Forms.Label()
        Me.DayLog_TextBox3 = New System.Windows.Forms.TextBox()
        Me.DayLog_Label3 = New System.Windows.Forms.Label()
        Me.DayLog_TextBox2 = New System.Windows.Forms.TextBox()
        Me.DayLog_Label2 = New System.Windows.Forms.Label()
        Me.DayLog_TextBox1 = New System.Windows.Forms.TextBox()
        Me.DayLog_Label1 = New System.Windows.Forms.Label()
        Me.DayLogDownload_CheckBox = New System.Windows.Forms.CheckBox()
        Me.DayLogInitialTime_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.DayLogInitialTime_Label = New System.Windows.Forms.Label()
        Me.DayLogInitialEnabled_Label = New System.Windows.Forms.Label()
        Me.DayLogInitialEnabled_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.CLO_Chart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.Time4_Bar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Time3_Bar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Time2_Bar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Time1_Bar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        CType(Me.Level5_Bar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Level4_Bar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Level3_Bar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Level2_Bar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Level1_Bar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.TrackBar6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        CType(Me.DayLogInitialTime_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.SaveToolStripMenuItem, Me.AsSave, Me.ExitToolStripMenuItem})
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        '
        'OpenToolStripMenuItem
        '
        resources.ApplyResources(Me.OpenToolStripMenuItem, "OpenToolStripMenuItem")
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        '
        'SaveToolStripMenuItem
        '
        resources.ApplyResources(Me.SaveToolStripMenuItem, "SaveToolStripMenuItem")
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        '
        'AsSave
        '
        Me.AsSave.Name = "AsSave"
        resources.ApplyResources(Me.AsSave, "AsSave")
        '
        'ExitToolStripMenuItem
        '
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConnectorToolStripMenuItem, Me.DisConnectorToolStripMenuItem, Me.ToolStripSeparator4, Me.ReadToolStripMenuItem, Me.WriteToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        resources.ApplyResources(Me.EditToolStripMenuItem, "EditToolStripMenuItem")
        '
        'ConnectorToolStripMenuItem
        '
        resources.ApplyResources(Me.ConnectorToolStripMenuItem, "ConnectorToolStripMenuItem")
        Me.ConnectorToolStripMenuItem.Name = "ConnectorToolStripMenuItem"
        '
        'DisConnectorToolStripMenuItem
        '
        resources.ApplyResources(Me.DisConnectorToolStripMenuItem, "DisConnectorToolStripMenuItem")
        Me.DisConnectorToolStripMenuItem.Name = "DisConnectorToolStripMenuItem"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'ReadToolStripMenuItem
        '
        resources.ApplyResources(Me.ReadToolStripMenuItem, "ReadToolStripMenuItem")
        Me.ReadToolStripMenuItem.Name = "ReadToolStripMenuItem"
        '
        'WriteToolStripMenuItem
        '
        resources.ApplyResources(Me.WriteToolStripMenuItem, "WriteToolStripMenuItem")
        Me.WriteToolStripMenuItem.Name = "WriteToolStripMenuItem"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        resources.ApplyResources(Me.HelpToolStripMenuItem, "HelpToolStripMenuItem")
        '
        'AboutToolStripMenuItem
        '
        resources.ApplyResources(Me.AboutToolStripMenuItem, "AboutToolStripMenuItem")
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 200
        '
        'SerialPort1
        '
        Me.SerialPort1.BaudRate = 2400
        Me.SerialPort1.ReadTimeout = 100
        Me.SerialPort1.WriteTimeout = 50
        '
        'WriteTimer
        '
        Me.WriteTimer.Interval = 200
        '
        'ReadTimer
        '
        Me.ReadTimer.Interval = 200
        '
        'ToolOpen
        '
        Me.ToolOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolOpen, "ToolOpen")
        Me.ToolOpen.Name = "ToolOpen"
        '
        'ToolSave
        '
        Me.ToolSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolSave, "ToolSave")
        Me.ToolSave.Name = "ToolSave"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'Connect_Button
        '
        Me.Connect_Button.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.Connect_Button, "Connect_Button")
        Me.Connect_Button.Name = "Connect_Button"
        '
        'DisConnect_Button
        '
        Me.DisConnect_Button.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.DisConnect_Button, "DisConnect_Button")
        Me.DisConnect_Button.Name = "DisConnect_Button"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'ReadCommand
        '
        Me.ReadCommand.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ReadCommand, "ReadCommand")
        Me.ReadCommand.Name = "ReadCommand"
        '
        'WriteCommand
        '
        Me.WriteCommand.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.WriteCommand, "WriteCommand")
        Me.WriteCommand.Name = "WriteCommand"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolOpen, Me.ToolSave, Me.ToolStripSeparator1, Me.Connect_Button, Me.DisConnect_Button, Me.ToolStripSeparator6, Me.ReadCommand, Me.WriteCommand, Me.ToolStripSeparator2, Me.ToolStripLabel2})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.OverviewComment_Label)
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'OverviewComment_Label
        '
        resources.ApplyResources(Me.OverviewComment_Label, "OverviewComment_Label")
        Me.OverviewComment_Label.Name = "OverviewComment_Label"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBox3, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBox1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.OperatingDownload_Checkbox, 2, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBox6, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBox7, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBox8, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel5, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel6, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel7, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel4, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox8, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Send_Checkbox1, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Send_Checkbox2, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Send_Checkbox3, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Send_Checkbox4, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Send_Checkbox5, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Send_Checkbox6, 2, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.SendCommand_Label, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CheckBox4, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel8, 0, 7)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'CheckBox3
        '
        resources.ApplyResources(Me.CheckBox3, "CheckBox3")
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        resources.ApplyResources(Me.CheckBox1, "CheckBox1")
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'OperatingDownload_Checkbox
        '
        resources.ApplyResources(Me.OperatingDownload_Checkbox, "OperatingDownload_Checkbox")
        Me.OperatingDownload_Checkbox.Checked = True
        Me.OperatingDownload_Checkbox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OperatingDownload_Checkbox.Name = "OperatingDownload_Checkbox"
        Me.OperatingDownload_Checkbox.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'CheckBox6
        '
        resources.ApplyResources(Me.CheckBox6, "CheckBox6")
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        resources.ApplyResources(Me.CheckBox7, "CheckBox7")
        Me.CheckBox7.Checked = True
        Me.CheckBox7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        resources.ApplyResources(Me.CheckBox8, "CheckBox8")
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 0, 1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label24, 0, 1)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label26, 0, 1)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.Label9, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label27, 0, 1)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'TableLayoutPanel7
        '
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.Label10, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label28, 0, 1)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.Label7, 0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'TextBox8
        '
        resources.ApplyResources(Me.TextBox8, "TextBox8")
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.ReadOnly = True
        '
        'Send_Checkbox1
        '
        resources.ApplyResources(Me.Send_Checkbox1, "Send_Checkbox1")
        Me.Send_Checkbox1.Checked = True
        Me.Send_Checkbox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Send_Checkbox1.Name = "Send_Checkbox1"
        Me.Send_Checkbox1.UseVisualStyleBackColor = True
        '
        'Send_Checkbox2
        '
        resources.ApplyResources(Me.Send_Checkbox2, "Send_Checkbox2")
        Me.Send_Checkbox2.Checked = True
        Me.Send_Checkbox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Send_Checkbox2.Name = "Send_Checkbox2"
        Me.Send_Checkbox2.UseVisualStyleBackColor = True
        '
        'Send_Checkbox3
        '
        resources.ApplyResources(Me.Send_Checkbox3, "Send_Checkbox3")
        Me.Send_Checkbox3.Checked = True
        Me.Send_Checkbox3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Send_Checkbox3.Name = "Send_Checkbox3"
        Me.Send_Checkbox3.UseVisualStyleBackColor = True
        '
        'Send_Checkbox4
        '
        resources.ApplyResources(Me.Send_Checkbox4, "Send_Checkbox4")
        Me.Send_Checkbox4.Checked = True
        Me.Send_Checkbox4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Send_Checkbox4.Name = "Send_Checkbox4"
        Me.Send_Checkbox4.UseVisualStyleBackColor = True
        '
        'Send_Checkbox5
        '
        resources.ApplyResources(Me.Send_Checkbox5, "Send_Checkbox5")
        Me.Send_Checkbox5.Checked = True
        Me.Send_Checkbox5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Send_Checkbox5.Name = "Send_Checkbox5"
        Me.Send_Checkbox5.UseVisualStyleBackColor = True
        '
        'Send_Checkbox6
        '
        resources.ApplyResources(Me.Send_Checkbox6, "Send_Checkbox6")
        Me.Send_Checkbox6.Checked = True
        Me.Send_Checkbox6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Send_Checkbox6.Name = "Send_Checkbox6"
        Me.Send_Checkbox6.UseVisualStyleBackColor = True
        '
        'SendCommand_Label
        '
        resources.ApplyResources(Me.SendCommand_Label, "SendCommand_Label")
        Me.SendCommand_Label.Name = "SendCommand_Label"
        '
        'CheckBox4
        '
        resources.ApplyResources(Me.CheckBox4, "CheckBox4")
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel8
        '
        resources.ApplyResources(Me.TableLayoutPanel8, "TableLayoutPanel8")
        Me.TableLayoutPanel8.Controls.Add(Me.Label33, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Label32, 0, 1)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabPage2.Name = "TabPage2"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.AOCCurrentBar_Label)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.CheckBox5)
        Me.GroupBox2.Controls.Add(Me.TextBox3)
        Me.GroupBox2.Controls.Add(Me.TrackBar1)
        Me.GroupBox2.Controls.Add(Me.TextBox4)
        Me.GroupBox2.Controls.Add(Me.TextBox5)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label13)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'AOCCurrentBar_Label
        '
        resources.ApplyResources(Me.AOCCurrentBar_Label, "AOCCurrentBar_Label")
        Me.AOCCurrentBar_Label.Name = "AOCCurrentBar_Label"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'CheckBox5
        '
        resources.ApplyResources(Me.CheckBox5, "CheckBox5")
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'TextBox3
        '
        resources.ApplyResources(Me.TextBox3, "TextBox3")
        Me.TextBox3.ForeColor = System.Drawing.Color.Blue
        Me.TextBox3.Name = "TextBox3"
        '
        'TrackBar1
        '
        Me.TrackBar1.BackColor = System.Drawing.SystemColors.Control
        Me.TrackBar1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.TrackBar1, "TrackBar1")
        Me.TrackBar1.Maximum = 100
        Me.TrackBar1.Minimum = 10
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.TickFrequency = 5
        Me.TrackBar1.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.TrackBar1.Value = 100
        '
        'TextBox4
        '
        resources.ApplyResources(Me.TextBox4, "TextBox4")
        Me.TextBox4.ForeColor = System.Drawing.Color.Blue
        Me.TextBox4.Name = "TextBox4"
        '
        'TextBox5
        '
        resources.ApplyResources(Me.TextBox5, "TextBox5")
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabPage3.Name = "TabPage3"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CLOChartX_Label)
        Me.GroupBox3.Controls.Add(Me.CLOChartY_Label)
        Me.GroupBox3.Controls.Add(Me.CLO_Chart)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.ComboBox2)
        Me.GroupBox3.Controls.Add(Me.CheckBox14)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.DataGridView1)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.TextBox6)
        Me.GroupBox3.Controls.Add(Me.Label17)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'CLOChartX_Label
        '
        resources.ApplyResources(Me.CLOChartX_Label, "CLOChartX_Label")
        Me.CLOChartX_Label.Name = "CLOChartX_Label"
        '
        'CLOChartY_Label
        '
        resources.ApplyResources(Me.CLOChartY_Label, "CLOChartY_Label")
        Me.CLOChartY_Label.Name = "CLOChartY_Label"
        '
        'CLO_Chart
        '
        Me.CLO_Chart.AllowDrop = True
        Me.CLO_Chart.BackColor = System.Drawing.SystemColors.Control
        Me.CLO_Chart.BackImageTransparentColor = System.Drawing.Color.White
        ChartArea1.Area3DStyle.PointDepth = 10
        ChartArea1.Area3DStyle.PointGapDepth = 10
        ChartArea1.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea1.AxisX.LabelStyle.Interval = 0R
        ChartArea1.AxisX.LabelStyle.IntervalOffset = 0R
        ChartArea1.AxisX.LabelStyle.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisX.LabelStyle.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisX.MajorGrid.Interval = 0R
        ChartArea1.AxisX.MajorGrid.IntervalOffset = 0R
        ChartArea1.AxisX.MajorGrid.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisX.MajorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisX.MajorTickMark.Interval = 0R
        ChartArea1.AxisX.MajorTickMark.IntervalOffset = 0R
        ChartArea1.AxisX.MajorTickMark.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisX.MajorTickMark.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisX.MajorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.AcrossAxis
        ChartArea1.AxisX.MinorTickMark.Interval = Double.NaN
        ChartArea1.AxisX.ScaleView.MinSizeType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Minutes
        ChartArea1.AxisX.ScaleView.SizeType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Minutes
        ChartArea1.AxisX.ScaleView.Zoomable = False
        ChartArea1.CursorX.AutoScroll = False
        ChartArea1.CursorX.Interval = 0.00069444
        ChartArea1.CursorY.AutoScroll = False
        ChartArea1.InnerPlotPosition.Auto = False
        ChartArea1.InnerPlotPosition.Height = 85.0!
        ChartArea1.InnerPlotPosition.Width = 88.0!
        ChartArea1.InnerPlotPosition.X = 10.0!
        ChartArea1.InnerPlotPosition.Y = 9.0!
        ChartArea1.Name = "ChartArea1"
        Me.CLO_Chart.ChartAreas.Add(ChartArea1)
        Me.CLO_Chart.Cursor = System.Windows.Forms.Cursors.Arrow
        resources.ApplyResources(Me.CLO_Chart, "CLO_Chart")
        Legend1.Enabled = False
        Legend1.Name = "Legend1"
        Me.CLO_Chart.Legends.Add(Legend1)
        Me.CLO_Chart.Name = "CLO_Chart"
        Me.CLO_Chart.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.SemiTransparent
        Series1.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.TopBottom
        Series1.BackImageTransparentColor = System.Drawing.Color.Transparent
        Series1.BackSecondaryColor = System.Drawing.Color.DeepSkyBlue
        Series1.BorderColor = System.Drawing.Color.Silver
        Series1.BorderWidth = 2
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Area
        Series1.Color = System.Drawing.Color.White
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Series1.ShadowColor = System.Drawing.Color.Gray
        Series2.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        Series2.BorderWidth = 3
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Color = System.Drawing.Color.Red
        Series2.Legend = "Legend1"
        Series2.Name = "Series2"
        Series2.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Time
        Me.CLO_Chart.Series.Add(Series1)
        Me.CLO_Chart.Series.Add(Series2)
        Me.CLO_Chart.TabStop = False
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'ComboBox2
        '
        resources.ApplyResources(Me.ComboBox2, "ComboBox2")
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {resources.GetString("ComboBox2.Items"), resources.GetString("ComboBox2.Items1"), resources.GetString("ComboBox2.Items2"), resources.GetString("ComboBox2.Items3"), resources.GetString("ComboBox2.Items4"), resources.GetString("ComboBox2.Items5"), resources.GetString("ComboBox2.Items6"), resources.GetString("ComboBox2.Items7"), resources.GetString("ComboBox2.Items8"), resources.GetString("ComboBox2.Items9"), resources.GetString("ComboBox2.Items10"), resources.GetString("ComboBox2.Items11"), resources.GetString("ComboBox2.Items12"), resources.GetString("ComboBox2.Items13"), resources.GetString("ComboBox2.Items14")})
        Me.ComboBox2.Name = "ComboBox2"
        '
        'CheckBox14
        '
        resources.ApplyResources(Me.CheckBox14, "CheckBox14")
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.UseVisualStyleBackColor = True
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.DataGridView1.DataMember = "1,2,3,4"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.RowTemplate.Height = 24
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Column1, "Column1")
        Me.Column1.MaxInputLength = 5
        Me.Column1.Name = "Column1"
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Calibri", 9.0!)
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Column2, "Column2")
        Me.Column2.MaxInputLength = 3
        Me.Column2.Name = "Column2"
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'TextBox6
        '
        resources.ApplyResources(Me.TextBox6, "TextBox6")
        Me.TextBox6.ForeColor = System.Drawing.Color.Blue
        Me.TextBox6.Name = "TextBox6"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.GroupBox4)
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label31)
        Me.GroupBox4.Controls.Add(Me.LearningOnTime_ComboBox)
        Me.GroupBox4.Controls.Add(Me.MidpointShift_Label)
        Me.GroupBox4.Controls.Add(Me.BT_Midpoint)
        Me.GroupBox4.Controls.Add(Me.Button2)
        Me.GroupBox4.Controls.Add(Me.ComboBox1)
        Me.GroupBox4.Controls.Add(Me.Label45)
        Me.GroupBox4.Controls.Add(Me.GroupBox9)
        Me.GroupBox4.Controls.Add(Me.Chart1)
        Me.GroupBox4.Controls.Add(Me.GroupBox10)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'LearningOnTime_ComboBox
        '
        resources.ApplyResources(Me.LearningOnTime_ComboBox, "LearningOnTime_ComboBox")
        Me.LearningOnTime_ComboBox.FormattingEnabled = True
        Me.LearningOnTime_ComboBox.Items.AddRange(New Object() {resources.GetString("LearningOnTime_ComboBox.Items"), resources.GetString("LearningOnTime_ComboBox.Items1"), resources.GetString("LearningOnTime_ComboBox.Items2"), resources.GetString("LearningOnTime_ComboBox.Items3"), resources.GetString("LearningOnTime_ComboBox.Items4"), resources.GetString("LearningOnTime_ComboBox.Items5"), resources.GetString("LearningOnTime_ComboBox.Items6")})
        Me.LearningOnTime_ComboBox.Name = "LearningOnTime_ComboBox"
        '
        'MidpointShift_Label
        '
        resources.ApplyResources(Me.MidpointShift_Label, "MidpointShift_Label")
        Me.MidpointShift_Label.BackColor = System.Drawing.Color.Transparent
        Me.MidpointShift_Label.Name = "MidpointShift_Label"
        '
        'BT_Midpoint
        '
        resources.ApplyResources(Me.BT_Midpoint, "BT_Midpoint")
        Me.BT_Midpoint.Name = "BT_Midpoint"
        Me.BT_Midpoint.UseVisualStyleBackColor = True
        '
        'Button2
        '
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        resources.ApplyResources(Me.ComboBox1, "ComboBox1")
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {resources.GetString("ComboBox1.Items"), resources.GetString("ComboBox1.Items1"), resources.GetString("ComboBox1.Items2"), resources.GetString("ComboBox1.Items3")})
        Me.ComboBox1.Name = "ComboBox1"
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.Name = "Label45"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Time4_Bar)
        Me.GroupBox9.Controls.Add(Me.Time3_Bar)
        Me.GroupBox9.Controls.Add(Me.Time2_Bar)
        Me.GroupBox9.Controls.Add(Me.Time4_TextBox)
        Me.GroupBox9.Controls.Add(Me.Time1_Bar)
        Me.GroupBox9.Controls.Add(Me.Time1_TextBox)
        Me.GroupBox9.Controls.Add(Me.Time3_TextBox)
        Me.GroupBox9.Controls.Add(Me.Time2_TextBox)
        resources.ApplyResources(Me.GroupBox9, "GroupBox9")
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.TabStop = False
        '
        'Time4_Bar
        '
        resources.ApplyResources(Me.Time4_Bar, "Time4_Bar")
        Me.Time4_Bar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Time4_Bar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Time4_Bar.LargeChange = 30
        Me.Time4_Bar.Maximum = 840
        Me.Time4_Bar.Name = "Time4_Bar"
        Me.Time4_Bar.TickFrequency = 20
        Me.Time4_Bar.Value = 660
        '
        'Time3_Bar
        '
        resources.ApplyResources(Me.Time3_Bar, "Time3_Bar")
        Me.Time3_Bar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Time3_Bar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Time3_Bar.LargeChange = 30
        Me.Time3_Bar.Maximum = 840
        Me.Time3_Bar.Name = "Time3_Bar"
        Me.Time3_Bar.TickFrequency = 20
        Me.Time3_Bar.Value = 660
        '
        'Time2_Bar
        '
        resources.ApplyResources(Me.Time2_Bar, "Time2_Bar")
        Me.Time2_Bar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Time2_Bar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Time2_Bar.LargeChange = 30
        Me.Time2_Bar.Maximum = 840
        Me.Time2_Bar.Name = "Time2_Bar"
        Me.Time2_Bar.TickFrequency = 20
        Me.Time2_Bar.Value = 420
        '
        'Time4_TextBox
        '
        Me.Time4_TextBox.AllowPromptAsInput = False
        Me.Time4_TextBox.AsciiOnly = True
        Me.Time4_TextBox.BeepOnError = True
        resources.ApplyResources(Me.Time4_TextBox, "Time4_TextBox")
        Me.Time4_TextBox.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.Time4_TextBox.Name = "Time4_TextBox"
        Me.Time4_TextBox.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        Me.Time4_TextBox.ValidatingType = GetType(Date)
        '
        'Time1_Bar
        '
        resources.ApplyResources(Me.Time1_Bar, "Time1_Bar")
        Me.Time1_Bar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Time1_Bar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Time1_Bar.LargeChange = 30
        Me.Time1_Bar.Maximum = 840
        Me.Time1_Bar.Name = "Time1_Bar"
        Me.Time1_Bar.TickFrequency = 20
        Me.Time1_Bar.Value = 360
        '
        'Time1_TextBox
        '
        Me.Time1_TextBox.AllowPromptAsInput = False
        Me.Time1_TextBox.AsciiOnly = True
        Me.Time1_TextBox.BeepOnError = True
        Me.Time1_TextBox.Culture = New System.Globalization.CultureInfo("")
        resources.ApplyResources(Me.Time1_TextBox, "Time1_TextBox")
        Me.Time1_TextBox.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.Time1_TextBox.Name = "Time1_TextBox"
        Me.Time1_TextBox.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        '
        'Time3_TextBox
        '
        Me.Time3_TextBox.AllowPromptAsInput = False
        Me.Time3_TextBox.AsciiOnly = True
        Me.Time3_TextBox.BeepOnError = True
        resources.ApplyResources(Me.Time3_TextBox, "Time3_TextBox")
        Me.Time3_TextBox.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.Time3_TextBox.Name = "Time3_TextBox"
        Me.Time3_TextBox.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        '
        'Time2_TextBox
        '
        Me.Time2_TextBox.AllowPromptAsInput = False
        Me.Time2_TextBox.AsciiOnly = True
        Me.Time2_TextBox.BeepOnError = True
        resources.ApplyResources(Me.Time2_TextBox, "Time2_TextBox")
        Me.Time2_TextBox.InsertKeyMode = System.Windows.Forms.InsertKeyMode.Overwrite
        Me.Time2_TextBox.Name = "Time2_TextBox"
        Me.Time2_TextBox.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        Me.Time2_TextBox.ValidatingType = GetType(Date)
        '
        'Chart1
        '
        Me.Chart1.AllowDrop = True
        Me.Chart1.BackColor = System.Drawing.SystemColors.Control
        Me.Chart1.BackImageTransparentColor = System.Drawing.Color.White
        ChartArea2.Area3DStyle.PointDepth = 10
        ChartArea2.Area3DStyle.PointGapDepth = 10
        ChartArea2.AxisX.IsLabelAutoFit = False
        ChartArea2.AxisX.LabelStyle.Format = "HH:mm"
        ChartArea2.AxisX.MajorTickMark.Interval = 0R
        ChartArea2.AxisX.MajorTickMark.IntervalOffset = 0R
        ChartArea2.AxisX.MajorTickMark.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea2.AxisX.MajorTickMark.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea2.AxisX.MajorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.AcrossAxis
        ChartArea2.AxisX.MinorGrid.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Minutes
        ChartArea2.AxisX.MinorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Minutes
        ChartArea2.AxisX.MinorTickMark.Interval = Double.NaN
        ChartArea2.AxisX.MinorTickMark.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Minutes
        ChartArea2.AxisX.MinorTickMark.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Minutes
        ChartArea2.AxisX.ScaleView.MinSizeType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Minutes
        ChartArea2.AxisX.ScaleView.SizeType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Minutes
        ChartArea2.AxisX.ScaleView.Zoomable = False
        ChartArea2.CursorX.AutoScroll = False
        ChartArea2.CursorX.Interval = 0.00069444
        ChartArea2.CursorX.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Minutes
        ChartArea2.CursorX.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Minutes
        ChartArea2.CursorY.AutoScroll = False
        ChartArea2.InnerPlotPosition.Auto = False
        ChartArea2.InnerPlotPosition.Height = 85.0!
        ChartArea2.InnerPlotPosition.Width = 88.0!
        ChartArea2.InnerPlotPosition.X = 10.0!
        ChartArea2.InnerPlotPosition.Y = 9.0!
        ChartArea2.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea2)
        Me.Chart1.Cursor = System.Windows.Forms.Cursors.Arrow
        resources.ApplyResources(Me.Chart1, "Chart1")
        Legend3.Enabled = False
        Legend3.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend3)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.SemiTransparent
        Series4.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.TopBottom
        Series4.BackImageTransparentColor = System.Drawing.Color.Transparent
        Series4.BackSecondaryColor = System.Drawing.Color.DeepSkyBlue
        Series4.BorderColor = System.Drawing.Color.Silver
        Series4.BorderWidth = 2
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Area
        Series4.Color = System.Drawing.Color.White
        Series4.Legend = "Legend1"
        Series4.Name = "Series1"
        Series4.ShadowColor = System.Drawing.Color.Gray
        Series4.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Time
        Series5.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        Series5.BorderWidth = 3
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series5.Color = System.Drawing.Color.Red
        Series5.Legend = "Legend1"
        Series5.Name = "Series2"
        Series5.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Time
        Series6.ChartArea = "ChartArea1"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series6.Color = System.Drawing.Color.Red
        Series6.IsVisibleInLegend = False
        Series6.Legend = "Legend1"
        Series6.Name = "Series3"
        Me.Chart1.Series.Add(Series4)
        Me.Chart1.Series.Add(Series5)
        Me.Chart1.Series.Add(Series6)
        Me.Chart1.TabStop = False
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Level1_TextBox)
        Me.GroupBox10.Controls.Add(Me.Level5_TextBox)
        Me.GroupBox10.Controls.Add(Me.Level4_TextBox)
        Me.GroupBox10.Controls.Add(Me.Level3_TextBox)
        Me.GroupBox10.Controls.Add(Me.Level2_TextBox)
        Me.GroupBox10.Controls.Add(Me.Level5_Bar)
        Me.GroupBox10.Controls.Add(Me.Level4_Bar)
        Me.GroupBox10.Controls.Add(Me.Level3_Bar)
        Me.GroupBox10.Controls.Add(Me.Level2_Bar)
        Me.GroupBox10.Controls.Add(Me.Level1_Bar)
        resources.ApplyResources(Me.GroupBox10, "GroupBox10")
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.TabStop = False
        '
        'Level1_TextBox
        '
        Me.Level1_TextBox.AllowPromptAsInput = False
        Me.Level1_TextBox.AsciiOnly = True
        Me.Level1_TextBox.BeepOnError = True
        resources.ApplyResources(Me.Level1_TextBox, "Level1_TextBox")
        Me.Level1_TextBox.Name = "Level1_TextBox"
        Me.Level1_TextBox.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        '
        'Level5_TextBox
        '
        Me.Level5_TextBox.AllowPromptAsInput = False
        Me.Level5_TextBox.AsciiOnly = True
        Me.Level5_TextBox.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        resources.ApplyResources(Me.Level5_TextBox, "Level5_TextBox")
        Me.Level5_TextBox.Name = "Level5_TextBox"
        Me.Level5_TextBox.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        '
        'Level4_TextBox
        '
        Me.Level4_TextBox.AllowPromptAsInput = False
        Me.Level4_TextBox.AsciiOnly = True
        Me.Level4_TextBox.BeepOnError = True
        resources.ApplyResources(Me.Level4_TextBox, "Level4_TextBox")
        Me.Level4_TextBox.Name = "Level4_TextBox"
        Me.Level4_TextBox.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        '
        'Level3_TextBox
        '
        Me.Level3_TextBox.AllowPromptAsInput = False
        Me.Level3_TextBox.AsciiOnly = True
        Me.Level3_TextBox.BeepOnError = True
        resources.ApplyResources(Me.Level3_TextBox, "Level3_TextBox")
        Me.Level3_TextBox.Name = "Level3_TextBox"
        Me.Level3_TextBox.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        '
        'Level2_TextBox
        '
        Me.Level2_TextBox.AllowPromptAsInput = False
        Me.Level2_TextBox.AsciiOnly = True
        Me.Level2_TextBox.BeepOnError = True
        resources.ApplyResources(Me.Level2_TextBox, "Level2_TextBox")
        Me.Level2_TextBox.Name = "Level2_TextBox"
        Me.Level2_TextBox.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        '
        'Level5_Bar
        '
        resources.ApplyResources(Me.Level5_Bar, "Level5_Bar")
        Me.Level5_Bar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Level5_Bar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Level5_Bar.Maximum = 100
        Me.Level5_Bar.Minimum = 10
        Me.Level5_Bar.Name = "Level5_Bar"
        Me.Level5_Bar.TickFrequency = 5
        Me.Level5_Bar.Value = 70
        '
        'Level4_Bar
        '
        resources.ApplyResources(Me.Level4_Bar, "Level4_Bar")
        Me.Level4_Bar.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Level4_Bar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Level4_Bar.Maximum = 100
        Me.Level4_Bar.Minimum = 10
        Me.Level4_Bar.Name = "Level4_Bar"
        Me.Level4_Bar.TickFrequency = 5
        Me.Level4_Bar.Value = 70
        '
        'Level3_Bar
        '
        resources.ApplyResources(Me.Level3_Bar, "Level3_Bar")
        Me.Level3_Bar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Level3_Bar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Level3_Bar.Maximum = 100
        Me.Level3_Bar.Minimum = 10
        Me.Level3_Bar.Name = "Level3_Bar"
        Me.Level3_Bar.TickFrequency = 5
        Me.Level3_Bar.Value = 50
        '
        'Level2_Bar
        '
        resources.ApplyResources(Me.Level2_Bar, "Level2_Bar")
        Me.Level2_Bar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Level2_Bar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Level2_Bar.Maximum = 100
        Me.Level2_Bar.Minimum = 10
        Me.Level2_Bar.Name = "Level2_Bar"
        Me.Level2_Bar.TickFrequency = 5
        Me.Level2_Bar.Value = 70
        '
        'Level1_Bar
        '
        resources.ApplyResources(Me.Level1_Bar, "Level1_Bar")
        Me.Level1_Bar.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Level1_Bar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Level1_Bar.Maximum = 100
        Me.Level1_Bar.Minimum = 10
        Me.Level1_Bar.Name = "Level1_Bar"
        Me.Level1_Bar.TickFrequency = 5
        Me.Level1_Bar.Value = 100
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage5.Controls.Add(Me.GroupBox5)
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Name = "TabPage5"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label21)
        Me.GroupBox5.Controls.Add(Me.CheckBox16)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'CheckBox16
        '
        resources.ApplyResources(Me.CheckBox16, "CheckBox16")
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage6.Controls.Add(Me.GroupBox6)
        resources.ApplyResources(Me.TabPage6, "TabPage6")
        Me.TabPage6.Name = "TabPage6"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Interval_Label5)
        Me.GroupBox6.Controls.Add(Me.Interval_Label4)
        Me.GroupBox6.Controls.Add(Me.Interval_Label3)
        Me.GroupBox6.Controls.Add(Me.Interval_Label2)
        Me.GroupBox6.Controls.Add(Me.Interval_Label1)
        Me.GroupBox6.Controls.Add(Me.TrackBar6)
        Me.GroupBox6.Controls.Add(Me.CheckBox18)
        Me.GroupBox6.Controls.Add(Me.TrackBar5)
        Me.GroupBox6.Controls.Add(Me.Label22)
        Me.GroupBox6.Controls.Add(Me.TrackBar4)
        Me.GroupBox6.Controls.Add(Me.TextBox7)
        Me.GroupBox6.Controls.Add(Me.TrackBar3)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Controls.Add(Me.TrackBar2)
        Me.GroupBox6.Controls.Add(Me.DataGridView2)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'Interval_Label5
        '
        resources.ApplyResources(Me.Interval_Label5, "Interval_Label5")
        Me.Interval_Label5.Name = "Interval_Label5"
        '
        'Interval_Label4
        '
        resources.ApplyResources(Me.Interval_Label4, "Interval_Label4")
        Me.Interval_Label4.Name = "Interval_Label4"
        '
        'Interval_Label3
        '
        resources.ApplyResources(Me.Interval_Label3, "Interval_Label3")
        Me.Interval_Label3.Name = "Interval_Label3"
        '
        'Interval_Label2
        '
        resources.ApplyResources(Me.Interval_Label2, "Interval_Label2")
        Me.Interval_Label2.Name = "Interval_Label2"
        '
        'Interval_Label1
        '
        resources.ApplyResources(Me.Interval_Label1, "Interval_Label1")
        Me.Interval_Label1.Name = "Interval_Label1"
        '
        'TrackBar6
        '
        Me.TrackBar6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TrackBar6.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.TrackBar6, "TrackBar6")
        Me.TrackBar6.LargeChange = 10
        Me.TrackBar6.Maximum = 300
        Me.TrackBar6.Minimum = 1
        Me.TrackBar6.Name = "TrackBar6"
        Me.TrackBar6.TickFrequency = 10
        Me.TrackBar6.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.TrackBar6.Value = 150
        '
        'CheckBox18
        '
        resources.ApplyResources(Me.CheckBox18, "CheckBox18")
        Me.CheckBox18.Checked = True
        Me.CheckBox18.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.UseVisualStyleBackColor = True
        '
        'TrackBar5
        '
        Me.TrackBar5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TrackBar5.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.TrackBar5, "TrackBar5")
        Me.TrackBar5.LargeChange = 10
        Me.TrackBar5.Maximum = 300
        Me.TrackBar5.Minimum = 1
        Me.TrackBar5.Name = "TrackBar5"
        Me.TrackBar5.TickFrequency = 10
        Me.TrackBar5.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.TrackBar5.Value = 150
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'TrackBar4
        '
        Me.TrackBar4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TrackBar4.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.TrackBar4, "TrackBar4")
        Me.TrackBar4.LargeChange = 10
        Me.TrackBar4.Maximum = 300
        Me.TrackBar4.Minimum = 1
        Me.TrackBar4.Name = "TrackBar4"
        Me.TrackBar4.TickFrequency = 10
        Me.TrackBar4.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.TrackBar4.Value = 150
        '
        'TextBox7
        '
        resources.ApplyResources(Me.TextBox7, "TextBox7")
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.ReadOnly = True
        '
        'TrackBar3
        '
        Me.TrackBar3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TrackBar3.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.TrackBar3, "TrackBar3")
        Me.TrackBar3.LargeChange = 10
        Me.TrackBar3.Maximum = 300
        Me.TrackBar3.Minimum = 1
        Me.TrackBar3.Name = "TrackBar3"
        Me.TrackBar3.TickFrequency = 10
        Me.TrackBar3.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.TrackBar3.Value = 150
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'TrackBar2
        '
        Me.TrackBar2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TrackBar2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TrackBar2.LargeChange = 10
        resources.ApplyResources(Me.TrackBar2, "TrackBar2")
        Me.TrackBar2.Maximum = 300
        Me.TrackBar2.Minimum = 1
        Me.TrackBar2.Name = "TrackBar2"
        Me.TrackBar2.TickFrequency = 10
        Me.TrackBar2.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.TrackBar2.Value = 1
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeColumns = False
        Me.DataGridView2.AllowUserToResizeRows = False
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.DataGridView2.DataMember = "1,2,3,4"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridView2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        resources.ApplyResources(Me.DataGridView2, "DataGridView2")
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Calibri", 12.0!)
        Me.DataGridView2.RowsDefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridView2.RowTemplate.Height = 24
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle7.Font = New System.Drawing.Font("新細明體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.MaxInputLength = 3
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle11.Font = New System.Drawing.Font("新細明體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.MaxInputLength = 3
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage7.Controls.Add(Me.GroupBox7)
        resources.ApplyResources(Me.TabPage7, "TabPage7")
        Me.TabPage7.Name = "TabPage7"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Lifetime_LEDWorkTime_CheckBox)
        Me.GroupBox7.Controls.Add(Me.CheckBox9)
        Me.GroupBox7.Controls.Add(Me.Label38)
        Me.GroupBox7.Controls.Add(Me.TextBox13)
        Me.GroupBox7.Controls.Add(Me.Label39)
        Me.GroupBox7.Controls.Add(Me.Label36)
        Me.GroupBox7.Controls.Add(Me.TextBox12)
        Me.GroupBox7.Controls.Add(Me.Label37)
        Me.GroupBox7.Controls.Add(Me.Label34)
        Me.GroupBox7.Controls.Add(Me.TextBox11)
        Me.GroupBox7.Controls.Add(Me.Label35)
        Me.GroupBox7.Controls.Add(Me.Label25)
        Me.GroupBox7.Controls.Add(Me.CheckBox2)
        Me.GroupBox7.Controls.Add(Me.Label29)
        Me.GroupBox7.Controls.Add(Me.TextBox9)
        Me.GroupBox7.Controls.Add(Me.Label30)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'Lifetime_LEDWorkTime_CheckBox
        '
        resources.ApplyResources(Me.Lifetime_LEDWorkTime_CheckBox, "Lifetime_LEDWorkTime_CheckBox")
        Me.Lifetime_LEDWorkTime_CheckBox.Name = "Lifetime_LEDWorkTime_CheckBox"
        Me.Lifetime_LEDWorkTime_CheckBox.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        resources.ApplyResources(Me.CheckBox9, "CheckBox9")
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        '
        'TextBox13
        '
        resources.ApplyResources(Me.TextBox13, "TextBox13")
        Me.TextBox13.ForeColor = System.Drawing.Color.Blue
        Me.TextBox13.Name = "TextBox13"
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'TextBox12
        '
        resources.ApplyResources(Me.TextBox12, "TextBox12")
        Me.TextBox12.ForeColor = System.Drawing.Color.Blue
        Me.TextBox12.Name = "TextBox12"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'TextBox11
        '
        resources.ApplyResources(Me.TextBox11, "TextBox11")
        Me.TextBox11.ForeColor = System.Drawing.Color.Blue
        Me.TextBox11.Name = "TextBox11"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'CheckBox2
        '
        resources.ApplyResources(Me.CheckBox2, "CheckBox2")
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'TextBox9
        '
        resources.ApplyResources(Me.TextBox9, "TextBox9")
        Me.TextBox9.ForeColor = System.Drawing.Color.Blue
        Me.TextBox9.Name = "TextBox9"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage8.Controls.Add(Me.GroupBox8)
        resources.ApplyResources(Me.TabPage8, "TabPage8")
        Me.TabPage8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabPage8.Name = "TabPage8"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label40)
        Me.GroupBox8.Controls.Add(Me.CheckBox11)
        Me.GroupBox8.Controls.Add(Me.Label41)
        Me.GroupBox8.Controls.Add(Me.TextBox15)
        Me.GroupBox8.Controls.Add(Me.Label42)
        Me.GroupBox8.Controls.Add(Me.Label43)
        Me.GroupBox8.Controls.Add(Me.TextBox16)
        Me.GroupBox8.Controls.Add(Me.Label44)
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'CheckBox11
        '
        resources.ApplyResources(Me.CheckBox11, "CheckBox11")
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.UseVisualStyleBackColor = True
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        '
        'TextBox15
        '
        resources.ApplyResources(Me.TextBox15, "TextBox15")
        Me.TextBox15.ForeColor = System.Drawing.Color.Blue
        Me.TextBox15.Name = "TextBox15"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.Name = "Label43"
        '
        'TextBox16
        '
        resources.ApplyResources(Me.TextBox16, "TextBox16")
        Me.TextBox16.ForeColor = System.Drawing.Color.Blue
        Me.TextBox16.Name = "TextBox16"
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage9.Controls.Add(Me.GroupBox11)
        resources.ApplyResources(Me.TabPage9, "TabPage9")
        Me.TabPage9.Name = "TabPage9"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.DayLog_TextBox8)
        Me.GroupBox11.Controls.Add(Me.DayLog_Label8)
        Me.GroupBox11.Controls.Add(Me.DayLog_TextBox7)
        Me.GroupBox11.Controls.Add(Me.DayLog_Label7)
        Me.GroupBox11.Controls.Add(Me.DayLog_TextBox6)
        Me.GroupBox11.Controls.Add(Me.DayLog_Label6)
        Me.GroupBox11.Controls.Add(Me.DayLog_TextBox5)
        Me.GroupBox11.Controls.Add(Me.DayLog_Label5)
        Me.GroupBox11.Controls.Add(Me.DayLog_TextBox4)
        Me.GroupBox11.Controls.Add(Me.DayLog_Label4)
        Me.GroupBox11.Controls.Add(Me.DayLog_TextBox3)
        Me.GroupBox11.Controls.Add(Me.DayLog_Label3)
        Me.GroupBox11.Controls.Add(Me.DayLog_TextBox2)
        Me.GroupBox11.Controls.Add(Me.DayLog_Label2)
        Me.GroupBox11.Controls.Add(Me.DayLog_TextBox1)
        Me.GroupBox11.Controls.Add(Me.DayLog_Label1)
        Me.GroupBox11.Controls.Add(Me.DayLogDownload_CheckBox)
        Me.GroupBox11.Controls.Add(Me.DayLogInitialTime_NumericUpDown)
        Me.GroupBox11.Controls.Add(Me.DayLogInitialTime_Label)
        Me.GroupBox11.Controls.Add(Me.DayLogInitialEnabled_Label)
        Me.GroupBox11.Controls.Add(Me.DayLogInitialEnabled_CheckBox)
        resources.ApplyResources(Me.GroupBox11, "GroupBox11")
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.TabStop = False
        '
        'DayLog_TextBox8
        '
        resources.ApplyResources(Me.DayLog_TextBox8, "DayLog_TextBox8")
        Me.DayLog_TextBox8.Name = "DayLog_TextBox8"
        Me.DayLog_TextBox8.ReadOnly = True
        '
        'DayLog_Label8
        '
        resources.ApplyResources(Me.DayLog_Label8, "DayLog_Label8")
        Me.DayLog_Label8.Name = "DayLog_Label8"
        '
        'DayLog_TextBox7
        '
        resources.ApplyResources(Me.DayLog_TextBox7, "DayLog_TextBox7")
        Me.DayLog_TextBox7.Name = "DayLog_TextBox7"
        Me.DayLog_TextBox7.ReadOnly = True
        '
        'DayLog_Label7
        '
        resources.ApplyResources(Me.DayLog_Label7, "DayLog_Label7")
        Me.DayLog_Label7.Name = "DayLog_Label7"
        '
        'DayLog_TextBox6
        '
        resources.ApplyResources(Me.DayLog_TextBox6, "DayLog_TextBox6")
        Me.DayLog_TextBox6.Name = "DayLog_TextBox6"
        Me.DayLog_TextBox6.ReadOnly = True
        '
        'DayLog_Label6
        '
        resources.ApplyResources(Me.DayLog_Label6, "DayLog_Label6")
        Me.DayLog_Label6.Name = "DayLog_Label6"
        '
        'DayLog_TextBox5
        '
        resources.ApplyResources(Me.DayLog_TextBox5, "DayLog_TextBox5")
        Me.DayLog_TextBox5.Name = "DayLog_TextBox5"
        Me.DayLog_TextBox5.ReadOnly = True
        '
        'DayLog_Label5
        '
        resources.ApplyResources(Me.DayLog_Label5, "DayLog_Label5")
        Me.DayLog_Label5.Name = "DayLog_Label5"
        '
        'DayLog_TextBox4
        '
        resources.ApplyResources(Me.DayLog_TextBox4, "DayLog_TextBox4")
        Me.DayLog_TextBox4.Name = "DayLog_TextBox4"
        Me.DayLog_TextBox4.ReadOnly = True
        '
        'DayLog_Label4
        '
        resources.ApplyResources(Me.DayLog_Label4, "DayLog_Label4")
        Me.DayLog_Label4.Name = "DayLog_Label4"
        '
        'DayLog_TextBox3
        '
        resources.ApplyResources(Me.DayLog_TextBox3, "DayLog_TextBox3")
        Me.DayLog_TextBox3.Name = "DayLog_TextBox3"
        Me.DayLog_TextBox3.ReadOnly = True
        '
        'DayLog_Label3
        '
        resources.ApplyResources(Me.DayLog_Label3, "DayLog_Label3")
        Me.DayLog_Label3.Name = "DayLog_Label3"
        '
        'DayLog_TextBox2
        '
        resources.ApplyResources(Me.DayLog_TextBox2, "DayLog_TextBox2")
        Me.DayLog_TextBox2.Name = "DayLog_TextBox2"
        Me.DayLog_TextBox2.ReadOnly = True
        '
        'DayLog_Label2
        '
        resources.ApplyResources(Me.DayLog_Label2, "DayLog_Label2")
        Me.DayLog_Label2.Name = "DayLog_Label2"
        '
        'DayLog_TextBox1
        '
        resources.ApplyResources(Me.DayLog_TextBox1, "DayLog_TextBox1")
        Me.DayLog_TextBox1.Name = "DayLog_TextBox1"
        Me.DayLog_TextBox1.ReadOnly = True
        '
        'DayLog_Label1
        '
        resources.ApplyResources(Me.DayLog_Label1, "DayLog_Label1")
        Me.DayLog_Label1.Name = "DayLog_Label1"
        Me.DayLog_Label1.Tag = " "
        '
        'DayLogDownload_CheckBox
        '
        resources.ApplyResources(Me.DayLogDownload_CheckBox, "DayLogDownload_CheckBox")
        Me.DayLogDownload_CheckBox.Name = "DayLogDownload_CheckBox"
        Me.DayLogDownload_CheckBox.UseVisualStyleBackColor = True
        '
        'DayLogInitialTime_NumericUpDown
        '
        resources.ApplyResources(Me.DayLogInitialTime_NumericUpDown, "DayLogInitialTime_NumericUpDown")
        Me.DayLogInitialTime_NumericUpDown.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.DayLogInitialTime_NumericUpDown.Minimum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.DayLogInitialTime_NumericUpDown.Name = "DayLogInitialTime_NumericUpDown"
        Me.DayLogInitialTime_NumericUpDown.Value = New Decimal(New Integer() {840, 0, 0, 0})
        '
        'DayLogInitialTime_Label
        '
        resources.ApplyResources(Me.DayLogInitialTime_Label, "DayLogInitialTime_Label")
        Me.DayLogInitialTime_Label.Name = "DayLogInitialTime_Label"
        '
        'DayLogInitialEnabled_Label
        '
        resources.ApplyResources(Me.DayLogInitialEnabled_Label, "DayLogInitialEnabled_Label")
        Me.DayLogInitialEnabled_Label.Name = "DayLogInitialEnabled_Label"
        '
        'DayLogInitialEnabled_CheckBox
        '
        resources.ApplyResources(Me.DayLogInitialEnabled_CheckBox, "DayLogInitialEnabled_CheckBox")
        Me.DayLogInitialEnabled_CheckBox.Name = "DayLogInitialEnabled_CheckBox"
        Me.DayLogInitialEnabled_CheckBox.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1.Name = "TextBox1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'TextBox2
        '
        resources.ApplyResources(Me.TextBox2, "TextBox2")
        Me.TextBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox2.Name = "TextBox2"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Help
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'MainForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.PictureBox1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.CLO_Chart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.Time4_Bar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Time3_Bar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Time2_Bar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Time1_Bar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        CType(Me.Level5_Bar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Level4_Bar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Level3_Bar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Level2_Bar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Level1_Bar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.TrackBar6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.DayLogInitialTime_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
