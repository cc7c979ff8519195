<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DemoForm
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意:  以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DemoForm))
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.BT_PLAY_PAUSE = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.BT_STOP = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CHK_Repeat = New System.Windows.Forms.CheckBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.CurrentProfile_Label = New System.Windows.Forms.Label()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Chart1
        '
        Me.Chart1.AllowDrop = True
        Me.Chart1.BackColor = System.Drawing.SystemColors.Control
        Me.Chart1.BackImageTransparentColor = System.Drawing.Color.White
        ChartArea1.Area3DStyle.PointDepth = 10
        ChartArea1.Area3DStyle.PointGapDepth = 10
        ChartArea1.AxisX.Interval = 30.0R
        ChartArea1.AxisX.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Seconds
        ChartArea1.AxisX.LabelStyle.Format = "HH:mm:  AM"
        ChartArea1.AxisX.LabelStyle.Interval = 0.0R
        ChartArea1.AxisX.MajorGrid.Interval = 0.0R
        ChartArea1.AxisX.MajorGrid.IntervalOffset = 0.0R
        ChartArea1.AxisX.MajorGrid.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea1.AxisX.MajorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Seconds
        ChartArea1.AxisX.MajorTickMark.IntervalOffset = 0.0R
        ChartArea1.AxisX.MajorTickMark.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Minutes
        ChartArea1.AxisX.MajorTickMark.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Minutes
        ChartArea1.AxisX.MinorGrid.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Minutes
        ChartArea1.AxisX.MinorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Minutes
        ChartArea1.AxisX.ScaleView.MinSizeType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Minutes
        ChartArea1.AxisX.ScaleView.SizeType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Minutes
        ChartArea1.AxisX.ScaleView.Zoomable = False
        ChartArea1.CursorX.AutoScroll = False
        ChartArea1.CursorX.Interval = 0.00069444R
        ChartArea1.CursorX.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Minutes
        ChartArea1.CursorX.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Minutes
        ChartArea1.CursorY.AutoScroll = False
        ChartArea1.InnerPlotPosition.Auto = False
        ChartArea1.InnerPlotPosition.Height = 85.0!
        ChartArea1.InnerPlotPosition.Width = 88.0!
        ChartArea1.InnerPlotPosition.X = 10.0!
        ChartArea1.InnerPlotPosition.Y = 9.0!
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Me.Chart1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Chart1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Legend1.Enabled = False
        Legend1.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Location = New System.Drawing.Point(9, 13)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.SemiTransparent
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
        Series1.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Time
        Series2.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Color = System.Drawing.Color.Red
        Series2.Legend = "Legend1"
        Series2.MarkerBorderColor = System.Drawing.Color.Red
        Series2.MarkerBorderWidth = 2
        Series2.MarkerColor = System.Drawing.Color.Transparent
        Series2.MarkerSize = 10
        Series2.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series2.Name = "Series2"
        Series3.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.DashDot
        Series3.BorderWidth = 2
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series3.Color = System.Drawing.Color.DarkGray
        Series3.Legend = "Legend1"
        Series3.Name = "Series3"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Series.Add(Series2)
        Me.Chart1.Series.Add(Series3)
        Me.Chart1.Size = New System.Drawing.Size(445, 300)
        Me.Chart1.TabIndex = 13
        Me.Chart1.TabStop = False
        Me.Chart1.Text = "Chart1"
        '
        'BT_PLAY_PAUSE
        '
        Me.BT_PLAY_PAUSE.BackColor = System.Drawing.Color.Transparent
        Me.BT_PLAY_PAUSE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BT_PLAY_PAUSE.FlatAppearance.BorderSize = 0
        Me.BT_PLAY_PAUSE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BT_PLAY_PAUSE.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_PLAY_PAUSE.ForeColor = System.Drawing.Color.Transparent
        Me.BT_PLAY_PAUSE.ImageIndex = 0
        Me.BT_PLAY_PAUSE.ImageList = Me.ImageList1
        Me.BT_PLAY_PAUSE.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BT_PLAY_PAUSE.Location = New System.Drawing.Point(212, 14)
        Me.BT_PLAY_PAUSE.Name = "BT_PLAY_PAUSE"
        Me.BT_PLAY_PAUSE.Size = New System.Drawing.Size(40, 40)
        Me.BT_PLAY_PAUSE.TabIndex = 31
        Me.BT_PLAY_PAUSE.UseVisualStyleBackColor = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "1429892597_player_play.png")
        Me.ImageList1.Images.SetKeyName(1, "1429892617_player_pause.png")
        Me.ImageList1.Images.SetKeyName(2, "1429892608_player_stop.png")
        '
        'BT_STOP
        '
        Me.BT_STOP.BackColor = System.Drawing.Color.Transparent
        Me.BT_STOP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BT_STOP.FlatAppearance.BorderSize = 0
        Me.BT_STOP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BT_STOP.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BT_STOP.ForeColor = System.Drawing.Color.Transparent
        Me.BT_STOP.ImageIndex = 2
        Me.BT_STOP.ImageList = Me.ImageList1
        Me.BT_STOP.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BT_STOP.Location = New System.Drawing.Point(253, 14)
        Me.BT_STOP.Name = "BT_STOP"
        Me.BT_STOP.Size = New System.Drawing.Size(40, 40)
        Me.BT_STOP.TabIndex = 55
        Me.BT_STOP.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CHK_Repeat)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.BT_STOP)
        Me.GroupBox1.Controls.Add(Me.BT_PLAY_PAUSE)
        Me.GroupBox1.Location = New System.Drawing.Point(39, 306)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(396, 62)
        Me.GroupBox1.TabIndex = 56
        Me.GroupBox1.TabStop = False
        '
        'CHK_Repeat
        '
        Me.CHK_Repeat.AutoSize = True
        Me.CHK_Repeat.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CHK_Repeat.Location = New System.Drawing.Point(305, 21)
        Me.CHK_Repeat.Name = "CHK_Repeat"
        Me.CHK_Repeat.Size = New System.Drawing.Size(82, 27)
        Me.CHK_Repeat.TabIndex = 58
        Me.CHK_Repeat.Text = "Repeat"
        Me.CHK_Repeat.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        Me.ComboBox1.Location = New System.Drawing.Point(106, 19)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(38, 31)
        Me.ComboBox1.TabIndex = 56
        Me.ComboBox1.Text = "5"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(190, 23)
        Me.Label1.TabIndex = 57
        Me.Label1.Text = "Duration:             minute"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'CurrentProfile_Label
        '
        Me.CurrentProfile_Label.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CurrentProfile_Label.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurrentProfile_Label.Location = New System.Drawing.Point(118, 13)
        Me.CurrentProfile_Label.Name = "CurrentProfile_Label"
        Me.CurrentProfile_Label.Size = New System.Drawing.Size(242, 23)
        Me.CurrentProfile_Label.TabIndex = 57
        Me.CurrentProfile_Label.Text = "Adjustable Proportion Profile"
        Me.CurrentProfile_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DemoForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(463, 380)
        Me.Controls.Add(Me.CurrentProfile_Label)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DemoForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dimming Profile DEMO"
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents BT_PLAY_PAUSE As System.Windows.Forms.Button
    Friend WithEvents BT_STOP As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents CHK_Repeat As System.Windows.Forms.CheckBox
    Friend WithEvents CurrentProfile_Label As Windows.Forms.Label
End Class
