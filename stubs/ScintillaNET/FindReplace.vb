' Stand-in for ScintillaNET's find and replace: searches the RichTextBox's text, marks matches with
' a background colour, and shows small Find and Find-and-Replace windows on the editor.

''' <summary>A span of the editor's text.</summary>
Public Class Range
    Private ReadOnly Editor As Scintilla
    Public ReadOnly Start As Integer
    Public ReadOnly [End] As Integer

    Friend Sub New(ByVal editor As Scintilla, ByVal start As Integer, ByVal [end] As Integer)
        Me.Editor = editor
        Me.Start = start
        Me.End = [end]
    End Sub

    Public Sub [Select]()
        Editor.Select(Start, [End] - Start)
        Editor.ScrollToCaret()
    End Sub
End Class

Public Class FindReplaceCommands
    Private ReadOnly Editor As Scintilla
    Private ReadOnly HighlightColor As Color = Color.Red
    Private ReadOnly Highlighted As New List(Of Range)

    Friend Sub New(ByVal editor As Scintilla)
        Me.Editor = editor
    End Sub

    ''' <summary>The first match after the caret (past the current selection), or Nothing.</summary>
    Public Function FindNext(ByVal searchText As String) As Range
        If String.IsNullOrEmpty(searchText) Then Return Nothing
        Dim From As Integer = Editor.SelectionStart + Editor.SelectionLength
        Dim Found As Integer = Editor.Text.IndexOf(searchText, Math.Min(From, Editor.TextLength), StringComparison.OrdinalIgnoreCase)
        If Found < 0 Then Return Nothing
        Return New Range(Editor, Found, Found + searchText.Length)
    End Function

    ''' <summary>The last match that ends before the caret (the selection's start), or Nothing.</summary>
    Public Function FindPrevious(ByVal searchText As String) As Range
        If String.IsNullOrEmpty(searchText) Then Return Nothing
        Dim Before As Integer = Editor.SelectionStart - searchText.Length
        If Before < 0 Then Return Nothing
        Dim Found As Integer = Editor.Text.LastIndexOf(searchText, Before + searchText.Length - 1, StringComparison.OrdinalIgnoreCase)
        If Found < 0 Then Return Nothing
        Return New Range(Editor, Found, Found + searchText.Length)
    End Function

    Public Function FindAll(ByVal searchText As String) As List(Of Range)
        Dim Ranges As New List(Of Range)
        If String.IsNullOrEmpty(searchText) Then Return Ranges
        Dim Found As Integer = Editor.Text.IndexOf(searchText, StringComparison.OrdinalIgnoreCase)
        While Found >= 0
            Ranges.Add(New Range(Editor, Found, Found + searchText.Length))
            Found = Editor.Text.IndexOf(searchText, Found + searchText.Length, StringComparison.OrdinalIgnoreCase)
        End While
        Return Ranges
    End Function

    ''' <summary>
    ''' Colours each match's text through the RichTextBox selection and remembers the range for
    ''' ClearAllHighlights; ScintillaNET instead marks the ranges with an indicator and leaves the
    ''' text colour alone.
    ''' </summary>
    Public Sub HighlightAll(ByVal ranges As IEnumerable(Of Range))
        Recolor(Sub()
                    For Each Found As Range In ranges
                        Editor.Select(Found.Start, Found.End - Found.Start)
                        Editor.SelectionColor = HighlightColor
                        Highlighted.Add(Found)
                    Next
                End Sub)
    End Sub

    Public Sub ClearAllHighlights()
        Recolor(Sub()
                    For Each Found As Range In Highlighted
                        Editor.Select(Found.Start, Math.Min(Found.End, Editor.TextLength) - Found.Start)
                        Editor.SelectionColor = Editor.ForeColor
                    Next
                End Sub)
        Highlighted.Clear()
    End Sub

    ' Colouring works through the selection; the caret, the selection and the undo history stay.
    Private Sub Recolor(ByVal action As Action)
        Dim Start As Integer = Editor.SelectionStart
        Dim Length As Integer = Editor.SelectionLength
        action()
        Editor.Select(Start, Length)
    End Sub

    Public Sub ShowFind()
        ShowWindow(False)
    End Sub

    Public Sub ShowReplace()
        ShowWindow(True)
    End Sub

    ''' <summary>
    ''' Opens a new window on every call, so repeated Find or Replace commands stack windows;
    ''' ScintillaNET keeps one find-and-replace dialog and shows it again.
    ''' </summary>
    Private Sub ShowWindow(ByVal withReplace As Boolean)
        Dim Window As New FindReplaceWindow(Me, Editor, withReplace)
        Window.Show(Editor.FindForm())
    End Sub
End Class

''' <summary>The Find, or Find and Replace, window of one editor.</summary>
Public Class FindReplaceWindow
    Inherits Form

    Private ReadOnly Commands As FindReplaceCommands
    Private ReadOnly Editor As Scintilla
    Public ReadOnly txtFind As New TextBox With {.Left = 90, .Top = 10, .Width = 200}
    Public ReadOnly txtReplace As New TextBox With {.Left = 90, .Top = 40, .Width = 200}
    Public ReadOnly btnFindNext As New Button With {.Text = "Find Next", .Left = 300, .Top = 8, .Width = 100}
    Public ReadOnly btnReplace As New Button With {.Text = "Replace", .Left = 300, .Top = 38, .Width = 100}
    Public ReadOnly btnReplaceAll As New Button With {.Text = "Replace All", .Left = 300, .Top = 68, .Width = 100}

    Public Sub New(ByVal commands As FindReplaceCommands, ByVal editor As Scintilla, ByVal withReplace As Boolean)
        Me.Commands = commands
        Me.Editor = editor
        Text = If(withReplace, "Find and Replace", "Find")
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        ShowInTaskbar = False
        ClientSize = New Size(410, If(withReplace, 100, 40))
        Controls.Add(New Label With {.Text = "Find what:", .Left = 8, .Top = 13, .Width = 80})
        Controls.Add(txtFind)
        Controls.Add(btnFindNext)
        AcceptButton = btnFindNext
        If withReplace Then
            Controls.Add(New Label With {.Text = "Replace with:", .Left = 8, .Top = 43, .Width = 80})
            Controls.Add(txtReplace)
            Controls.Add(btnReplace)
            Controls.Add(btnReplaceAll)
        End If
        AddHandler btnFindNext.Click, Sub() FindNext()
        AddHandler btnReplace.Click, Sub() ReplaceOne()
        AddHandler btnReplaceAll.Click, Sub() ReplaceAll()
    End Sub

    Private Function FindNext() As Boolean
        Dim Found As Range = Commands.FindNext(txtFind.Text)
        If Found Is Nothing Then Return False
        Found.Select()
        Return True
    End Function

    ''' <summary>Replaces the selected match, then selects the next one.</summary>
    Private Sub ReplaceOne()
        If Editor.SelectionLength > 0 AndAlso String.Equals(Editor.SelectedText, txtFind.Text, StringComparison.OrdinalIgnoreCase) Then
            Editor.SelectedText = txtReplace.Text
        End If
        FindNext()
    End Sub

    Private Sub ReplaceAll()
        Editor.SelectionStart = 0
        Editor.SelectionLength = 0
        While FindNext()
            Editor.SelectedText = txtReplace.Text
        End While
    End Sub
End Class
