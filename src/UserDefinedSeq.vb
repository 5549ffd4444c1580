' Declares the controls of a Windows Forms window (menu strip, panels, status strip, grid, list
' view, buttons, text boxes and four WPF ElementHost containers), together with shared and
' per-instance state for run, pause and timing. New calls InitializeComponent to build the
' controls, and Dispose releases them when the form closes. Shared fields hold one value for the
' whole type, so any code can reach the controls they are assigned to without a form reference.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class UserDefinedSeq
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents fields let Handles clauses attach event handlers, and assigning a different
    ''' control to one moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ProgramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecallToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UtilityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CycleCountToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Help1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OnlineSupportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents UpdateStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents DisplaySwitch As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Repeat_TxtBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Delete_Button As System.Windows.Forms.Button
    Friend WithEvents Add_Btn As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Run_Stop_toggle As System.Windows.Forms.CheckBox
    Friend WithEvents Step_Btn As System.Windows.Forms.Button
    Friend WithEvents Stop_Btn As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents BackMain_Btn As System.Windows.Forms.Button
    Friend WithEvents PictureBox_Refresh As System.Windows.Forms.PictureBox
    Friend WithEvents LabelSN As System.Windows.Forms.Label
    Friend WithEvents Time_TxtBox As System.Windows.Forms.TextBox
    Friend WithEvents Counter_Display As System.Windows.Forms.TextBox
    Friend WithEvents Path_update As System.Windows.Forms.TextBox
    Friend WithEvents txt_UserInput As System.Windows.Forms.TextBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Each ElementHost embeds WPF content inside this WinForms form.
    ''' </summary>
    Friend WithEvents ElementHost4 As System.Windows.Forms.Integration.ElementHost
    Friend WithEvents ElementHost3 As System.Windows.Forms.Integration.ElementHost
    Friend WithEvents ElementHost2 As System.Windows.Forms.Integration.ElementHost
    Friend WithEvents ElementHost1 As System.Windows.Forms.Integration.ElementHost
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents USB_Switch As System.Windows.Forms.Label
    Friend WithEvents LabelPN As System.Windows.Forms.Label
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ReturnData_txtBox As System.Windows.Forms.TextBox

    ''' <summary>
    ''' The four MiniSP6T objects are created by the field initializer during construction, before
    ''' InitializeComponent runs in New, so indexes 0 to 3 are never Nothing.
    ''' </summary>
    Private elhost() As SwitchesLayout.MiniSP6T = {New SwitchesLayout.MiniSP6T, New SwitchesLayout.MiniSP6T, New SwitchesLayout.MiniSP6T, New SwitchesLayout.MiniSP6T}
    ''' <summary>
    ''' Shared members belong to the class, not to an instance, so a second open instance of this
    ''' form would overwrite these values for the first.
    ''' </summary>
    Public Shared counterActual As Integer
    ''' <summary>
    ''' Declared without a size, this array stays Nothing until code assigns one, so indexing it
    ''' earlier throws.
    ''' </summary>
    Public Shared SP6TControl() As SwitchesLayout.MiniSP6T
    Public Shared Instr1 As Windows.Forms.Integration.ElementHost
    Public Shared Instr2 As Windows.Forms.Integration.ElementHost
    Public Shared Instr3 As Windows.Forms.Integration.ElementHost
    Public Shared Instr4 As Windows.Forms.Integration.ElementHost
    Public Shared Table1 As System.Windows.Forms.ListView
    Public Shared Table2 As System.Windows.Forms.DataGridView
    Public Shared LastState As Integer
    Public Shared SNLabel As Label
    Public Shared PNLabel As Label
    ''' <summary>
    ''' These instance fields start at their type defaults: Integer fields at 0, DateTime fields at
    ''' DateTime.MinValue and TimeSpan fields at TimeSpan.Zero.
    ''' </summary>
    Private Found As Integer
    Private run_pause_stop As Integer
    ''' <summary>
    ''' Dim at class level is private, the same as the Private fields around it, and the explicit 0
    ''' matches the Integer default.
    ''' </summary>
    Dim pause_Done As Integer = 0
    Private TimeStart As DateTime
    Private TimeStop As DateTime
    Private TimeDifference As TimeSpan
    Private TotalTime As TimeSpan
    Private running As Integer
    Private PauseCheck As Integer

    ''' <summary>
    ''' InitializeComponent must run before any code uses the control fields, since they are Nothing
    ''' until it assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base class is disposed even if disposing the component
        ' container throws.
        Try
            ' When disposing is False, the call comes from the finalizer, and managed objects are
            ' left alone. AndAlso stops the check before components is used when it is Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form.Dispose releases the window and the controls it contains.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
