' Holds the program's shared state as public module fields that any code can read and set, and
' finds a USB serial adapter through WMI. IsPL2303Available and GetPl2303Port each enumerate Plug
' and Play entities and match the same vendor and product id string. The first reports whether the
' adapter is present, and the second extracts its COM number. RaiseEventInMain passes a message
' out only by overwriting EventMsg.
Imports System.Windows.Forms
Imports System.IO.Ports

Imports System.Runtime.InteropServices
Imports System.Threading.Thread

Partial Module GlobalVars
    Public CurCol As Integer, CurRow As Integer
    Public RawData As String
    Public GrpDecimal As Boolean, GrpBinary As Boolean, GrpOctal As Boolean, GrpHex As Boolean
    Public ProgState As Integer
    Public DataBits As String, KeyBits As String, DataBit0 As String, DataBit1 As String, DataBit2 As String, DataBit3 As String, DataBit4 As String, DataBit5 As String, DataBit6 As String, DataBit7 As String, DataBit8 As String, KeyBit0 As String, KeyBit1 As String, KeyBit2 As String, KeyBit3 As String, KeyBit4 As String, KeyBit5 As String, KeyBit6 As String, KeyBit7 As String, Part2 As String, Part1 As String
    Public vCRC_Table
    Public ctr As Integer
    Public Filesize As Long
    Public BootLoadSize As Long
    Public ConvTemp As Integer
    Public FileIn As String
    ''' <summary>
    ''' Private, so it is visible only inside GlobalVars, including its other partial parts, unlike
    ''' the public X, Y and Z.
    ''' </summary>
    Private I As Long
    Public X As Long, Y As Long, fnum As Long, Z As Long, a As Long
    Public Bytes() As Byte
    Public SuperString As String
    Public ConvertedString As String
    Public Str As String
    Public Address As Integer
    Public Pages As Integer
    ''' <summary>
    ''' DataS has no As clause and is Object. AddressText here is a String, separate from the
    ''' Integer Address above.
    ''' </summary>
    Public ByteCount As String, BCInt As Integer, AddressText As String, AdrDec As Integer, RecordType As Integer, DataS, FilePath As String, ChkSum As String
    Public ReadBuffer As String
    Public HexByte() As Byte
    Public MaxAddress As Long
    Public CHECKSUM As Long, hexFlag As Boolean
    Public ChkSum1 As Long
    Public tempstring As String
    Public Got As String
    Public StrIn As String
    Public StrFinal As String
    Public PageSize As Integer
    Public ConStat As Boolean
    Public CommPort As Integer
    Public ErrorCon As Boolean
    Public ProgramFurthur As Boolean
    Public SerialPortsAvailable As String
    Public SetCountFlag As Boolean
    Public CountData As String
    Public DeviceMemory As Long
    ''' <summary>
    ''' In VB.NET the trailing As Object applies to every name in the list, so all six are Object
    ''' and start as Nothing.
    ''' </summary>
    Public Con1, Con2, Con3, Con4, Con5, Con6 As Object
    Public SendCounter As Integer
    Public DelayOver As Boolean
    Public tm1Flag As Boolean
    Public ResetFlag As Boolean
    Public EraseFlag As Boolean
    Public CompilePath As String
    Public MkIncCFiles As String
    Public RichChar As Long
    Public RichLine As Long
    Public RichColumn As Long
    Public TabsinFront As String
    Public NewAdd As String
    Public mainOffcetErrorLine As UInteger

    Public ErrorOrsuccess As Boolean
    Public Mainhex() As Byte
    Public RandNumber() As Byte
    Public DelayRunning As Boolean
    Public ProgMode As Boolean
    Public UpdateDone As Boolean
    Public EventMsg As String
    Public ErrLineNo As UInteger
    Public EditedSave As Boolean
    Public OpeningFileFlag As Boolean
    Public SampleCodesPath As String
    Public ProblemEvent As Boolean
    ''' <summary>
    ''' Nothing until some other code assigns a form instance.
    ''' </summary>
    Public ChildForm As frmMain
    Public NewAdded As Boolean
    ''' <summary>
    ''' Created once when the module is first used; String.Format with no arguments returns the text
    ''' unchanged.
    ''' </summary>
    Public ExmplsMenu As New ToolStripMenuItem(String.Format("Examples"))

    Public Sub NewEvent(ByVal Message As String)

    End Sub

    Public Function IsPL2303Available() As Boolean
        ' Each call runs a fresh WMI query over all Plug and Play devices.
        Dim WmiSearcher As New System.Management.ManagementObjectSearcher("Select * from Win32_PnPEntity")
        Dim EnumItems As System.Management.ManagementObjectCollection = WmiSearcher.Get()
        Dim EnumItem As System.Management.ManagementObject
        Dim status As Boolean
        For Each EnumItem In EnumItems
            ' Stops at the first match; status starts False, so an empty collection or no match
            ' yields False.
            If EnumItem.ToString.Contains("VID_067B&PID_2303") Then
                status = True
                Exit For
            Else
                status = False
            End If
        Next
        If status = True Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The COM port number of the adapter, found as IsPL2303Available finds it, taken from the
    ''' "(COMn)" in its name; "" when there is none.
    ''' </summary>
    Public Function GetPl2303Port() As String
        Dim WmiSearcher As New System.Management.ManagementObjectSearcher("Select * from Win32_PnPEntity")
        For Each EnumItem As System.Management.ManagementObject In WmiSearcher.Get()
            If EnumItem.ToString.Contains("VID_067B&PID_2303") Then
                ' For a name such as "USB-to-Serial (COM3)", LastIndexOf finds "(COM", Substring
                ' from four past it gives "3)", and TrimEnd leaves "3". A match without "(COM" in
                ' its name is passed over, and the search continues.
                Dim PortName As String = CStr(EnumItem("Name"))
                Dim PortStart As Integer = PortName.LastIndexOf("(COM")
                If PortStart >= 0 Then Return PortName.Substring(PortStart + 4).TrimEnd(")"c)
            End If
        Next
        Return ""
    End Function

    Public Sub RaiseEventInMain(ByVal EventMessage As String)

        ' A new message replaces any earlier one still held in EventMsg; nothing here raises an
        ' event or notifies another component.
        EventMsg = EventMessage


    End Sub

End Module
