Imports System.IO

''' <summary>
''' An ini file in the plain form that GetPrivateProfileString reads: a [SECTION] line, then its
''' key=value lines. Section and key names are compared without case.
''' </summary>
Public Class IniFile

    Private ReadOnly Sections As New List(Of IniSection)

    ' A missing file loads empty. Without merge, what was loaded before is dropped first.
    Public Sub Load(ByVal aFile As String, ByVal merge As Boolean)
        If Not merge Then Sections.Clear()
        If Not File.Exists(aFile) Then Exit Sub
        Dim section As IniSection = Nothing
        For Each line As String In File.ReadAllLines(aFile)
            line = line.Trim
            If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                section = AddSection(line.Substring(1, line.Length - 2))
            ElseIf section IsNot Nothing AndAlso line.Contains("=") Then
                Dim parts() As String = line.Split({"="c}, 2)
                section.AddKey(parts(0).Trim).Value = parts(1).Trim
            End If
        Next
    End Sub

    Public Function AddSection(ByVal aName As String) As IniSection
        Return Named(Sections, aName)
    End Function

    ' The item called aName, added at the end when there is none.
    Private Shared Function Named(Of T As {IniItem, New})(ByVal items As List(Of T), ByVal aName As String) As T
        Dim item As T = items.Find(Function(i) String.Equals(i.Name, aName, StringComparison.OrdinalIgnoreCase))
        If item Is Nothing Then
            item = New T With {.Name = aName}
            items.Add(item)
        End If
        Return item
    End Function

    Public Sub Save(ByVal aFile As String)
        Dim text As New System.Text.StringBuilder
        For Each section As IniSection In Sections
            text.AppendLine("[" & section.Name & "]")
            For Each key As IniKey In section.Keys
                text.AppendLine(key.Name & "=" & key.Value)
            Next
        Next
        File.WriteAllText(aFile, text.ToString)
    End Sub

    Public Class IniItem
        Public Name As String
    End Class

    Public Class IniSection
        Inherits IniItem
        Public ReadOnly Keys As New List(Of IniKey)

        Public Function AddKey(ByVal aName As String) As IniKey
            Return Named(Keys, aName)
        End Function
    End Class

    Public Class IniKey
        Inherits IniItem
        Public Value As String
    End Class

End Class
