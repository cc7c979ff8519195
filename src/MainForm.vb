' Declares the main window's controls and wires event handlers that copy user input from check
' boxes and text boxes into the cTempLifeTime object. The check box handlers set its Enabled,
' WorkTimeEnabled and ResetEnabled flags straight from each box's Checked state, and CheckBox2
' also drives CheckBox8 so the two stay in step. The TextBox9 and TextBox13 handlers work in
' pairs: TextChanged parses non-empty text into WorkTime or Warranty, and Leave writes the stored
' value back if the box was left empty. As a result a box is not left blank once focus moves away,
' and the object keeps the last value parsed from it. The About menu item shows the application
' title and version taken from the assembly information.
Imports System.IO.Ports
Imports System.Data.OleDb
Imports System.Threading
Imports System.Math
Imports Microsoft.VisualBasic.FileIO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses on procedures in this class can attach to these
    ''' controls' events.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ReadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WriteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ConnectorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents DisConnectorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WriteTimer As System.Windows.Forms.Timer
    Friend WithEvents ToolStripComboBox2 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ReadTimer As System.Windows.Forms.Timer
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents SaveFileDialog2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents AsSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogTime As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Connect_Button As System.Windows.Forms.ToolStripButton
    Friend WithEvents DisConnect_Button As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ReadCommand As System.Windows.Forms.ToolStripButton
    Friend WithEvents WriteCommand As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox

    Public CommErrorMsg As String
    Public poll_step As Integer

    Private len_data As Integer

    Private ComReTryCnt As Integer

    Private SetDefaultFlag As Byte

    Private LevelStage As Integer

    Private DayLogTime As String

    Private MinLogTime As Integer

    Private SetFlag As Integer

    Private EngMode As Integer

    Private totalCommandCount As Integer
    Private sendingCommand As Integer

    ''' <summary>
    ''' Declares the Win32 SetWindowPos function from user32, which can move, resize or change the Z
    ''' order of a window; hWndInsertAfter names the Z-order neighbour and wFlags selects which of
    ''' those changes take effect, and a nonzero return means success.
    ''' </summary>
    Public Declare Function SetWindowPos Lib "user32" (ByVal hwnd As IntPtr, ByVal hWndInsertAfter As IntPtr, _
    ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        ' Mirrors CheckBox2 onto CheckBox8 so both boxes show the same state; since CheckBox
        ' raises CheckedChanged only when the value actually changes, assigning a value CheckBox8
        ' already has raises no event.
        CheckBox8.Checked = CheckBox2.Checked
        cTempLifeTime.Enabled = CheckBox2.Checked
    End Sub

    Private Sub Lifetime_LEDWorkTime_CheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lifetime_LEDWorkTime_CheckBox.CheckedChanged
        ' The LED work time can be typed only while it is to be sent.
        TextBox9.ReadOnly = Not Lifetime_LEDWorkTime_CheckBox.Checked
        ' The object's flag follows the same box as the ReadOnly state above, so whether the work
        ' time is sent and whether it can be edited never disagree.
        cTempLifeTime.WorkTimeEnabled = Lifetime_LEDWorkTime_CheckBox.Checked
    End Sub

    Private Sub CheckBox9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox9.CheckedChanged
        ' Copies the box's state into ResetEnabled and does nothing else.
        cTempLifeTime.ResetEnabled = CheckBox9.Checked
    End Sub

    Private Sub TextBox9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox9.TextChanged
        ' An emptied box keeps the last value until Leave puts it back.
        If TextBox9.Text <> "" Then
            ' Val reads only the leading number and ignores what follows, so "250h" stores 250,
            ' while text that does not start with a digit, such as "abc", stores 0 instead of
            ' raising an error.
            cTempLifeTime.WorkTime = Val(TextBox9.Text)
        End If
    End Sub

    ''' <summary>
    ''' Paired with TextChanged: if the user clears a box that showed 500, TextChanged skips the
    ''' empty text and WorkTime stays 500, then Leave writes "500" back, which raises TextChanged
    ''' again and stores the same 500.
    ''' </summary>
    Private Sub TextBox9_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox9.Leave
        If TextBox9.Text = "" Then
            TextBox9.Text = cTempLifeTime.WorkTime.ToString
        End If
    End Sub

    Private Sub TextBox13_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox13.TextChanged
        ' Same rule as the work time box: empty text is skipped so Warranty keeps its previous
        ' value, and any other text goes through Val, so a non-numeric entry stores 0.
        If TextBox13.Text <> "" Then
            cTempLifeTime.Warranty = Val(TextBox13.Text)
        End If
    End Sub

    Private Sub TextBox13_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox13.Leave
        ' Restores the last stored warranty when the box is left empty, so the displayed text and
        ' Warranty agree once focus moves on.
        If TextBox13.Text = "" Then
            TextBox13.Text = cTempLifeTime.Warranty.ToString
        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        MsgBox(My.Application.Info.Title & vbNewLine & "Version " & My.Application.Info.Version.ToString, MsgBoxStyle.Information, "About")
    End Sub

End Class
