''' <summary>
''' An MDI child editor around a ScintillaNET control, which tracks unsaved changes in
''' GlobalVars.EditedSave: edits and undo/redo set it, and loading, closing and opening a file clear
''' it. While it is open, the parent's New and Open commands are disabled; closing re-enables them
''' and empties the parent's save grid and three wizard grids. Other forms drive it by writing a
''' keyword into txtNewAddRec, whose handler inserts GlobalVars.NewAdd at the line start found by
''' CalculateTabs, jumps to GlobalVars.ErrLineNo, or selects all. Toolbar handlers pass zoom, find,
''' highlight and marker commands to the control.
''' </summary>
Public Class frmMain
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        Me.rtbMain.AcceptsTab = True
        Dim RText As String
        RText = Me.rtbMain.Text
        Me.rtbMain.Text = ""

        Me.rtbMain.Text = RText
        Me.MdiParent = mdiMain

        ' New and Open stay disabled while this editor is open; FormClosed enables them again.
        mdiMain.NewToolStripButton.Enabled = False
        mdiMain.NewToolStripMenuItem.Enabled = False
        mdiMain.OpenToolStripButton.Enabled = False
        mdiMain.OpenToolStripMenuItem.Enabled = False
        mdiMain.Focus()

        ' Cleared last, so any TextChanged raised by clearing and restoring the text above does
        ' not count as an unsaved change.
        GlobalVars.EditedSave = False
    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The grids are cleared here as well because FormClosing clears them only when EditedSave
        ' was set.
        mdiMain.grdResForSave.Rows.Clear()
        frmWizard.grd.Rows.Clear()
        frmWizard.grdPinStatus.Rows.Clear()
        frmWizard.grdResStatus.Rows.Clear()

        mdiMain.NewToolStripButton.Enabled = True
        mdiMain.NewToolStripMenuItem.Enabled = True
        mdiMain.OpenToolStripButton.Enabled = True
        mdiMain.OpenToolStripMenuItem.Enabled = True
        mdiMain.Focus()

        GlobalVars.EditedSave = False
    End Sub


    Private Sub frmMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If GlobalVars.EditedSave = True Then
            ' The MsgBox result is kept in a Byte; the Yes, No and Cancel values all fit, so the
            ' comparisons below still work.
            Dim ActionRes As Byte
            ActionRes = MsgBox("Current file have unsaved changes. Do you want to save file now?", MsgBoxStyle.YesNoCancel, "Save File ?")
            If ActionRes = MsgBoxResult.Yes Then

                ' Runs the parent's save handler before the check below reads EditedSave.
                mdiMain.SaveToolStripButton.PerformClick()
                ' A cancelled or failed save leaves the flag set, and the editor stays open.
                If GlobalVars.EditedSave Then
                    e.Cancel = True
                    Exit Sub
                End If
                mdiMain.grdResForSave.Rows.Clear()
                frmWizard.grd.Rows.Clear()
                frmWizard.grdPinStatus.Rows.Clear()
                frmWizard.grdResStatus.Rows.Clear()

                e.Cancel = False
            ElseIf ActionRes = MsgBoxResult.No Then
                mdiMain.grdResForSave.Rows.Clear()
                frmWizard.grd.Rows.Clear()
                frmWizard.grdPinStatus.Rows.Clear()
                frmWizard.grdResStatus.Rows.Clear()
                e.Cancel = False
            ElseIf ActionRes = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub


    Public Sub UndoRichtext()
        ' Any error from Undo is skipped, and EditedSave is set even when there was nothing to
        ' undo.
        On Error Resume Next
        rtbMain.UndoRedo.Undo()
        GlobalVars.EditedSave = True

    End Sub

    Public Sub RedoRichtext()
        On Error Resume Next
        rtbMain.UndoRedo.Redo()
        GlobalVars.EditedSave = True
    End Sub

    ''' <summary>
    ''' Walks back from the character before the caret and counts tabs until a line feed or the
    ''' start of the text, leaving RichChar at the start of the caret's line. For "a", line feed,
    ''' tab, tab, "b" with the caret at 5, it reads b, tab, tab, then stops on the line feed at 1,
    ''' so TabsinFront is 2 and RichChar is 2. Tabs anywhere before the caret on that line are
    ''' counted. With the caret at 0 the loop is skipped and both values end at 0.
    ''' </summary>
    Private Sub CalculateTabs()
        On Error Resume Next
        GlobalVars.TabsinFront = 0
        GlobalVars.RichChar = rtbMain.Caret.Position - 1
        Do While GlobalVars.RichChar >= 0

            If rtbMain.Text.Substring(GlobalVars.RichChar, 1) = vbTab Then
                GlobalVars.TabsinFront = GlobalVars.TabsinFront + 1
            End If

            If rtbMain.Text.Substring(GlobalVars.RichChar, 1) = vbLf Then
                Exit Do

            End If

            GlobalVars.RichChar = GlobalVars.RichChar - 1
        Loop

        ' The loop stops on the line feed itself, or before the text's first character, so one step
        ' forward is the start of the line.
        GlobalVars.RichChar = GlobalVars.RichChar + 1
        GlobalVars.NewAdded = False
    End Sub

    Private Sub rtbMain_CharAdded(ByVal sender As System.Object, _
    ByVal e As ScintillaNET.CharAddedEventArgs) Handles rtbMain.CharAdded

    End Sub



    Private Sub rtbMain_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtbMain.LostFocus
        ' Runs on every focus loss, so RichChar holds the caret's line start when another form
        ' later asks for an insert.
        CalculateTabs()
        ' The first focus loss after a file opens, before any edit, clears the dirty flag that
        ' loading the text raised.
        If GlobalVars.OpeningFileFlag = True Then
            GlobalVars.EditedSave = False
            GlobalVars.OpeningFileFlag = False
        End If
    End Sub

    Private Sub txtNewAddRec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNewAddRec.TextChanged
        ' Each keyword clears the box first. The clearing raises TextChanged again, but an empty
        ' box matches no branch.
        If txtNewAddRec.Text = "NewAdd" Then
            txtNewAddRec.Text = ""
            ' The text goes in before the line that held the caret at the last focus loss, not at
            ' the current caret.
            rtbMain.InsertText(GlobalVars.RichChar, GlobalVars.NewAdd + vbNewLine)
            rtbMain.Focus()
            GlobalVars.EditedSave = True
        ElseIf txtNewAddRec.Text = "Error" Then
            txtNewAddRec.Text = ""
            If GlobalVars.ErrLineNo > 0 Then
                rtbMain.GoTo.Line(GlobalVars.ErrLineNo - 1)
                rtbMain.Focus()
            End If
        ElseIf txtNewAddRec.Text = "SelectAll" Then
            txtNewAddRec.Text = ""
            rtbMain.Selection.SelectAll()
        End If
    End Sub

    Private Sub rtbMain_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtbMain.TextChanged
        GlobalVars.EditedSave = True
        ' An edit after the file was loaded is kept for the save prompt.
        GlobalVars.OpeningFileFlag = False
    End Sub


    Private Sub tbtnZoomIn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbtnZoomIn.Click
        rtbMain.ZoomIn()
    End Sub

    Private Sub tbtnZoom100_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbtnZoom100.Click
        ' A zoom of 0 is the control's normal size.
        rtbMain.Zoom = 0
    End Sub

    Private Sub tbtnZoomOut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbtnZoomOut.Click
        rtbMain.Zoom = rtbMain.Zoom - 1
    End Sub

    Private Sub tbtnFind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbtnFind.Click
        rtbMain.FindReplace.ShowFind()
    End Sub

    Private Sub tbtnDrpMrk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbtnDrpMrk.Click
        rtbMain.DropMarkers.Drop()
    End Sub

    Private Sub tbtnCltMkr_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbtnCltMkr.Click
        rtbMain.DropMarkers.Collect()
    End Sub

    Private Sub tbtnFindPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbtnFindPrevious.Click
        Dim FoundRange As ScintillaNET.Range = rtbMain.FindReplace.FindPrevious(tbtxtFind.Text)
        If FoundRange IsNot Nothing Then
            FoundRange.Select()
        End If
    End Sub

    Private Sub tbtnFindNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbtnFindNext.Click
        Dim FoundRange As ScintillaNET.Range = rtbMain.FindReplace.FindNext(tbtxtFind.Text)
        If FoundRange IsNot Nothing Then
            FoundRange.Select()
        End If
        ' Scrolls to the caret even when nothing was found.
        rtbMain.Caret.BringIntoView()
    End Sub
    Private Sub tbtnHighlight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbtnHighlight.Click
        If tbtxtFind.Text.Length > 0 Then
            rtbMain.FindReplace.HighlightAll(rtbMain.FindReplace.FindAll(tbtxtFind.Text))
        Else
            rtbMain.FindReplace.ClearAllHighlights()
        End If
    End Sub

    ''' <summary>
    ''' Every change to the find box clears the old highlights and marks all matches for the new
    ''' text; an empty box only clears. The click handler is reused with Nothing arguments, which it
    ''' does not read.
    ''' </summary>
    Private Sub tbtxtFind_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbtxtFind.TextChanged
        rtbMain.FindReplace.ClearAllHighlights()
        tbtnHighlight_Click(Nothing, Nothing)
    End Sub
End Class
