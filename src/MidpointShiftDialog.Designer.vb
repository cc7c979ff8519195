<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MidpointShiftDialog
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MidpointShiftDialog))
        Me.TimeZone_Label = New System.Windows.Forms.Label()
        Me.Longitude_Label = New System.Windows.Forms.Label()
        Me.Latitude_Label = New System.Windows.Forms.Label()
        Me.TimeZoneExample_Label = New System.Windows.Forms.Label()
        Me.MidpointShiftDialog_Cancel_Button = New System.Windows.Forms.Button()
        Me.MidpointShiftDialog_OK_Button = New System.Windows.Forms.Button()
        Me.InputMidShift_Label = New System.Windows.Forms.Label()
        Me.EnableTimeShiftKeyin_Checkbox = New System.Windows.Forms.CheckBox()
        Me.EnableTimeShiftByUTC_Checkbox = New System.Windows.Forms.CheckBox()
        Me.CaculatedTimeShift_Label = New System.Windows.Forms.Label()
        Me.CaculatedTimeShift_TextBox = New System.Windows.Forms.TextBox()
        Me.LingitudeExample_Label = New System.Windows.Forms.Label()
        Me.LatitudeExample_Label = New System.Windows.Forms.Label()
        Me.InputMidShift_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.TimeZone_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.LongitudeDegree_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.LatitudeDegree_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.LatitudeMinute_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.LongitudeMinute_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.LatitudeSecond_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.LongitudeSecond_NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.DayLightSaving_CheckBox = New System.Windows.Forms.CheckBox()
        CType(Me.InputMidShift_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TimeZone_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LongitudeDegree_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LatitudeDegree_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LatitudeMinute_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LongitudeMinute_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LatitudeSecond_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LongitudeSecond_NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TimeZone_Label
        '
        Me.TimeZone_Label.AutoSize = True
        Me.TimeZone_Label.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TimeZone_Label.Location = New System.Drawing.Point(31, 124)
        Me.TimeZone_Label.Name = "TimeZone_Label"
        Me.TimeZone_Label.Size = New System.Drawing.Size(124, 19)
        Me.TimeZone_Label.TabIndex = 0
        Me.TimeZone_Label.Text = "Time Zone :   UTC"
        Me.TimeZone_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Longitude_Label
        '
        Me.Longitude_Label.AutoSize = True
        Me.Longitude_Label.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Longitude_Label.Location = New System.Drawing.Point(31, 223)
        Me.Longitude_Label.Name = "Longitude_Label"
        Me.Longitude_Label.Size = New System.Drawing.Size(369, 19)
        Me.Longitude_Label.TabIndex = 1
        Me.Longitude_Label.Text = "Longitude :                degree           minute           second"
        Me.Longitude_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Latitude_Label
        '
        Me.Latitude_Label.AutoSize = True
        Me.Latitude_Label.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Latitude_Label.Location = New System.Drawing.Point(31, 173)
        Me.Latitude_Label.Name = "Latitude_Label"
        Me.Latitude_Label.Size = New System.Drawing.Size(370, 19)
        Me.Latitude_Label.TabIndex = 2
        Me.Latitude_Label.Text = "Latitude    :                degree           minute           second"
        '
        'TimeZoneExample_Label
        '
        Me.TimeZoneExample_Label.AutoSize = True
        Me.TimeZoneExample_Label.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TimeZoneExample_Label.Location = New System.Drawing.Point(67, 150)
        Me.TimeZoneExample_Label.Name = "TimeZoneExample_Label"
        Me.TimeZoneExample_Label.Size = New System.Drawing.Size(425, 18)
        Me.TimeZoneExample_Label.TabIndex = 6
        Me.TimeZoneExample_Label.Text = "(e.g. enter -5 for Eastern Time Zone, 0 for London, 1 for Amsterdam)"
        '
        'MidpointShiftDialog_Cancel_Button
        '
        Me.MidpointShiftDialog_Cancel_Button.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MidpointShiftDialog_Cancel_Button.Location = New System.Drawing.Point(445, 282)
        Me.MidpointShiftDialog_Cancel_Button.Name = "MidpointShiftDialog_Cancel_Button"
        Me.MidpointShiftDialog_Cancel_Button.Size = New System.Drawing.Size(81, 33)
        Me.MidpointShiftDialog_Cancel_Button.TabIndex = 7
        Me.MidpointShiftDialog_Cancel_Button.Text = "Cancel"
        Me.MidpointShiftDialog_Cancel_Button.UseVisualStyleBackColor = True
        '
        'MidpointShiftDialog_OK_Button
        '
        Me.MidpointShiftDialog_OK_Button.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MidpointShiftDialog_OK_Button.Location = New System.Drawing.Point(361, 282)
        Me.MidpointShiftDialog_OK_Button.Name = "MidpointShiftDialog_OK_Button"
        Me.MidpointShiftDialog_OK_Button.Size = New System.Drawing.Size(81, 33)
        Me.MidpointShiftDialog_OK_Button.TabIndex = 8
        Me.MidpointShiftDialog_OK_Button.Text = "OK"
        Me.MidpointShiftDialog_OK_Button.UseVisualStyleBackColor = True
        '
        'InputMidShift_Label
        '
        Me.InputMidShift_Label.AutoSize = True
        Me.InputMidShift_Label.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputMidShift_Label.Location = New System.Drawing.Point(31, 55)
        Me.InputMidShift_Label.Name = "InputMidShift_Label"
        Me.InputMidShift_Label.Size = New System.Drawing.Size(322, 19)
        Me.InputMidShift_Label.TabIndex = 9
        Me.InputMidShift_Label.Text = "ON-OFF midpoint time shift by                minutes"
        '
        'EnableTimeShiftKeyin_Checkbox
        '
        Me.EnableTimeShiftKeyin_Checkbox.AutoSize = True
        Me.EnableTimeShiftKeyin_Checkbox.Checked = True
        Me.EnableTimeShiftKeyin_Checkbox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EnableTimeShiftKeyin_Checkbox.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnableTimeShiftKeyin_Checkbox.Location = New System.Drawing.Point(14, 23)
        Me.EnableTimeShiftKeyin_Checkbox.Name = "EnableTimeShiftKeyin_Checkbox"
        Me.EnableTimeShiftKeyin_Checkbox.Size = New System.Drawing.Size(300, 27)
        Me.EnableTimeShiftKeyin_Checkbox.TabIndex = 11
        Me.EnableTimeShiftKeyin_Checkbox.Text = "Enabled, enter time shift manually"
        Me.EnableTimeShiftKeyin_Checkbox.UseVisualStyleBackColor = True
        '
        'EnableTimeShiftByUTC_Checkbox
        '
        Me.EnableTimeShiftByUTC_Checkbox.AutoSize = True
        Me.EnableTimeShiftByUTC_Checkbox.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnableTimeShiftByUTC_Checkbox.Location = New System.Drawing.Point(14, 93)
        Me.EnableTimeShiftByUTC_Checkbox.Name = "EnableTimeShiftByUTC_Checkbox"
        Me.EnableTimeShiftByUTC_Checkbox.Size = New System.Drawing.Size(291, 27)
        Me.EnableTimeShiftByUTC_Checkbox.TabIndex = 12
        Me.EnableTimeShiftByUTC_Checkbox.Text = "Enabled, use Time Shift Caculator"
        Me.EnableTimeShiftByUTC_Checkbox.UseVisualStyleBackColor = True
        '
        'CaculatedTimeShift_Label
        '
        Me.CaculatedTimeShift_Label.AutoSize = True
        Me.CaculatedTimeShift_Label.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaculatedTimeShift_Label.Location = New System.Drawing.Point(31, 282)
        Me.CaculatedTimeShift_Label.Name = "CaculatedTimeShift_Label"
        Me.CaculatedTimeShift_Label.Size = New System.Drawing.Size(259, 19)
        Me.CaculatedTimeShift_Label.TabIndex = 13
        Me.CaculatedTimeShift_Label.Text = "Caculated Time Shift :              minutes"
        '
        'CaculatedTimeShift_TextBox
        '
        Me.CaculatedTimeShift_TextBox.Enabled = False
        Me.CaculatedTimeShift_TextBox.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CaculatedTimeShift_TextBox.Location = New System.Drawing.Point(183, 279)
        Me.CaculatedTimeShift_TextBox.MaxLength = 5
        Me.CaculatedTimeShift_TextBox.Name = "CaculatedTimeShift_TextBox"
        Me.CaculatedTimeShift_TextBox.Size = New System.Drawing.Size(44, 27)
        Me.CaculatedTimeShift_TextBox.TabIndex = 14
        Me.CaculatedTimeShift_TextBox.Text = "0"
        Me.CaculatedTimeShift_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LingitudeExample_Label
        '
        Me.LingitudeExample_Label.AutoSize = True
        Me.LingitudeExample_Label.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LingitudeExample_Label.Location = New System.Drawing.Point(68, 248)
        Me.LingitudeExample_Label.Name = "LingitudeExample_Label"
        Me.LingitudeExample_Label.Size = New System.Drawing.Size(389, 18)
        Me.LingitudeExample_Label.TabIndex = 15
        Me.LingitudeExample_Label.Text = "(Longitudes at west of the Greenwich, e.g. USA, are negative.)"
        '
        'LatitudeExample_Label
        '
        Me.LatitudeExample_Label.AutoSize = True
        Me.LatitudeExample_Label.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LatitudeExample_Label.Location = New System.Drawing.Point(68, 200)
        Me.LatitudeExample_Label.Name = "LatitudeExample_Label"
        Me.LatitudeExample_Label.Size = New System.Drawing.Size(393, 18)
        Me.LatitudeExample_Label.TabIndex = 16
        Me.LatitudeExample_Label.Text = "(Latitudes at south of the equator, e.g. Australia, are negative.)"
        '
        'InputMidShift_NumericUpDown
        '
        Me.InputMidShift_NumericUpDown.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputMidShift_NumericUpDown.Location = New System.Drawing.Point(235, 53)
        Me.InputMidShift_NumericUpDown.Maximum = New Decimal(New Integer() {240, 0, 0, 0})
        Me.InputMidShift_NumericUpDown.Minimum = New Decimal(New Integer() {240, 0, 0, -2147483648})
        Me.InputMidShift_NumericUpDown.Name = "InputMidShift_NumericUpDown"
        Me.InputMidShift_NumericUpDown.Size = New System.Drawing.Size(54, 27)
        Me.InputMidShift_NumericUpDown.TabIndex = 17
        '
        'TimeZone_NumericUpDown
        '
        Me.TimeZone_NumericUpDown.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TimeZone_NumericUpDown.Location = New System.Drawing.Point(157, 121)
        Me.TimeZone_NumericUpDown.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.TimeZone_NumericUpDown.Minimum = New Decimal(New Integer() {12, 0, 0, -2147483648})
        Me.TimeZone_NumericUpDown.Name = "TimeZone_NumericUpDown"
        Me.TimeZone_NumericUpDown.Size = New System.Drawing.Size(55, 27)
        Me.TimeZone_NumericUpDown.TabIndex = 18
        '
        'LongitudeDegree_NumericUpDown
        '
        Me.LongitudeDegree_NumericUpDown.AccessibleRole = System.Windows.Forms.AccessibleRole.Clock
        Me.LongitudeDegree_NumericUpDown.Enabled = False
        Me.LongitudeDegree_NumericUpDown.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LongitudeDegree_NumericUpDown.Location = New System.Drawing.Point(117, 222)
        Me.LongitudeDegree_NumericUpDown.Maximum = New Decimal(New Integer() {179, 0, 0, 0})
        Me.LongitudeDegree_NumericUpDown.Minimum = New Decimal(New Integer() {179, 0, 0, -2147483648})
        Me.LongitudeDegree_NumericUpDown.Name = "LongitudeDegree_NumericUpDown"
        Me.LongitudeDegree_NumericUpDown.Size = New System.Drawing.Size(50, 27)
        Me.LongitudeDegree_NumericUpDown.TabIndex = 19
        '
        'LatitudeDegree_NumericUpDown
        '
        Me.LatitudeDegree_NumericUpDown.Enabled = False
        Me.LatitudeDegree_NumericUpDown.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LatitudeDegree_NumericUpDown.Location = New System.Drawing.Point(117, 170)
        Me.LatitudeDegree_NumericUpDown.Maximum = New Decimal(New Integer() {89, 0, 0, 0})
        Me.LatitudeDegree_NumericUpDown.Minimum = New Decimal(New Integer() {89, 0, 0, -2147483648})
        Me.LatitudeDegree_NumericUpDown.Name = "LatitudeDegree_NumericUpDown"
        Me.LatitudeDegree_NumericUpDown.Size = New System.Drawing.Size(50, 27)
        Me.LatitudeDegree_NumericUpDown.TabIndex = 20
        '
        'LatitudeMinute_NumericUpDown
        '
        Me.LatitudeMinute_NumericUpDown.Enabled = False
        Me.LatitudeMinute_NumericUpDown.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LatitudeMinute_NumericUpDown.Location = New System.Drawing.Point(219, 170)
        Me.LatitudeMinute_NumericUpDown.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.LatitudeMinute_NumericUpDown.Name = "LatitudeMinute_NumericUpDown"
        Me.LatitudeMinute_NumericUpDown.Size = New System.Drawing.Size(38, 27)
        Me.LatitudeMinute_NumericUpDown.TabIndex = 21
        '
        'LongitudeMinute_NumericUpDown
        '
        Me.LongitudeMinute_NumericUpDown.Enabled = False
        Me.LongitudeMinute_NumericUpDown.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LongitudeMinute_NumericUpDown.Location = New System.Drawing.Point(219, 222)
        Me.LongitudeMinute_NumericUpDown.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.LongitudeMinute_NumericUpDown.Name = "LongitudeMinute_NumericUpDown"
        Me.LongitudeMinute_NumericUpDown.Size = New System.Drawing.Size(38, 27)
        Me.LongitudeMinute_NumericUpDown.TabIndex = 22
        '
        'LatitudeSecond_NumericUpDown
        '
        Me.LatitudeSecond_NumericUpDown.Enabled = False
        Me.LatitudeSecond_NumericUpDown.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LatitudeSecond_NumericUpDown.Location = New System.Drawing.Point(308, 170)
        Me.LatitudeSecond_NumericUpDown.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.LatitudeSecond_NumericUpDown.Name = "LatitudeSecond_NumericUpDown"
        Me.LatitudeSecond_NumericUpDown.Size = New System.Drawing.Size(40, 27)
        Me.LatitudeSecond_NumericUpDown.TabIndex = 23
        '
        'LongitudeSecond_NumericUpDown
        '
        Me.LongitudeSecond_NumericUpDown.Enabled = False
        Me.LongitudeSecond_NumericUpDown.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LongitudeSecond_NumericUpDown.Location = New System.Drawing.Point(308, 222)
        Me.LongitudeSecond_NumericUpDown.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.LongitudeSecond_NumericUpDown.Name = "LongitudeSecond_NumericUpDown"
        Me.LongitudeSecond_NumericUpDown.Size = New System.Drawing.Size(40, 27)
        Me.LongitudeSecond_NumericUpDown.TabIndex = 24
        '
        'DayLightSaving_CheckBox
        '
        Me.DayLightSaving_CheckBox.AutoSize = True
        Me.DayLightSaving_CheckBox.Enabled = False
        Me.DayLightSaving_CheckBox.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DayLightSaving_CheckBox.Location = New System.Drawing.Point(257, 123)
        Me.DayLightSaving_CheckBox.Name = "DayLightSaving_CheckBox"
        Me.DayLightSaving_CheckBox.Size = New System.Drawing.Size(135, 23)
        Me.DayLightSaving_CheckBox.TabIndex = 25
        Me.DayLightSaving_CheckBox.Text = "Day Light Saving"
        Me.DayLightSaving_CheckBox.UseVisualStyleBackColor = True
        Me.DayLightSaving_CheckBox.Visible = False
        '
        'MidpointShiftDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(534, 325)
        Me.Controls.Add(Me.DayLightSaving_CheckBox)
        Me.Controls.Add(Me.LongitudeSecond_NumericUpDown)
        Me.Controls.Add(Me.LatitudeSecond_NumericUpDown)
        Me.Controls.Add(Me.LongitudeMinute_NumericUpDown)
        Me.Controls.Add(Me.LatitudeMinute_NumericUpDown)
        Me.Controls.Add(Me.LatitudeDegree_NumericUpDown)
        Me.Controls.Add(Me.LongitudeDegree_NumericUpDown)
        Me.Controls.Add(Me.TimeZone_NumericUpDown)
        Me.Controls.Add(Me.InputMidShift_NumericUpDown)
        Me.Controls.Add(Me.LatitudeExample_Label)
        Me.Controls.Add(Me.LingitudeExample_Label)
        Me.Controls.Add(Me.CaculatedTimeShift_TextBox)
        Me.Controls.Add(Me.CaculatedTimeShift_Label)
        Me.Controls.Add(Me.EnableTimeShiftByUTC_Checkbox)
        Me.Controls.Add(Me.EnableTimeShiftKeyin_Checkbox)
        Me.Controls.Add(Me.InputMidShift_Label)
        Me.Controls.Add(Me.MidpointShiftDialog_OK_Button)
        Me.Controls.Add(Me.MidpointShiftDialog_Cancel_Button)
        Me.Controls.Add(Me.TimeZoneExample_Label)
        Me.Controls.Add(Me.Latitude_Label)
        Me.Controls.Add(Me.Longitude_Label)
        Me.Controls.Add(Me.TimeZone_Label)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MidpointShiftDialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Midpoint Time Shift Set-up"
        CType(Me.InputMidShift_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TimeZone_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LongitudeDegree_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LatitudeDegree_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LatitudeMinute_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LongitudeMinute_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LatitudeSecond_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LongitudeSecond_NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TimeZone_Label As System.Windows.Forms.Label
    Friend WithEvents Longitude_Label As System.Windows.Forms.Label
    Friend WithEvents Latitude_Label As System.Windows.Forms.Label
    Friend WithEvents TimeZoneExample_Label As System.Windows.Forms.Label
    Friend WithEvents MidpointShiftDialog_Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents MidpointShiftDialog_OK_Button As System.Windows.Forms.Button
    Friend WithEvents InputMidShift_Label As System.Windows.Forms.Label
    Friend WithEvents EnableTimeShiftKeyin_Checkbox As System.Windows.Forms.CheckBox
    Friend WithEvents EnableTimeShiftByUTC_Checkbox As System.Windows.Forms.CheckBox
    Friend WithEvents CaculatedTimeShift_Label As System.Windows.Forms.Label
    Friend WithEvents CaculatedTimeShift_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents LingitudeExample_Label As System.Windows.Forms.Label
    Friend WithEvents LatitudeExample_Label As System.Windows.Forms.Label
    Friend WithEvents InputMidShift_NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents TimeZone_NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents LongitudeDegree_NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents LatitudeDegree_NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents LatitudeMinute_NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents LongitudeMinute_NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents LatitudeSecond_NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents LongitudeSecond_NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents DayLightSaving_CheckBox As System.Windows.Forms.CheckBox
End Class
