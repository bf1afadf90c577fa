Imports System.Drawing
Imports ScintillaNET

''' <summary>
''' Each test gets its own empty temp folder named with a new GUID; it is created before the test
''' and deleted with its contents after it, so files written by one test never meet another's.
''' </summary>
Public Class EditorTests
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "quickc-editor-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        CloseAll()
        Directory.CreateDirectory(Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>Opens a file as File > Open does.</summary>
    Friend Shared Function OpenFile(ByVal fileName As String, ByVal text As String) As frmMain
        File.WriteAllText(fileName, text)
        CallPrivate(Ide(), "OpenFiles", fileName)
        ' The user clicks away from the editor once, which ends the opening (rtbMain_LostFocus).
        CallPrivate(Editor(), "rtbMain_LostFocus", Editor().rtbMain, EventArgs.Empty)
        Return Editor()
    End Function

    Private Shared Function Code(ByVal e As frmMain) As Scintilla
        Return e.rtbMain
    End Function

    <Fact>
    Public Sub ClosingAChangedEditorAsksToSave()
        Dim FileName As String = Path.Combine(Folder, "robot.qcr")
        ' A file that is opened and left unchanged closes with no message box and leaves no MDI
        ' child.
        Dim Window As frmMain = OpenFile(FileName, "int main(void){}")
        Ui(Sub() Window.Close())
        Assert.Empty(Messages)
        Assert.Empty(Ui(Function() Ide().MdiChildren))

        Window = OpenFile(FileName, "int main(void){}")
        ' One appended space is enough to set EditedSave.
        Ui(Sub() Code(Window).AppendText(" "))
        Assert.True(Ui(Function() EditedSave))
        ' Cancel keeps the window, and No closes it without writing, so the file still holds the
        ' original text.
        Answer("Cancel")
        Ui(Sub() Window.Close())
        Assert.Contains(Messages, Function(m) m.StartsWith("Save File ?"))
        Assert.Single(Ui(Function() Ide().MdiChildren))
        Answer("No")
        Ui(Sub() Window.Close())
        Assert.Empty(Ui(Function() Ide().MdiChildren))
        Assert.Equal("int main(void){}", File.ReadAllText(FileName))

        Window = OpenFile(FileName, "int main(void){}")
        Ui(Sub() Code(Window).AppendText("//x"))
        ' The file already has a name, so Yes writes it in place with no Save As dialog.
        Answer("Yes")
        Ui(Sub() Window.Close())
        Assert.Empty(Ui(Function() Ide().MdiChildren))
        Assert.Equal("int main(void){}//x", File.ReadAllText(FileName))

        ' An edit made before the editor first loses focus still counts.
        CallPrivate(Ide(), "OpenFiles", FileName)
        ' This repeats what OpenFile does, except that the edit is made between opening and the
        ' first LostFocus.
        Ui(Sub() Editor().rtbMain.AppendText("//y"))
        CallPrivate(Editor(), "rtbMain_LostFocus", Editor().rtbMain, EventArgs.Empty)
        Assert.True(Ui(Function() EditedSave))
        CloseAll()

        ' Yes, then a cancelled Save As window, keeps the new window open.
        CompileTests.NewProject(Nothing)
        ' A new project's editor has no file yet, so Yes leads to a Save As dialog; the handler
        ' closes that dialog unanswered, the close is called off and the text stays.
        Ui(Sub() Editor().rtbMain.AppendText("//z"))
        Answer("Yes")
        OnDialog(Function(f)
                     ' Returning False leaves other forms alone, so this handler keeps waiting
                     ' until the file dialog itself appears.
                     If Not f.GetType().FullName.Contains("CommonDialog") Then Return False
                     f.Close()
                     Return True
                 End Function)
        Ui(Sub() Editor().Close())
        Assert.Single(Ui(Function() Ide().MdiChildren))
        Assert.EndsWith("//z", Ui(Function() Editor().rtbMain.Text))
    End Sub

    <Fact>
    Public Sub SaveOnANewWindowGoesToSaveAsWhichWritesTheEditorsText()
        CompileTests.NewProject("int main(void){return 0;}", "UART")
        Dim FileName As String = Path.Combine(Folder, "robot.qcr")
        ' The handler is queued before the click, so the Save As dialog is answered with this path
        ' as soon as it appears.
        AnswerFile(FileName)
        Ui(Sub() Ide().SaveToolStripButton.PerformClick())
        Assert.Equal("int main(void){return 0;}", File.ReadAllText(FileName))
        ' The module list is saved beside the code as robot.conf, and the window title becomes the
        ' saved path.
        Assert.Equal("UART", File.ReadAllText(Path.Combine(Folder, "robot.conf")).Trim())
        Assert.Equal(FileName, Ui(Function() Editor().Text))
        Assert.False(Ui(Function() EditedSave))
    End Sub

    <Fact>
    Public Sub ZoomButtonsChangeTheTextSize()
        CompileTests.NewProject(Nothing)
        Dim Size As Single = Ui(Function() Code(Editor()).Font.Size)
        Ui(Sub() Editor().tbtnZoomIn.PerformClick())
        Ui(Sub() Editor().tbtnZoomIn.PerformClick())
        ' Each zoom-in adds one point to the size taken at zoom 0; for example 10 becomes 12 after
        ' two clicks, Zoom100 gives 10 again and one zoom-out gives 9.
        Assert.Equal(Size + 2, Ui(Function() Code(Editor()).Font.Size))
        Ui(Sub() Editor().tbtnZoom100.PerformClick())
        Assert.Equal(Size, Ui(Function() Code(Editor()).Font.Size))
        Ui(Sub() Editor().tbtnZoomOut.PerformClick())
        Assert.Equal(Size - 1, Ui(Function() Code(Editor()).Font.Size))
    End Sub

    <Fact>
    Public Sub TheFindBoxFindsHighlightsAndClears()
        ' LED1ON(); is 9 characters plus a line end, so the LED1 matches start at 0 and 20, and
        ' offset 10 is the start of LED2ON.
        Dim Window As frmMain = OpenFile(Path.Combine(Folder, "find.qcr"), "LED1ON();" & vbLf & "LED2ON();" & vbLf & "LED1OFF();")
        Dim Editor As Scintilla = Code(Window)
        ' Reads one character's colour by selecting it, then restores the caret with an empty
        ' selection.
        Dim BackAt = Function(i As Integer) Ui(Function()
                                                   Dim Keep As Integer = Editor.SelectionStart
                                                   Editor.Select(i, 1)
                                                   Dim Color As Color = Editor.SelectionColor
                                                   Editor.Select(Keep, 0)
                                                   Return Color.ToArgb()
                                               End Function)
        ' The box is laid out on the shown toolbar with its width, so a user can click into it.
        Assert.True(Ui(Function() Window.Visible AndAlso Window.ToolStrip1.Visible))
        Assert.Equal(300, Ui(Function() Window.tbtxtFind.Bounds.Width))
        Ui(Sub() Window.tbtxtFind.Text = "LED1")
        ' Typing in the box is enough to colour every match red; no button is pressed.
        Assert.Equal(Color.Red.ToArgb(), BackAt(0))
        Assert.Equal(Color.Red.ToArgb(), BackAt(20))
        Assert.NotEqual(Color.Red.ToArgb(), BackAt(10))
        Ui(Sub() Editor.Caret.Position = 0)
        Ui(Sub() Window.tbtnFindNext.PerformClick())
        ' With the caret at 0, Find Next first selects the match that starts at the caret itself
        ' and then the next one at 20; Find Previous goes back to 0.
        Assert.Equal(0, Ui(Function() Editor.SelectionStart))
        Ui(Sub() Window.tbtnFindNext.PerformClick())
        Assert.Equal(20, Ui(Function() Editor.SelectionStart))
        Assert.Equal(4, Ui(Function() Editor.SelectionLength))
        Ui(Sub() Window.tbtnFindPrevious.PerformClick())
        Assert.Equal(0, Ui(Function() Editor.SelectionStart))
        Ui(Sub() Window.tbtxtFind.Text = "")
        ' Emptying the box takes the red off again.
        Assert.NotEqual(Color.Red.ToArgb(), BackAt(20))
        ' Marking matches does not change the file.
        Assert.False(Ui(Function() EditedSave))
    End Sub

    <Fact>
    Public Sub FindAndReplaceWindowsOpenFromTheEditAndTheEditorsButton()
        Dim Window As frmMain = OpenFile(Path.Combine(Folder, "replace.qcr"), "LED1ON();" & vbLf & "LED1OFF();")
        ' Lists the titles of the open FindReplaceWindow forms in OpenForms order.
        Dim Shown = Function() Ui(Function() Application.OpenForms.OfType(Of FindReplaceWindow).Select(Function(f) f.Text).ToList())
        Ui(Sub() Window.tbtnFind.PerformClick())
        Ui(Sub() Ide().FindToolStripMenuItem.PerformClick())
        Ui(Sub() Ide().ReplaceToolStripMenuItem.PerformClick())
        ' Three clicks give three windows, so each command opens a new window rather than reusing
        ' one that is already open.
        Assert.Equal({"Find", "Find", "Find and Replace"}, Shown())
        Dim Replace As FindReplaceWindow = Ui(Function() Application.OpenForms.OfType(Of FindReplaceWindow).Last())
        Ui(Sub()
               Replace.txtFind.Text = "LED1"
               Replace.txtReplace.Text = "LED2"
               Replace.btnReplaceAll.PerformClick()
           End Sub)
        ' Replace All changes every match, here both occurrences of LED1.
        Assert.Equal("LED2ON();" & vbLf & "LED2OFF();", Ui(Function() Code(Window).Text))
        Ui(Sub()
               ' CloseAll closes only the IDE's MDI children, so the test closes the windows it
               ' opened itself; ToList copies the collection first because Close changes it.
               For Each Found As Form In Application.OpenForms.OfType(Of FindReplaceWindow).ToList()
                   Found.Close()
               Next
           End Sub)
    End Sub

    <Fact>
    Public Sub CollectMarkerReturnsToTheDroppedMarker()
        Dim Window As frmMain = OpenFile(Path.Combine(Folder, "marker.qcr"), "int main(void)" & vbLf & "{" & vbLf & "}")
        ' Offset 5 is inside main and 16 is just after the {; Collect gives back 5, which lies
        ' within the 18-character text.
        Ui(Sub() Code(Window).Caret.Position = 5)
        Ui(Sub() Window.tbtnDrpMrk.PerformClick())
        Ui(Sub() Code(Window).Caret.Position = 16)
        Ui(Sub() Window.tbtnCltMkr.PerformClick())
        Assert.Equal(5, Ui(Function() Code(Window).Caret.Position))
    End Sub

    <Fact>
    Public Sub EditMenuActsOnAnEditorOpenedFromDisk()
        CompileTests.NewProject(Nothing)
        ' The new project's editor is closed first, so the file opened below is the only editor
        ' the Edit menu can act on.
        Ui(Sub() Editor().Close())
        Dim Window As frmMain = OpenFile(Path.Combine(Folder, "edit.qcr"), "abc def")
        Ui(Sub() Code(Window).Select(0, 4))
        Ui(Sub() Ide().CutToolStripMenuItem.PerformClick())
        ' Cutting "abc " leaves "def"; pasting at 3 gives "defabc ", then copying "def" and
        ' pasting at 0 gives "defdefabc ", which is 10 characters.
        Assert.Equal("def", Ui(Function() Code(Window).Text))
        Ui(Sub() Code(Window).Select(3, 0))
        Ui(Sub() Ide().PasteToolStripMenuItem.PerformClick())
        Ui(Sub() Code(Window).Select(0, 3))
        Ui(Sub() Ide().CopyToolStripMenuItem.PerformClick())
        Ui(Sub() Code(Window).Select(0, 0))
        Ui(Sub() Ide().PasteToolStripMenuItem.PerformClick())
        Assert.Equal("defdefabc ", Ui(Function() Code(Window).Text))
        Ui(Sub() Ide().SelectAllToolStripMenuItem.PerformClick())
        Assert.Equal(10, Ui(Function() Code(Window).SelectionLength))
    End Sub

    <Fact>
    Public Sub ASnippetGoesAboveTheCaretsLineWithItsTabs()
        Dim Window As frmMain = OpenFile(Path.Combine(Folder, "tree.qcr"), "int main(void)" & vbCrLf & "{" & vbCrLf & vbTab & vbTab & "x();" & vbCrLf & "}")
        ' Offset 22 falls on the x(); line whether a line end counts as one character or two.
        Ui(Sub() Code(Window).Caret.Position = 22)
        ' LostFocus is called as it would run when the user moves from the editor to the tree.
        CallPrivate(Window, "rtbMain_LostFocus", Code(Window), EventArgs.Empty)
        Dim Tree As TreeView = Ide().tree
        ' Nodes(1) is a category node; its child LED1ON(); is the snippet that gets inserted.
        Ui(Sub() Tree.SelectedNode = Tree.Nodes(1).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "LED1ON();"))
        CallPrivate(Ide(), "tree_DoubleClick", Tree, EventArgs.Empty)
        ' The snippet lands on a new line above the caret's line, with that line's two tabs; the
        ' text is compared without CR, since the control may store either kind of line end.
        Assert.Equal("int main(void)" & vbLf & "{" & vbLf & vbTab & vbTab & "LED1ON();" & vbLf & vbTab & vbTab & "x();" & vbLf & "}", Ui(Function() Code(Window).Text).Replace(vbCr, ""))
        Assert.True(Ui(Function() EditedSave))
        ' A category header inserts nothing.
        Ui(Sub() Tree.SelectedNode = Tree.Nodes(1))
        CallPrivate(Ide(), "tree_DoubleClick", Tree, EventArgs.Empty)
        ' Splitting on LED1ON gives one more piece than there are matches, so subtracting one
        ' counts the occurrences, which must stay at 1.
        Assert.Equal(1, Ui(Function() Code(Window).Text).Split(New String() {"LED1ON"}, StringSplitOptions.None).Length - 1)
        ' With the caret at the very end of the text, then on the first line, the snippet goes above
        ' that line, with no tab.
        For Each Caret As Integer In {Ui(Function() Code(Window).TextLength), 3}
            ' TextLength is read once, before the loop; with the caret at the end the snippet goes
            ' above the } line, and with the caret at 3 it goes above int main, and neither line
            ' has tabs.
            Ui(Sub() Code(Window).Caret.Position = Caret)
            CallPrivate(Window, "rtbMain_LostFocus", Code(Window), EventArgs.Empty)
            Ui(Sub() Tree.SelectedNode = Tree.Nodes(1).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "LED2ON();"))
            CallPrivate(Ide(), "tree_DoubleClick", Tree, EventArgs.Empty)
        Next
        Dim Text As String = Ui(Function() Code(Window).Text).Replace(vbCr, "")
        Assert.StartsWith("LED2ON();" & vbLf & "int main(void)", Text)
        Assert.EndsWith("x();" & vbLf & "LED2ON();" & vbLf & "}", Text)
    End Sub
End Class
