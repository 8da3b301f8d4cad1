Imports System.IO

''' <summary>
''' Writes the agent's debug messages, a dated line each, to debug.log beside the program while
''' DebugMe is on.
''' </summary>
Public Class Maitre

    Public Sub AddDebugMessage(ByVal aMess As String)
        If Not DebugMe Then Exit Sub
        File.AppendAllText(DirExe() & "debug.log", Now & " " & aMess & vbCrLf)
    End Sub

End Class
