Public Class UtilsTests

    <Fact>
    Sub SetSiteIndexWritesTheKeyAndKeepsTheRestOfTheFile()
        Dim iniFile As String = DirExe() & "valbevex.ini"
        File.WriteAllLines(iniFile, {"[options]", "site=1", "SERVER=x", "[OTHER]", "A=1"})
        WhenShown(Of InputBox)(Sub(aBox)
                                   aBox.TextBoxInput.Text = "1234"
                                   aBox.ButtonOK.PerformClick()
                               End Sub)
        SetSiteIndex()
        Assert.Equal({"[options]", "site=1234", "SERVER=x", "[OTHER]", "A=1"}, File.ReadAllLines(iniFile))

        ' Annuler leaves the key as it was.
        WhenShown(Of InputBox)(Sub(aBox) aBox.ButtonCancel.PerformClick())
        SetSiteIndex()
        Assert.Equal("", InputBoxString)
        Assert.Contains("site=1234", File.ReadAllLines(iniFile))
    End Sub

    <Fact>
    Sub DebugMessagesAreWrittenOnlyInDebugMode()
        Dim log As String = DirExe() & "debug.log"
        File.Delete(log)
        DebugMe = False
        AddDebugMessage("hidden")
        Assert.False(File.Exists(log))
        DebugMe = True
        AddDebugMessage("shown")
        DebugMe = False
        Assert.EndsWith(" shown", File.ReadAllLines(log).Single)
    End Sub

End Class
