' Stand-in for System.Management (WMI). This machine has no WMI service, so the searcher reports the
' Plug and Play entities listed in the environment setting QUICKC_PNP: entries separated by ";", each
' "DeviceID|Name", e.g. "USB\VID_067B&PID_2303\5&1|Prolific USB-to-Serial Comm Port (COM3)".
' Unset, there are none. Only the members the program calls are here.

Public Class ManagementObjectSearcher
    Private ReadOnly QueryText As String

    Public Sub New(ByVal queryString As String)
        QueryText = queryString
    End Sub

    Public Function [Get]() As ManagementObjectCollection
        Dim Items As New List(Of ManagementObject)
        Dim Setting As String = Environment.GetEnvironmentVariable("QUICKC_PNP")
        If QueryText.Contains("Win32_PnPEntity") AndAlso Not String.IsNullOrEmpty(Setting) Then
            For Each Entry As String In Setting.Split(";"c)
                If Entry.Trim() <> "" Then
                    Dim Parts() As String = Entry.Split("|"c)
                    Items.Add(New ManagementObject(Parts(0).Trim(), If(Parts.Length > 1, Parts(1).Trim(), "")))
                End If
            Next
        End If
        Return New ManagementObjectCollection(Items)
    End Function
End Class

Public Class ManagementObjectCollection
    Implements IEnumerable

    Private ReadOnly Items As List(Of ManagementObject)

    Friend Sub New(ByVal objects As List(Of ManagementObject))
        Items = objects
    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Items.GetEnumerator()
    End Function
End Class

Public Class ManagementObject
    Private ReadOnly Properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

    Friend Sub New(ByVal deviceId As String, ByVal name As String)
        Properties("DeviceID") = deviceId
        Properties("Name") = name
    End Sub

    Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
        Get
            Return Properties(propertyName)
        End Get
    End Property

    ' WMI gives an object's path as its text.
    Public Overrides Function ToString() As String
        Return "\\.\root\cimv2:Win32_PnPEntity.DeviceID=""" & CStr(Properties("DeviceID")).Replace("\", "\\") & """"
    End Function
End Class
