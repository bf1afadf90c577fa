' Handles the build and download work of the main window. After a compile, it reads output.txt in
' CompilePath to decide success or failure, then overwrites and renames the generated sources,
' objects and scripts there. It unpacks colon-separated module texts into per-module text boxes.
' It sends a loaded image to the board over the serial control CM1: ProgramMCU walks the image
' page by page and passes every byte through Encode, which works on the shared fields DataBits,
' KeyBits, Part1 and Part2, so callers set DataBits (and KeyBits) before each Encode call.
' CM1_OnComm starts programming when the board answers while tmrRhinoDetect runs, tmrPortClose
' closes the port afterwards, and tmrMsg clears txtMsg a while after its last change.
Imports System
Imports System.IO
Imports System.IO.Ports
Imports System.Text
Imports Microsoft.VisualBasic

Partial Public Class mdiMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For each module name it handles that module's .h and .o in CompilePath, then a fixed set of
    ''' build products such as the main outputs, the makefile and the batch script. Files go through
    ''' ShredFile, so they are overwritten and renamed rather than removed, and missing files are
    ''' skipped; only the .dep folder is really deleted. The result is an empty string.
    ''' </summary>
    Private Function deleteCompileFiles(ByVal files() As String)
        ' A name such as "motor1" maps to CompilePath\motor1.h and CompilePath\motor1.o.
        For Each fName In files
            If (System.IO.File.Exists(CompilePath + "\" + fName + ".h")) Then
                ShredFile(CompilePath + "\" + fName + ".h")
            End If
            If (System.IO.File.Exists(CompilePath + "\" + fName + ".o")) Then
                ShredFile(CompilePath + "\" + fName + ".o")
            End If

        Next

        If (System.IO.File.Exists(CompilePath + "\init.o")) Then
            ShredFile(CompilePath + "\init.o")
        End If
        If (System.IO.File.Exists(CompilePath + "\init.h")) Then
            ShredFile(CompilePath + "\init.h")
        End If

        If (System.IO.File.Exists(CompilePath + "\main.c")) Then
            ShredFile(CompilePath + "\main.c")
        End If
        If (System.IO.File.Exists(CompilePath + "\main.cof")) Then
            ShredFile(CompilePath + "\main.cof")
        End If
        If (System.IO.File.Exists(CompilePath + "\main.eep")) Then
            ShredFile(CompilePath + "\main.eep")
        End If
        If (System.IO.File.Exists(CompilePath + "\main.h")) Then
            ShredFile(CompilePath + "\main.h")
        End If
        If (System.IO.File.Exists(CompilePath + "\main.lss")) Then
            ShredFile(CompilePath + "\main.lss")
        End If
        If (System.IO.File.Exists(CompilePath + "\main.map")) Then
            ShredFile(CompilePath + "\main.map")
        End If
        If (System.IO.File.Exists(CompilePath + "\main.sym")) Then
            ShredFile(CompilePath + "\main.sym")
        End If
        If (System.IO.File.Exists(CompilePath + "\qubot.h")) Then
            ShredFile(CompilePath + "\qubot.h")
        End If
        If (System.IO.File.Exists(CompilePath + "\makefile")) Then
            ShredFile(CompilePath + "\makefile")
        End If
        If (System.IO.File.Exists(CompilePath + "\qubot.o")) Then
            ShredFile(CompilePath + "\qubot.o")
        End If
        If (System.IO.File.Exists(CompilePath + "\main.o")) Then
            ShredFile(CompilePath + "\main.o")
        End If
        If (System.IO.File.Exists(CompilePath + "\main.elf")) Then
            ShredFile(CompilePath + "\main.elf")
        End If
        If (System.IO.File.Exists(CompilePath + "\main.lst")) Then
            ShredFile(CompilePath + "\main.lst")
        End If
        If (System.IO.File.Exists(CompilePath + "\i2c_servo.o")) Then
            ShredFile(CompilePath + "\i2c_servo.o")
        End If
        If (System.IO.File.Exists(CompilePath + "\i2c_servo.h")) Then
            ShredFile(CompilePath + "\i2c_servo.h")
        End If

        If (System.IO.File.Exists(CompilePath + "\io.h")) Then
            ShredFile(CompilePath + "\io.h")
        End If
        If (System.IO.File.Exists(CompilePath + "\io.o")) Then
            ShredFile(CompilePath + "\io.o")
        End If

        If (System.IO.File.Exists(CompilePath + "\ultrasonic.h")) Then
            ShredFile(CompilePath + "\ultrasonic.h")
        End If
        If (System.IO.File.Exists(CompilePath + "\ultrasonic.o")) Then
            ShredFile(CompilePath + "\ultrasonic.o")
        End If

        If (System.IO.File.Exists(CompilePath + "\runCompile.bat")) Then
            ShredFile(CompilePath + "\runCompile.bat")
        End If

        ' Directory.Delete with True removes the folder and everything in it; the loop then calls
        ' Delay(10) until the folder no longer exists, so the method returns only after it is
        ' gone.
        If (System.IO.Directory.Exists(CompilePath + "\.dep")) Then
            If (System.IO.Directory.Exists(CompilePath + "\.dep")) Then
                System.IO.Directory.Delete(CompilePath + "\.dep", True)
            End If
            Do While (System.IO.Directory.Exists(CompilePath + "\.dep"))
                Delay(10)
            Loop
        End If


        Return ""
    End Function

    ''' <summary>
    ''' Returns True for a failed build and False for a good one, or when no output.txt exists. A
    ''' build fails if output.txt contains "Error" or if main.c is absent. Whenever output.txt
    ''' exists, the generated files are shredded before returning on every path; without it nothing
    ''' is cleaned up.
    ''' </summary>
    Private Function checkBuildFailOrSuccess() As Boolean
        If (System.IO.File.Exists(CompilePath + "\output.txt")) Then
            Dim str As String
            Dim files() As String
            str = System.IO.File.ReadAllText(CompilePath + "\output.txt")
            ' These are module base names in CompilePath; deleteCompileFiles adds .h and .o to
            ' each.
            files = "init,uart,remote,adc,lcd,psx,motor1,motor2,motor3,motor4,stepper1,stepper2,servo1,servo2,servo3,servo4,Sharp,UltrasonicSensor,ioa,i2c,i2cservo,i2c_slave".Split(",")
            ' Contains is case-sensitive, so only "Error" with a capital E counts here; text with
            ' just "error" falls through to the main.c check.
            If (str.Contains("Error")) Then
                deleteCompileFiles(files)
                Return True
            ElseIf (System.IO.File.Exists(CompilePath + "\main.c")) Then
                deleteCompileFiles(files)
                Return False
            Else
                deleteCompileFiles(files)
                Return True
            End If
        Else
            Return False
        End If

    End Function


    ''' <summary>
    ''' Writes content to fileName through a BinaryWriter string, so a reader needs the matching
    ''' length-prefixed read to get the text back.
    ''' </summary>
    Private Sub WriteFile(ByVal fileName As String, ByVal content As String)
        Dim X As System.IO.BinaryWriter
        ' Create truncates an older, longer file. BinaryWriter writes the string with a length
        ' prefix, not as plain text.
        Dim S As New System.IO.FileStream(fileName, System.IO.FileMode.Create)
        X = New System.IO.BinaryWriter(S)
        X.Write(content)
        X.Close()
        S.Close()
    End Sub

    ''' <summary>
    ''' Reads the whole file as text with StreamReader's default encoding detection. On any
    ''' exception, such as a missing file, the message goes to ErrInfo, which is ByRef so the caller
    ''' sees it, and the result is an empty string; an empty file and a failed read look alike
    ''' unless ErrInfo is checked.
    ''' </summary>
    Function GetFileContents(ByVal FullPath As String, _
                         Optional ByRef ErrInfo As String = "") As String

        Dim strContents As String
        Dim objReader As StreamReader
        Try

            objReader = New StreamReader(FullPath)
            strContents = objReader.ReadToEnd()
            objReader.Close()
            Return strContents
        Catch Ex As Exception
            ErrInfo = Ex.Message
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Writes strData to FullPath with StreamWriter, replacing any existing file, and returns True
    ''' on success or False on any exception.
    ''' </summary>
    Function SaveTextToFile(ByVal strData As String, _
                            ByVal FullPath As String, _
                            Optional ByVal ErrInfo As String = "") As Boolean
        Dim bAns As Boolean = False
        Dim objWriter As StreamWriter
        Try
            objWriter = New StreamWriter(FullPath)
            objWriter.Write(strData)
            objWriter.Close()
            bAns = True
        Catch Ex As Exception
            bAns = False
            ErrInfo = Ex.Message
        End Try
        Return bAns
    End Function


    ''' <summary>
    ''' Turns a comma list of offset numbers into raw bytes and writes them to a new file.
    ''' FileMode.CreateNew makes the call return False if FullPath already exists, so an old file
    ''' has to be removed first. A list longer than the buffer throws on indexing and also returns
    ''' False.
    ''' </summary>
    Public Function SaveBinDataToFile(ByVal strData As String, _
                            ByVal FullPath As String, _
                            Optional ByVal ErrInfo As String = "") As Boolean
        Dim bAns As Boolean = False
        Dim objWriter As BinaryWriter
        Dim fs As FileStream = Nothing
        Try
            Dim lines() As String = strData.Split(",")

            fs = New FileStream(FullPath, FileMode.CreateNew)
            ' FileData(25600) has indices 0 to 25600; the ReDim after the loop trims it to exactly
            ' FieldCount bytes, so "97,98" gives a two-byte file.
            Dim FileData(25600) As Byte
            Dim FieldCount As Integer
            FieldCount = 0
            For Each strline In lines
                ' Each comma field is a byte value offset by 32, so "97,64" gives bytes 65 and 32.
                ' A field below 32 or above 287 overflows the Byte conversion and the function
                ' returns False, leaving the file it created empty. Empty input is one field of 0,
                ' so it fails the same way.
                FileData(FieldCount) = CType((Val(strline) - 32), Byte)
                FieldCount = FieldCount + 1
            Next
            ReDim Preserve FileData(FieldCount - 1)

            objWriter = New BinaryWriter(fs)
            objWriter.Write(FileData)
            objWriter.Close()
            fs.Close()
            bAns = True
        Catch Ex As Exception
            ' Closing here releases the handle even when conversion fails after the file was
            ' created.
            If fs IsNot Nothing Then fs.Close()
            bAns = False
            ErrInfo = Ex.Message
        End Try
        Return bAns
    End Function


    ''' <summary>
    ''' Uses the same offset of 32 as SaveBinDataToFile but returns characters instead of writing a
    ''' file: "97,64" gives "A" followed by a space. If a conversion throws, the text built up to
    ''' that field is returned.
    ''' </summary>
    Public Function ConBinDataToFile(ByVal strData As String, _
                            Optional ByVal ErrInfo As String = "") As String
        Dim output As String
        output = ""
        Try
            Dim lines() As String = strData.Split(",")
            For Each strline In lines
                ' Val turns a non-numeric field into 0, and Chr interprets codes from 128 up
                ' through the current ANSI code page.
                output = output + Chr(Val(strline) - 32)
            Next
        Catch Ex As Exception
            ErrInfo = Ex.Message
        End Try
        Return output
    End Function


    ''' <summary>
    ''' Parses the comma list in rtbRandomNumbers into the shared RandNumber byte array, then
    ''' empties the box. ProgramMCU reads RandNumber(ByteNumber) as its key bytes.
    ''' </summary>
    Public Sub FillArrayWithRandomNums()
        Dim i As Integer
        Dim strLine As String
        Dim lines() As String
        Dim data As String
        data = rtbRandomNumbers.Text
        lines = data.Split(",")
        i = 0
        ReDim RandNumber(16384)
        For Each strline In lines
            ' CByte throws for a value that rounds outside 0 to 255, and Val turns a non-numeric
            ' field into 0.
            RandNumber(i) = CByte(Val(strline))
            ' When index 16384 is reached the loop stops without incrementing i, so the ReDim
            ' below keeps indices 0 to 16383 and at most 16384 values survive. With "1,2,3", i
            ' ends at 3 and indices 0 to 2 remain.
            If (i >= 16384) Then
                Exit For
            End If
            i = i + 1
        Next
        ReDim Preserve RandNumber(i - 1)
        rtbRandomNumbers.Text = ""
    End Sub

    ''' <summary>
    ''' Menu Save and toolbar Save share one handler.
    ''' </summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click

        SaveToolStripButton_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Passes a select-all request to the active child by writing a command word into its control
    ''' at CommandTransferTBIndex, the same channel the error grid uses for "Error".
    ''' </summary>
    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        If ActiveMdiChild Is Nothing Then Exit Sub
        ActiveMdiChild.Controls(CommandTransferTBIndex).Text = "SelectAll"

    End Sub


    ''' <summary>
    ''' Find and Replace work on the editor of the ChildForm field; ActiveMdiChild is only checked
    ''' for presence.
    ''' </summary>
    Private Sub FindToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindToolStripMenuItem.Click
        If ActiveMdiChild Is Nothing Then Exit Sub
        ChildForm.rtbMain.FindReplace.ShowFind()
    End Sub

    Private Sub ReplaceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReplaceToolStripMenuItem.Click
        If ActiveMdiChild Is Nothing Then Exit Sub
        ChildForm.rtbMain.FindReplace.ShowReplace()
    End Sub

    ''' <summary>
    ''' Builds the config name from the window title by keeping everything up to and including the
    ''' first dot and adding "conf", so "robot.c" gives "robot.conf". A title without a dot gives
    ''' just "conf", because InStr returns 0 and Mid then takes no characters. The wizard is shown
    ''' modally.
    ''' </summary>
    Private Sub ConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigurationToolStripMenuItem.Click
        If ActiveMdiChild Is Nothing Then Exit Sub
        configFileName = ActiveMdiChild.Text
        configFileName = Mid(configFileName, 1, InStr(configFileName, "."))
        configFileName = configFileName + "conf"
        Dim objfrmWizard As New frmWizard()
        objfrmWizard.configFile = configFileName

        objfrmWizard.ShowDialog()
    End Sub




    ''' <summary>
    ''' Sets the side panel to about a third of the window width and the bottom panel to about a
    ''' sixth of its height, capped at 290 and 175 pixels. It then fits the tree and grid to their
    ''' panels and places the progress bar and message box on the toolbar row, right of the side
    ''' panel. An 870-pixel width gives Int(255.9) = 255; at 1200 the result would be 352, so it is
    ''' capped to 290.
    ''' </summary>
    Private Sub mdiMain_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim MaxWidth, MaxHeight As Integer

        MaxWidth = Int(Me.Width / 3.4)
        MaxHeight = Int(Me.Height / 6.2)

        If MaxWidth > 290 Then
            MaxWidth = 290
        End If

        If MaxHeight > 175 Then
            MaxHeight = 175
        End If

        Panel1.Width = MaxWidth
        Panel2.Height = MaxHeight
        tree.Width = Panel1.Width
        tree.Height = Panel1.Height
        dgrid.Height = Panel2.Height
        dgrid.Width = Panel2.Width
        prgProgram.Top = ToolStrip.Top
        prgProgram.Height = ToolStrip.Height - 1
        prgProgram.Left = MaxWidth

        txtMsg.Top = ToolStrip.Top
        ' txtMsg follows the progress bar with a 10-pixel gap.
        txtMsg.Left = MaxWidth + prgProgram.Width + 10
    End Sub

    ''' <summary>
    ''' For an existing file it writes a fixed text header from the start, then one filler byte per
    ''' original byte, because OpenWrite does not truncate. The file ends longer than before by the
    ''' header's length. The file is then renamed to FilePrefix plus FileCounter in CompilePath. A
    ''' missing file is left alone.
    ''' </summary>
    Function ShredFile(ByVal filePath As String) As Boolean
        If (System.IO.File.Exists(filePath)) Then
            ' Overwrites is fixed at 1, so the branch below runs for every existing file;
            ' MovesData is the filler byte value.
            Const Overwrites = 1
            Const MovesData = 200
            Dim octetsPerFile As Long
            octetsPerFile = FileLen(filePath)
            If Overwrites > 0 Then
                Dim stream As IO.FileStream
                stream = IO.File.OpenWrite(filePath)
                Dim bytes() As Byte = New UTF8Encoding(True).GetBytes("Quick C Temporary File.")
                stream.Write(bytes, 0, bytes.Length)
                For blk As Long = 1 To octetsPerFile
                    stream.WriteByte(MovesData)
                Next
                stream.Close()
                ' The rename frees the original name for the next build. FileCounter keeps the new
                ' names distinct, and File.Move throws if the target name already exists.
                System.IO.File.Move(filePath, CompilePath + "\" + FilePrefix + CStr(FileCounter))
                FileCounter = FileCounter + 1
            End If
        End If
    End Function

    ''' <summary>
    ''' Unpacks two colon-separated bundles by position in a fixed module order, adc first and
    ''' ultrasonic last: rtbAllOFiles feeds the module source boxes and rtbAllHFiles the matching
    ''' header boxes. Fields past the 22nd are ignored, and with fewer fields the remaining boxes
    ''' keep their old text. A module text containing a colon shifts every later field by one.
    ''' Finally, the two makefile parts are decoded in place.
    ''' </summary>
    Private Sub SplitandLoadFiles()
        Dim i As Integer
        Dim strLine As String
        Dim lines() As String
        Dim data As String

        data = rtbAllOFiles.Text
        lines = data.Split(":")
        i = 0
        For Each strline In lines
            i = i + 1
            Select Case (i)
                Case 1
                    rtbAdcC.Text = strline
                Case 2
                    rtbI2CC.Text = strline
                Case 3
                    rtbI2CServoC.Text = strline
                Case 4
                    rtbI2C_SlaveC.Text = strline
                Case 5
                    rtbInitC.Text = strline
                Case 6
                    rtbIOAC.Text = strline
                Case 7
                    rtbLcdC.Text = strline
                Case 8
                    rtbMotor1C.Text = strline
                Case 9
                    rtbMotor2C.Text = strline
                Case 10
                    rtbMotor3C.Text = strline
                Case 11
                    rtbMotor4C.Text = strline
                Case 12
                    rtbPsxC.Text = strline
                Case 13
                    rtbRemoteC.Text = strline
                Case 14
                    rtbServo1C.Text = strline
                Case 15
                    rtbServo2C.Text = strline
                Case 16
                    rtbServo3C.Text = strline
                Case 17
                    rtbServo4C.Text = strline
                Case 18
                    rtbSharpC.Text = strline
                Case 19
                    rtbStepper1C.Text = strline
                Case 20
                    rtbStepper2C.Text = strline
                Case 21
                    rtbUartC.Text = strline
                Case 22
                    rtbUltraSonicC.Text = strline
            End Select
            ' Split returns at least one field, so this runs and the bundle box ends empty; lines
            ' already holds the split, so clearing inside the loop does not change it.
            rtbAllOFiles.Text = ""
        Next


        data = rtbAllHFiles.Text
        lines = data.Split(":")
        i = 0
        For Each strline In lines
            i = i + 1
            Select Case (i)
                Case 1
                    rtbAdcH.Text = strline
                Case 2
                    rtbI2CH.Text = strline
                Case 3
                    rtbI2CServoH.Text = strline
                Case 4
                    rtbI2C_SlaveH.Text = strline
                Case 5
                    rtbInitH.Text = strline
                Case 6
                    rtbIOAH.Text = strline
                Case 7
                    rtbLcdH.Text = strline
                Case 8
                    rtbMotor1H.Text = strline
                Case 9
                    rtbMotor2H.Text = strline
                Case 10
                    rtbMotor3H.Text = strline
                Case 11
                    rtbMotor4H.Text = strline
                Case 12
                    rtbPsxH.Text = strline
                Case 13
                    rtbRemoteH.Text = strline
                Case 14
                    rtbServo1H.Text = strline
                Case 15
                    rtbServo2H.Text = strline
                Case 16
                    rtbServo3H.Text = strline
                Case 17
                    rtbServo4H.Text = strline
                Case 18
                    rtbSharpH.Text = strline
                Case 19
                    rtbStepper1H.Text = strline
                Case 20
                    rtbStepper2H.Text = strline
                Case 21
                    rtbUartH.Text = strline
                Case 22
                    rtbUltraSonicH.Text = strline
            End Select
            rtbAllHFiles.Text = ""
        Next
        ' Decoding replaces the offset number lists with text, so this must run once per load of
        ' those boxes.
        rtbMakeP1.Text = ConBinDataToFile(rtbMakeP1.Text)
        rtbMakeP2.Text = ConBinDataToFile(rtbMakeP2.Text)
    End Sub

    ''' <summary>
    ''' Takes the line number from the clicked message, from its 9th character up to the first
    ''' colon, and sends the "Error" command to the active child when the number is positive. "Line
    ''' No 42: x" yields 42. Any runtime error, such as a message with no colon before position 9
    ''' (Mid gets a negative length), no current cell or no active child, jumps to ErrExit and does
    ''' nothing.
    ''' </summary>
    Private Sub dgrid_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgrid.CellDoubleClick
        On Error GoTo ErrExit
        'Determine line from grid
        Dim errTxt As String

        errTxt = dgrid.CurrentCell.FormattedValue.ToString()

        ErrLineNo = Val(Mid(errTxt, 9, InStr(errTxt, ":") - 9))
        If (ErrLineNo > 0) Then
            ActiveMdiChild.Controls(CommandTransferTBIndex).Text = "Error"
        End If
ErrExit:
    End Sub
    ''' <summary>
    ''' Only "Program" is handled; EventMsg is cleared before ProgramMCU runs so the same request is
    ''' not acted on twice.
    ''' </summary>
    Sub Main_Events()
        If EventMsg = "Program" Then
            EventMsg = ""
            ProgramMCU()
        End If

    End Sub
    ''' <summary>
    ''' Sends one byte as two scrambled bytes. DataBits holds the data bits and KeyBits the key
    ''' bits, each left-padded to 8 digits. KeyBits is not reset here, so a call that sets only
    ''' DataBits reuses the key from the previous call.
    ''' </summary>
    Sub Encode()
        ' DataBits is a string of binary digits, left-padded to eight, so "101" becomes
        ' "00000101". A string longer than eight is left as is, and only its first eight digits
        ' are used below.
        If DataBits = "" Then DataBits = "0"
        If Len(DataBits) = 1 Then
            DataBits = "0000000" & DataBits
        ElseIf Len(DataBits) = 2 Then
            DataBits = "000000" & DataBits
        ElseIf Len(DataBits) = 3 Then
            DataBits = "00000" & DataBits
        ElseIf Len(DataBits) = 4 Then
            DataBits = "0000" & DataBits
        ElseIf Len(DataBits) = 5 Then
            DataBits = "000" & DataBits
        ElseIf Len(DataBits) = 6 Then
            DataBits = "00" & DataBits
        ElseIf Len(DataBits) = 7 Then
            DataBits = "0" & DataBits
        ElseIf Len(DataBits) = 0 Then
            DataBits = "00000000"
        End If
        DataBit7 = Mid(DataBits, 1, 1)
        DataBit6 = Mid(DataBits, 2, 1)
        DataBit5 = Mid(DataBits, 3, 1)
        DataBit4 = Mid(DataBits, 4, 1)
        DataBit3 = Mid(DataBits, 5, 1)
        DataBit2 = Mid(DataBits, 6, 1)
        DataBit1 = Mid(DataBits, 7, 1)
        DataBit0 = Mid(DataBits, 8, 1)

        ' KeyBits gets the same left padding as DataBits.
        If Len(KeyBits) = 1 Then
            KeyBits = "0000000" & KeyBits
        ElseIf Len(KeyBits) = 2 Then
            KeyBits = "000000" & KeyBits
        ElseIf Len(KeyBits) = 3 Then
            KeyBits = "00000" & KeyBits
        ElseIf Len(KeyBits) = 4 Then
            KeyBits = "0000" & KeyBits
        ElseIf Len(KeyBits) = 5 Then
            KeyBits = "000" & KeyBits
        ElseIf Len(KeyBits) = 6 Then
            KeyBits = "00" & KeyBits
        ElseIf Len(KeyBits) = 7 Then
            KeyBits = "0" & KeyBits
        ElseIf Len(KeyBits) = 0 Then
            KeyBits = "00000000"
        End If
        KeyBit7 = Mid(KeyBits, 1, 1)
        KeyBit6 = Mid(KeyBits, 2, 1)
        KeyBit5 = Mid(KeyBits, 3, 1)
        KeyBit4 = Mid(KeyBits, 4, 1)
        KeyBit3 = Mid(KeyBits, 5, 1)
        KeyBit2 = Mid(KeyBits, 6, 1)
        KeyBit1 = Mid(KeyBits, 7, 1)
        KeyBit0 = Mid(KeyBits, 8, 1)

        ' Each output byte carries four data bits and four key bits in fixed positions. The
        ' receiver must use the same positions, so this line and the Part2 line must change
        ' together.
        DataBits = DataBit7 & KeyBit5 & DataBit1 & DataBit4 & KeyBit0 & KeyBit7 & KeyBit2 & DataBit2
        ' Val reads the eight digits as a decimal number such as 10000001, and that number is
        ' passed to GetBinDecNum; Chr of the result becomes the character written to the port.
        Part1 = Chr(GetBinDecNum(Val(DataBits)))

        DataBits = DataBit0 & KeyBit6 & KeyBit4 & DataBit3 & KeyBit1 & KeyBit3 & DataBit6 & DataBit5
        Part2 = Chr(GetBinDecNum(Val(DataBits)))
        ' The counters below advance whether or not the port is open.
        If CM1.PortOpen Then
            CM1.Output = Part1
            CM1.Output = Part2
        End If

        ' This ctr is a field, not ProgramMCU's loop variable of the same name, which is local
        ' there; it counts two bytes per call.
        ctr = ctr + 2
        SendCounter = SendCounter + 1

    End Sub
    ''' <summary>
    ''' Sends BootLoadSize bytes from Mainhex in 128-byte pages. Each page sends a zero byte and the
    ''' page index, then 128 data bytes each scrambled with a key from RandNumber, then a checksum
    ''' byte, then a pause. ProgState is 2 while sending and is checked after every byte. On
    ''' completion the board is reset and tmrPortClose is armed.
    ''' </summary>
    Sub ProgramMCU()
        ' The detection timer is stopped first so that further input from the board does not start
        ' another run through CM1_OnComm.
        tmrRhinoDetect.Enabled = False

        If (BootLoadSize = 0) Then
            MsgBox("Please open valid HEX or BIN file.", MsgBoxStyle.OkOnly, "Rhino Programmer")
            ProgState = 0
            Return
        End If

        ProgState = 2

        Dim ctr As Long
        Dim ctr2 As Long
        Dim ByteNumber As Long
        ' Pages rounds the size up to whole 128-byte pages: 300 bytes gives Int(2.34) = 2 plus a
        ' remainder of 44, so 3 pages.
        Pages = Int(BootLoadSize / 128)
        If (BootLoadSize Mod 128) > 0 Then
            Pages = Pages + 1
        End If
        txtMsg.Text = "Programming..."
        Dim cc As Double
        ' The pause after each page is Callibrate_Clock() times 25, rounded to Integer when
        ' assigned to cv.
        cc = Callibrate_Clock() * 25
        Dim cv As Integer

        cv = cc
        txtMsg.Refresh()
        prgProgram.Minimum = 0
        prgProgram.Maximum = Pages
        ChkSum1 = 0
        For ctr = 1 To Pages
            ' Each page starts with a zero byte and then the 0-based page index. Both are encoded
            ' with whatever key KeyBits still holds.
            DataBits = "00000000"
            Encode()
            DataBits = GetDecBinStr(ctr - 1)
            Encode()
            For ctr2 = 1 To 128
                ByteNumber = ((ctr - 1) * 128) + ctr2
                ' The last page is padded: positions past BootLoadSize send "0", which Encode pads
                ' to eight zeros. With 300 bytes, page 3 sends bytes 257 to 300 and then 84 zero
                ' bytes.
                If ByteNumber <= BootLoadSize Then
                    ' ByteNumber is 1-based, so Mainhex is read at ByteNumber - 1.
                    DataBits = GetDecBinStr(Mainhex(ByteNumber - 1))
                Else
                    DataBits = "0"
                End If
                ' The key index is ByteNumber, one ahead of the data index, and it runs up to
                ' Pages * 128. RandNumber must therefore hold more entries than that.
                KeyBits = GetDecBinStr(RandNumber(ByteNumber))
                ChkSum1 = ChkSum1 + GetBinDecNum(DataBits)
                Encode()
                ' Returning here skips the reset and the port-close timer.
                If ProgState = 0 Then
                    txtMsg.Text = "Error Occoured, Please try again"
                    txtMsg.Refresh()
                    UpdateDone = False

                    Return
                End If
            Next
            ' The bar lags one page behind the text: after page 1 of 3 the bar is at 0 and the
            ' text reads 33%.
            prgProgram.Value = ctr - 1
            txtMsg.Text = "Programming " & CUInt(ctr * 100 / Pages) & "%"
            txtMsg.Refresh()

            ' The checksum byte is ChkSum1 Mod 256, so a page whose values add up to 300 sends 44;
            ' ChkSum1 is then reset, so each checksum covers one page, padding included.
            DataBits = GetDecBinStr(ChkSum1 Mod 256)
            Encode()
            Delay(cv)
            ChkSum1 = 0
        Next

        ' After the loop ctr is Pages + 1, so this sets the bar to its Maximum.
        prgProgram.Value = ctr - 1
        ' ProgState goes back to 0 only after the reset, and tmrPortClose closes the port on its
        ' next tick.
        ResetFlag = True
        ResetMcu()
        txtMsg.Text = "Program Complete"
        txtMsg.Refresh()
        ErrorCon = False
        ProgState = 0
        tmrPortClose.Enabled = True

    End Sub

    ''' <summary>
    ''' One-shot: disables itself, turns DTR off, then closes CM1.
    ''' </summary>
    Private Sub tmrPortClose_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPortClose.Tick
        tmrPortClose.Enabled = False
        CM1.DTREnable = False
        CM1.PortOpen = False

    End Sub

    ''' <summary>
    ''' Runs once the message has stood unchanged for the timer's interval. Clearing "Program
    ''' Complete" also resets the progress bar. The timer is disabled after the text is cleared,
    ''' because clearing fires txtMsg_TextChanged, which re-arms it.
    ''' </summary>
    Private Sub tmrMsg_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMsg.Tick
        If txtMsg.Text = "Program Complete" Then
            prgProgram.Value = 0
        End If
        txtMsg.Text = ""
        txtMsg.Refresh()
        tmrMsg.Enabled = False
    End Sub

    ''' <summary>
    ''' Fires when the board has not answered before the interval ran out; it stops itself so the
    ''' warning is shown once.
    ''' </summary>
    Private Sub tmrRhinoDetect_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRhinoDetect.Tick
        tmrRhinoDetect.Enabled = False
        txtMsg.Text = "Rhino Not Responging on COM" & CM1.CommPort & " !!!"
        MsgBox("Rhino Board not responding on COM" & CM1.CommPort & vbCrLf + "Make sure no other USB-Serial Device is connected to your PC.", MsgBoxStyle.Critical)
    End Sub

    ''' <summary>
    ''' Only reports whether IsPL2303Available finds the adapter; no port is opened here.
    ''' </summary>
    Private Sub cmdTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTest.Click
        If IsPL2303Available() Then
            txtMsg.Text = "Rhino adapter found"
        Else
            txtMsg.Text = "No Rhino Detected."
        End If
    End Sub

    ''' <summary>
    ''' What the board sends is shown in txtComin. An answer while tmrRhinoDetect waits after the
    ''' reset means the boot loader is ready, so programming starts.
    ''' </summary>
    Private Sub CM1_OnComm(ByVal sender As Object, ByVal e As System.EventArgs) Handles CM1.OnComm
        txtComin.AppendText(CM1.Input)
        ' "Program" goes to RaiseEventInMain, and Main_Events then acts on EventMsg. Since
        ' ProgramMCU turns tmrRhinoDetect off, later input only lands in txtComin.
        If tmrRhinoDetect.Enabled Then
            RaiseEventInMain("Program")
            Main_Events()
        End If
    End Sub

    ''' <summary>
    ''' Turning Enabled off and on restarts the countdown, so the message is cleared one interval
    ''' after its last change.
    ''' </summary>
    Private Sub txtMsg_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMsg.TextChanged
        tmrMsg.Enabled = False
        tmrMsg.Enabled = True
    End Sub

    Private Sub CompileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CompileToolStripMenuItem.Click
        If ActiveMdiChild Is Nothing Then Exit Sub
        compile()
    End Sub
    ''' <summary>
    ''' Nothing is passed for sender and e, so cmdProgram_Click must not use them.
    ''' </summary>
    Private Sub ProgramToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgramToolStripMenuItem.Click

        cmdProgram_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Uses the same naming rule as the Configuration menu item: "robot.c" opens "robot.conf".
    ''' </summary>
    Private Sub ToolStripBtnConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtnConfig.Click
        If ActiveMdiChild Is Nothing Then Exit Sub
        configFileName = ActiveMdiChild.Text
        configFileName = Mid(configFileName, 1, InStr(configFileName, "."))
        configFileName = configFileName + "conf"
        Dim objfrmWizard As New frmWizard()
        objfrmWizard.configFile = configFileName

        objfrmWizard.ShowDialog()
    End Sub

    Private Sub ContentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentsToolStripMenuItem.Click
        MsgBox("No Help is available. It will be available in future versions.", MsgBoxStyle.Information)
    End Sub
End Class
