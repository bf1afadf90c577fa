' Stand-in for the ScintillaNET 2.x editor control, which needs a native Windows DLL. Built on
' Windows Forms' RichTextBox; only the members the program calls are here. Settings the
' RichTextBox cannot show (margins, guides, current-line colour, lexer) are kept as values.
Imports System.ComponentModel

Public Class Scintilla
    Inherits RichTextBox
    Implements ISupportInitialize

    Private ZoomLevel As Integer
    Private UnscaledFont As Font

    Public Event CharAdded As EventHandler(Of CharAddedEventArgs)

    Public ReadOnly Property Caret As New CaretInfo(Me)
    Public ReadOnly Property ConfigurationManager As New LanguageSettings
    Public ReadOnly Property Indentation As New IndentationSettings
    Public ReadOnly Property Margins As New MarginCollection
    Public ReadOnly Property Scrolling As New ScrollingSettings
    Public ReadOnly Property Styles As New StyleCollection(Me)
    Public ReadOnly Property [GoTo] As New GoToCommands(Me)
    Public ReadOnly Property Selection As New SelectionCommands(Me)
    Public ReadOnly Property UndoRedo As New UndoRedoCommands(Me)
    Public ReadOnly Property Clipboard As New ClipboardCommands(Me)
    Public ReadOnly Property FindReplace As New FindReplaceCommands(Me)
    Public ReadOnly Property DropMarkers As New DropMarkerStack(Me)

    Public Sub New()
        WordWrap = False
        HideSelection = False
        DetectUrls = False
    End Sub

    Public Sub InsertText(ByVal position As Integer, ByVal text As String)
        SelectionStart = position
        SelectionLength = 0
        SelectedText = text
    End Sub

    ''' <summary>0 is the unscaled size; each step is one point larger or smaller.</summary>
    Public Property Zoom As Integer
        Get
            Return ZoomLevel
        End Get
        Set(ByVal value As Integer)
            If ZoomLevel = 0 Then UnscaledFont = Font
            ZoomLevel = value
            MyBase.Font = New Font(UnscaledFont.FontFamily, Math.Max(1.0F, UnscaledFont.Size + value), UnscaledFont.Style)
        End Set
    End Property

    ''' <summary>
    ''' ZoomIn has no upper bound here, while Scintilla stops zooming in at +20 points; the setter
    ''' here only keeps the font at 1 point or more.
    ''' </summary>
    Public Sub ZoomIn()
        Zoom += 1
    End Sub

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        MyBase.OnKeyPress(e)
        If Not e.Handled AndAlso (Not Char.IsControl(e.KeyChar) OrElse e.KeyChar = vbTab OrElse e.KeyChar = vbCr) Then
            RaiseEvent CharAdded(Me, New CharAddedEventArgs(e.KeyChar))
        End If
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class

Public Class CharAddedEventArgs
    Inherits EventArgs
    Public ReadOnly Ch As Char

    Public Sub New(ByVal ch As Char)
        Me.Ch = ch
    End Sub
End Class

Public Enum SmartIndent
    CPP2 = 4
End Enum

Public Class CaretInfo
    Private ReadOnly Editor As Scintilla
    Public CurrentLineBackgroundColor As Color
    Public HighlightCurrentLine As Boolean

    Friend Sub New(ByVal editor As Scintilla)
        Me.Editor = editor
    End Sub

    ''' <summary>The caret's character index.</summary>
    Public Property Position As Integer
        Get
            Return Editor.SelectionStart
        End Get
        Set(ByVal value As Integer)
            Editor.SelectionStart = value
            Editor.SelectionLength = 0
        End Set
    End Property

    Public Sub BringIntoView()
        Editor.ScrollToCaret()
    End Sub
End Class

Public Class LanguageSettings
    Public Language As String
End Class

Public Class IndentationSettings
    Public ShowGuides As Boolean
    Public SmartIndentType As SmartIndent
    Public TabWidth As Integer
End Class

Public Class Margin
    Public Width As Integer
End Class

Public Class MarginCollection
    Public ReadOnly Margin0 As New Margin
    Public ReadOnly Margin2 As New Margin
End Class

Public Class ScrollingSettings
    Public HorizontalWidth As Integer
End Class

Public Class Style
    Private ReadOnly Editor As Scintilla
    Public Size As Single

    Friend Sub New(ByVal editor As Scintilla)
        Me.Editor = editor
    End Sub

    ''' <summary>Only the Default style's colour is shown, as the editor's background.</summary>
    Public Property BackColor As Color
        Get
            ' Every style reads back the editor's background here, whatever was set on it; in
            ' Scintilla each style keeps its own back colour.
            Return Editor.BackColor
        End Get
        Set(ByVal value As Color)
            If Me Is Editor.Styles.Default Then Editor.BackColor = value
        End Set
    End Property
End Class

Public Class StyleCollection
    Public ReadOnly BraceBad, BraceLight, ControlChar, [Default], IndentGuide, LastPredefined, LineNumber, Max As Style

    Friend Sub New(ByVal editor As Scintilla)
        BraceBad = New Style(editor) : BraceLight = New Style(editor) : ControlChar = New Style(editor)
        [Default] = New Style(editor) : IndentGuide = New Style(editor) : LastPredefined = New Style(editor)
        LineNumber = New Style(editor) : Max = New Style(editor)
    End Sub
End Class

Public Class GoToCommands
    Private ReadOnly Editor As Scintilla

    Friend Sub New(ByVal editor As Scintilla)
        Me.Editor = editor
    End Sub

    ''' <summary>Puts the caret at the start of the zero-based line.</summary>
    Public Sub Line(ByVal number As Integer)
        Dim Position As Integer = 0
        Dim Text As String = Editor.Text
        For i As Integer = 1 To number
            Dim NextLine As Integer = Text.IndexOf(vbLf, Position)
            If NextLine < 0 Then Exit For
            Position = NextLine + 1
        Next
        Editor.Caret.Position = Position
        Editor.ScrollToCaret()
    End Sub
End Class

Public Class SelectionCommands
    Private ReadOnly Editor As Scintilla

    Friend Sub New(ByVal editor As Scintilla)
        Me.Editor = editor
    End Sub

    Public Sub SelectAll()
        Editor.SelectAll()
    End Sub
End Class

Public Class UndoRedoCommands
    Private ReadOnly Editor As Scintilla

    Friend Sub New(ByVal editor As Scintilla)
        Me.Editor = editor
    End Sub

    Public Sub Undo()
        Editor.Undo()
    End Sub

    Public Sub Redo()
        Editor.Redo()
    End Sub

    Public Sub EmptyUndoBuffer()
        Editor.ClearUndo()
    End Sub
End Class

Public Class ClipboardCommands
    Private ReadOnly Editor As Scintilla

    Friend Sub New(ByVal editor As Scintilla)
        Me.Editor = editor
    End Sub

    Public Sub Cut()
        Editor.Cut()
    End Sub

    Public Sub Copy()
        Editor.Copy()
    End Sub

    ''' <summary>Pastes the clipboard's plain text (the RichTextBox would add a paragraph end).</summary>
    Public Sub Paste()
        Editor.SelectedText = System.Windows.Forms.Clipboard.GetText()
    End Sub
End Class

Public Class DropMarkerStack
    Private ReadOnly Editor As Scintilla
    Private ReadOnly Dropped As New Stack(Of Integer)

    Friend Sub New(ByVal editor As Scintilla)
        Me.Editor = editor
    End Sub

    Public Sub Drop()
        Dropped.Push(Editor.Caret.Position)
    End Sub

    ''' <summary>Returns the caret to the last position dropped and forgets it.</summary>
    Public Sub Collect()
        If Dropped.Count = 0 Then Return
        Editor.Caret.Position = Math.Min(Dropped.Pop(), Editor.TextLength)
        Editor.ScrollToCaret()
    End Sub
End Class
