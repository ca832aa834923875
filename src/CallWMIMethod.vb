' Asks a remote machine's Win32_OperatingSystem instance to reboot through WMI and prints the
' returned code, showing a message box on WMI errors.
Imports System
Imports System.Management
Imports System.Windows.Forms

Public Class CallWMIMethod
    Public Shared Function Main() As Integer
        Try
            ' The host is WMI_HOST when that variable is set, otherwise the fixed address.
            Dim classInstance As New ManagementObject("\\" & If(Environment.GetEnvironmentVariable("WMI_HOST"), "192.168.0.101") & "\root\CIMV2", "Win32_OperatingSystem.Name='Microsoft Windows XP Professional|C:\WINDOWS|\Device\Harddisk0\Partition1'", Nothing)

            Dim methodResults As ManagementBaseObject = classInstance.InvokeMethod("Reboot", Nothing, Nothing)
            Console.WriteLine("Out parameters:")
            Console.WriteLine("ReturnValue: {0}", methodResults("ReturnValue"))
        Catch e As ManagementException
            MessageBox.Show("An error occurred while trying to execute the WMI method: " & e.Message)
            ' A successful run falls through to End Function, so Main returns the Integer default,
            ' 0.
            Return 1
        End Try
    End Function
End Class
