''' <summary>
''' Checks the utility helpers on real files, either beside the program or in a fresh temp folder:
''' the site index written into valbevex.ini through an InputBox, the debug log, a page's response
''' time, and the file and conversion helpers.
''' </summary>
Public Class UtilsTests

    <Fact>
    Sub SetSiteIndexWritesTheKeyAndKeepsTheRestOfTheFile()
        Dim iniFile As String = DirExe() & "valbevex.ini"
        ' Case differs between keys, and a second section follows, so the file shows that only the
        ' site value changes while order and other lines stay.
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
        ' Start resets InputBoxString to "" before showing, so cancelling leaves it empty.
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
        ' Single confirms that the hidden message wrote nothing; the one line is the date, a space
        ' and the message.
        Assert.EndsWith(" shown", File.ReadAllLines(log).Single)
    End Sub

    <Fact>
    Sub WebpageResponseTimeIsInSecondsOr9999()
        Assert.InRange(CDbl(WebpageResponseTime(Serve("ok"))), 0, 5)
        ' A refused connection must give "9999".
        Assert.Equal("9999", WebpageResponseTime("http://127.0.0.1:" & ClosedPort() & "/"))
    End Sub

    <Fact>
    Sub FileHelpersWorkInAFolderTheyCreate()
        Dim folder As String = VerifRepertoire(Path.Combine(Path.GetTempPath(), "valbevex-" & Guid.NewGuid.ToString))
        Assert.EndsWith("\", folder)
        Assert.True(Directory.Exists(folder))
        File.WriteAllText(folder & "a.txt", "contenu")
        Assert.True(RenameFile(folder & "a.txt", folder & "b.txt"))
        Assert.False(IsFileExist(folder & "a.txt"))
        Assert.Equal("contenu", getContentFile(folder & "b.txt"))
        Assert.True(DeleteFile(folder & "b.txt"))
        ' Reading a file that is gone gives Nothing.
        Assert.Null(getContentFile(folder & "b.txt"))
        Assert.Equal(0, StringToLong("abc"))
        ' 86400 seconds is one day after the epoch, compared in the local string form of the date.
        Assert.Equal(CStr(#1/2/1970#), ConvertUnixTimeStampToDateTime(86400))
        Directory.Delete(folder)
    End Sub

End Class
