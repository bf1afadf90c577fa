' Handles the MDI shell's project commands: creating, opening, saving and closing a code window,
' clipboard edits, view toggles and startup. Each code file is paired with a ".conf" file whose
' name matches up to the last dot. Opening a file loads that config through frmWizard, and saving
' writes configText beside the code. New and Open both clear the wizard grids and grdResForSave,
' point ChildForm at the new window and set OpeningFileFlag. Startup prepares a per-process temp
' folder as the current directory, builds the tree, lists the sample codes and opens a file passed
' on the command line.
Imports System.IO
Imports System.Threading
Imports ScintillaNET
Imports System.Management


Partial Public Class mdiMain
  Inherits System.Windows.Forms.Form

  Public WithEvents Panel2 As System.Windows.Forms.Panel

  Private Sub ShowNewForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click, NewToolStripMenuItem.Click
    ' Only one code window is allowed at a time, so New does nothing while any MDI child is open.
    If MdiChildren.Count > 0 Then Exit Sub

    grdResForSave.Rows.Clear()
    frmWizard.grd.Rows.Clear()
    frmWizard.grdPinStatus.Rows.Clear()
    frmWizard.grdResStatus.Rows.Clear()
    ' ChildForm is the window that the Cut, Copy and Paste handlers act on.
    ChildForm = New frmMain
    ChildForm.MdiParent = Me
    m_ChildFormNumber += 1
    ' A "Code N" title marks an unsaved project. The Save button sends any title that contains
    ' "Code" and no backslash to Save As.
    ChildForm.Text = "Code " & m_ChildFormNumber
    ChildForm.Show()

    ' The undo buffer is emptied so the window's initial state cannot be undone.
    ChildForm.rtbMain.UndoRedo.EmptyUndoBuffer()
    tree.Nodes.Clear()
    ' Only the first root node gets the key "FUNCTIONS" and image index 0; the other three roots
    ' carry text only.
    tree.Nodes.Add("FUNCTIONS", "FUNCTIONS", 0, 0)
    tree.Nodes.Add("OUTPUT MODULES")
    tree.Nodes.Add("INPUTS")
    tree.Nodes.Add("VARIABLES")
    addTreeNodes("start")
    ' The configuration is opened straight away so a new project starts by choosing its settings.
    ConfigurationToolStripMenuItem_Click(sender, e)
    OpeningFileFlag = True
  End Sub

  Private Sub NewInstance_Click(sender As System.Object, e As System.EventArgs) Handles NewInstance.Click
    ' Starts another copy of the executable and does not wait for it.
    Shell(Application.ExecutablePath, AppWinStyle.MinimizedFocus, False)
  End Sub

  Private Sub CloseProjectMenuItem_Click(sender As Object, e As System.EventArgs) Handles CloseProjectMenuItem.Click
    If ActiveMdiChild Is Nothing Then Exit Sub
    ActiveMdiChild.Close()
    ' The grids are cleared after the window closes so no settings carry over into the next
    ' project.
    grdResForSave.Rows.Clear()
    frmWizard.grd.Rows.Clear()
    frmWizard.grdPinStatus.Rows.Clear()
    frmWizard.grdResStatus.Rows.Clear()
  End Sub

  Private Sub OpenFile(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click, OpenToolStripButton.Click

    Dim OpenFileDialog As New OpenFileDialog
    OpenFileDialog.RestoreDirectory = True
    OpenFileDialog.Filter = "Quick C files (*.qcr)|*.qcr"
    If OpenFileDialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
      OpenFiles(OpenFileDialog.FileName)
    End If
  End Sub

  Private Sub OpenFiles(ByVal FileName As String)
    Dim objReader As New System.IO.StreamReader(FileName)
    Dim txt = objReader.ReadToEnd()

    Dim child = New frmMain
    ChildForm = child
    child.MdiParent = Me
    m_ChildFormNumber += 1
    ' The title is the full path, so Save writes back to the same file without asking.
    child.Text = FileName
    child.Show()
    child.rtbMain.Text = txt
    child.rtbMain.UndoRedo.EmptyUndoBuffer()
    objReader.Close()
    ' configText is cleared so a code file without a .conf does not inherit the previous project's
    ' configuration.
    configText = ""

    ' LastIndexOf is 0-based while Mid is 1-based, so the length taken is exactly the text before
    ' the last dot: "C:\p\blink.qcr" gives "C:\p\blink.conf".
    Dim newFile = Mid(FileName, 1, FileName.LastIndexOf(".")) & ".conf"
    If File.Exists(newFile) Then
      grdResForSave.Rows.Clear()
      frmWizard.grd.Rows.Clear()
      frmWizard.grdPinStatus.Rows.Clear()
      frmWizard.grdResStatus.Rows.Clear()

      ' This will load the configuration for this file to variables 
      frmWizard.loadConfigFile(newFile)
      ' The wizard's Load and Save handlers are called directly with Nothing arguments, in this
      ' order, after the config file is read.
      frmWizard.frmWizard_Load(Nothing, Nothing)
      frmWizard.btnSave_Click(Nothing, Nothing)
    End If

    OpeningFileFlag = True
    ' A file that has just been opened counts as having no unsaved edits.
    EditedSave = False
  End Sub

  Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
    If ActiveMdiChild Is Nothing Then Exit Sub

    Dim saveFileDialog As New SaveFileDialog
    saveFileDialog.RestoreDirectory = True
    saveFileDialog.Filter = "Quick C files (*.qcr)|*.qcr"
    saveFileDialog.Title = "Save Quick C File"
    saveFileDialog.FileName = ActiveMdiChild.Text

    If (saveFileDialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
      ' The code text comes from the child control at position CodeTextBoxItemIndex.
      Dim CodeSaved As Boolean = SaveTextToFile(ActiveMdiChild.Controls(CodeTextBoxItemIndex).Text, saveFileDialog.FileName, "")
      If (Not CodeSaved) Then
        MsgBox("Failed to save file " & saveFileDialog.FileName)
      End If

      ' The title is updated before the config name is derived, so both files follow the newly
      ' chosen path.
      ActiveMdiChild.Text = saveFileDialog.FileName

      ' InStrRev returns the 1-based position of the dot, so Mid keeps the dot and only "conf" is
      ' appended: "D:\x\a.qcr" gives "D:\x\a.conf".
      configFileName = Mid(ActiveMdiChild.Text, 1, InStrRev(ActiveMdiChild.Text, ".")) & "conf"
      If Not SaveTextToFile(configText, configFileName, "") Then
        MsgBox("Failed to save file " & configFileName)
      ElseIf CodeSaved Then
        ' EditedSave is cleared once both the code and the config writes succeed.
        EditedSave = False
      End If

      ActiveMdiChild.Text = saveFileDialog.FileName

      'on save of a main file a config file with extension conf is also saved with same name
    End If
  End Sub

  Private Sub SaveToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
    If ActiveMdiChild Is Nothing Then Exit Sub

    If ActiveMdiChild.Text.Contains("Code") And Not ActiveMdiChild.Text.Contains("\") Then
      SaveAsToolStripMenuItem_Click(sender, e)
    Else
      ' The title holds the existing file's path and is used as the target of the write.
      Dim CodeSaved As Boolean = SaveTextToFile(ActiveMdiChild.Controls(CodeTextBoxItemIndex).Text, ActiveMdiChild.Text, "")
      If (Not CodeSaved) Then
        MsgBox("Failed to save file " & ActiveMdiChild.Text)
      End If
      configFileName = Mid(ActiveMdiChild.Text, 1, InStrRev(ActiveMdiChild.Text, ".")) & "conf"
      If Not SaveTextToFile(configText, configFileName, "") Then
        MsgBox("Failed to save file " & configFileName)
      ElseIf CodeSaved Then
        ' EditedSave is cleared only when both the code write and the config write succeed.
        EditedSave = False
      End If

    End If
  End Sub

  Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
    Me.Close()
  End Sub

  Private Sub CutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click
    If ActiveMdiChild Is Nothing Then Exit Sub
    ChildForm.rtbMain.Clipboard.Cut()
  End Sub

  Private Sub CopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
    If ActiveMdiChild Is Nothing Then Exit Sub
    ChildForm.rtbMain.Clipboard.Copy()
  End Sub

  Private Sub PasteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
    If ActiveMdiChild Is Nothing Then Exit Sub
    ChildForm.rtbMain.Clipboard.Paste()
  End Sub

  Private Sub ToolBarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolBarToolStripMenuItem.Click
    ToolStrip.Visible = ToolBarToolStripMenuItem.Checked
  End Sub

  Private Sub StatusBarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatusBarToolStripMenuItem.Click
    StatusStrip.Visible = StatusBarToolStripMenuItem.Checked
  End Sub

  Private Sub DeleteTempPathFolder()
    ' Any error jumps to the end of the method, so a failed delete passes silently.
    On Error GoTo NotExist
    If Directory.Exists(CompilePath) Then
        Directory.Delete(CompilePath, True)
    End If
    ' Polls with Delay(10) until the folder no longer exists.
    While (Directory.Exists(CompilePath))
        Call Delay(10)
    End While
NotExist:
  End Sub


  Private Sub mdiMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Dim i As Integer
    dgrid.Columns(0).Width = Panel2.Width
    dgrid.Height = Panel2.Height
    SplitandLoadFiles()
    FillArrayWithRandomNums()


    ' Mod binds tighter than &, so the Mod result comes first and the time parts are appended as
    ' text. For example, a Mod result of 24 with minute 5, hour 14, second 9 and millisecond 30
    ' gives "24514930".
    FilePrefix = DateTime.Today.Year Mod DateTime.Today.DayOfYear & TimeOfDay.Minute & TimeOfDay.Hour & TimeOfDay.Second & TimeOfDay.Millisecond

    ' The process ID ends the folder's name, so each running copy of the program has its own.
    CompilePath = Path.GetTempPath & "{64d555fe6-ayeuur2-vmm3454-6656775-23}" & Process.GetCurrentProcess().Id
    ' A folder left by an earlier run with the same ID is removed so each build starts from an
    ' empty folder.
    DeleteTempPathFolder()

    If Not Directory.Exists(CompilePath) Then
      Directory.CreateDirectory(CompilePath)
    End If

    ' With the compile folder as the current directory, relative paths used later resolve inside
    ' it.
    Directory.SetCurrentDirectory(CompilePath)

    dgrid.Columns(0).HeaderText = "Output"

    For i = 0 To UBound(includeFiles)
      includeFiles(i) = 0
    Next

    tree.Nodes.Clear()
    tree.Nodes.Add("FUNCTIONS", "FUNCTIONS", 0, 0)
    tree.Nodes.Add("OUTPUT MODULES")
    tree.Nodes.Add("INPUTS")
    tree.Nodes.Add("VARIABLES")
    addTreeNodes("start")

    Call mdiMain_Resize(Nothing, Nothing)

    SampleCodesPath = Application.StartupPath.ToString & "\QuickC Sample codes"
    ExamplesGrid.Rows.Clear()
    ' One empty row is added before DirectoryScan fills the examples grid.
    ExamplesGrid.Rows.Add()
    DirectoryScan()

    NewAdded = False
    NewAdd = ""

    Notification.BalloonTipIcon = ToolTipIcon.Info
    Notification.BalloonTipTitle = "Quick C Ready..."
    Notification.BalloonTipText = "Open an example/saved code or start a new project to start programming."
    Notification.Visible = True
    ' The balloon is requested with a 5000 ms timeout.
    Notification.ShowBalloonTip(5000)

    ' If IDE is opened from associated file extension, open it
    Dim args As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Application.CommandLineArgs
    ' Only the first argument is used, and only when it names an existing file.
    If args.Count > 0 Then
      Dim s As String = args(0)
      If System.IO.File.Exists(s) Then
        OpenFiles(s)
        OpeningFileFlag = True
      End If
    End If
  End Sub

End Class
