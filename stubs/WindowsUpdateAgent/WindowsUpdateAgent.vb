' Stand-in for the Windows Update Agent, which the agent reaches through CreateObject. A scan
' package added to the ServiceManager lists one update a line, none of them installed; searching a
' service whose package file is missing throws, as the agent would fail. Only the members that
' the agent calls.
Imports System.IO
Imports System.Runtime.InteropServices

<ProgId("Microsoft.Update.ServiceManager")>
Public Class UpdateServiceManager
    ' Package file of each service, by ServiceID.
    Friend Shared ReadOnly ScanPackages As New Dictionary(Of String, String)

    Public Function AddScanPackageService(ByVal serviceName As String, ByVal scanFileLocation As String) As UpdateService
        Dim service As New UpdateService With {.ServiceID = Guid.NewGuid().ToString}
        ScanPackages(service.ServiceID) = scanFileLocation
        Return service
    End Function
End Class

Public Class UpdateService
    Public Property ServiceID As String
End Class

<ProgId("Microsoft.Update.Session")>
Public Class UpdateSession
    Public Function CreateUpdateSearcher() As UpdateSearcher
        Return New UpdateSearcher
    End Function
End Class

Public Class UpdateSearcher
    Public Property ServerSelection As Integer
    Public Property ServiceID As String

    ' Every update of the package is not installed, so the agent's "IsInstalled=0" lists them all.
    Public Function Search(ByVal criteria As String) As SearchResult
        Dim lines() As String = File.ReadAllLines(UpdateServiceManager.ScanPackages(ServiceID))
        Return New SearchResult With {.Updates = lines.Where(Function(l) l.Trim <> "").ToList}
    End Function
End Class

Public Class SearchResult
    Public Property Updates As List(Of String)
End Class
