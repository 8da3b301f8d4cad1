Imports System.Net
Imports System.Net.Sockets
Imports System.Text

' The dialogs and the agent's globals (DebugMe, TestAdd, InputBoxString) are shared: one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module TestHelpers

    ' A port on 127.0.0.1 that nothing listens on.
    Function ClosedPort() As Integer
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        ClosedPort = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
    End Function

    ' Serves body on 127.0.0.1 to the given number of requests, as a sensor's page would.
    Function Serve(ByVal body As String, Optional ByVal requests As Integer = 1) As String
        Dim url As String = "http://127.0.0.1:" & ClosedPort() & "/"
        Dim listener As New HttpListener
        listener.Prefixes.Add(url)
        listener.Start()
        Task.Run(Sub()
                     For i As Integer = 1 To requests
                         Dim context As HttpListenerContext = listener.GetContext()
                         Dim bytes() As Byte = Encoding.UTF8.GetBytes(body)
                         context.Response.ContentLength64 = bytes.Length
                         context.Response.OutputStream.Write(bytes, 0, bytes.Length)
                         context.Response.Close()
                     Next
                     listener.Stop()
                 End Sub)
        Return url
    End Function

    ' Runs action on the newest form of type T once one is open, as a user would act on it.
    Sub WhenShown(Of T As Form)(ByVal action As Action(Of T))
        Dim handler As EventHandler = Nothing
        handler = Sub()
                      Dim aForm As T = Application.OpenForms.OfType(Of T).LastOrDefault
                      If aForm Is Nothing Then Exit Sub
                      RemoveHandler Application.Idle, handler
                      action(aForm)
                  End Sub
        AddHandler Application.Idle, handler
    End Sub

    ' A typed key: WM_KEYDOWN handed to the window procedure of the focused control.
    Sub TypeKey(ByVal aControl As Control, ByVal aKey As Keys)
        Dim keyDown As Message = Message.Create(aControl.Handle, &H100, New IntPtr(aKey), IntPtr.Zero)
        GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(aControl, {keyDown})
    End Sub

    ' Writes the stand-in WMI's data for one class and points the stand-in at it.
    Sub SetWmiData(ByVal className As String, ParamArray instances() As String)
        Dim dataDir As String = Path.Combine(Path.GetTempPath(), "wmi-data")
        Directory.CreateDirectory(dataDir)
        File.WriteAllLines(Path.Combine(dataDir, className & ".txt"), instances)
        Environment.SetEnvironmentVariable("WMI_DATA_DIR", dataDir)
    End Sub

End Module
