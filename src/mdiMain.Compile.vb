' Turns the open document into a firmware build and starts loading it onto a board over a serial
' port, with a few tree-view handlers alongside. compile writes each module listed in
' grdResForSave from its rich text boxes into CompilePath, puts includes and extern declarations
' before the user's code to form main.c, and writes a makefile and a batch file. It then runs make
' and lists the warnings and errors in dgrid, with line numbers shifted back to the user's own
' code. A successful build leaves the bytes of main.obj in Mainhex and their count in
' BootLoadSize, which cmdProgram_Click checks before it opens CM1 and pulses DTR through ResetMcu.
' Delay and DelayTick wait by pumping messages until tmrDelay_Tick clears the shared DelayRunning
' flag.
Imports System.IO

Partial Public Class mdiMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds a child with a fixed placeholder name, text and tag under the selected node, then
    ''' expands that whole branch so the new node is visible.
    ''' </summary>
    Private Sub cmnu_AddNode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim nd As TreeNode

        nd = New TreeNode

        nd.Name = "NodeName"
        nd.Text = "NodeText"
        nd.Tag = "NodeTag"
        tree.SelectedNode.Nodes.Add(nd)
        tree.SelectedNode.ExpandAll()
    End Sub


    Private Sub tree_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tree.DoubleClick
        If ActiveMdiChild Is Nothing Then Exit Sub
        ' The four category headings are ignored, so only entries below them are taken.
        If tree.SelectedNode.Text = "FUNCTIONS" Or tree.SelectedNode.Text = "INPUTS" Or tree.SelectedNode.Text = "OUTPUT MODULES" Or tree.SelectedNode.Text = "VARIABLES" Then
            Exit Sub
        Else
            ' NewAdd holds the node text indented by TabsinFront tab characters; with TabsinFront
            ' = 2 and text X it becomes two tabs then X, and a count of zero or less leaves the
            ' text unchanged.
            NewAdd = tree.SelectedNode.Text
            For i As Integer = 1 To TabsinFront
                NewAdd = vbTab & NewAdd
            Next
            ActiveMdiChild.Controls(CommandTransferTBIndex).Text = "NewAdd"
        End If
    End Sub

    Private Sub SaveFile(ByVal fileData As String, ByVal fileName As String)
        Dim fFile As IO.FileStream
        Dim lByte As Integer
        Dim tmp As String
        fFile = New FileStream("a.txt", FileMode.Open, FileAccess.Read)
        tmp = ""
        lByte = fFile.ReadByte
        Do While lByte <> -1
            tmp += Chr(lByte)
            lByte = fFile.ReadByte
        Loop
        fFile.Close()
    End Sub


    ''' <summary>
    ''' Checks that a build is in memory and fits, finds the device port, opens CM1 and resets the
    ''' board; it sends no program bytes itself but enables tmrRhinoDetect after the reset. compile
    ''' also calls it with Nothing arguments when toolsProgram is checked.
    ''' </summary>
    Private Sub cmdProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProgram.Click
        On Error Resume Next
        ' BootLoadSize is the byte count of the last successful build; a size of 15360 or more is
        ' refused before any port is looked up.
        If BootLoadSize >= 15360 Then
            MsgBox("Compiled file is bigger than space available on flash memory. Please remove some section of program." & vbCrLf & vbCrLf & "Programming is cancelled", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Compiled File too big to fit in memory!!!")
            Exit Sub
        End If

        ' An empty string means no port was found, which is handled after the size checks below.
        Dim DevicePort As String = GetPl2303Port()

        ' compile resets BootLoadSize to 0 at its start and sets it only on success, so a failed
        ' or never-run build ends here.
        If BootLoadSize < 1 Then
            MsgBox("No Compiled Program in memory, Please compile a program first and make sure there are no errors in your program")
            Exit Sub
        End If

        If DevicePort = "" Then
            MsgBox("No Rhino Detected.")
            Exit Sub

        End If
        ' The port is opened, closed and opened again; whether it ended up open is decided by the
        ' PortOpen check that follows.
        CM1.CommPort = DevicePort
        CM1.PortOpen = True
        CM1.PortOpen = False
        CM1.PortOpen = True
        If CM1.PortOpen Then
            txtMsg.Text = "Programming..."
            txtMsg.Refresh()
            ' The progress bar and ResetFlag are cleared before ResetMcu runs and before
            ' tmrRhinoDetect starts.
            prgProgram.Value = 0
            ResetFlag = False
            ResetMcu()
            tmrRhinoDetect.Enabled = True
        Else
            MsgBox("Can not open Com Port")
        End If
    End Sub

    Public Sub ResetMcu()
        If CM1.PortOpen Then
            ' DTR is held high for the Delay(1300) period, then dropped. Nothing happens when the
            ' port is closed.
            CM1.DTREnable = True
            Call Delay(1300)
            CM1.DTREnable = False
        End If
    End Sub

    ''' <summary>
    ''' Blocks the caller while still pumping window messages, so tmrDelay's Tick, and any other
    ''' queued UI event, can run during the wait. Waits of 200 ms or less use one tick of exactly
    ''' DelayTime; DelayTime must be at least 1, since a Windows Forms timer rejects an interval
    ''' below 1.
    ''' </summary>
    Private Sub Delay(ByVal DelayTime As Integer)
        If DelayTime <= 200 Then
            ' The timer is stopped before its interval is set so the count starts fresh from this
            ' call.
            tmrDelay.Enabled = False
            DelayRunning = True
            tmrDelay.Interval = DelayTime
            tmrDelay.Enabled = True
            ' DelayRunning is shared with DelayTick and cleared only by tmrDelay_Tick; Sleep(1)
            ' keeps the loop from spinning a core at full load.
            Do While DelayRunning
                Application.DoEvents()
                Threading.Thread.Sleep(1)
            Loop
            tmrDelay.Enabled = False
        Else
            Dim TotalRuns As Integer
            ' The Double quotient is rounded to even when stored, so 250 gives 2 runs and 350
            ' gives 4. Each run waits one 75 ms tick, so Delay(1300) makes 13 runs, about 975 ms.
            TotalRuns = (DelayTime / 100)
            For i As Integer = 1 To TotalRuns
                Call DelayTick()
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Waits one fixed 75 ms tick of tmrDelay in the same way as the short branch of Delay; Delay
    ''' calls it once for each hundred milliseconds requested.
    ''' </summary>
    Private Sub DelayTick()
        tmrDelay.Enabled = False
        DelayRunning = True
        tmrDelay.Interval = 75
        tmrDelay.Enabled = True
        Do While DelayRunning
            Application.DoEvents()
            Threading.Thread.Sleep(1)
        Loop
        tmrDelay.Enabled = False
    End Sub

    ''' <summary>
    ''' Ends exactly one wait: it clears the flag the waiting loop watches and stops the timer, so
    ''' no second tick arrives before the next wait re-arms it.
    ''' </summary>
    Private Sub tmrDelay_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrDelay.Tick
        DelayRunning = False
        tmrDelay.Enabled = False
    End Sub

    ''' <summary>
    ''' Compiling needs an active child window, because main.c is built from its code text box.
    ''' </summary>
    Private Sub cmdCompile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCompile.Click
        If ActiveMdiChild Is Nothing Then Exit Sub
        compile()
    End Sub


    Public Sub compile()
        Dim i As Integer
        txtMsg.Text = "Compiling..."
        txtMsg.Refresh()
        tmrMsg.Enabled = False
        ' Cleared so that a failed build leaves no earlier size for cmdProgram_Click to program.
        BootLoadSize = 0
        MkIncCFiles = "" 'For Making dynamic makefile from cwzd rtb
        Dim mainh As String
        ' The grid shows a single wait message until the compiler output replaces it.
        dgrid.Rows.Clear()
        dgrid.Rows.Add()
        dgrid.Rows.Item(0).Cells(0).Value = "Please wait while compile in progress.."

        ' mainOffcetErrorLine counts the lines placed in main.c before the user's code; compiler
        ' line numbers are reduced by it so they point into the user's text.
        mainOffcetErrorLine = 0
        ErrorOrsuccess = False
        ' Results of an earlier build are deleted first, so the later existence checks see only
        ' what this build produces.
        If File.Exists(CompilePath & "\output.txt") Then
            ShredFile(CompilePath & "\output.txt")
        End If
        If File.Exists(CompilePath & "\main.obj") Then
            ShredFile(CompilePath & "\main.obj")
        End If

        '-------------------------------------------------------------------------------------
        'For viewing defines from cwzd sections
        'General module uses \n for carriage return
        Dim externGlobalArray As String
        Dim MainaddedText As String

        externGlobalArray = ""
        mainh = ""

        ' These two include lines are why the offset is set to 2 next.
        mainh += "#include " & ControlChars.Quote & "main.h" & ControlChars.Quote & vbLf & "#include " & ControlChars.Quote & "init.h" & ControlChars.Quote & vbLf

        mainOffcetErrorLine = 2
        ' The init and main sources come from fixed text boxes and are written on every build,
        ' whatever modules are listed.
        SaveBinDataToFile(rtbInitC.Text, CompilePath & "\init.o", "")
        SaveBinDataToFile(rtbInitH.Text, CompilePath & "\init.h", "")
        SaveBinDataToFile(rtbMainH.Text, CompilePath & "\main.h", "")

        With grdResForSave
            ' Each row's first cell names a module. Empty or null cells and the exact names motor,
            ' stepper and servo are skipped, and matching is case-insensitive through LCase.
            For rowIndex As Integer = 0 To grdResForSave.Rows.Count - 1
                Dim fields As String = grdResForSave.Rows(rowIndex).Cells(0).Value
                If fields <> "" And LCase(fields) <> "motor" And LCase(fields) <> "stepper" And LCase(fields) <> "servo" Then
                    ' The include name differs from the row name for ioa, ultrasonicsensor and
                    ' i2cservo. Each branch adds to the offset exactly the lines it appends: psx
                    ' adds 5, two include lines and three extern lines, and servo1 to servo4 add
                    ' 3, one include and two extern lines. With rows uart and psx the offset is 2
                    ' + 1 + 5 = 8.
                    If LCase(fields) = "ioa" Then
                        mainh += "#include " & ControlChars.Quote & "io.h" & ControlChars.Quote & vbLf
                        mainOffcetErrorLine += 1
                    ElseIf LCase(fields) = "ultrasonicsensor" Then
                        mainh += "#include " & ControlChars.Quote & "ultrasonic.h" & ControlChars.Quote & vbLf
                        mainOffcetErrorLine += 1
                    ElseIf LCase(fields) = "i2cservo" Then
                        mainh += "#include " & ControlChars.Quote & "i2c_servo.h" & ControlChars.Quote & vbLf
                        mainOffcetErrorLine += 1
                    ElseIf LCase(fields) = "psx" Then
                        mainh += "#include " & ControlChars.Quote & "psx.h" & ControlChars.Quote & vbLf & "#include <stdbool.h>" & vbLf
                        externGlobalArray += "extern volatile unsigned char LJOYX,LJOYY,RJOYX,RJOYY;" & vbLf & _
                            "extern volatile bool PSX_L1,PSX_R1,PSX_L2,PSX_R2,PSX_SL,PSX_ST,PSX_JL,PSX_JR;" & vbLf & _
                            "extern volatile bool PSX_UP,PSX_DN,PSX_LF,PSX_RG,PSX_A,PSX_O,PSX_X,PSX_D;" & vbLf
                        mainOffcetErrorLine += 5
                    ElseIf LCase(fields) = "servo1" Or LCase(fields) = "servo2" Or LCase(fields) = "servo3" Or LCase(fields) = "servo4" Then
                        mainh += "#include " & ControlChars.Quote & LCase(fields) & ".h" & ControlChars.Quote & vbLf
                        ' Listing two servos appends these extern lines twice, and the offset
                        ' counts both copies.
                        externGlobalArray += "extern volatile unsigned char SERVOSPEED[TOTALS],SERVOMIN[TOTALS],SERVOMAX[TOTALS];" & vbLf & _
                            "extern volatile int SERVOCURRNET[TOTALS],SERVO[TOTALS];" & vbLf
                        mainOffcetErrorLine += 3
                    Else
                        mainh += "#include " & ControlChars.Quote & LCase(fields) & ".h" & ControlChars.Quote & vbLf
                        mainOffcetErrorLine += 1
                    End If
                    Dim rtbc As String
                    Dim rtbh As String
                    rtbc = ""
                    rtbh = ""
                    ' Picks the module's C and header text and adds its .c name to the makefile's
                    ' source list. A name with no case here still gets an include line above and
                    ' empty .o and .h files below, but no entry in MkIncCFiles.
                    Select Case LCase(fields)
                        Case Is = "uart"
                            rtbc = rtbUartC.Text
                            rtbh = rtbUartH.Text
                            MkIncCFiles = MkIncCFiles & LCase(fields) & ".c "
                        Case Is = "remote"
                            rtbc = rtbRemoteC.Text
                            rtbh = rtbRemoteH.Text
                            MkIncCFiles = MkIncCFiles & LCase(fields) & ".c "
                        Case Is = "adc"
                            rtbc = rtbAdcC.Text
                            rtbh = rtbAdcH.Text
                            MkIncCFiles = MkIncCFiles & LCase(fields) & ".c "
                        Case Is = "lcd"
                            rtbc = rtbLcdC.Text
                            rtbh = rtbLcdH.Text
                            MkIncCFiles = MkIncCFiles & LCase(fields) & ".c "
                        Case Is = "psx"
                            rtbc = rtbPsxC.Text
                            rtbh = rtbPsxH.Text
                            MkIncCFiles = MkIncCFiles & LCase(fields) & ".c "

                        Case Is = "motor1"
                            rtbc = rtbMotor1C.Text
                            rtbh = rtbMotor1H.Text
                            MkIncCFiles = MkIncCFiles & LCase(fields) & ".c "

                        Case Is = "motor2"
                            rtbc = rtbMotor2C.Text
                            rtbh = rtbMotor2H.Text
                            MkIncCFiles = MkIncCFiles & LCase(fields) & ".c "

                        Case Is = "motor3"
                            rtbc = rtbMotor3C.Text
                            rtbh = rtbMotor3H.Text
                            MkIncCFiles = MkIncCFiles & LCase(fields) & ".c "

                        Case Is = "motor4"
                            rtbc = rtbMotor4C.Text
                            rtbh = rtbMotor4H.Text
                            MkIncCFiles = MkIncCFiles & LCase(fields) & ".c "

                        Case Is = "stepper1"
                            rtbc = rtbStepper1C.Text
                            rtbh = rtbStepper1H.Text
                            MkIncCFiles = MkIncCFiles & LCase(fields) & ".c "

                        Case Is = "stepper2"
                            rtbc = rtbStepper2C.Text
                            rtbh = rtbStepper2H.Text
                            MkIncCFiles = MkIncCFiles & LCase(fields) & ".c "

                        Case Is = "servo1"
                            rtbc = rtbServo1C.Text
                            rtbh = rtbServo1H.Text
                            MkIncCFiles = MkIncCFiles & LCase(fields) & ".c "
                        Case Is = "servo2"
                            rtbc = rtbServo2C.Text
                            rtbh = rtbServo2H.Text
                            MkIncCFiles = MkIncCFiles & LCase(fields) & ".c "
                        Case Is = "servo3"
                            rtbc = rtbServo3C.Text
                            rtbh = rtbServo3H.Text
                            MkIncCFiles = MkIncCFiles & LCase(fields) & ".c "
                        Case Is = "servo4"
                            rtbc = rtbServo4C.Text
                            rtbh = rtbServo4H.Text
                            MkIncCFiles = MkIncCFiles & LCase(fields) & ".c "

                        Case Is = "sharp"
                            rtbc = rtbSharpC.Text
                            rtbh = rtbSharpH.Text
                            MkIncCFiles = MkIncCFiles & LCase(fields) & ".c "
                        Case Is = "i2c"
                            rtbc = rtbI2CC.Text
                            rtbh = rtbI2CH.Text
                            MkIncCFiles = MkIncCFiles & LCase(fields) & ".c "
                        Case Is = "i2c_slave"
                            rtbc = rtbI2C_SlaveC.Text
                            rtbh = rtbI2C_SlaveH.Text
                            MkIncCFiles = MkIncCFiles & LCase(fields) & ".c "
                        Case Is = "i2cservo"
                            rtbc = rtbI2CServoC.Text
                            rtbh = rtbI2CServoH.Text
                            MkIncCFiles = MkIncCFiles & "i2c_servo.c "
                        Case Is = "ioa"
                            rtbc = rtbIOAC.Text
                            rtbh = rtbIOAH.Text
                            MkIncCFiles = MkIncCFiles & "io.c "
                        Case Is = "ultrasonicsensor"
                            rtbc = rtbUltraSonicC.Text
                            rtbh = rtbUltraSonicH.Text
                            MkIncCFiles = MkIncCFiles & "ultrasonic.c "
                    End Select
                    ' Files are named to match the include lines above, so ioa is written as io.o
                    ' and io.h rather than under its row name.
                    If LCase(fields) = "ioa" Then
                        SaveBinDataToFile(rtbc, CompilePath & "\io.o", "")
                        SaveBinDataToFile(rtbh, CompilePath & "\io.h", "")
                    ElseIf LCase(fields) = "ultrasonicsensor" Then
                        SaveBinDataToFile(rtbc, CompilePath & "\ultrasonic.o", "")
                        SaveBinDataToFile(rtbh, CompilePath & "\ultrasonic.h", "")
                    ElseIf LCase(fields) = "i2cservo" Then
                        SaveBinDataToFile(rtbc, CompilePath & "\i2c_servo.o", "")
                        SaveBinDataToFile(rtbh, CompilePath & "\i2c_servo.h", "")
                    Else
                        SaveBinDataToFile(rtbc, CompilePath & "\" & LCase(fields) & ".o", "")
                        SaveBinDataToFile(rtbh, CompilePath & "\" & LCase(fields) & ".h", "")
                    End If
                End If
            Next
        End With

        '-------------------------------------------------------------------------------------
        rtbMakeFile.Text = rtbMakeP1.Text & MkIncCFiles & rtbMakeP2.Text
        ' The makefile is the fixed first and second parts around the space-separated source list,
        ' for example "uart.c psx.c " with its trailing space; rtbMakeFile shows exactly what is
        ' written.
        SaveTextToFile(rtbMakeFile.Text, CompilePath & "\makefile", "")

        Dim tmp() As String
        ' main.c is the include lines, then the extern lines, then the code from the child control
        ' at CodeTextBoxItemIndex, followed by a line break.
        MainaddedText = mainh & externGlobalArray & ActiveMdiChild.Controls(CodeTextBoxItemIndex).Text & vbCrLf

        'Im appending newline char at the end of userdefined code 
        'to avoid extra text at end in makefile because of userfile
        tmp = MainaddedText.Split(vbLf)
        Dim ok As Boolean
        ok = False
        Try
            Dim codeFile As New StreamWriter(CompilePath & "\main.c")
            ' MainaddedText ends in a line feed, so the last piece of the split is empty and
            ' stopping one short loses no text; pieces from CRLF text keep their carriage return,
            ' and WriteLine adds its own line ending.
            For lineIndex As Integer = 0 To UBound(tmp) - 1
                codeFile.WriteLine(tmp(lineIndex))
            Next
            codeFile.Close()
            ok = True
        Catch ex As Exception
            MsgBox("Error Compiling the file" & ex.Message)
        End Try
        ' make would build the main.c left from before, so the compile stops here.
        If Not ok Then Exit Sub

        ' These paths are relative, so the check uses the process's current directory rather than
        ' CompilePath, and an existing qubot.o is never overwritten.
        If File.Exists("qubot.1") = True And File.Exists("qubot.o") = False Then
            File.Copy("qubot.1", "qubot.o")
        End If

        Dim fileContents As String
        ' The batch file changes into CompilePath and sends make's standard error into output.txt,
        ' which the parsing below reads; standard output is not captured.
        fileContents = "cd " & ControlChars.Quote & CompilePath & ControlChars.Quote & Environment.NewLine
        fileContents = fileContents & "make all 2> output.txt" & Environment.NewLine
        SaveTextToFile(fileContents, CompilePath & "\runCompile.bat", "")

        Dim Psi As New System.Diagnostics.ProcessStartInfo(CompilePath & "\runCompile.bat")
        ' Where the OS is not Windows, sh runs the batch file's commands.
        If Environment.OSVersion.Platform = PlatformID.Unix Then Psi = New System.Diagnostics.ProcessStartInfo("sh", "runCompile.bat")
        Psi.CreateNoWindow = True
        Psi.WindowStyle = ProcessWindowStyle.Hidden
        Psi.WorkingDirectory = CompilePath
        Dim BuildProcess As New System.Diagnostics.Process
        BuildProcess.StartInfo = Psi
        BuildProcess.Start()
        ' The build must finish before output.txt is read.
        BuildProcess.WaitForExit()
        BuildProcess.Close()
        ' Polls until output.txt exists and checkBuildFailOrSuccess returns True; an exception
        ' during a check is ignored and the check is repeated.
        While (1)
            Try
                If File.Exists(CompilePath & "\output.txt") Then
                    If checkBuildFailOrSuccess() Then
                        Exit While
                    End If
                End If
            Catch exp As Exception

            End Try
        End While
        Dim arrText() As String
        arrText = File.ReadAllLines(CompilePath & "\output.txt")
        ' Clearing removes the wait message, so row i, which starts at 0, lines up with each row
        ' added below.
        dgrid.Rows.Clear()
        Dim CompilerLines As Integer
        For CompilerLines = 0 To UBound(arrText)
            Dim OutputLine As String
            OutputLine = arrText(CompilerLines)
            ' warning is tested first, so a line containing both words is listed as a warning and
            ' does not clear ErrorOrsuccess.
            If OutputLine.Contains("warning") = True Then
                dgrid.Rows.Add()
                OutputLine = OutputLine.Replace("main.c:", "QuickC - ")
                Dim pos, lineposition As Integer
                pos = InStr(OutputLine, ":")
                ' Only a message that begins with "main.c:" gets the user's line number; one from
                ' another file, such as "lcd.h:3: error: x", is listed as it is. After the replace
                ' the line number starts at character 9, the space that ends "QuickC - ". For
                ' "main.c:12: error: x" with an offset of 8, pos is 12, Val(" 12") gives 12, and the
                ' row reads "QuickC - 4 error: x".
                If OutputLine.StartsWith("QuickC - ") Then
                    lineposition = Val(Mid(OutputLine, 9, pos - 9))
                    OutputLine = Mid(OutputLine, 1, 9) & (lineposition - mainOffcetErrorLine) & Mid(OutputLine, pos + 1)
                End If
                dgrid.Rows(i).Cells(0).Value = OutputLine
                i += 1
            ElseIf OutputLine.Contains("error") Then
                dgrid.Rows.Add()
                OutputLine = OutputLine.Replace("main.c:", "QuickC - ")
                Dim pos, lineposition As Integer
                pos = InStr(OutputLine, ":")
                If OutputLine.StartsWith("QuickC - ") Then
                    lineposition = Val(Mid(OutputLine, 9, pos - 9))
                    OutputLine = Mid(OutputLine, 1, 9) & (lineposition - mainOffcetErrorLine) & Mid(OutputLine, pos + 1)
                End If
                dgrid.Rows(i).Cells(0).Value = OutputLine
                i += 1
                ErrorOrsuccess = False
            ElseIf OutputLine.Contains("Error") Then
                ErrorOrsuccess = False
            End If
        Next CompilerLines
        dgrid.Columns.Item(0).HeaderText = "Output"

        If File.Exists(CompilePath & "\output.txt") Then
            ShredFile(CompilePath & "\output.txt")
        End If

        ' Success is decided here: ErrorOrsuccess becomes True whenever make left a main.obj,
        ' whatever the parsing above set. Its bytes are read whole into Mainhex and the file is
        ' removed, so the next build cannot find a stale copy.
        If File.Exists(CompilePath & "\main.obj") Then
            Dim fs As FileInfo
            fs = New FileInfo(CompilePath & "\main.obj")
            Dim NumBytes As Long = fs.Length()
            Dim fStream As FileStream = New FileStream(CompilePath & "\main.obj", FileMode.Open, FileAccess.Read)
            Dim br As BinaryReader = New BinaryReader(fStream)
            Mainhex = br.ReadBytes(NumBytes)
            br.Close()
            fStream.Close()
            ShredFile(CompilePath & "\main.obj")
            ErrorOrsuccess = True
        End If
        ' After the parsing loop, i equals the number of rows added, so the summary goes into the
        ' new last row.
        If ErrorOrsuccess Then
            dgrid.Rows.Add()
            dgrid.Rows.Item(i).Cells(0).Value = "Compile Successful, Total flash size : " & Mainhex.Length & " Bytes"
            txtMsg.Text = "Compile Successful - " & Mainhex.Length & " Bytes"
            txtMsg.Refresh()
            ' This is the value cmdProgram_Click tests against its lower and upper limits.
            BootLoadSize = Mainhex.Length
            ' With toolsProgram checked, a successful build goes straight on to programming;
            ' otherwise tmrMsg is restarted.
            If toolsProgram.Checked Then
                cmdProgram_Click(Nothing, Nothing)
            Else
                tmrMsg.Enabled = True
            End If
        Else
            MsgBox("There are errors in code, solve them first to program the files")
        End If
    End Sub

End Class
