''' <summary>
''' Checks compiling end to end by clicking the IDE's own New, Compile and Examples controls, then
''' reading the output grid dgrid, the status box txtMsg and the shared Mainhex and BootLoadSize
''' values. Each test starts from CloseAll with toolsProgram unchecked, the option that ProgramTests
''' turns on to have Compile also program a board, and Dispose closes everything again. NewProject
''' must queue the wizard handler before it clicks New, because only the dialog timer in
''' ProgramUnderTest can fill in the wizard once it is shown. Output turns each grid row into one
''' string with its cells joined by "|", and the assertions match against those strings.
''' </summary>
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
        ' The size is read from the compiled image itself, so the messages and BootLoadSize are
        ' checked against the real byte count rather than a fixed number.
        Dim Size As Integer = Ui(Function() Mainhex.Length)
        Assert.True(Size > 100)
        Assert.Equal("Compile Successful, Total flash size : " & Size & " Bytes", Output().Last())
        Assert.Equal("Compile Successful - " & Size & " Bytes", Ui(Function() Ide().txtMsg.Text))
        Assert.Equal(Size, Ui(Function() BootLoadSize))
    End Sub

    <Fact>
    Public Sub ErrorsAndWarningsAreListedWithTheUsersLineNumbersAndLeadToTheLine()
        NewProject("int main(void)" & vbCrLf & "{" & vbCrLf & vbTab & "int x = ""a"";" & vbCrLf & vbTab & "undeclared_x = 5;" & vbCrLf & vbTab & "while(1);" & vbCrLf & "}" & vbCrLf & "int LCD_DISP_ON;" & vbCrLf, "LCD", "UART")
        Ui(Sub() Ide().cmdCompile.PerformClick())
        Dim Rows As List(Of String) = Output()
        Assert.Contains(Rows, Function(r) r.StartsWith("QuickC - 3 warning:"))
        Assert.Contains(Rows, Function(r) r.StartsWith("QuickC - 4 error:") AndAlso r.Contains("undeclared_x"))
        ' An error that gcc places in a library header is listed as it is.
        Assert.Contains(Rows, Function(r) r.StartsWith("lcd.h:3: error:"))
        Assert.DoesNotContain(Rows, Function(r) r.StartsWith("Compile Successful"))
        Assert.Contains(Messages, Function(m) m.Contains("There are errors in code"))
        ' A failed compile leaves BootLoadSize at 0, the value that makes Program refuse with no
        ' compiled program.
        Assert.Equal(0, Ui(Function() BootLoadSize))
        ' Double-clicking the error row puts the caret at the start of line 4.
        Dim Row As Integer = Rows.FindIndex(Function(r) r.Contains("error"))
        Ui(Sub() Ide().dgrid.CurrentCell = Ide().dgrid.Rows(Row).Cells(0))
        ' The handler is private, so it is invoked by reflection; the current cell is set first,
        ' as a real double-click would set it.
        CallPrivate(Ide(), "dgrid_CellDoubleClick", Ide().dgrid, New DataGridViewCellEventArgs(0, Row))
        Dim Caret As Integer = Ui(Function() Editor().rtbMain.Caret.Position)
        Assert.Equal(vbTab & "undeclared_x", Ui(Function() Editor().rtbMain.Text.Substring(Caret, 13)))
    End Sub

    <Fact>
    Public Sub ASecondCopyOfTheProgramLeavesThisCopysBuildFolderAlone()
        ' The marker shows whether this copy's build folder survives: the test passes only if the
        ' marker still exists after the second copy has had time to start.
        Dim Marker As String = Path.Combine(Ui(Function() CompilePath), "marker")
        File.WriteAllText(Marker, "")
        ' Counts the temp folders that share the build-folder name prefix; a change in the count
        ' means the second copy has made its own folder.
        Dim Folders = Function() Directory.GetDirectories(Path.GetTempPath(), "{64d555fe6*").Length
        Dim Before As Integer = Folders()
        Dim Second As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "QuickCIDERhino.exe") & """") With {.UseShellExecute = False})
        Try
            ' Stops as soon as a new folder appears or the marker goes, otherwise after 30
            ' seconds; the result is not checked, so a slow second copy still passes while the
            ' marker remains.
            ProgramTests.WaitFor(Function() Folders() <> Before OrElse Not File.Exists(Marker), 30)
            Assert.True(File.Exists(Marker))
        Finally
            Second.Kill()
            Second.WaitForExit()
            ' The second copy's folder is the shared prefix followed by its process id, so it is
            ' removed here and not left in the temp folder.
            Dim SecondsFolder As String = Path.GetTempPath() & "{64d555fe6-ayeuur2-vmm3454-6656775-23}" & Second.Id
            If Directory.Exists(SecondsFolder) Then Directory.Delete(SecondsFolder, True)
            File.Delete(Marker)
        End Try
    End Sub

    <Fact>
    Public Sub ModulesChosenTogetherCompileIntoOneProgram()
        NewProject("int main(void)" & vbCrLf & "{" & vbCrLf & vbTab & "INIT();" & vbCrLf & vbTab & "LCD_INIT(LCD_DISP_ON);" & vbCrLf & vbTab & "UART_INIT(9600);" & vbCrLf &
                   vbTab & "ADCINIT();" & vbCrLf & vbTab & "I2C_INIT();" & vbCrLf & vbTab & "PINMODE(3,1);" & vbCrLf & vbTab & "while(1)" & vbCrLf & vbTab & "{" & vbCrLf &
                   vbTab & vbTab & "UART_PUTCHAR(GETADC(0) + GETRANGE_GP2D12(1) + GETRANGE(3,4) + DIGITALREAD(4));" & vbCrLf & vbTab & vbTab & "LCD_PRINT(""Text"");" & vbCrLf &
                   vbTab & vbTab & "I2C_SERVOSET(3,128);" & vbCrLf & vbTab & vbTab & "I2C_START(2+WRITE);" & vbCrLf & vbTab & "}" & vbCrLf & "}" & vbCrLf,
                   "LCD", "UART", "ADC", "Sharp", "I2C", "I2CServo", "IOA", "UltrasonicSensor")
        Ui(Sub() Ide().cmdCompile.PerformClick())
        ' Exactly one row means there were no warnings as well as no errors.
        Assert.Equal(1, Output().Count)
        Assert.StartsWith("Compile Successful", Output()(0))
    End Sub

    <Fact>
    Public Sub EverySnippetOfEveryModuleCompilesWithItsModuleChosen()
        Dim Failed As New List(Of String)
        For Each ModuleName As String In {"UART", "REMOTE", "ADC", "LCD", "PSX", "Motor1", "Motor2", "Motor3", "Motor4", "Stepper1", "Stepper2", "Servo1", "Servo2", "Servo3", "Servo4", "Sharp", "UltrasonicSensor", "I2C", "I2C_Slave", "I2CServo", "IOA"}
            ' CloseAll runs between modules so each project holds only the one module being tried.
            CloseAll()
            NewProject(Nothing, ModuleName)
            Dim Code As String = "int main(void)" & vbCrLf & "{" & vbCrLf & vbTab & "unsigned char String1[8];" & vbCrLf & vbTab & "int x;" & vbCrLf & vbTab & "INIT();" & vbCrLf
            For Each Snippet As String In TreeEntries()
                ' A snippet ending in ";" is used as a statement and any other as an expression;
                ' for example GETADC(0) becomes x = GETADC(0);.
                Code &= vbTab & If(Snippet.EndsWith(";"), Snippet, "x = " & Snippet & ";") & vbCrLf
            Next
            ' The return uses both x and String1, so both declared variables take part in the
            ' program.
            Ui(Sub() Editor().rtbMain.Text = Code & vbTab & "return x + String1[0];" & vbCrLf & "}" & vbCrLf)
            Ui(Sub() Ide().cmdCompile.PerformClick())
            ' Failures are collected instead of asserted, so one run names every module that
            ' fails.
            If Output().Count <> 1 OrElse Not Output()(0).StartsWith("Compile Successful") Then Failed.Add(ModuleName & ": " & String.Join(" / ", Output()))
        Next
        Assert.Empty(Failed)
    End Sub

    <Fact>
    Public Sub EveryShippedExampleOpensFromTheMenuWithItsModulesAndCompiles()
        Dim Failed As New List(Of String)
        ' The path is Examples menu, then folder items, then example items; Single throws unless
        ' exactly one top-level item is titled Examples.
        Dim Examples = Ui(Function() CType(Ide().MenuStrip.Items.Cast(Of ToolStripItem).Single(Function(i) i.Text = "Examples"), ToolStripMenuItem).DropDownItems.Cast(Of ToolStripMenuItem).SelectMany(Function(f) f.DropDownItems.Cast(Of ToolStripItem)).ToList())
        Assert.Equal(6, Examples.Count)
        For Each Example As ToolStripItem In Examples
            CloseAll()
            Ui(Sub() Example.PerformClick())
            Dim Conf As String = Path.ChangeExtension(Ui(Function() Editor().Text), ".conf")
            ' An example's .conf file sits next to it with one module per line; blank lines are
            ' dropped, and a missing file means no modules. The Equal against GridText holds only
            ' while each grdResForSave row has one cell, since cells are joined with "|".
            Dim Modules As String() = If(File.Exists(Conf), File.ReadAllLines(Conf).Where(Function(l) l.Trim() <> "").ToArray(), New String() {})
            Assert.Equal(Modules, GridText(Ide().grdResForSave))
            Ui(Sub() Ide().cmdCompile.PerformClick())
            If Output().Count <> 1 OrElse Not Output()(0).StartsWith("Compile Successful") Then Failed.Add(Example.Text & ": " & String.Join(" / ", Output()))
        Next
        Assert.Empty(Failed)
    End Sub
End Class
