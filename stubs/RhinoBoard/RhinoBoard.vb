' Stand-in for the Rhino board's boot loader, which is a device: it makes a pseudo-terminal for the
' program's serial port, answers as a boot loader waiting for its host does (a byte every half
' second until data comes), and records every byte it receives into a file, undecoded.
' Usage: mono RhinoBoard.exe RECORD_FILE   (prints the pseudo-terminal's path, then the settings)
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading

Module RhinoBoard
    <DllImport("libc", SetLastError:=True)> Private Function posix_openpt(ByVal flags As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function grantpt(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function unlockpt(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function ptsname(ByVal fd As Integer) As IntPtr
    End Function
    <DllImport("libc", CharSet:=CharSet.Ansi)> Private Function open(ByVal path As String, ByVal flags As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function read(ByVal fd As Integer, ByVal buffer As Byte(), ByVal count As IntPtr) As IntPtr
    End Function
    <DllImport("libc")> Private Function write(ByVal fd As Integer, ByVal buffer As Byte(), ByVal count As IntPtr) As IntPtr
    End Function
    <DllImport("libc")> Private Function tcgetattr(ByVal fd As Integer, ByVal termios As Byte()) As Integer
    End Function
    <DllImport("libc")> Private Sub cfmakeraw(ByVal termios As Byte())
    End Sub
    <DllImport("libc")> Private Function tcflush(ByVal fd As Integer, ByVal queue As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function tcsetattr(ByVal fd As Integer, ByVal actions As Integer, ByVal termios As Byte()) As Integer
    End Function

    Private Const O_RDWR As Integer = 2
    Private Const O_NOCTTY As Integer = &H100
    Private Slave As Integer
    Private ReceivedSinceAnswer As Boolean
    Private LastData As DateTime

    Function Main(ByVal args() As String) As Integer
        If args.Length < 1 Then
            Console.Error.WriteLine("usage: RhinoBoard.exe RECORD_FILE")
            Return 2
        End If
        Dim Master As Integer = posix_openpt(O_RDWR Or O_NOCTTY)
        If Master < 0 OrElse grantpt(Master) <> 0 OrElse unlockpt(Master) <> 0 Then
            Console.Error.WriteLine("no pseudo-terminal")
            Return 1
        End If
        Dim SlavePath As String = Marshal.PtrToStringAnsi(ptsname(Master))
        ' The board keeps its end open and raw: bytes pass unchanged, with no echo.
        Slave = open(SlavePath, O_RDWR Or O_NOCTTY)
        Dim Settings(255) As Byte
        tcgetattr(Slave, Settings)
        cfmakeraw(Settings)
        tcsetattr(Slave, 0, Settings)

        Dim Record As New FileStream(args(0), FileMode.Create, FileAccess.Write, FileShare.Read)
        Console.WriteLine(SlavePath)
        Console.WriteLine("QUICKC_COM3=" & SlavePath)
        Console.WriteLine("QUICKC_PNP=USB\VID_067B&PID_2303\5&1|Prolific USB-to-Serial Comm Port (COM3)")
        Console.Out.Flush()

        Dim Answer As New Thread(AddressOf AnswerLoop)
        Answer.IsBackground = True
        Answer.Start(Master)
        Dim Buffer(4095) As Byte
        Do
            Dim Count As Integer = CInt(read(Master, Buffer, New IntPtr(Buffer.Length)))
            If Count <= 0 Then
                Thread.Sleep(20)
                Continue Do
            End If
            Record.Write(Buffer, 0, Count)
            Record.Flush()
            LastData = DateTime.Now
            ReceivedSinceAnswer = True
        Loop
    End Function

    ' Waiting for its host, the boot loader answers every half second; once data comes it is quiet
    ' until the host has been silent for two seconds (the upload is over and the board restarts).
    Private Sub AnswerLoop(ByVal master As Object)
        Dim Ready() As Byte = {&H52}
        Do
            If Not ReceivedSinceAnswer OrElse (DateTime.Now - LastData).TotalSeconds > 2 Then
                ReceivedSinceAnswer = False
                ' An answer that nobody read is dropped, as a real line would lose it.
                tcflush(Slave, 0)
                write(CInt(master), Ready, New IntPtr(1))
            End If
            Thread.Sleep(500)
        Loop
    End Sub
End Module
