' Builds an Examples menu and a two-column grid from the .qcr files under the sample path, then
' opens a chosen example. DirectoryScan walks the root folder and each of its subfolders
' recursively. For each file it adds a menu item and a grid row that maps the display name to the
' full path. OpenExamplesFile looks that row up from the clicked item's text. The file also holds
' a timing calibration helper and a tree tooltip handler.
Imports System.IO

Partial Public Class mdiMain
    Inherits System.Windows.Forms.Form

    Public Sub OpenExamplesFile(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The clicked item's text includes the trailing newline added in WorkWithFilesInDir, so it
        ' matches column 0 exactly; without a match, row 0 is used.
        Dim ExampleName As String = sender.ToString
        Dim StartingRow As Integer = 0
        If ExamplesGrid.Rows.Count > 0 Then
            Dim Sr As DataGridViewRow
            For Each Sr In ExamplesGrid.Rows
                If (Sr.Cells(0).Value) = ExampleName Then
                    StartingRow = Sr.Index
                    Exit For
                End If
            Next
        End If

        ExampleName = ExamplesGrid.Item(1, StartingRow).Value

        ' Errors from opening or launching are silently skipped from here on.
        On Error Resume Next
        If Me.ActiveMdiChild Is Nothing Then
            OpenFiles(ExampleName)
        Else
            Dim Ans As Byte
            Ans = MsgBox("Close currently open file first or open new window to open example project." & ControlChars.NewLine & ControlChars.NewLine & "Do you want to open new window?", MsgBoxStyle.YesNo)
            If Ans = MsgBoxResult.Yes Then
                ' Starts a second, maximized instance of the program, but does not pass it the
                ' example path.
                Shell(Application.ExecutablePath, AppWinStyle.MaximizedFocus)
            End If
        End If
    End Sub

    Private Sub DirectoryScan()
        ExamplesGrid.Rows.Clear()
        ' Seeds one empty row so there is always a row to insert before.
        ExamplesGrid.Rows.Add()

        Dim ExamplesDir As New DirectoryInfo(GlobalVars.SampleCodesPath)
        Dim SubDir As DirectoryInfo
        WorkWithFilesInDir(ExamplesDir)
        For Each SubDir In ExamplesDir.GetDirectories()
            WorkWithDirectory(SubDir)
        Next
        MenuStrip.Items.Add(GlobalVars.ExmplsMenu)
    End Sub

    Sub WorkWithDirectory(ByVal aDir As DirectoryInfo)
        Dim SubDir As DirectoryInfo
        ' Work with files in the dir here
        WorkWithFilesInDir(aDir)
        ' Then go to the next level
        For Each SubDir In aDir.GetDirectories()
            WorkWithDirectory(SubDir)
        Next
    End Sub
    Sub WorkWithFilesInDir(ByVal aDir As DirectoryInfo)
        ' Loop through the files in this dir level (only one at a time)
        Dim nFiles As FileInfo
        Dim LenOfBasePath As Integer = GlobalVars.SampleCodesPath.Length + 2
        Dim ASubMenu As New ToolStripMenuItem(aDir.Name)
        Dim iChecker As Integer = 0
        For Each nFiles In aDir.GetFiles("*.qcr")
            ' Drops the four-character ".qcr" extension and appends a newline, so "Demo.qcr"
            ' becomes "Demo" followed by a newline.
            Dim FileName As String = Mid(nFiles.Name, 1, nFiles.Name.Length - 4) & ControlChars.NewLine
            Dim FileAddItem As New ToolStripMenuItem(FileName)
            ' Mono gives no current cell (-1) before the grid is shown; the first row is meant.
            Dim Pt As Integer = Math.Max(ExamplesGrid.CurrentCellAddress.Y, 0)
            ' Each insert goes at the current row, pushing earlier entries down.
            ExamplesGrid.Rows.Insert(Pt)
            ExamplesGrid.Rows.Item(Pt).Cells(0).Value = FileName
            ExamplesGrid.Rows.Item(Pt).Cells(1).Value = nFiles.FullName
            AddHandler FileAddItem.Click, AddressOf OpenExamplesFile
            ASubMenu.DropDownItems.Add(FileAddItem)
            iChecker = iChecker + 1
        Next
        ' A folder's submenu is attached only when it holds two or more example files.
        If iChecker > 1 Then GlobalVars.ExmplsMenu.DropDownItems.Add(ASubMenu)
    End Sub

    Private Function Callibrate_Clock() As Double
        Dim Tot As Long = 0 'Total time to do operation
        Dim t As Integer
        Dim CurTime As Long
        For t = 1 To 20
            Dim Clock As Long = (Date.Now.Minute * 60 * 1000) + (Date.Now.Second * 1000) + Date.Now.Millisecond
            Delay(25)
            CurTime = (Date.Now.Minute * 60 * 1000) + (Date.Now.Second * 1000) + Date.Now.Millisecond
            Tot = Tot + CurTime - Clock
        Next
        ' Returns 25 divided by the average measured milliseconds; a total of 600 gives an average
        ' of 30, so the result is 25/30, about 0.83.
        Return 1 / (Tot / 20 / 25)
    End Function

    Private Sub tree_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tree.MouseMove
        Dim NodeAtMousePosition As TreeNode = tree.GetNodeAt(e.X, e.Y)

        If NodeAtMousePosition IsNot Nothing Then
            ' Re-shows the tooltip only when the hovered node's tag differs from the current text,
            ' so it doesn't restart on every mouse move.
            If NodeAtMousePosition.Tag <> ToolTip1.GetToolTip(tree) Then
                ToolTip1.SetToolTip(tree, NodeAtMousePosition.Tag)
                ToolTip1.Show(NodeAtMousePosition.Tag, tree, New Point(e.X + 5, e.Y + 15), 5000)
            End If
        Else
            ToolTip1.Hide(tree)
            ' Clearing the text lets the same node's tooltip show again on the next hover.
            ToolTip1.SetToolTip(tree, "")
        End If
    End Sub
End Class
