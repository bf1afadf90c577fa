' Stand-in for the MSComm serial port (MSCommLib.MSComm, the COM object behind the AxMSComm
' control). There is no COM here: the device behind COMn is the path in the environment setting
' QUICKC_COMn (for example a pseudo-terminal of the board stand-in). A plain stream is used,
' since Mono's SerialPort cannot open a pseudo-terminal; DTR is kept as a value.
Imports System.IO
Imports System.Threading

Namespace MSCommLib
    Public Class MSComm
        Private Shared ReadOnly Readers As New Dictionary(Of String, MSComm)
        Private WriteStream As FileStream
        Private ReadOnly Received As New Text.StringBuilder
        Private Opened As Boolean

        Public CommPort As Short = 1
        Public DTREnable As Boolean

        ''' <summary>Raised on the reading thread when bytes arrive on the open port.</summary>
        Public Event DataReceived()

        Public Property PortOpen As Boolean
            Get
                Return Opened
            End Get
            Set(ByVal value As Boolean)
                If value = Opened Then Return
                If value Then
                    Dim DevicePath As String = Environment.GetEnvironmentVariable("QUICKC_COM" & CommPort)
                    If String.IsNullOrEmpty(DevicePath) Then Throw New IOException("COM" & CommPort & " does not exist")
                    WriteStream = New FileStream(DevicePath, FileMode.Open, FileAccess.Write, FileShare.ReadWrite)
                    SyncLock Received
                        Received.Clear()
                    End SyncLock
                    StartReader(DevicePath)
                Else
                    WriteStream.Close()
                    WriteStream = Nothing
                End If
                Opened = value
            End Set
        End Property

        ''' <summary>Each character goes out as the byte it stands for (its Asc value).</summary>
        Public WriteOnly Property Output As String
            Set(ByVal value As String)
                If Not Opened Then Throw New InvalidOperationException("Port is closed")
                Dim Bytes(value.Length - 1) As Byte
                For i As Integer = 0 To value.Length - 1
                    Bytes(i) = CByte(Asc(value(i)))
                Next
                WriteStream.Write(Bytes, 0, Bytes.Length)
                WriteStream.Flush()
            End Set
        End Property

        ''' <summary>What has arrived since the last read, one character a byte.</summary>
        Public ReadOnly Property Input As String
            Get
                SyncLock Received
                    Dim Text As String = Received.ToString()
                    Received.Clear()
                    Return Text
                End SyncLock
            End Get
        End Property

        Private Sub Deliver(ByVal Buffer() As Byte, ByVal Count As Integer)
            If Not Opened Then Return
            SyncLock Received
                For i As Integer = 0 To Count - 1
                    Received.Append(Chr(Buffer(i)))
                Next
            End SyncLock
            RaiseEvent DataReceived()
        End Sub

        ' A read blocks until data comes and cannot be called off, so one reading thread serves a
        ' device for the life of the program and hands its bytes to whichever port has it open.
        Private Sub StartReader(ByVal DevicePath As String)
            SyncLock Readers
                Dim Known As Boolean = Readers.ContainsKey(DevicePath)
                Readers(DevicePath) = Me
                If Known Then Return
            End SyncLock
            Dim ReadStream As New FileStream(DevicePath, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            Dim ReadThread As New Thread(Sub() ReadLoop(DevicePath, ReadStream))
            ReadThread.IsBackground = True
            ReadThread.Start()
        End Sub

        Private Shared Sub ReadLoop(ByVal DevicePath As String, ByVal ReadStream As FileStream)
            Dim Buffer(255) As Byte
            Do
                Dim Count As Integer
                Try
                    Count = ReadStream.Read(Buffer, 0, Buffer.Length)
                Catch ex As IOException
                    Count = 0
                End Try
                If Count <= 0 Then
                    Thread.Sleep(50)
                    Continue Do
                End If
                Dim Port As MSComm
                SyncLock Readers
                    Port = Readers(DevicePath)
                End SyncLock
                Port.Deliver(Buffer, Count)
            Loop
        End Sub
    End Class
End Namespace

Namespace AxMSCommLib
    ''' <summary>
    ''' Stand-in for the MSComm ActiveX control: the designer places it on the form; OnComm is raised
    ''' on the form's thread when bytes arrive.
    ''' </summary>
    Public Class AxMSComm
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private WithEvents Port As New MSCommLib.MSComm

        Public Event OnComm As EventHandler

        ' The control is invisible at run time, as the ActiveX control is.
        Public Sub New()
            Visible = False
        End Sub

        Public Property OcxState As AxHost.State

        Public Property CommPort As Short
            Get
                Return Port.CommPort
            End Get
            Set(ByVal value As Short)
                Port.CommPort = value
            End Set
        End Property

        Public Property PortOpen As Boolean
            Get
                Return Port.PortOpen
            End Get
            Set(ByVal value As Boolean)
                If Not IsHandleCreated Then CreateHandle()
                Port.PortOpen = value
            End Set
        End Property

        Public Property DTREnable As Boolean
            Get
                Return Port.DTREnable
            End Get
            Set(ByVal value As Boolean)
                Port.DTREnable = value
            End Set
        End Property

        Public WriteOnly Property Output As String
            Set(ByVal value As String)
                Port.Output = value
            End Set
        End Property

        Public ReadOnly Property Input As String
            Get
                Return Port.Input
            End Get
        End Property

        Private Sub Port_DataReceived() Handles Port.DataReceived
            If IsHandleCreated Then BeginInvoke(New MethodInvoker(Sub() RaiseEvent OnComm(Me, EventArgs.Empty)))
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
