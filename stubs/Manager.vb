' Stand-in for the maker's COM license component (Manager.LicenseManagerClass), which can't be had here.
' Only the members the program calls: MACAdd reads this machine's adapter addresses for real.
Namespace Manager
    Public Class LicenseManagerClass
        Public CurrentDate As Date
        Public CurrentTime As Date
        Public CurrentDateTime As String

        ''' <summary>The physical address of this machine's network adapters, first one first.</summary>
        Public Function MACAdd(ByVal Index As Integer) As String
            Dim macs As New System.Collections.Generic.List(Of String)
            For Each nic As System.Net.NetworkInformation.NetworkInterface In System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
                Dim b() As Byte = nic.GetPhysicalAddress().GetAddressBytes()
                If b.Length = 6 AndAlso nic.NetworkInterfaceType <> System.Net.NetworkInformation.NetworkInterfaceType.Loopback Then
                    macs.Add(BitConverter.ToString(b))
                End If
            Next
            If Index < macs.Count Then Return macs(Index)
            Return ""
        End Function
    End Class
End Namespace
