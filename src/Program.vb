Module Program

    ' Opens the dialog "Ajouter un test" and hands what it composed on to standard output.
    ' /debug turns on the debug log.
    Sub Main(ByVal args As String())
        DebugMe = args.Contains("/debug")
        FormAddTests.Start()
        Console.WriteLine(TestAdd)
    End Sub

End Module
