<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mdiMain
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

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

    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents EditMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tree As System.Windows.Forms.TreeView
    Friend WithEvents cmdCompile As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdProgram As System.Windows.Forms.ToolStripButton
    Friend WithEvents rtbMakeFile As System.Windows.Forms.RichTextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgrid As System.Windows.Forms.DataGridView
    Friend WithEvents Output As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtbI2C_SlaveC As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbMotor4C As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbMotor1C As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbLcdC As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbDelayC As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbInitC As System.Windows.Forms.RichTextBox
    Friend WithEvents ConfigurationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grdResForSave As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rtbInitH As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbI2C_SlaveH As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbMotor4H As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbMotor1H As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbLcdH As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbDelayH As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbMotor3H As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbMotor2H As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbMotor3C As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbMotor2C As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbServo2H As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbServo1H As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbRemoteH As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbPsxH As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbUartH As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbServo2C As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbServo1C As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbRemoteC As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbPsxC As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbUartC As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbStepper2H As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbStepper1H As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbServo4H As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbServo3H As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbStepper2C As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbStepper1C As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbServo3C As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbServo4C As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbAdcH As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbAdcC As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbUltraSonicH As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbSharpH As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbUltraSonicC As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbSharpC As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbMainH As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbMakeP2 As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbMakeP1 As System.Windows.Forms.RichTextBox
    Friend WithEvents cmdTest As System.Windows.Forms.Button
    Friend WithEvents rtbI2CC As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbI2CH As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbI2CServoC As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbI2CServoH As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbIOAC As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbIOAH As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbAllOFiles As System.Windows.Forms.RichTextBox
    Friend WithEvents txtDbg As System.Windows.Forms.TextBox
    Friend WithEvents rtbRandomNumbers As System.Windows.Forms.RichTextBox
    Friend WithEvents prgProgram As System.Windows.Forms.ProgressBar
    Friend WithEvents tmrPortClose As System.Windows.Forms.Timer
    Friend WithEvents toolsProgram As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrMsg As System.Windows.Forms.Timer
    Friend WithEvents tmrRhinoDetect As System.Windows.Forms.Timer
    Friend WithEvents rtbAllHFiles As System.Windows.Forms.RichTextBox
    Friend WithEvents CompileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtMsg As System.Windows.Forms.Label
    Friend WithEvents tmrDelay As System.Windows.Forms.Timer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripBtnConfig As System.Windows.Forms.ToolStripButton
    Friend WithEvents NewInstance As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseProjectMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtComin As System.Windows.Forms.TextBox
    Friend WithEvents ExamplesGrid As System.Windows.Forms.DataGridView
    Friend WithEvents FileName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FilePath As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CM1 As AxMSCommLib.AxMSComm
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReplaceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Notification As System.Windows.Forms.NotifyIcon

#Region " Members "

    Public newKeywords As String = ""
    Public includeFiles(8) As Integer
    Public configFileName As String
    Public configText As String = ""
    Private FileCounter As Long
    Private FilePrefix As String
    Private CodeTextBoxItemIndex As Byte = 5
    Private CommandTransferTBIndex As Byte = 3
    Dim m_ChildFormNumber As Integer
#End Region

End Class
