' Stand-in for WMI (System.Management), which Mono leaves unimplemented. A query is answered with
' the instances of the class named after FROM, read from <class>.txt in the folder that the
' environment variable WMI_DATA_DIR names: one instance a line, Name=Value pairs separated by ";".
' Class and property names match without case, as in WMI. Only the members that the agent calls.
Imports System.IO

Public Enum ImpersonationLevel
    Impersonate = 3
End Enum

Public Class ConnectionOptions
    Public Property EnablePrivileges As Boolean
    Public Property Impersonation As ImpersonationLevel
End Class

Public Class ManagementScope
    Public Sub New(ByVal path As String, ByVal options As ConnectionOptions)
    End Sub

    ' The data folder stands for every namespace of every host.
    Public Sub Connect()
    End Sub
End Class

Public Class ObjectQuery
    Public ReadOnly QueryString As String

    Public Sub New(ByVal query As String)
        QueryString = query
    End Sub
End Class

Public Class ManagementException
    Inherits Exception

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub
End Class

Public Class ManagementObject
    Private ReadOnly Properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

    Friend Sub New(ByVal line As String)
        For Each pair As String In line.Split(";"c)
            Dim parts() As String = pair.Split({"="c}, 2)
            If parts.Length = 2 Then Properties(parts(0).Trim) = parts(1).Trim
        Next
    End Sub

    Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
        Get
            Return GetPropertyValue(propertyName)
        End Get
    End Property

    Public Function GetPropertyValue(ByVal propertyName As String) As Object
        If Not Properties.ContainsKey(propertyName) Then Throw New ManagementException("Not found")
        Return Properties(propertyName)
    End Function
End Class

Public Class ManagementObjectCollection
    Implements IEnumerable

    Private ReadOnly Instances As List(Of ManagementObject)

    Friend Sub New(ByVal instances As List(Of ManagementObject))
        Me.Instances = instances
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return Instances.Count
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Instances.GetEnumerator()
    End Function
End Class

Public Class ManagementObjectSearcher
    Private ReadOnly Query As String

    Public Sub New(ByVal queryString As String)
        Query = queryString
    End Sub

    Public Sub New(ByVal scope As String, ByVal queryString As String)
        Query = queryString
    End Sub

    Public Sub New(ByVal scope As ManagementScope, ByVal query As ObjectQuery)
        Me.Query = query.QueryString
    End Sub

    ' Unknown classes, or no data folder, fail as WMI does with "Invalid class".
    Public Function [Get]() As ManagementObjectCollection
        Dim words() As String = Query.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim className As String = words(Array.FindIndex(words, Function(w) w.Equals("FROM", StringComparison.OrdinalIgnoreCase)) + 1)
        Dim dataDir As String = Environment.GetEnvironmentVariable("WMI_DATA_DIR")
        Dim dataFile As String = Nothing
        If Directory.Exists(dataDir) Then
            dataFile = Directory.GetFiles(dataDir, "*.txt").FirstOrDefault(Function(f) Path.GetFileNameWithoutExtension(f).Equals(className, StringComparison.OrdinalIgnoreCase))
        End If
        If dataFile Is Nothing Then Throw New ManagementException("Invalid class " & className)
        Return New ManagementObjectCollection(File.ReadAllLines(dataFile).Where(Function(l) l.Trim <> "").Select(Function(l) New ManagementObject(l)).ToList)
    End Function
End Class
