''' <summary>
''' Checks that ticking modules in the frmWizard grid fills the IDE's module list and tree, and that
''' ticked modules are shown again when the wizard reopens. Each wizard action is passed to OnForm
''' before the click that brings the wizard up. Save As writes a .conf beside the .qcr file, and
''' Open reads it back. The pin and resource grids join modules that share a pin or resource. Each
''' test runs with its own temporary folder, and CloseAll runs before and after it.
''' </summary>
Public Class WizardTests
    Implements IDisposable

    ''' <summary>
    ''' The GUID in "N" format has no hyphens, so each test instance gets its own folder and runs
    ''' cannot share robot.qcr or robot.conf.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "quickc-wizard-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        CloseAll()
        Directory.CreateDirectory(Folder)
    End Sub

    ''' <summary>
    ''' Deleting recursively also removes the .qcr and .conf files that Save As wrote into the
    ''' folder.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' Single throws if no row, or more than one row, has this name, so a misspelled module fails
    ''' the test instead of ticking nothing.
    ''' </summary>
    Private Shared Sub Choose(ByVal wizard As frmWizard, ByVal moduleName As String, ByVal chosen As Boolean)
        wizard.grd.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(0).Value) = moduleName).Cells(1).Value = chosen
    End Sub

    ''' <summary>
    ''' CBool of an empty cell gives False, so untouched rows count as unticked; names come back in
    ''' grid order, not the order they were ticked.
    ''' </summary>
    Private Shared Function Chosen(ByVal wizard As frmWizard) As String()
        Return wizard.grd.Rows.Cast(Of DataGridViewRow).Where(Function(r) CBool(r.Cells(1).Value)).Select(Function(r) CStr(r.Cells(0).Value)).ToArray()
    End Function

    <Fact>
    Public Sub TheWizardsChoiceMakesTheTreeAndIsShownAgainFromTheMenu()
        Dim Pins As List(Of String) = Nothing
        Dim Resources As List(Of String) = Nothing
        OnForm(Of frmWizard)(Sub(w)
                                 Choose(w, "LCD", True)
                                 Choose(w, "UART", True)
                                 Pins = GridText(w.grdPinStatus)
                                 Resources = GridText(w.grdResStatus)
                                 w.btnSave.PerformClick()
                             End Sub)
        Ui(Sub() Ide().NewToolStripMenuItem.PerformClick())
        ' Each entry is "pin|modules": LCD holds PC2 to PC7 and UART holds PD0 and PD1.
        Assert.Equal({"PC2|LCD", "PC3|LCD", "PC4|LCD", "PC5|LCD", "PC6|LCD", "PC7|LCD", "PD0|UART", "PD1|UART"}, Pins)
        Assert.Equal({"USART|UART"}, Resources)
        ' UART comes before LCD even though LCD was ticked first, so the saved list follows grid
        ' order.
        Assert.Equal({"UART", "LCD"}, GridText(Ide().grdResForSave))
        Assert.Contains("LCD_PRINT(""Text"");", TreeEntries())
        Assert.Contains("UART_GETCHAR();", TreeEntries())
        Assert.Contains("DELAYMS(100);", TreeEntries())

        Dim Shown As String() = Nothing
        OnForm(Of frmWizard)(Sub(w)
                                 Shown = Chosen(w)
                                 Choose(w, "UART", False)
                                 Choose(w, "Motor2", True)
                                 w.btnSave.PerformClick()
                             End Sub)
        Ui(Sub() Ide().ConfigurationToolStripMenuItem.PerformClick())
        ' Reopening from the Configuration menu shows the ticks saved the first time.
        Assert.Equal({"UART", "LCD"}, Shown)
        Assert.Equal({"LCD", "Motor2"}, GridText(Ide().grdResForSave))
        Assert.Contains("FORWARD(100);", TreeEntries())
        ' Unticking UART and saving also removes its entries from the tree.
        Assert.DoesNotContain("UART_GETCHAR();", TreeEntries())

        ' This wizard is closed without saving, so Shown must still match the last saved choice.
        OnForm(Of frmWizard)(Sub(w) Shown = Chosen(w))
        OnForm(Of frmWizard)(Sub(w) w.Close())
        Ui(Sub() Ide().ToolStripBtnConfig.PerformClick())
        Assert.Equal({"LCD", "Motor2"}, Shown)
    End Sub

    <Fact>
    Public Sub SaveAsWritesTheConfAndOpenBringsTheModulesBackWithoutTheWizard()
        CompileTests.NewProject("int main(void){}", "LCD", "Servo3")
        Dim FileName As String = Path.Combine(Folder, "robot.qcr")
        AnswerFile(FileName)
        Ui(Sub() Ide().SaveAsToolStripMenuItem.PerformClick())
        Assert.Equal("int main(void){}", File.ReadAllText(FileName))
        Assert.Equal({"LCD", "Servo3"}, File.ReadAllLines(Path.Combine(Folder, "robot.conf")))
        Ui(Sub() Ide().CloseProjectMenuItem.PerformClick())
        Assert.Empty(GridText(Ide().grdResForSave))
        ' Closing the project also empties the wizard's own grid, not only the saved module list.
        Assert.Equal(0, Ui(Function() QuickC_IDE_Rhino.My.MyProject.Forms.frmWizard.grd.Rows.Count))

        AnswerFile(FileName)
        Ui(Sub() Ide().OpenToolStripMenuItem.PerformClick())
        Assert.Equal(FileName, Ui(Function() Editor().Text))
        Assert.Equal({"LCD", "Servo3"}, GridText(Ide().grdResForSave))
        Assert.Contains("SERVOPOSITION(3,255,100);", TreeEntries())
        ' Opening a .qcr file with a .conf beside it restores the modules without leaving a wizard
        ' visible.
        Assert.Empty(Ui(Function() Application.OpenForms.OfType(Of frmWizard).Where(Function(w) w.Visible)))
    End Sub

    <Fact>
    Public Sub AProjectTakesOneVariantOfAKindAndANewProjectStartsEmpty()
        CompileTests.NewProject(Nothing, "Motor1", "Stepper2")
        Dim Shown As String() = Nothing
        OnForm(Of frmWizard)(Sub(w)
                                 Choose(w, "Motor3", True)
                                 Choose(w, "Servo1", True)
                                 Choose(w, "Servo4", True)
                                 Shown = Chosen(w)
                                 w.btnSave.PerformClick()
                             End Sub)
        Ui(Sub() Ide().ConfigurationToolStripMenuItem.PerformClick())
        ' Motor3 replaced Motor1 and Servo4 replaced Servo1, which was ticked just before it, so
        ' only one variant of each kind stays ticked; Stepper2 is kept.
        Assert.Equal({"Motor3", "Stepper2", "Servo4"}, Shown)
        Ui(Sub() Ide().CloseProjectMenuItem.PerformClick())
        CompileTests.NewProject(Nothing)
        Assert.Empty(GridText(Ide().grdResForSave))
        Assert.DoesNotContain("MOTORINIT();", TreeEntries())
    End Sub

    <Fact>
    Public Sub ModulesThatShareAPinOrAResourceAreShownTogether()
        Dim Pins As List(Of String) = Nothing
        Dim Resources As List(Of String) = Nothing
        OnForm(Of frmWizard)(Sub(w)
                                 Choose(w, "LCD", True)
                                 Choose(w, "Motor1", True)
                                 Choose(w, "ADC", True)
                                 Choose(w, "Sharp", True)
                                 Pins = GridText(w.grdPinStatus)
                                 Resources = GridText(w.grdResStatus)
                                 w.btnSave.PerformClick()
                             End Sub)
        Ui(Sub() Ide().NewToolStripMenuItem.PerformClick())
        ' A pin used by two modules is listed once, with both names joined by a comma.
        Assert.Contains("PC4|LCD, Motor1", Pins)
        Assert.Contains("PB3|Motor1", Pins)
        Assert.Contains("PA0|ADC, Sharp", Pins)
        ' Resources come out ordered by name, and ADC and Sharp share the ADC resource.
        Assert.Equal({"ADC|ADC, Sharp", "Timer0|Motor1", "Timer2|Motor1"}, Resources)
    End Sub
End Class
