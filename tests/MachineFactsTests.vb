''' <summary>
''' Checks machine facts taken from WMI and the pending-update count, feeding each from files:
''' SetWmiData writes the WMI classes, and a scan package file lists the updates.
''' </summary>
Public Class MachineFactsTests

    <Fact>
    Sub FactsComeFromWmi()
        SetWmiData("Win32_PerfFormattedData_PerfOS_Memory", "AvailableMBytes=2048")
        SetWmiData("Win32_Processor", "Name=Test CPU;CurrentClockSpeed=3200")
        SetWmiData("AntiVirusProduct", "displayName=Defender", "displayName=Other")
        Assert.Equal("2048", GetRamFree())
        Assert.Equal("Test CPU-3200", GetProcessorSpeed())
        Assert.Equal("Defender - Other", GetAntivir())
    End Sub

    <Fact>
    Sub UpdatesPendingAreTheScanPackageLines()
        ' The agent's c:\wsusscan.cab, which MONO_IOMAP=all puts under the working folder.
        Directory.CreateDirectory("c:")
        Dim infos As String = ""
        ' Each non-empty line of the package counts as one pending update, so an empty file gives
        ' none and False.
        File.WriteAllLines("c:/wsusscan.cab", {"KB5001", "KB5002"})
        Assert.True(CheckForUpdates(infos))
        Assert.Equal("2 Updates", infos)
        File.WriteAllText("c:/wsusscan.cab", "")
        Assert.False(CheckForUpdates(infos))
        Assert.Equal("No pending Updates", infos)
    End Sub

End Class
