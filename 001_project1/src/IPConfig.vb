' Controls DHCP on the local network adapters through the WMI class
' Win32_NetworkAdapterConfiguration. The two shared routines release or renew leases on every
' instance, and the private function turns on DHCP for one adapter chosen by MAC address.
Imports System.Management

Public Class IPConfig

    Public Shared Sub Release()
        ' With Resume Next, an adapter whose call fails is skipped and the loop goes on, and no
        ' error reaches the caller; Renew works the same way.
        On Error Resume Next
        Dim managementClass As ManagementClass = New ManagementClass("Win32_NetworkAdapterConfiguration")
        Dim managementObjectCollection As ManagementObjectCollection = managementClass.GetInstances()
        Dim managementObject As ManagementObject
        For Each managementObject In managementObjectCollection
            managementObject.InvokeMethod("ReleaseDHCPLease", Nothing, Nothing)
        Next managementObject
    End Sub

    Public Shared Sub Renew()
        On Error Resume Next
        Dim managementClass As ManagementClass = New ManagementClass("Win32_NetworkAdapterConfiguration")
        Dim managementObjectCollection As ManagementObjectCollection = managementClass.GetInstances()
        Dim managementObject As ManagementObject
        For Each managementObject In managementObjectCollection
            managementObject.InvokeMethod("RenewDHCPLease", Nothing, Nothing)
        Next managementObject
    End Sub

    Private Function EnableDHCP(ByVal mac As String) As Integer
        ' Returns 200 when no IP-enabled adapter matches mac, and otherwise the result of the
        ' EnableDHCP call on the last matching adapter.
        Dim returnValue As Integer = 200
        Dim mc As ManagementClass = New ManagementClass("Win32_NetworkAdapterConfiguration")
        Dim moc As ManagementObjectCollection = mc.GetInstances()
        Dim mo As ManagementObject

        For Each mo In moc
            If mo("MACAddress") = mac Then
                If CBool(mo("IPEnabled")) Then
                    returnValue = CInt(mo.InvokeMethod("EnableDHCP", CType(Nothing, Object())))
                End If
            End If
        Next mo
        Return returnValue
    End Function
End Class
