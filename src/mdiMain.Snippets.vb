' Fills the snippet tree with code lines that can be inserted for one named hardware resource,
' each paired with a plain-language description. addTreeNodes chooses a block of additions by the
' resource string and appends child nodes under fixed top-level nodes of tree, picked by index
' rather than by name. Each addition is followed at once by setting Tag on that parent's LastNode,
' so a node's Text holds the snippet and its Tag holds its explanation. The method only appends
' and never clears, so the caller decides whether earlier snippets stay. The top-level nodes must
' already exist before it runs.
Imports ScintillaNET
Imports System.Runtime.InteropServices

Partial Public Class mdiMain
    Inherits Form

    ''' <summary>
    ''' Appends the snippets for one resource to the existing top-level nodes of tree. Precondition:
    ''' tree must already have a top-level node at every index the chosen case touches. Most cases
    ''' reach index 2, and PSX reaches index 3. A missing root makes tree.Nodes(i) throw
    ''' ArgumentOutOfRangeException part-way through, and any nodes that case already added stay in
    ''' the tree. Calling twice with the same resource appends a second full copy of every node,
    ''' because nothing here checks for existing children.
    ''' </summary>
    Public Sub addTreeNodes(ByVal resource As String)
        ' Matching is on the exact string. A value that matches no Case falls through End Select
        ' and adds nothing, with no error raised. Under Visual Basic's default binary Option
        ' Compare the match is case-sensitive, so "Start" would not reach the lowercase "start"
        ' block, and "uart" would not reach "UART".
        Select Case resource
            ' The UART snippets are spread over three roots: the init call under node 0, the send
            ' calls under node 1 and the receive call under node 2. This resource therefore needs
            ' at least three top-level nodes.
            Case "UART"
                ' This Add uses the two-argument overload (key, text), so the node takes the
                ' tree's default ImageIndex rather than the explicit image 0 passed to the other
                ' additions here. The key is an empty string, as it is everywhere in this method,
                ' so nodes cannot be told apart by key. TreeNodeCollection.Add does not reject a
                ' repeated key.
                tree.Nodes(0).Nodes.Add("", "UART_INIT(9600);")
                ' LastNode is the node just created, because Add appends to the end of the
                ' parent's collection. Each Tag write must stay directly after its own Add on the
                ' same parent. If another Add to that parent came between them, the description
                ' would land on the wrong node.
                tree.Nodes(0).LastNode.Tag = "Initialize UART at specidied baud rate"
                ' Switching parents between additions is harmless, because LastNode is read from
                ' the same parent just added to. Here node 2 is filled before node 1, and each Tag
                ' still pairs with its own snippet.
                tree.Nodes(2).Nodes.Add("", "UART_GETCHAR();", 0)
                tree.Nodes(2).LastNode.Tag = "Get one character from UART"
                tree.Nodes(1).Nodes.Add("", "UART_PUTCHAR('c');", 0)
                tree.Nodes(1).LastNode.Tag = "Send a spefied Character to UART"
                ' Each doubled quote inside the Visual Basic literal becomes one quote character,
                ' so the node text reads UART_PRINT("Text"); as ready-to-paste C source.
                tree.Nodes(1).Nodes.Add("", "UART_PRINT(""Text"");", 0)
                tree.Nodes(1).LastNode.Tag = "Send specified string to UART"
            ' The REMOTE resource adds only one reader under node 2. Roots 0 and 1 are left
            ' untouched.
            Case "REMOTE"
                ' The Tag carries the 80 ms timeout and the 255 no-code return value, so whatever
                ' shows the Tag gives the user that contract.
                tree.Nodes(2).Nodes.Add("", "GETRC5();", 0)
                tree.Nodes(2).LastNode.Tag = "Waits 80ms for a RC5 signal and returns RC5 code or 255 if no code is received within 80ms time."
            ' The LCD block adds five init snippets under node 0. They differ only in the
            ' display-mode constant, so each one inserts a complete call for a single mode and the
            ' user picks one, not all.
            Case "LCD"
                tree.Nodes(0).Nodes.Add("", "LCD_INIT(LCD_DISP_ON);", 0)
                tree.Nodes(0).LastNode.Tag = "Turn on LCD display and dont show cursor"
                tree.Nodes(0).Nodes.Add("", "LCD_INIT(LCD_DISP_ON_BLINK);", 0)
                tree.Nodes(0).LastNode.Tag = "Turn on LCD display, don't show static cursor but blink cursor"
                tree.Nodes(0).Nodes.Add("", "LCD_INIT(LCD_DISP_ON_CURSOR);", 0)
                tree.Nodes(0).LastNode.Tag = "Turn on LCD display and show cursor"
                tree.Nodes(0).Nodes.Add("", "LCD_INIT(LCD_DISP_ON_CURSOR_BLINK);", 0)
                tree.Nodes(0).LastNode.Tag = "Turn on LCD display and cursor blinking"
                tree.Nodes(0).Nodes.Add("", "LCD_INIT(LCD_DISP_OFF);", 0)
                tree.Nodes(0).LastNode.Tag = "Turn Off LCD display"

                ' A second LCD group goes under node 1: clearing, homing, positioning and writing
                ' calls. None of these needs to be placed after an LCD init node in the tree,
                ' because order is kept only within a parent.
                tree.Nodes(1).Nodes.Add("", "LCD_CLRSCR();", 0)
                tree.Nodes(1).LastNode.Tag = "Clears LCD screen and moves cursor to position 0,0"
                tree.Nodes(1).Nodes.Add("", "LCD_HOME_POS();", 0)
                tree.Nodes(1).LastNode.Tag = "Moves cursor to home posisiotn 0,0"
                ' The arguments 15 and 2 are sample values only. The Tag describes the first as
                ' the character column x and the second as the line y.
                tree.Nodes(1).Nodes.Add("", "LCD_GOTOXY(15,2);", 0)
                tree.Nodes(1).LastNode.Tag = "Moves cursor to char x on line y"
                tree.Nodes(1).Nodes.Add("", "LCD_PUTC('a');", 0)
                tree.Nodes(1).LastNode.Tag = "Writes character c on LCD"
                ' As with UART_PRINT, the doubled quotes yield LCD_PRINT("Text"); in the inserted
                ' text.
                tree.Nodes(1).Nodes.Add("", "LCD_PRINT(""Text"");", 0)
                tree.Nodes(1).LastNode.Tag = "Writes String to LCD"
            ' PSX is the only case that writes to node 3, so it needs four top-level nodes. With
            ' only three roots, the first tree.Nodes(3) throws after the init and poll snippets
            ' have already been added.
            Case "PSX"
                ' The init snippet goes under node 0, and its Tag warns that it must run once
                ' before the others. The tree records that rule only as text; it does not enforce
                ' it.
                tree.Nodes(0).Nodes.Add("", "PSXINIT();", 0)
                tree.Nodes(0).LastNode.Tag = "This function must be used once before using any other following functions or variables else the functions may not work properly."
                ' The poll call goes under node 2. Its Tag ties the node-3 variables to this call:
                ' they hold new values only after a poll, and polls closer together than 9 ms may
                ' return wrong data.
                tree.Nodes(2).Nodes.Add("", "PSXPOLL();", 0)
                tree.Nodes(2).LastNode.Tag = "Gets input from PS2 remote and updates it to following variables. This variables can be used directly as normal variables. This function can return wrong data if used again before 9ms."
                ' Sixteen button-flag names follow under node 3, each a bare variable name without
                ' a semicolon or parentheses, because they are read as values in an expression
                ' rather than called. Each Tag uses the same wording: 1 when pressed, else 0.
                tree.Nodes(3).Nodes.Add("", "PSX_L1", 0)
                tree.Nodes(3).LastNode.Tag = "PSX Button L1. 1 when pressed else 0."
                tree.Nodes(3).Nodes.Add("", "PSX_R1", 0)
                tree.Nodes(3).LastNode.Tag = "PSX Button R1. 1 when pressed else 0."
                tree.Nodes(3).Nodes.Add("", "PSX_L2", 0)
                tree.Nodes(3).LastNode.Tag = "PSX Button L2. 1 when pressed else 0."
                tree.Nodes(3).Nodes.Add("", "PSX_R2", 0)
                tree.Nodes(3).LastNode.Tag = "PSX Button R2. 1 when pressed else 0."
                tree.Nodes(3).Nodes.Add("", "PSX_SL", 0)
                tree.Nodes(3).LastNode.Tag = "PSX Button Select. 1 when pressed else 0."
                tree.Nodes(3).Nodes.Add("", "PSX_ST", 0)
                tree.Nodes(3).LastNode.Tag = "PSX Button Start. 1 when pressed else 0."
                ' The JL and JR flags are the joystick-press buttons, not axes. The analog axes
                ' come after the button flags in this same parent.
                tree.Nodes(3).Nodes.Add("", "PSX_JL", 0)
                tree.Nodes(3).LastNode.Tag = "PSX Button Left Jostick press. 1 when pressed else 0."
                tree.Nodes(3).Nodes.Add("", "PSX_JR", 0)
                tree.Nodes(3).LastNode.Tag = "PSX Button Right Joystick Press. 1 when pressed else 0."
                tree.Nodes(3).Nodes.Add("", "PSX_UP", 0)
                tree.Nodes(3).LastNode.Tag = "PSX Button Up. 1 when pressed else 0."
                tree.Nodes(3).Nodes.Add("", "PSX_DN", 0)
                tree.Nodes(3).LastNode.Tag = "PSX Button Down. 1 when pressed else 0."
                tree.Nodes(3).Nodes.Add("", "PSX_LF", 0)
                tree.Nodes(3).LastNode.Tag = "PSX Button Left. 1 when pressed else 0."
                tree.Nodes(3).Nodes.Add("", "PSX_RG", 0)
                tree.Nodes(3).LastNode.Tag = "PSX Button Right. 1 when pressed else 0."
                tree.Nodes(3).Nodes.Add("", "PSX_A", 0)
                tree.Nodes(3).LastNode.Tag = "PSX Button A. 1 when pressed else 0."
                tree.Nodes(3).Nodes.Add("", "PSX_O", 0)
                tree.Nodes(3).LastNode.Tag = "PSX Button O. 1 when pressed else 0."
                tree.Nodes(3).Nodes.Add("", "PSX_X", 0)
                tree.Nodes(3).LastNode.Tag = "PSX Button X. 1 when pressed else 0."
                tree.Nodes(3).Nodes.Add("", "PSX_D", 0)
                tree.Nodes(3).LastNode.Tag = "PSX Button D. 1 when pressed else 0."
                ' Four analog axis names close the PSX block. Per their Tags they range from 0 to
                ' 255, rest at 128, and update only in analog mode. The untouched value 128 is the
                ' midpoint of that 0–255 range.
                tree.Nodes(3).Nodes.Add("", "LJOYX", 0)
                tree.Nodes(3).LastNode.Tag = "Left Joystick X value. Value between 0 to 255 when joystick is untouched it will be 128. Updated only when joystick is in analog mode."
                tree.Nodes(3).Nodes.Add("", "LJOYY", 0)
                tree.Nodes(3).LastNode.Tag = "Left Joystick Y Value. Value between 0 to 255 when joystick is untouched it will be 128. Updated only when joystick is in analog mode."
                tree.Nodes(3).Nodes.Add("", "RJOYX", 0)
                tree.Nodes(3).LastNode.Tag = "Right Joystick X Value. Value between 0 to 255 when joystick is untouched it will be 128. Updated only when joystick is in analog mode."
                tree.Nodes(3).Nodes.Add("", "RJOYY", 0)
                tree.Nodes(3).LastNode.Tag = "Right Joystick Y Value. Value between 0 to 255 when joystick is untouched it will be 128. Updated only when joystick is in analog mode."
            ' The ADC block adds an init snippet under node 0 and one reader under node 2. The
            ' sample channel 0 matches the ADC0 example given in its Tag.
            Case "ADC"
                tree.Nodes(0).Nodes.Add("", "ADCINIT();", 0)
                tree.Nodes(0).LastNode.Tag = "This function must be used once before using any other following functions or variables else the functions may not work properly."
                tree.Nodes(2).Nodes.Add("", "GETADC(0);", 0)
                tree.Nodes(2).LastNode.Tag = "Specified ADC channel. E.g. ch=0 selects ADC0(PA0). Returns 10 bit ADC value propotional to input voltage with refrence to AREF pin voltage."
            ' Motor1 is the fullest motor set. It adds one init snippet under node 0, then 17
            ' snippets under node 1: eight moves that take a speed, three stop calls, and
            ' full-speed forward, backward and stop calls for motors 3 and 4.
            Case "Motor1"
                tree.Nodes(0).Nodes.Add("", "MOTORINIT();", 0)
                tree.Nodes(0).LastNode.Tag = "This function must be used once before using any other following functions else the functions may not work properly."
                ' The sample speeds 75, 100 and 70 all fall inside the 0 to 100 range each Tag
                ' states. 100 is the top of that range.
                tree.Nodes(1).Nodes.Add("", "LEFT(75);", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Robot in Left direction at given speed. Speed should be between 0 to 100."
                tree.Nodes(1).Nodes.Add("", "RIGHT(75);", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Robot in Right direction at given speed. Speed should be between 0 to 100."
                tree.Nodes(1).Nodes.Add("", "FORWARD(100);", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Robot in Forward direction at given speed. Speed should be between 0 to 100."
                tree.Nodes(1).Nodes.Add("", "BACKWARD(100);", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Robot in Backward direction at given speed. Speed should be between 0 to 100."
                tree.Nodes(1).Nodes.Add("", "LMF(70);", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Left Motor in forward direction at given speed. Speed should be between 0 to 100."
                tree.Nodes(1).Nodes.Add("", "LMB(70);", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Left Motor in backward direction at given speed. Speed should be between 0 to 100."
                tree.Nodes(1).Nodes.Add("", "RMF(70);", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Right Motor in forward direction at given speed. Speed should be between 0 to 100."
                tree.Nodes(1).Nodes.Add("", "RMB(70);", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Right Motor in backward direction at given speed. Speed should be between 0 to 100."
                ' The stop snippets take no argument. STOP covers all motors, while LMS and RMS
                ' each stop one side.
                tree.Nodes(1).Nodes.Add("", "STOP();", 0)
                tree.Nodes(1).LastNode.Tag = "All Motors stop (Break)"
                tree.Nodes(1).Nodes.Add("", "LMS();", 0)
                tree.Nodes(1).LastNode.Tag = "Left motor stop"
                tree.Nodes(1).Nodes.Add("", "RMS();", 0)
                tree.Nodes(1).LastNode.Tag = "Right motor stop"
                ' Motors 3 and 4 have no speed argument, and their Tags say they run at full
                ' speed. Only Motor1 adds both of these groups.
                tree.Nodes(1).Nodes.Add("", "M3F();", 0)
                tree.Nodes(1).LastNode.Tag = "Motor3 Forward at full speed."
                tree.Nodes(1).Nodes.Add("", "M3B();", 0)
                tree.Nodes(1).LastNode.Tag = "Motor3 Backward at full speed."
                tree.Nodes(1).Nodes.Add("", "M3S();", 0)
                tree.Nodes(1).LastNode.Tag = "Motor3 Stop"
                tree.Nodes(1).Nodes.Add("", "M4F();", 0)
                tree.Nodes(1).LastNode.Tag = "Motor4 Forward at full speed."
                tree.Nodes(1).Nodes.Add("", "M4B();", 0)
                tree.Nodes(1).LastNode.Tag = "Motor4 Backward at full speed."
                tree.Nodes(1).Nodes.Add("", "M4S();", 0)
                tree.Nodes(1).LastNode.Tag = "Motor4 Stop"
            ' Motor2 repeats Motor1's init and its first eleven node-1 snippets, the speed-taking
            ' moves and the three stops, but adds no motor 3 or motor 4 calls.
            Case "Motor2"
                tree.Nodes(0).Nodes.Add("", "MOTORINIT();", 0)
                tree.Nodes(0).LastNode.Tag = "This function must be used once before using any other following functions else the functions may not work properly."
                tree.Nodes(1).Nodes.Add("", "LEFT(75);", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Robot in Left direction at given speed. Speed should be between 0 to 100."
                tree.Nodes(1).Nodes.Add("", "RIGHT(75);", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Robot in Right direction at given speed. Speed should be between 0 to 100."
                tree.Nodes(1).Nodes.Add("", "FORWARD(100);", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Robot in Forward direction at given speed. Speed should be between 0 to 100."
                tree.Nodes(1).Nodes.Add("", "BACKWARD(100);", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Robot in Backward direction at given speed. Speed should be between 0 to 100."
                tree.Nodes(1).Nodes.Add("", "LMF(70);", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Left Motor in forward direction at given speed. Speed should be between 0 to 100."
                tree.Nodes(1).Nodes.Add("", "LMB(70);", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Left Motor in backward direction at given speed. Speed should be between 0 to 100."
                tree.Nodes(1).Nodes.Add("", "RMF(70);", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Right Motor in forward direction at given speed. Speed should be between 0 to 100."
                tree.Nodes(1).Nodes.Add("", "RMB(70);", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Right Motor in backward direction at given speed. Speed should be between 0 to 100."
                tree.Nodes(1).Nodes.Add("", "STOP();", 0)
                tree.Nodes(1).LastNode.Tag = "All Motors stop (Break)"
                tree.Nodes(1).Nodes.Add("", "LMS();", 0)
                tree.Nodes(1).LastNode.Tag = "Left motor stop"
                tree.Nodes(1).Nodes.Add("", "RMS();", 0)
                tree.Nodes(1).LastNode.Tag = "Right motor stop"
            ' Motor3 adds the same eleven node-1 snippets as Motor2 plus the three motor 3 calls.
            ' It leaves out the motor 4 calls that only Motor1 has.
            Case "Motor3"
                tree.Nodes(0).Nodes.Add("", "MOTORINIT();", 0)
                tree.Nodes(0).LastNode.Tag = "This function must be used once before using any other following functions else the functions may not work properly."
                tree.Nodes(1).Nodes.Add("", "LEFT(75);", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Robot in Left direction at given speed. Speed should be between 0 to 100."
                tree.Nodes(1).Nodes.Add("", "RIGHT(75);", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Robot in Right direction at given speed. Speed should be between 0 to 100."
                tree.Nodes(1).Nodes.Add("", "FORWARD(100);", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Robot in Forward direction at given speed. Speed should be between 0 to 100."
                tree.Nodes(1).Nodes.Add("", "BACKWARD(100);", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Robot in Backward direction at given speed. Speed should be between 0 to 100."
                tree.Nodes(1).Nodes.Add("", "LMF(70);", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Left Motor in forward direction at given speed. Speed should be between 0 to 100."
                tree.Nodes(1).Nodes.Add("", "LMB(70);", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Left Motor in backward direction at given speed. Speed should be between 0 to 100."
                tree.Nodes(1).Nodes.Add("", "RMF(70);", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Right Motor in forward direction at given speed. Speed should be between 0 to 100."
                tree.Nodes(1).Nodes.Add("", "RMB(70);", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Right Motor in backward direction at given speed. Speed should be between 0 to 100."
                tree.Nodes(1).Nodes.Add("", "STOP();", 0)
                tree.Nodes(1).LastNode.Tag = "All Motors stop (Break)"
                tree.Nodes(1).Nodes.Add("", "LMS();", 0)
                tree.Nodes(1).LastNode.Tag = "Left motor stop"
                tree.Nodes(1).Nodes.Add("", "RMS();", 0)
                tree.Nodes(1).LastNode.Tag = "Right motor stop"
                tree.Nodes(1).Nodes.Add("", "M3F();", 0)
                tree.Nodes(1).LastNode.Tag = "Motor3 Forward at full speed."
                tree.Nodes(1).Nodes.Add("", "M3B();", 0)
                tree.Nodes(1).LastNode.Tag = "Motor3 Backward at full speed."
                tree.Nodes(1).Nodes.Add("", "M3S();", 0)
                tree.Nodes(1).LastNode.Tag = "Motor3 Stop"
            ' Motor4 uses the same function names as the other motor sets but with empty argument
            ' lists, and its Tags say every move runs at full speed. Inserting a snippet from this
            ' set therefore never carries a speed value.
            Case "Motor4"
                tree.Nodes(0).Nodes.Add("", "MOTORINIT();", 0)
                tree.Nodes(0).LastNode.Tag = "This function must be used once before using any other following functions else the functions may not work properly."
                tree.Nodes(1).Nodes.Add("", "LEFT();", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Robot in Left direction at full speed."
                tree.Nodes(1).Nodes.Add("", "RIGHT();", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Robot in Right direction at full speed."
                tree.Nodes(1).Nodes.Add("", "FORWARD();", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Robot in Forward direction at full speed."
                tree.Nodes(1).Nodes.Add("", "BACKWARD();", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Robot in Backward direction at full speed."
                tree.Nodes(1).Nodes.Add("", "LMF();", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Left Motor in forward direction at full speed."
                tree.Nodes(1).Nodes.Add("", "LMB();", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Left Motor in backward direction at full speed."
                tree.Nodes(1).Nodes.Add("", "RMF();", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Right Motor in forward direction at full speed."
                tree.Nodes(1).Nodes.Add("", "RMB();", 0)
                tree.Nodes(1).LastNode.Tag = "Drives Right Motor in backward direction at full speed."
                tree.Nodes(1).Nodes.Add("", "STOP();", 0)
                tree.Nodes(1).LastNode.Tag = "All Motors stop (Break)"
                tree.Nodes(1).Nodes.Add("", "LMS();", 0)
                tree.Nodes(1).LastNode.Tag = "Left motor stop"
                tree.Nodes(1).Nodes.Add("", "RMS();", 0)
                tree.Nodes(1).LastNode.Tag = "Right motor stop"
            ' Servo1 through Servo4 add the same five node-1 snippets after one init under node 0.
            ' Only the sample servo index changes: 7, 5, 3 and 1. Each equals the highest servo
            ' number its Tag allows (0–7, 0–5, 0–3, 0 and 1), so the inserted sample is always in
            ' range for that set.
            Case "Servo1"
                tree.Nodes(0).Nodes.Add("", "SERVOINIT();", 0)
                tree.Nodes(0).LastNode.Tag = "This function must be used once before using any other following functions or variables else the functions may not work properly."
                ' The Tag orders the arguments as servo number, position and speed. In this sample
                ' the position is 255, the top of its 0–255 range, and the speed is 100, inside
                ' the 1–255 range that enables speed control.
                tree.Nodes(1).Nodes.Add("", "SERVOPOSITION(7,255,100);", 0)
                tree.Nodes(1).LastNode.Tag = "Sets servo_num Servo to position at given speed. Where Servo _num from 0 to 7, Position 0 to 255 and speed 0 to 255. If speed=0 speed is disabled and if speed=255 speed is max and speed=1 then speed is minimum."
                ' These are array-element assignments, not calls. They insert as whole statements
                ' with the trailing semicolon, and 127 lies near the middle of the 0–255 position
                ' range.
                tree.Nodes(1).Nodes.Add("", "SERVO[7]=127;", 0)
                tree.Nodes(1).LastNode.Tag = "Set position of servo servo_num."
                tree.Nodes(1).Nodes.Add("", "SERVOSPEED[7]=200;", 0)
                tree.Nodes(1).LastNode.Tag = "Set speed of servo servo_num."
                ' The sample minimum 25 and maximum 230 keep min below max and both inside 0–255.
                tree.Nodes(1).Nodes.Add("", "SERVOMIN[7]=25;", 0)
                tree.Nodes(1).LastNode.Tag = "Set minimum position of servo servo_num."
                tree.Nodes(1).Nodes.Add("", "SERVOMAX[7]=230;", 0)
                tree.Nodes(1).LastNode.Tag = "Set maximum position of servo servo_num."
            Case "Servo2"
                tree.Nodes(0).Nodes.Add("", "SERVOINIT();", 0)
                tree.Nodes(0).LastNode.Tag = "This function must be used once before using any other following functions or variables else the functions may not work properly."
                ' The index 5 in every Servo2 sample matches the 0 to 5 range in this Tag.
                ' Changing the range in the Tag without changing the samples would make the
                ' inserted code exceed it.
                tree.Nodes(1).Nodes.Add("", "SERVOPOSITION(5,255,100);", 0)
                tree.Nodes(1).LastNode.Tag = "Sets servo_num Servo to position at given speed. Where Servo _num from 0 to 5, Position 0 to 255 and speed 0 to 255. If speed=0 speed is disabled and if speed=255 speed is max and speed=1 then speed is minimum."
                tree.Nodes(1).Nodes.Add("", "SERVO[5]=127;", 0)
                tree.Nodes(1).LastNode.Tag = "Set position of servo servo_num."
                tree.Nodes(1).Nodes.Add("", "SERVOSPEED[5]=200;", 0)
                tree.Nodes(1).LastNode.Tag = "Set speed of servo servo_num."
                tree.Nodes(1).Nodes.Add("", "SERVOMIN[5]=25;", 0)
                tree.Nodes(1).LastNode.Tag = "Set minimum position of servo servo_num."
                tree.Nodes(1).Nodes.Add("", "SERVOMAX[5]=230;", 0)
                tree.Nodes(1).LastNode.Tag = "Set maximum position of servo servo_num."
            Case "Servo3"
                tree.Nodes(0).Nodes.Add("", "SERVOINIT();", 0)
                tree.Nodes(0).LastNode.Tag = "This function must be used once before using any other following functions or variables else the functions may not work properly."
                tree.Nodes(1).Nodes.Add("", "SERVOPOSITION(3,255,100);", 0)
                tree.Nodes(1).LastNode.Tag = "Sets servo_num Servo to position at given speed. Where Servo _num from 0 to 3, Position 0 to 255 and speed 0 to 255. If speed=0 speed is disabled and if speed=255 speed is max and speed=1 then speed is minimum."
                tree.Nodes(1).Nodes.Add("", "SERVO[3]=127;", 0)
                tree.Nodes(1).LastNode.Tag = "Set position of servo servo_num."
                tree.Nodes(1).Nodes.Add("", "SERVOSPEED[3]=200;", 0)
                tree.Nodes(1).LastNode.Tag = "Set speed of servo servo_num."
                tree.Nodes(1).Nodes.Add("", "SERVOMIN[3]=25;", 0)
                tree.Nodes(1).LastNode.Tag = "Set minimum position of servo servo_num."
                tree.Nodes(1).Nodes.Add("", "SERVOMAX[3]=230;", 0)
                tree.Nodes(1).LastNode.Tag = "Set maximum position of servo servo_num."
            Case "Servo4"
                tree.Nodes(0).Nodes.Add("", "SERVOINIT();", 0)
                tree.Nodes(0).LastNode.Tag = "This function must be used once before using any other following functions or variables else the functions may not work properly."
                ' Servo4 allows only servos 0 and 1, so every sample in this block uses index 1.
                tree.Nodes(1).Nodes.Add("", "SERVOPOSITION(1,255,100);", 0)
                tree.Nodes(1).LastNode.Tag = "Sets servo_num Servo to position at given speed. Where Servo _num from 0 and 1, Position 0 to 255 and speed 0 to 255. If speed=0 speed is disabled and if speed=255 speed is max and speed=1 then speed is minimum."
                tree.Nodes(1).Nodes.Add("", "SERVO[1]=127;", 0)
                tree.Nodes(1).LastNode.Tag = "Set position of servo servo_num."
                tree.Nodes(1).Nodes.Add("", "SERVOSPEED[1]=200;", 0)
                tree.Nodes(1).LastNode.Tag = "Set speed of servo servo_num."
                tree.Nodes(1).Nodes.Add("", "SERVOMIN[1]=25;", 0)
                tree.Nodes(1).LastNode.Tag = "Set minimum position of servo servo_num."
                tree.Nodes(1).Nodes.Add("", "SERVOMAX[1]=230;", 0)
                tree.Nodes(1).LastNode.Tag = "Set maximum position of servo servo_num."
            ' Stepper1 covers two steppers. It adds STEPINIT under node 0, then ten snippets under
            ' node 1: single-step calls for each stepper, a positioned move for each, and four
            ' combined moves for both.
            Case "Stepper1"
                tree.Nodes(0).Nodes.Add("", "STEPINIT(200);", 0)
                tree.Nodes(0).LastNode.Tag = "Initializes stepper with specified This function must be used once before using any other following functions or variables else the functions may not work properly."
                tree.Nodes(1).Nodes.Add("", "STEP1PLUS();", 0)
                tree.Nodes(1).LastNode.Tag = "Basic function to move 1 step in clockwise direction of stepper1"
                tree.Nodes(1).Nodes.Add("", "STEP1MINUS();", 0)
                tree.Nodes(1).LastNode.Tag = "Basic function to move 1 step in anti clockwise direction of stepper1"
                tree.Nodes(1).Nodes.Add("", "STEP2PLUS();", 0)
                tree.Nodes(1).LastNode.Tag = "Basic function to move 1 step in clockwise direction of stepper2"
                tree.Nodes(1).Nodes.Add("", "STEP2MINUS();", 0)
                tree.Nodes(1).LastNode.Tag = "Basic function to move 1 step in anti clockwise direction of stepper2"
                ' The single-stepper positioned moves take three arguments, while the combined
                ' moves take two. Only the single-stepper Tags describe DIR values, with 0 for
                ' clockwise and 1 for anticlockwise.
                tree.Nodes(1).Nodes.Add("", "STEP1POS(50,0,100);", 0)
                tree.Nodes(1).LastNode.Tag = "Move stepper1 at RPM and number of steps provided in given direction (If DIR=0 clockwise, If DIR=1 Anti clockwise)"
                tree.Nodes(1).Nodes.Add("", "STEP2POS(50,0,100);", 0)
                tree.Nodes(1).LastNode.Tag = "Move stepper2 at RPM and number of steps provided in given direction (If DIR=0 clockwise, If DIR=1 Anti clockwise)"
                ' The four combined moves share the same two-argument shape, and their Tags are
                ' nearly identical. Only the function name sets the direction of travel.
                tree.Nodes(1).Nodes.Add("", "STEPLEFTPOS(50,100);", 0)
                tree.Nodes(1).LastNode.Tag = "Move both steppers at RPM and number of steps provided in given direction"
                tree.Nodes(1).Nodes.Add("", "STEPRIGHTPOS(50,100);", 0)
                tree.Nodes(1).LastNode.Tag = "Move both steppers at RPM and number of steps provided in given direction"
                tree.Nodes(1).Nodes.Add("", "STEPFORWARDPOS(50,100);", 0)
                tree.Nodes(1).LastNode.Tag = "Move both steppers at RPM and number of steps provided in given direction"
                tree.Nodes(1).Nodes.Add("", "STEPBACKWARDPOS(50,100);", 0)
                tree.Nodes(1).LastNode.Tag = "Move both steppers at RPM and number of steps provided in given direction (If dir=0 clockwise, If DIR=1 Anti clockwise)"
            ' Stepper2 adds only the stepper-1 snippets: init, two single steps and one positioned
            ' move. It has no stepper-2 or combined calls.
            Case "Stepper2"
                tree.Nodes(0).Nodes.Add("", "STEPINIT(200);", 0)
                tree.Nodes(0).LastNode.Tag = "This function must be used once before using any other following functions or variables else the functions may not work properly."
                tree.Nodes(1).Nodes.Add("", "STEP1PLUS();", 0)
                tree.Nodes(1).LastNode.Tag = "Basic function to move 1 step in clockwise direction of stepper1"
                tree.Nodes(1).Nodes.Add("", "STEP1MINUS();", 0)
                tree.Nodes(1).LastNode.Tag = "Basic function to move 1 step in anti clockwise direction of stepper1"
                tree.Nodes(1).Nodes.Add("", "STEP1POS(50,0,100);", 0)
                tree.Nodes(1).LastNode.Tag = "Move stepper1 at RPM and number of steps provided in given direction (If dir=0 clockwise, If DIR=1 Anti clockwise)"
            ' The Sharp readers all go under node 2, with no init snippet in this case. Each
            ' sample uses a different ADC channel (0, 1 and 2), so inserting all three does not
            ' read two sensors from one channel.
            Case "Sharp"
                ' Per the Tag, the return value is a range in centimetres, and 0 means out of
                ' range. Code using it should treat 0 as no reading, not as distance zero.
                tree.Nodes(2).Nodes.Add("", "GETRANGE_GP2D120(0);", 0)
                tree.Nodes(2).LastNode.Tag = "Where ch is ADC channel. E.g. ch=0 selects ADC0(PA0). Returns range in cm for sharp range finder GP2D120. Will return 0 if out of range."
                tree.Nodes(2).Nodes.Add("", "GETRANGE_GP2D12(1);", 0)
                tree.Nodes(2).LastNode.Tag = "Where ch is ADC channel. E.g. ch=0 selects ADC0(PA0). Returns range in cm for sharp range finder GP2D12 and its replacement part GP2Y0A21YK0F. Will return 0 if out of range."
                tree.Nodes(2).Nodes.Add("", "GETRANGE_GP2Y0A02YK0F(2);", 0)
                tree.Nodes(2).LastNode.Tag = "Where ch is ADC channel. E.g. ch=0 selects ADC0(PA0). Returns range in cm for sharp range finder GP2Y0A02YK0F. Will return 0 if out of range."
            Case "UltrasonicSensor"
                ' One reader goes under node 2, taking two pin numbers in the order trigger, echo.
                ' The samples 3 and 4 are only placeholders that the user must set for the board.
                ' It also returns 0 when out of range.
                tree.Nodes(2).Nodes.Add("", "GETRANGE(3,4);", 0)
                tree.Nodes(2).LastNode.Tag = "Where TRIG_PIN and ECHO_PINS must be selected by user(Refer IO pin porting for RHINO boards). Returns range in cm for Meltavio Ultrasonic rangefinder RKI-1540. Will return 0 if out of range."
            ' All eight I2C master snippets, including the read and write calls, are added under
            ' node 0. This resource leaves roots 1 and 2 untouched.
            Case "I2C"
                tree.Nodes(0).Nodes.Add("", "I2C_INIT();", 0)
                tree.Nodes(0).LastNode.Tag = "This function must be used once before using any other following functions or variables else the functions may not work properly."
                tree.Nodes(0).Nodes.Add("", "I2C_STOP();", 0)
                tree.Nodes(0).LastNode.Tag = "I2C Stop Condition"
                ' 2+WRITE stays literal text in the snippet, and nothing here evaluates it. Per
                ' the Tag, the sum combines a slave address with a READ or WRITE flag.
                tree.Nodes(0).Nodes.Add("", "I2C_START(2+WRITE);", 0)
                tree.Nodes(0).LastNode.Tag = "I2C Start with slave address + (READ or WRITE)"
                tree.Nodes(0).Nodes.Add("", "I2C_REP_START(2+WRITE);", 0)
                tree.Nodes(0).LastNode.Tag = "I2C Repeated start with slave address + (READ or WRITE)"
                tree.Nodes(0).Nodes.Add("", "I2C_START_WAIT(2+WRITE);", 0)
                tree.Nodes(0).LastNode.Tag = "I2C Start with slave address + (READ or WRITE). Waits untill acknoledgement is received"
                tree.Nodes(0).Nodes.Add("", "I2C_WRITE(128);", 0)
                tree.Nodes(0).LastNode.Tag = "I2C Write DATA 8bit to slave"
                ' The two read snippets differ in acknowledgement. Per their Tags, READACK is for
                ' bytes with more to follow, and READNAK is for the last byte, usually followed by
                ' I2C_STOP.
                tree.Nodes(0).Nodes.Add("", "I2C_READACK();", 0)
                tree.Nodes(0).LastNode.Tag = "I2C receive data and send acknoledgement.(Used when reading multiple data bytes and there are more bytes to be read from slave)"
                tree.Nodes(0).Nodes.Add("", "I2C_READNAK();", 0)
                tree.Nodes(0).LastNode.Tag = "I2C receive data without acknoledgement.(Used when reading last data byte. Generally followed by I2C_STOP() function)"
            ' The slave snippets also all go under node 0. The sample address 2 meets the
            ' even-address rule stated in its Tag.
            Case "I2C_Slave"
                tree.Nodes(0).Nodes.Add("", "I2C_SLAVE_INIT(2);", 0)
                tree.Nodes(0).LastNode.Tag = "Initialize slave address with addr. ADDR must be a even number."
                tree.Nodes(0).Nodes.Add("", "I2C_TRANSRECEIVER_BUSY();", 0)
                tree.Nodes(0).LastNode.Tag = "Check whether I2C is busy or not."
                ' String1 appears only as a name inside the inserted text. This method declares
                ' nothing, so the user's program must supply that buffer.
                tree.Nodes(0).Nodes.Add("", "I2C_START_TRANSRECEIVER_WITH_DATA(String1,4);", 0)
                tree.Nodes(0).LastNode.Tag = "Send string pointer data through I2C of length of len bytes."
                tree.Nodes(0).Nodes.Add("", "I2C_START_TRANSRECEIVER();", 0)
                tree.Nodes(0).LastNode.Tag = "Enable I2C for transmit and receive."
                tree.Nodes(0).Nodes.Add("", "I2C_GET_DATA_FROM_TRANSRECEIVER(String1,5);", 0)
                tree.Nodes(0).LastNode.Tag = "Wait for data input and store it to given string of length len bytes."
            ' I2CServo adds seven setter snippets under node 1 and three status snippets under
            ' node 2, with no init under node 0. The samples use servo 3 and value 128, inside the
            ' 0–35 servo range and the 0–4000 value range the Tags give.
            Case "I2CServo"
                tree.Nodes(1).Nodes.Add("", "I2C_SERVOSET(3,128);", 0)
                tree.Nodes(1).LastNode.Tag = "Set servo_num servo position to servo_pos value. servo_num value can be between 0 to 35 and servo_pos value should be between 0 to 4000."
                tree.Nodes(1).Nodes.Add("", "I2C_SERVOMIN(3,128);", 0)
                tree.Nodes(1).LastNode.Tag = "Set servo_num servo minimum value to servo_pos value. servo_num value can be between 0 to 35 and servo_pos value should be between 0 to 4000. Servo max value should not be less then servo min value."
                tree.Nodes(1).Nodes.Add("", "I2C_SERVOMAX(3,128);", 0)
                tree.Nodes(1).LastNode.Tag = "Set servo_num servo maximum value to servo_pos value. servo_num value can be between 0 to 35 and servo_pos value should be between 0 to 4000. Servo min value should not be more then servo max value."
                tree.Nodes(1).Nodes.Add("", "I2C_SERVONUTRALSET(3,128);", 0)
                tree.Nodes(1).LastNode.Tag = "Set servo_num servo nutral to servo_pos value. servo_num value can be between 0 to 35 and servo_pos value should be between 0 to 4000."
                tree.Nodes(1).Nodes.Add("", "I2C_SERVOSPEED(3,128);", 0)
                tree.Nodes(1).LastNode.Tag = "Set servo_num servo speed to value. servo_num value can be between 0 to 35 and value should be 0 for speed disable or between 1 to 255 for speed enable."
                tree.Nodes(1).Nodes.Add("", "I2C_SERVOOFFSET(3,128);", 0)
                tree.Nodes(1).LastNode.Tag = "Set servo_num servo offset to value. servo_num value can be between 0 to 35 and value should be between 0 to 4000. (Normal center position is 2000. If needed at 3000 the offset value should be 1000 and if needed at 1000 then offset value should be 3000)."
                tree.Nodes(1).Nodes.Add("", "I2C_SERVOREVERSE(3,128);", 0)
                tree.Nodes(1).LastNode.Tag = "Set servo direction. Servo_num between 0 to 35 and servo_dir = 0 normal direction. servo_dir=1 reverse direction."
                ' The two END checks cover 18 and 36 servos. Per the Tags, they apply only once
                ' speed-setting calls are in use.
                tree.Nodes(2).Nodes.Add("", "I2C_SERVOEND();", 0)
                tree.Nodes(2).LastNode.Tag = "Check for all actions complete for 18 servos. Can be only used if servo speed set functions are used."
                tree.Nodes(2).Nodes.Add("", "I2C_SERVOEND36();", 0)
                tree.Nodes(2).LastNode.Tag = "Check for all actions comlete for 36 servos. Can be only used if servo speed set functions are used."
                ' I2C_SERVOGET takes one servo number and returns its position. The sample 15 lies
                ' within 0–35.
                tree.Nodes(2).Nodes.Add("", "I2C_SERVOGET(15);", 0)
                tree.Nodes(2).LastNode.Tag = "Get current servo position for servo_num."
            ' The IOA block fills node 1, then node 2, then node 0. The order across parents does
            ' not matter, because each Tag follows its own Add. PINMODE still lands after any
            ' snippets already in node 0.
            Case "IOA"
                ' Per the Tag, any value other than 0 drives the pin high. The sample 1 therefore
                ' writes high to pin 3.
                tree.Nodes(1).Nodes.Add("", "DIGITALWRITE(3,1);", 0)
                tree.Nodes(1).LastNode.Tag = "Where pinno refers to pin ported numbers(Refer IO pin porting for RHINO boards). Writes value to the pinno. If value 0 then pin will be in low mode else it will be in high mode."
                tree.Nodes(2).Nodes.Add("", "DIGITALREAD(4);", 0)
                tree.Nodes(2).LastNode.Tag = "Where pinno refers to pin ported numbers(Refer IO pin porting for RHINO boards). Reads value from the pinno and returns 1 if the pin is in high state else returns 0."
                ' The sample makes pin 3 an output, since the value 1 is not 0. This matches the
                ' DIGITALWRITE sample on the same pin.
                tree.Nodes(0).Nodes.Add("", "PINMODE(3,1);", 0)
                tree.Nodes(0).LastNode.Tag = "Where pinno refers to pin ported numbers(Refer IO pin porting for RHINO boards). Makes pinno as input pin if value is 0 else output pin."
            ' The "start" block places both delay snippets under node 0, the six LED commands
            ' under node 1 and the two switch readers under node 2.
            Case "start"
                ' The same number 100 means 100 µs in DELAYUS but 100 ms in DELAYMS, a
                ' thousandfold difference.
                tree.Nodes(0).Nodes.Add("", "DELAYUS(100);", 0)
                tree.Nodes(0).LastNode.Tag = "Delay in µs"
                tree.Nodes(0).Nodes.Add("", "DELAYMS(100);", 0)
                tree.Nodes(0).LastNode.Tag = "Delay in milliseconds"
                tree.Nodes(1).Nodes.Add("", "LED1ON();", 0)
                tree.Nodes(1).LastNode.Tag = "Turns LED1 ON"
                tree.Nodes(1).Nodes.Add("", "LED1OFF();", 0)
                tree.Nodes(1).LastNode.Tag = "Turns LED1 OFF"
                ' The toggle snippets flip the current LED state. Repeated calls alternate on and
                ' off rather than setting a fixed level.
                tree.Nodes(1).Nodes.Add("", "TOGGLELED1();", 0)
                tree.Nodes(1).LastNode.Tag = "Toggles the state of LED1 e.g. If the LED1 is on This statement will turn LED1 off"
                tree.Nodes(1).Nodes.Add("", "LED2ON();", 0)
                tree.Nodes(1).LastNode.Tag = "Turns LED2 ON"
                tree.Nodes(1).Nodes.Add("", "LED2OFF();", 0)
                tree.Nodes(1).LastNode.Tag = "Turns LED2 OFF"
                tree.Nodes(1).Nodes.Add("", "TOGGLELED2();", 0)
                tree.Nodes(1).LastNode.Tag = "Toggles the state of LED2 e.g. If the LED2 is on This statement will turn LED2 off"
                ' The two switch readers return opposite values for the same press. SWITCH1ON
                ' yields 1 when pressed, and SWITCH1OFF yields 0 when pressed.
                tree.Nodes(2).Nodes.Add("", "SWITCH1ON();", 0)
                tree.Nodes(2).LastNode.Tag = "Returns char 1 if the SWITCH1 is pressed and returns char 0 otherwise"
                tree.Nodes(2).Nodes.Add("", "SWITCH1OFF();", 0)
                tree.Nodes(2).LastNode.Tag = "Returns char 0 if the SWITCH1 is pressed and returns char 1 otherwise"
        End Select
    End Sub
End Class
