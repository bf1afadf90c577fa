' Runs the IDE once for all tests, as the program starts it (My.Application with a .qcr argument),
' on its own UI thread. Tests act through Ui(...); dialogs the program opens are answered by the
' handlers a test queues with OnDialog, and the message boxes' texts are kept in Messages.
Imports System.Threading
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module ProgramUnderTest
    Public ReadOnly StartupFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "QuickC Sample codes", "Display", "LcdHello.qcr")
    Public StartupTitles As String()
    Public StartupModules As String()
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly Handlers As New Queue(Of Func(Of Form, Boolean))
    Private Main As mdiMain
    Private Watcher As Windows.Forms.Timer

    ''' <summary>The running program's main window, started on first use.</summary>
    Public Function Ide() As mdiMain
        SyncLock Handlers
            If Main Is Nothing Then
                Dim Started As New ManualResetEvent(False)
                Dim UiThread As New Thread(
                    Sub()
                        AddHandler Application.Idle, Sub()
                                                         If Main IsNot Nothing Then Return
                                                         Main = QuickC_IDE_Rhino.My.MyProject.Forms.mdiMain
                                                         Watcher = New Windows.Forms.Timer With {.Interval = 50, .Enabled = True}
                                                         AddHandler Watcher.Tick, AddressOf AnswerDialogs
                                                         StartupTitles = Main.MdiChildren.Select(Function(f) f.Text).ToArray()
                                                         StartupModules = Main.grdResForSave.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToArray()
                                                         Started.Set()
                                                     End Sub
                        QuickC_IDE_Rhino.My.MyProject.Application.Run(New String() {StartupFile})
                    End Sub)
                UiThread.SetApartmentState(ApartmentState.STA)
                UiThread.IsBackground = True
                UiThread.Start()
                If Not Started.WaitOne(60000) Then Throw New TimeoutException("the IDE did not start")
                ' The program is closed before the process ends, so that no window is left to finalize.
                AddHandler AppDomain.CurrentDomain.ProcessExit, Sub()
                                                                    CloseAll()
                                                                    Main.BeginInvoke(New MethodInvoker(AddressOf Main.Close))
                                                                    UiThread.Join(10000)
                                                                End Sub
            End If
        End SyncLock
        Return Main
    End Function

    Public Sub Ui(ByVal action As Action)
        Ide().Invoke(action)
    End Sub

    Public Function Ui(Of T)(ByVal func As Func(Of T)) As T
        Return CType(Ide().Invoke(func), T)
    End Function

    ''' <summary>Queues a handler for the next dialog: it gets each open dialog until it returns True.</summary>
    Public Sub OnDialog(ByVal handler As Func(Of Form, Boolean))
        SyncLock Handlers
            Handlers.Enqueue(handler)
        End SyncLock
    End Sub

    ''' <summary>Answers the next message box with the button of this text (OK, Yes, No, Cancel).</summary>
    Public Sub Answer(ByVal button As String)
        OnDialog(Function(f) IsMessageBox(f) AndAlso Click(f, button))
    End Sub

    ''' <summary>Runs the action on the next open form of this type, e.g. frmWizard.</summary>
    Public Sub OnForm(Of T As Form)(ByVal action As Action(Of T))
        OnDialog(Function(f)
                     If Not TypeOf f Is T Then Return False
                     action(CType(f, T))
                     Return True
                 End Function)
    End Sub

    ''' <summary>Types the path into the next file dialog and confirms it.</summary>
    Public Sub AnswerFile(ByVal filePath As String)
        OnDialog(Function(f)
                     If Not f.GetType().FullName.Contains("CommonDialog") Then Return False
                     For Each Box As ComboBox In AllControls(f).OfType(Of ComboBox)()
                         If Box.GetType() Is GetType(ComboBox) AndAlso Box.DropDownStyle = ComboBoxStyle.DropDown Then Box.Text = filePath
                     Next
                     Return Click(f, "Save") OrElse Click(f, "Open")
                 End Function)
    End Sub

    ''' <summary>Lets the UI thread run (timers, dialogs) for the given time.</summary>
    Public Sub Pump(ByVal milliseconds As Integer)
        Dim Until As DateTime = DateTime.Now.AddMilliseconds(milliseconds)
        While DateTime.Now < Until
            Ui(Sub() Application.DoEvents())
            Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>Closes every editor without saving and empties the project, as after Close Project.</summary>
    Public Sub CloseAll()
        For Each Child As Form In Ui(Function() Ide().MdiChildren)
            EditedSave = False
            Ui(Sub() Child.Close())
        Next
        Ui(Sub() Ide().grdResForSave.Rows.Clear())
        SyncLock Handlers
            Handlers.Clear()
        End SyncLock
        Messages.Clear()
    End Sub

    Public Function Editor() As frmMain
        Return Ui(Function() CType(Ide().ActiveMdiChild, frmMain))
    End Function

    Public Function TreeEntries() As List(Of String)
        Return Ui(Function() Ide().tree.Nodes.Cast(Of TreeNode).SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)).Select(Function(n) n.Text).ToList())
    End Function

    Public Function GridText(ByVal grid As DataGridView) As List(Of String)
        Return Ui(Function() grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)))).ToList())
    End Function

    ''' <summary>Calls a member of the program that it keeps private, on the UI thread.</summary>
    Public Function CallPrivate(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Dim Method As MethodInfo = target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        Return Ui(Function() Method.Invoke(target, args))
    End Function

    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each Open As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Open Is Main OrElse Open.IsMdiChild OrElse Not Open.Visible OrElse Open.GetType().Name = "BalloonWindow" Then Continue For
            If IsMessageBox(Open) Then
                Dim Text As String = Open.Text & ": " & String.Join(" ", Open.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).Where(Function(f) f.FieldType Is GetType(String)).Select(Function(f) CStr(f.GetValue(Open))))
                If Not Messages.Contains(Text) Then Messages.Add(Text)
            End If
            Dim Handler As Func(Of Form, Boolean) = Nothing
            SyncLock Handlers
                If Handlers.Count > 0 Then Handler = Handlers.Peek()
            End SyncLock
            If Handler IsNot Nothing AndAlso Handler(Open) Then
                SyncLock Handlers
                    Handlers.Dequeue()
                End SyncLock
                Exit For
            End If
            ' A message box no test expected is closed so that the run goes on.
            If Handler Is Nothing AndAlso IsMessageBox(Open) Then
                If Not Click(Open, "OK") AndAlso Not Click(Open, "No") Then Open.Close()
            End If
        Next
    End Sub

    Private Function IsMessageBox(ByVal f As Form) As Boolean
        Return f.GetType().Name.Contains("MessageBox")
    End Function

    Private Function Click(ByVal f As Form, ByVal text As String) As Boolean
        Dim Target As Button = AllControls(f).OfType(Of Button).FirstOrDefault(Function(b) b.Visible AndAlso b.Text.Replace("&", "") = text)
        If Target Is Nothing Then Return False
        Target.PerformClick()
        Return True
    End Function

    Private Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function
End Module
