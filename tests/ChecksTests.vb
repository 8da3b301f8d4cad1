Imports System.Net
Imports System.Net.Sockets

' The checks that the Tester button of each tab shows.
Public Class ChecksTests

    <Fact>
    Sub TemperatureSensorGivesTheValueOrOneHundred()
        ' Serve answers exactly one request with the given body; a page without a Value element
        ' must read as "100".
        Assert.Equal("21.5", CheckTempSensor(Serve("<xml><Value>21.5</Value></xml>")))
        Assert.Equal("100", CheckTempSensor(Serve("<xml>21.5</xml>")))
    End Sub

    <Fact>
    Sub FloodSensorTurnsResistanceIntoALevel()
        ' The three cases expect a level of 70 for a resistance of 30, "n/a" passed through, and
        ' "100" when the element is missing.
        Assert.Equal("70", CheckinondationSensor(Serve("<xml><resistance>30</resistance></xml>")))
        Assert.Equal("n/a", CheckinondationSensor(Serve("<resistance>n/a</resistance>")))
        Assert.Equal("100", CheckinondationSensor(Serve("<xml>30</xml>")))
    End Sub

    <Fact>
    Sub ProcessIsFoundByName()
        Dim infos As String = ""
        ' The test's own process is certainly running, so its name must be found; infos is
        ' rewritten on every call.
        Assert.True(CheckProcess(Process.GetCurrentProcess().ProcessName, infos))
        Assert.Equal("Ok", infos)
        Assert.False(CheckProcess("no-such-process-here", infos))
        Assert.Equal("Non trouvé", infos)
    End Sub

    <Fact>
    Sub DiskGivesTheUsedPercentage()
        ' The root folder exists here, so its used share stays under 100; a drive that cannot
        ' exist gives "100".
        Assert.True(CLng(CheckHDD("/")) < 100)
        Assert.Equal("100", CheckHDD("Q:\"))
    End Sub

    <Fact>
    Sub UrlAnswersZeroWhenThePageResponds()
        Dim infos As String = ""
        ' Each check lets its connection go, so checks of one host keep answering.
        Dim url As String = Serve("ok", 3)
        For i As Integer = 1 To 3
            Assert.Equal(0, CheckURL(url, infos))
        Next
        Assert.Equal("Ok", infos)
        ' ClosedPort's listener has already stopped, so the request is refused and CheckURL gives
        ' 1.
        Assert.Equal(1, CheckURL("http://127.0.0.1:" & ClosedPort() & "/", infos))
    End Sub

    <Fact>
    Sub PingOfThisMachineAnswers()
        ' A loopback ping is expected to answer well under 5000.
        Assert.True(CheckHost_Ping("127.0.0.1") < 5000)
    End Sub

    <Fact>
    Sub PortIsOpenOnlyWhileSomethingListens()
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim infos As String = ""
        ' Port 0 lets the system pick a free port, read back from LocalEndpoint while the listener
        ' still listens.
        Assert.True(CheckPort("127.0.0.1", CType(listener.LocalEndpoint, IPEndPoint).Port, infos))
        listener.Stop()
        Assert.False(CheckPort("127.0.0.1", ClosedPort(), infos))
        Assert.NotEmpty(infos)
    End Sub

    <Fact>
    Sub ServiceIsRunningOnlyInStateRunning()
        ' Each argument after the class name becomes one instance line, matched by Name; an
        ' unknown name counts as not running, the same as Stopped.
        SetWmiData("Win32_Service", "Name=Spooler;State=Running", "Name=wuauserv;State=Stopped")
        Assert.True(CheckIfServiceIsRunning("Spooler"))
        Assert.False(CheckIfServiceIsRunning("wuauserv"))
        Assert.False(CheckIfServiceIsRunning("unknown"))
    End Sub

    <Fact>
    Sub AllDisksNameTheOneThatIsFullOrNone()
        Dim infos As String = Nothing
        Assert.Equal(infos Is Nothing, CheckAllHDD(infos))
        ' When infos is filled, it must name the disk ending in "% libre".
        If infos IsNot Nothing Then Assert.EndsWith("% libre", infos)
    End Sub

    <Fact>
    Sub SecurityCentreReadsTheProductState()
        Dim infos As String = ""
        SetWmiData("AntiVirusProduct", "displayName=Defender;productState=266240")
        ' Only productState differs between the two runs, so the result and the enabled/disabled
        ' wording depend on it alone.
        Assert.Equal(0, CheckSecurityCenter(infos))
        Assert.Equal("DefenderAntiVirus enabled", infos)
        SetWmiData("AntiVirusProduct", "displayName=Defender;productState=393472")
        Assert.Equal(1, CheckSecurityCenter(infos))
        Assert.Equal("DefenderAntiVirus disabled", infos)
        ' No product at all is no protection.
        SetWmiData("AntiVirusProduct")
        Assert.Equal(1, CheckSecurityCenter(infos))
        ' With the class file gone, the query throws "Invalid class", and the check must still
        ' answer 1.
        File.Delete(Path.Combine(Environment.GetEnvironmentVariable("WMI_DATA_DIR"), "AntiVirusProduct.txt"))
        Assert.Equal(1, CheckSecurityCenter(infos))
    End Sub

    <Fact>
    Sub UrBackupNeedsWindows()
        Dim infos As String = ""
        ' The check is expected to fail here, with a message that starts with the batch file's
        ' name.
        Assert.False(CheckUrbackup(infos))
        Assert.StartsWith("Urbackup.bat", infos)
    End Sub

    <Fact>
    Sub CpuUsageIsAPercentage()
        Assert.InRange(GetCpuUsage(), 0, 100)
    End Sub

End Class
