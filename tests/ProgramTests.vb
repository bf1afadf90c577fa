Imports System.Diagnostics

''' <summary>
''' The program gets its device list and its COM3 path from the QUICKC_PNP and QUICKC_COM3
''' environment variables; Dispose clears both, and BootLoadSize too, so nothing carries into the
''' next test.
''' </summary>
Public Class ProgramTests
    Implements IDisposable

    ''' <summary>
    ''' A single device entry, with its id and description split by "|"; several entries are joined
    ''' by ";", as the GetPl2303Port test shows.
    ''' </summary>
    Private Const Adapter As String = "USB\VID_067B&PID_2303\5&1|Prolific USB-to-Serial Comm Port (COM3)"

    Public Sub New()
        CloseAll()
        Ui(Sub() Ide().toolsProgram.Checked = False)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("QUICKC_PNP", Nothing)
        Environment.SetEnvironmentVariable("QUICKC_COM3", Nothing)
        Ui(Sub() BootLoadSize = 0)
        CloseAll()
    End Sub

    ''' <summary>
    ''' Polls about every 100 ms while pumping the UI thread, and checks once more after the
    ''' deadline, so a condition that is met right at the end still counts.
    ''' </summary>
    Friend Shared Function WaitFor(ByVal condition As Func(Of Boolean), ByVal seconds As Integer) As Boolean
        Dim Until As DateTime = DateTime.Now.AddSeconds(seconds)
        While DateTime.Now < Until
            If condition() Then Return True
            Pump(100)
        End While
        Return condition()
    End Function

    <Fact>
    Public Sub CompileWithProgramAfterCompileProgramsThePluggedInBoard()
        Dim Record As String = Path.GetTempFileName()
        ' The board program records to the file Record and prints the path to open as its first
        ' output line, which becomes COM3's path.
        Dim Board As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RhinoBoard.exe") & """ " & Record) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Try
            Environment.SetEnvironmentVariable("QUICKC_COM3", Board.StandardOutput.ReadLine())
            Environment.SetEnvironmentVariable("QUICKC_PNP", Adapter)
            CompileTests.NewProject(Nothing)
            Ui(Sub() Ide().toolsProgram.Checked = True)
            Ui(Sub() Ide().CompileToolStripMenuItem.PerformClick())
            ' Counts whole 128-byte pages, rounding up; for example 300 bytes gives (300 + 127) \
            ' 128 = 3.
            Dim Pages As Integer = Ui(Function() (Mainhex.Length + 127) \ 128)
            Assert.True(WaitFor(Function() Ui(Function() Ide().txtMsg.Text) = "Program Complete", 30))
            Assert.Equal(Pages, Ui(Function() Ide().prgProgram.Value))
            ' After programming, the port must be closed within 3 seconds.
            Assert.True(WaitFor(Function() Not Ui(Function() Ide().CM1.PortOpen), 3))
            ' The record must be Pages × 262 bytes long, for example 786 bytes for 3 pages.
            Assert.Equal(CLng(Pages * (2 + 128 + 1) * 2), New FileInfo(Record).Length)
            ' The message and the bar clear after tmrMsg's interval.
            Assert.True(WaitFor(Function() Ui(Function() Ide().txtMsg.Text) = "" AndAlso Ui(Function() Ide().prgProgram.Value) = 0, 8))
        Finally
            Board.Kill()
            File.Delete(Record)
        End Try
    End Sub

    <Fact>
    Public Sub ASilentBoardIsReportedAfterThreeSeconds()
        ' /dev/null never gives a reply, so the program waits its three seconds and then reports
        ' COM3 as silent.
        Environment.SetEnvironmentVariable("QUICKC_COM3", "/dev/null")
        Environment.SetEnvironmentVariable("QUICKC_PNP", Adapter)
        Ui(Sub() BootLoadSize = 300)
        Ui(Sub() Ide().ProgramToolStripMenuItem.PerformClick())
        Assert.True(WaitFor(Function() Messages.Any(Function(m) m.Contains("Rhino Board not responding on COM3")), 8))
        Assert.Equal("Rhino Not Responging on COM3 !!!", Ui(Function() Ide().txtMsg.Text))
        ' Closes the port so the next test starts with it shut.
        Ui(Sub() Ide().CM1.PortOpen = False)
    End Sub

    <Fact>
    Public Sub ProgramRefusesWithoutACompiledProgramAnAdapterOrRoomInFlash()
        Environment.SetEnvironmentVariable("QUICKC_PNP", Adapter)
        Ui(Sub() BootLoadSize = 0)
        Ui(Sub() Ide().ProgramToolStripMenuItem.PerformClick())
        Pump(300)
        Assert.Contains(Messages, Function(m) m.Contains("No Compiled Program in memory"))
        Ui(Sub() BootLoadSize = 15360)
        Ui(Sub() Ide().ProgramToolStripMenuItem.PerformClick())
        Pump(300)
        Assert.Contains(Messages, Function(m) m.Contains("Compiled file is bigger than space available"))
        Environment.SetEnvironmentVariable("QUICKC_PNP", Nothing)
        Ui(Sub() BootLoadSize = 300)
        Ui(Sub() Ide().ProgramToolStripMenuItem.PerformClick())
        Pump(300)
        Assert.Contains(Messages, Function(m) m.Contains("No Rhino Detected."))
        ' None of the refusals leaves the port open.
        Assert.False(Ui(Function() Ide().CM1.PortOpen))
    End Sub

    <Fact>
    Public Sub TheLastPartPageCountsAsAWholePage()
        For Each Size As Integer In {256, 257}
            Ui(Sub()
                   BootLoadSize = Size
                   Mainhex = New Byte(Size - 1) {}
                   Ide().ProgramMCU()
               End Sub)
            ' 256 bytes fill exactly 2 pages and 257 bytes need a third; the progress bar's
            ' maximum must match the page count.
            Assert.Equal(If(Size = 256, 2, 3), Ui(Function() Pages))
            Assert.Equal(Pages, Ui(Function() Ide().prgProgram.Maximum))
        Next
    End Sub

    <Fact>
    Public Sub GetPl2303PortsGivesTheAdaptersPortNumberOrNothing()
        Environment.SetEnvironmentVariable("QUICKC_PNP", "ACPI\PNP0501\1|Communications Port (COM1);" & Adapter.Replace("COM3", "COM12"))
        ' Of the two entries only the adapter's is picked, and its port number is given without
        ' COM, as 12.
        Assert.Equal("12", GetPl2303Port())
        CallPrivate(Ide(), "cmdTest_Click", Ide().cmdTest, EventArgs.Empty)
        Assert.Equal("Rhino adapter found", Ui(Function() Ide().txtMsg.Text))
        Environment.SetEnvironmentVariable("QUICKC_PNP", "ACPI\PNP0501\1|Communications Port (COM1)")
        ' With no adapter entry the result is an empty string, not Nothing.
        Assert.Equal("", GetPl2303Port())
        CallPrivate(Ide(), "cmdTest_Click", Ide().cmdTest, EventArgs.Empty)
        Assert.Equal("No Rhino Detected.", Ui(Function() Ide().txtMsg.Text))
    End Sub

    <Fact>
    Public Sub BinaryTextConvertsBothWays()
        Assert.Equal(5L, CLng(GetBinDecNum("101")))
        ' An empty string reads as 0, and 0 is written as "0", not as an empty string.
        Assert.Equal(0L, CLng(GetBinDecNum("")))
        Assert.Equal("110", GetDecBinStr(6))
        Assert.Equal("0", GetDecBinStr(0))
        Assert.Equal("11111111", GetDecBinStr(255))
    End Sub

    <Fact>
    Public Sub EncodeSpreadsDataAndKeyBitsOverTwoBytes()
        Dim Sent As String = Ui(Function()
                                    DataBits = "10000001"
                                    KeyBits = "0"
                                    Ide().Encode()
                                    Return Part1 & Part2
                                End Function)
        ' Data bit 7 leads the first byte and data bit 0 the second, bit 1 is the first byte's third.
        Assert.Equal({&H80, &H80}, Sent.Select(Function(c) Asc(c)).ToArray())
        Sent = Ui(Function()
                      DataBits = "0"
                      KeyBits = "10000001"
                      Ide().Encode()
                      Return Part1 & Part2
                  End Function)
        ' The two set key bits appear as bits 3 and 2 of the first byte, and the second byte stays
        ' 0.
        Assert.Equal({&HC, &H0}, Sent.Select(Function(c) Asc(c)).ToArray())
    End Sub
End Class
