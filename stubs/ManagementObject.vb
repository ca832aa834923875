' Stand-in for WMI, which Mono lacks.
Public Class ManagementException
    Inherits Exception

    Public Sub New(message As String)
        MyBase.New(message)
    End Sub
End Class

Public Class ManagementBaseObject
    Inherits Dictionary(Of String, Object)
End Class

Public Class ManagementObject
    Public Sub New(scope As String, path As String, options As Object)
        If Not scope Like "\\[!\]*\root\CIMV2" Then Throw New ManagementException("Invalid namespace")
    End Sub

    Public Function InvokeMethod(methodName As String, inParameters As ManagementBaseObject, options As Object) As ManagementBaseObject
        ' Always returns ReturnValue 0 and ignores the method and parameters, unlike WMI.
        Return New ManagementBaseObject From {{"ReturnValue", 0UI}}
    End Function
End Class
