Imports Microsoft.VisualStudio.TestTools.UnitTesting

<TestClass>
Public Class CallWMIMethodTest
    <TestMethod>
    Public Sub RebootIsAccepted()
        ' Stdout is redirected so that the sample's printed result can be read back.
        Dim start As New ProcessStartInfo("mono", "../../../../src/bin/Debug/net48/TelroLinWMISample.exe") With {.RedirectStandardOutput = True}
        start.Environment("WMI_HOST") = "localhost"
        ' ReadToEnd waits until the sample closes its output, so the check sees all of it.
        StringAssert.Contains(Process.Start(start).StandardOutput.ReadToEnd(), "ReturnValue: 0")
    End Sub
End Class
