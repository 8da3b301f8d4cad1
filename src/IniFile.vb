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
        Dim section As IniSection = Sections.Find(Function(s) String.Equals(s.Name, aName, StringComparison.OrdinalIgnoreCase))
        If section Is Nothing Then
            section = New IniSection With {.Name = aName}
            Sections.Add(section)
        End If
        Return section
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

    Public Class IniSection
        Public Name As String
        Public ReadOnly Keys As New List(Of IniKey)

        Public Function AddKey(ByVal aName As String) As IniKey
            Dim key As IniKey = Keys.Find(Function(k) String.Equals(k.Name, aName, StringComparison.OrdinalIgnoreCase))
            If key Is Nothing Then
                key = New IniKey With {.Name = aName}
                Keys.Add(key)
            End If
            Return key
        End Function
    End Class

    Public Class IniKey
        Public Name As String
        Public Value As String
    End Class

End Class
