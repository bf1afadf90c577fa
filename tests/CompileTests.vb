Public Class CompileTests
    Implements IDisposable

    Public Sub New()
        CloseAll()
        Ui(Sub() Ide().toolsProgram.Checked = False)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub

    ''' <summary>New Project with the modules chosen in the wizard, the editor holding the code.</summary>
    Friend Shared Sub NewProject(ByVal code As String, ParamArray modules() As String)
        OnForm(Of frmWizard)(Sub(w)
                                 For Each Row As DataGridViewRow In w.grd.Rows
                                     If modules.Contains(CStr(Row.Cells(0).Value)) Then Row.Cells(1).Value = True
                                 Next
                                 w.btnSave.PerformClick()
                             End Sub)
        Ui(Sub() Ide().NewToolStripMenuItem.PerformClick())
        If code IsNot Nothing Then Ui(Sub() Editor().rtbMain.Text = code)
    End Sub

    Friend Shared Function Output() As List(Of String)
        Return GridText(Ide().dgrid)
    End Function

    <Fact>
    Public Sub CompilingTheNewProjectsProgramGivesItsFlashSize()
        NewProject(Nothing)
        Ui(Sub() Ide().cmdCompile.PerformClick())
        Dim Size As Integer = Ui(Function() Mainhex.Length)
        Assert.True(Size > 100)
        Assert.Equal("Compile Successful, Total flash size : " & Size & " Bytes", Output().Last())
        Assert.Equal("Compile Successful - " & Size & " Bytes", Ui(Function() Ide().txtMsg.Text))
        Assert.Equal(Size, Ui(Function() BootLoadSize))
    End Sub
End Class
