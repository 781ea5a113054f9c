' Stand-in for System.Management (WMI). Mono's ManagementObjectSearcher.Get() throws
' NotImplementedException, so this assembly answers the two WMI queries the program makes,
' from this machine's own network adapters and disks:
'   SELECT * FROM Win32_NetworkAdapterConfiguration  -> IPEnabled, MACAddress
'   SELECT * FROM Win32_DiskDrive                    -> size, serialnumber, Model
Imports System.Collections.Generic
Imports System.IO
Imports System.Net.NetworkInformation

Namespace Global.System.Management

    Public Class ManagementObject
        Private ReadOnly values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>
        ''' An unknown property name gives Nothing in this stub, unlike System.Management, whose
        ''' indexer throws a ManagementException.
        ''' </summary>
        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Dim v As Object = Nothing
                values.TryGetValue(name, v)
                Return v
            End Get
        End Property

        Friend Sub [Set](name As String, value As Object)
            values(name) = value
        End Sub
    End Class

    Public Class ManagementObjectSearcher
        Private ReadOnly query As String

        Public Sub New(queryString As String)
            query = queryString
        End Sub

        ''' <summary>
        ''' Get returns a List here, not a ManagementObjectCollection. The query is only searched
        ''' for a class name, not parsed as WQL, and any other query gives an empty list.
        ''' </summary>
        Public Function [Get]() As List(Of ManagementObject)
            Dim result As New List(Of ManagementObject)
            If query.IndexOf("Win32_NetworkAdapterConfiguration", StringComparison.OrdinalIgnoreCase) >= 0 Then
                For Each nic In NetworkInterface.GetAllNetworkInterfaces()
                    If nic.NetworkInterfaceType = NetworkInterfaceType.Loopback Then Continue For
                    Dim bytes = nic.GetPhysicalAddress().GetAddressBytes()
                    Dim mo As New ManagementObject
                    Dim enabled = nic.OperationalStatus = OperationalStatus.Up AndAlso bytes.Length = 6
                    mo.Set("IPEnabled", enabled)
                    mo.Set("MACAddress", If(enabled, String.Join(":", Array.ConvertAll(bytes, Function(b) b.ToString("X2"))), Nothing))
                    result.Add(mo)
                Next
            ElseIf query.IndexOf("Win32_DiskDrive", StringComparison.OrdinalIgnoreCase) >= 0 Then
                If Directory.Exists("/sys/block") Then
                    For Each dev In Directory.GetDirectories("/sys/block")
                        Dim name = Path.GetFileName(dev)
                        If name.StartsWith("loop") OrElse name.StartsWith("ram") OrElse name.StartsWith("zram") Then Continue For
                        Dim sectors = ReadSys(dev, "size")
                        If sectors = "" OrElse sectors = "0" Then Continue For
                        Dim mo As New ManagementObject
                        mo.Set("size", (CULng(sectors) * 512UL).ToString())
                        Dim serial = ReadSys(dev, "serial")
                        If serial = "" Then serial = ReadSys(dev, "device/serial")
                        mo.Set("serialnumber", serial)
                        Dim model = ReadSys(dev, "device/model")
                        mo.Set("Model", If(model = "", name, model))
                        result.Add(mo)
                    Next
                End If
            End If
            Return result
        End Function

        Private Shared Function ReadSys(dev As String, file As String) As String
            Dim p = Path.Combine(dev, file)
            Return If(IO.File.Exists(p), IO.File.ReadAllText(p).Trim(), "")
        End Function
    End Class

End Namespace
