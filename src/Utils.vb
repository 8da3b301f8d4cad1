' Probes the health of a Windows machine and reports each result as a simple value. It checks
' network reachability (ping, TCP port, HTTP), local resources (disks, CPU, RAM), services,
' processes, antivirus state, pending updates, HTTP sensor readings and backup age, and it also
' holds ini, file and launch helpers. Most checks return a status and put a readable message in a
' ByRef Infos string. Failures become fixed values such as 5000 ms, "100" or 9999, so callers
' compare against thresholds instead of catching errors. All scratch files sit under DirExe(), and
' every debug line goes through the single debugLog instance created on first use. Option Compare
' Text makes every plain = and InStr comparison in the module case-insensitive.
Option Compare Text

Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Net.NetworkInformation
Imports System.Security.Principal
Imports System.Net.Sockets
Imports System.Management

Module Utils

    ''' <summary>
    ''' Stays Nothing until the first AddDebugMessage call creates it, and all later messages reuse
    ''' that instance.
    ''' </summary>
    Dim debugLog As Maitre
    Public DebugMe As Boolean
    Public TestAdd As String
    ''' <summary>
    ''' Filled by the input dialog. SetSiteIndex reads it after the dialog's Start call returns.
    ''' </summary>
    Public InputBoxString As String

    ' retourne le temps de ping en ms ou 5000 si pas de ping
    Public Function CheckHost_Ping(ByVal aHost As String) As Long

        ' Any non-success status or exception gives 5000. A reply of 12 ms returns 12, so a caller
        ' can treat a result of 5000 or more as "host down".
        Dim PingObj = New System.Net.NetworkInformation.Ping
        Dim PingResponse As System.Net.NetworkInformation.PingReply
        AddDebugMessage("CheckHost_Ping")
        Try

            PingResponse = PingObj.Send(aHost)
            If PingResponse.Status = IPStatus.Success Then
                AddDebugMessage("CheckHost_Ping > " & PingResponse.RoundtripTime)
                Return PingResponse.RoundtripTime
            Else
                Return 5000
            End If

        Catch ex As Exception
            AddDebugMessage("CheckHost_Ping > " & ex.Message)
            Return 5000
        End Try

    End Function

    ''' <summary>
    ''' The name is matched by Process.GetProcessesByName, so it takes no ".exe" suffix. One or more
    ''' matching processes gives True and "Ok". No match, or an exception while listing processes,
    ''' gives False and "Non trouvé".
    ''' </summary>
    Public Function CheckProcess(ByVal aProcess As String, ByRef Infos As String) As Boolean

        Dim flag As Boolean
        Try
            Dim MyPro() As Process
            MyPro = Process.GetProcessesByName(aProcess)
            flag = MyPro.Count > 0

        Catch ex As Exception
            flag = False
        End Try

        Infos = IIf(flag, "Ok", "Non trouvé")
        Return flag
    End Function

    ''' <summary>
    ''' Every service is listed and the name is compared case-insensitively because of Option
    ''' Compare Text. An unknown name leaves flag False. WMI errors are not caught here and reach
    ''' the caller.
    ''' </summary>
    Public Function CheckIfServiceIsRunning(ByVal serviceName As String) As Boolean
        Dim flag As Boolean
        Dim searcher As New ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_Service")
        For Each queryObj As ManagementObject In searcher.Get()
            If queryObj("Name") = serviceName Then flag = (queryObj("State") = "Running")
        Next
        Return flag
    End Function

    ''' <summary>
    ''' Returns 0 when an enabled antivirus is reported and 1 otherwise. Infos holds the product
    ''' name of the last product classified.
    ''' </summary>
    Public Function CheckSecurityCenter(ByRef Infos As String) As Long

        Dim res As Long = 1

        Try
            Dim productName As String

            Dim searcher As New ManagementObjectSearcher("root\SecurityCenter2", "Select * from AntiVirusProduct")

            For Each queryObj As ManagementObject In searcher.Get()
                productName = CType(queryObj("DisplayName"), String)
                AddDebugMessage("Antivir=" & productName)
                ' ProductState goes through Hex, and characters 2-3 of the hex text decide the
                ' case. For example, 266240 gives "41000", whose middle "10" counts as enabled.
                ' Values matching neither pair of patterns leave res and Infos as they were.
                Dim productState As String = Hex(queryObj("ProductState").ToString)
                ' enabled, disabled
                If Mid(productState, 2, 2) = "10" Or Mid(productState, 2, 2) = "11" Then
                    Infos = productName & "AntiVirus enabled"
                    ' The first enabled product returns 0 at once, even if an earlier one was
                    ' disabled. With no enabled product, res stays 1; with none at all, Infos is
                    ' left unchanged.
                    Return 0
                ElseIf Mid(productState, 2, 2) = "00" Or Mid(productState, 2, 2) = "01" Then
                    Infos = productName & "AntiVirus disabled"
                    res = 1
                End If
            Next

        Catch err As ManagementException
            res = 1
            AddDebugMessage("An error occurred while querying for WMI data: " & err.Message)
        End Try

        AddDebugMessage("CheckSecurityCenter=" & Infos)
        Return res
    End Function

    ''' <summary>
    ''' Returns the AvailableMBytes value of the last object the query yields, or Nothing when the
    ''' query yields none.
    ''' </summary>
    Public Function GetRamFree()
        'Pour avoir la quantité de mémoire vive disponible
        Dim searcher As New ManagementObjectSearcher("Select * from Win32_PerfFormattedData_PerfOS_Memory")
        Dim resultatRAMLibre
        For Each queryObj As ManagementObject In searcher.Get()
            resultatRAMLibre = queryObj("AvailableMBytes")
        Next
        Return resultatRAMLibre
    End Function

    Public Function CheckinondationSensor(ByVal anUrl As String, Optional ByVal showMessage As Boolean = False) As String

        Dim Client As New WebClient()
        Dim ValueFile As String
        Dim fileName As String
        Try
            ' The page is saved to inondation.htm beside the executable and then read back. Each
            ' call overwrites that file.
            Client.DownloadFile(anUrl, DirExe() & "inondation.htm")

            fileName = DirExe() & "inondation.htm"
            ValueFile = LCase(getContentFile(fileName))
            ValueFile = Replace(ValueFile, vbCrLf, " ")
            ValueFile = Replace(ValueFile, vbTab, " ")
            ' Split keeps the text before the first closing tag, then the text after the first
            ' opening tag. "<x><resistance> 37 </resistance>" gives " 37 ". A missing tag makes
            ' index (1) fail, so the outer Catch returns "100".
            ValueFile = Split(ValueFile, "</resistance>", , CompareMethod.Text)(0)
            ValueFile = Split(ValueFile, "<resistance>", , CompareMethod.Text)(1)

            If showMessage Then MsgBox(ValueFile)

            Try
                ' Turns the reading into 100 minus the value: " 37 " becomes "63". Non-numeric
                ' text makes the subtraction throw, and the empty Catch keeps the raw text.
                ValueFile = 100 - ValueFile
            Catch ex As Exception
            End Try

            If showMessage Then MsgBox(ValueFile)

            Return ValueFile

        Catch ex As Exception
            Return "100"
        End Try

    End Function

    Public Function CheckTempSensor(ByVal anUrl As String) As String
        Dim Client As New WebClient()
        Dim ValueFile As String

        AddDebugMessage("CheckTempSensor=" & anUrl)
        Try
            ValueFile = DirExe() & "temp.htm"
            ' ValueFile first holds the path temp.htm and is then reused for the file's text.
            Client.DownloadFile(anUrl, ValueFile)

            ValueFile = LCase(getContentFile(ValueFile))
            ValueFile = Replace(ValueFile, vbCrLf, " ")
            ValueFile = Replace(ValueFile, vbTab, " ")
            ' Uses the same extraction as the flood sensor but with <value> tags and no inversion.
            ' " 21.5 " is returned as is, with its spaces, and a missing tag or a failed download
            ' gives "100".
            ValueFile = Split(ValueFile, "</value>", , CompareMethod.Text)(0)
            ValueFile = Split(ValueFile, "<value>", , CompareMethod.Text)(1)

            Return ValueFile

        Catch ex As Exception
            AddDebugMessage("CheckTempSensor exception" & ex.Message)
            Return "100"
        End Try


    End Function

    ''' <summary>
    ''' Every drive is tested, so the result is False if any drive has under 10% free, and Infos
    ''' names the last failing drive. Example: 5 GB free of 100 GB gives 5, then "D:\ 5% libre". A
    ''' drive that is not ready throws on TotalSize and also gives False, with the exception
    ''' message.
    ''' </summary>
    Public Function CheckAllHDD(ByRef Infos As String) As Boolean

        Dim flag As Boolean
        flag = True

        Dim allDrives() As DriveInfo = DriveInfo.GetDrives()

        Dim d As DriveInfo

        For Each d In allDrives
            Try
                ' The / on the two Longs gives a Double, which CLng rounds to the nearest whole
                ' number (halves to even).
                Dim freePercent As Long = CLng(d.TotalFreeSpace * 100 / d.TotalSize)
                If freePercent < 10 Then
                    flag = False
                    Infos = d.RootDirectory.ToString & " " & freePercent & "% libre"
                End If
            Catch ex As Exception
                flag = False
                Infos = ex.Message

            End Try

        Next

        Return flag

    End Function

    ''' <summary>
    ''' A rate counter's first NextValue returns 0, so it is primed, then sampled again one second
    ''' later. This blocks the calling thread for about a second.
    ''' </summary>
    Public Function GetCpuUsage() As Long

        Dim myCounter As New PerformanceCounter
        With myCounter
            .CategoryName = "Processor"
            .CounterName = "% Processor Time"
            .InstanceName = "_Total"
        End With
        myCounter.NextValue()
        System.Threading.Thread.Sleep(1000)
        Dim Cpu As Long = CLng(myCounter.NextValue())
        myCounter.Dispose()
        Return Cpu

    End Function

    ''' <summary>
    ''' Returns the used percentage as text, for example "70" when 30% is free. An invalid drive
    ''' name or an unready drive gives "100".
    ''' </summary>
    Public Function CheckHDD(ByRef Hdd As String) As String

        Dim usedPercent As String

        Try
            Dim objDrive As System.IO.DriveInfo
            objDrive = New System.IO.DriveInfo(Hdd)

            Dim freePercent As Long
            freePercent = CLng(objDrive.TotalFreeSpace * 100 / objDrive.TotalSize)

            usedPercent = (100 - freePercent)

        Catch ex As Exception
            usedPercent = 100

        End Try

        Return usedPercent

    End Function

    ''' <summary>
    ''' Connect blocks until the connection succeeds or fails. Infos is only written on failure, so
    ''' on success it keeps whatever the caller passed in.
    ''' </summary>
    Public Function CheckPort(ByVal ip As String, ByVal port As Integer, ByRef Infos As String) As Boolean

        Dim tcpClient As New TcpClient

        Try
            tcpClient.Connect(ip, port)
            tcpClient.Close()
            Return True
        Catch ex As Exception
            tcpClient.Close()
            Infos = ex.Message
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns 0 for "Ok" and 1 for failure. For HTTP requests, error statuses such as 404 are
    ''' thrown as exceptions, so they give 1 along with the exception message.
    ''' </summary>
    Public Function CheckURL(ByVal anUrl As String, ByRef Infos As String) As Long

        Dim myhttp As System.Net.WebRequest = System.Net.WebRequest.Create(anUrl)
        Try
            myhttp.GetResponse().Close()
            Infos = "Ok"
            Return 0
        Catch ex As System.Exception
            Infos = ex.Message
            Return 1

        End Try

    End Function

    ''' <summary>
    ''' The time covers creating the request through receiving the response headers, in seconds
    ''' rounded to two decimals: 0.4567 s gives "0.46", using the current culture's decimal
    ''' separator. Any exception gives "9999".
    ''' </summary>
    Public Function WebpageResponseTime(ByVal URL As String) As String
        Try
            Dim watch As New Stopwatch
            watch.Start()
            Using response As HttpWebResponse = DirectCast(HttpWebRequest.Create(URL).GetResponse, HttpWebResponse)
                If response.StatusCode = HttpStatusCode.OK Then
                    watch.Stop()
                    Return Math.Round(watch.Elapsed.TotalSeconds, 2).ToString
                End If
            End Using
        Catch ex As Exception
            Return 9999
        End Try
    End Function

    Private Declare Auto Function GetPrivateProfileString Lib "kernel32" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As Int32, ByVal lpFileName As String) As Int32

    ''' <summary>
    ''' Writes rather than prints. It loads the existing file, sets aSection/aKey to defValue and
    ''' saves to the same path. On Error Resume Next hides every failure, and the True result is
    ''' returned as the string "True".
    ''' </summary>
    Public Function PrintIniFile(ByVal TheIniFile As String, ByVal aSection As String, ByVal aKey As String, ByVal defValue As String) As String

        On Error Resume Next
        Dim oIniFile As New IniFile
        oIniFile.Load(TheIniFile, False)
        oIniFile.AddSection(aSection).AddKey(aKey).Value = defValue
        oIniFile.Save(TheIniFile)
        PrintIniFile = True
        oIniFile = Nothing
        On Error GoTo 0

    End Function

    Public Function ReadIniFile(ByVal TheIniFile As String, ByVal aSection As String, ByVal aKey As String, ByVal defValue As String) As String
        On Error Resume Next

        Dim returnValue As New System.Text.StringBuilder(500)
        ' The API copies defValue when the file, section or key is missing. Values longer than the
        ' 500-character buffer come back truncated.
        GetPrivateProfileString(aSection, aKey, defValue, returnValue, returnValue.Capacity, TheIniFile)
        Return returnValue.ToString

        If Err.Number Then
            Return defValue
        End If

        On Error GoTo 0

    End Function

    Public Function GetsiteIndex() As Long
        ' The site key is read from [OPTIONS] SITE in valbevex.ini. A value that is not a number
        ' gives 0.
        Dim aLong As Long = StringToLong(ReadIniFile(DirExe() & "valbevex.ini", "OPTIONS", "SITE", "0"))
        Return aLong
    End Function

    Public Sub SetSiteIndex()

        Dim InputB As New InputBox
        InputB.Start("Entrez votre clef de site")
        ' An empty entry, including a cancelled dialog that leaves the field empty, keeps the
        ' stored site key.
        If InputBoxString = "" Then Exit Sub
        PrintIniFile(DirExe() & "valbevex.ini", "OPTIONS", "SITE", InputBoxString)

    End Sub

#Region "..:: Site ::.."

    Public Function Site_UpdateInfo() As Boolean

        Dim myUri As String
        myUri = "https://monitoring.example/crons/monitoring.php"

        Try

            Dim client As WebClient = New WebClient()

            ' The request exists only to trigger the remote script. The body is decoded and then
            ' discarded, and the result is True whenever the download completes without an
            ' exception.
            Dim byts As Byte() = client.DownloadData(New Uri(myUri))
            Encoding.ASCII.GetString(byts)

            Return True

        Catch
            Return False
        End Try

    End Function

#End Region

#Region "..:: Antivir & co ::.."

    Public Function GetAntivir() As String


        Dim sDisplay As String
        Dim sHost As String
        sHost = "127.0.0.1"
        Dim MgConnOptions As New ConnectionOptions
        MgConnOptions.EnablePrivileges = True
        MgConnOptions.Impersonation = System.Management.ImpersonationLevel.Impersonate
        Dim MgScope As New ManagementScope(String.Format("\\{0}\root\SecurityCenter2", sHost), MgConnOptions)
        ' Connect and the query are not inside a Try, so an unreachable SecurityCenter2 namespace
        ' throws to the caller.
        MgScope.Connect()

        Dim MgQuery As New ObjectQuery("SELECT * FROM AntivirusProduct")
        Dim MgSearcher As New ManagementObjectSearcher(MgScope, MgQuery)
        Dim MgList As ManagementObjectCollection = MgSearcher.Get()
        Dim MgObj As ManagementObject
        Dim MgQrySearch As String

        ' Check if there is any system information to display
        If MgList.Count > 0 Then
            MgQrySearch = ""

            For Each MgObj In MgList
                ' Builds names joined by " - ". "A - B - " becomes "A - B" after the last three
                ' characters are removed. With no product the function returns Nothing.
                MgQrySearch = MgQrySearch + MgObj("displayName") + " - "
            Next

            sDisplay = MgQrySearch.Remove(MgQrySearch.Count - 3, 3)

            Return sDisplay

        End If

    End Function

    Public Function GetMAcAdress() As String

        Dim MacStr As String
        ' Takes the second interface in enumeration order and throws when fewer than two exist.
        ' PhysicalAddress.ToString gives the hex digits with no separators.
        Dim MyMac As NetworkInterface = NetworkInterface.GetAllNetworkInterfaces()(1)
        MacStr = MyMac.GetPhysicalAddress.ToString
        Return MacStr
    End Function

    Private Declare Function GetDiskFreeSpaceEx Lib "kernel32" Alias "GetDiskFreeSpaceExA" (ByVal lpDirectoryName As String, ByRef lpFreeBytesAvailableToCaller As Long, ByRef lpTotalNumberOfBytes As Long, ByRef lpTotalNumberOfFreeBytes As Long) As Boolean

    Public Function sizeC() As String
        Dim freeBytesAvailable As UInt64 = 0
        Dim totalBytes As UInt64 = 0
        Dim totalFreeBytes As UInt64 = 0

        ' Returns the total size of C: in bytes as decimal text, or Nothing when the call reports
        ' failure.
        If GetDiskFreeSpaceEx("c:\", freeBytesAvailable, totalBytes, totalFreeBytes) <> 0 Then

            Return totalBytes.ToString()
        End If
    End Function

    Public Function GetProcessorSpeed() As String
        Dim strCPU As String = String.Empty
        Dim searcher As New ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_Processor")
        For Each queryObj As ManagementObject In searcher.Get()
            ' Each processor overwrites strCPU, so only the last one is kept, as "name-speed" with
            ' CurrentClockSpeed in MHz.
            strCPU = queryObj.GetPropertyValue("name").ToString() & "-" & queryObj.GetPropertyValue("CurrentClockSpeed").ToString()
        Next
        Return strCPU
    End Function

    'Un audit du matériel que vous possédez débute forcément par le recensement des ressources de base que vous disposez à savoir la RAM.
    'En effet, une machine ne peut pas fonctionner sans RAM voyons, rien que pour charger Windows qui va ensuite lire les applications. C’est cette RAM qui sera utilisée par les applications tournant sur votre machine, si elle se révèle insuffisante cela va poser de sérieux problèmes.
    Declare Function GetPhysicallyInstalledSystemMemory Lib "kernel32.dll" (ByRef TotalMemoryInKilobytes As ULong) As Boolean

    Public Function GetRamInfos() As String
        Dim totalMem As ULong = Nothing
        GetPhysicallyInstalledSystemMemory(totalMem)
        Dim mySTR As String
        ' The API reports kilobytes, and two divisions by 1024 give gigabytes as a Double, so
        ' 16777216 KB gives "16". If the call fails, totalMem stays 0 and the result is "0".
        mySTR = totalMem / 1024 / 1024
        Return mySTR
    End Function

    Public Function GetUserName() As String

        Return WindowsIdentity.GetCurrent().Name
    End Function

    Public Function GetWindowsVersionStr() As String
        Return Environment.OSVersion.VersionString
    End Function

    Public Function GetComputerName() As String
        Return Dns.GetHostName

    End Function

    Public Function DirExe() As String
        ' The trailing backslash lets callers append a file name directly, as the sensor and
        ' backup checks do.
        Return Application.StartupPath & "\"
    End Function

    Public Function GetlocalIP() As String
        ' Returns the first address the resolver lists, whatever its address family.
        Return Dns.GetHostByName(GetComputerName()).AddressList(0).ToString
    End Function

#End Region

#Region "..:: Update ::.."


    Public Function AutoUpdate() As Boolean
        ' The wait cursor is turned on for the whole application and is still on when the function
        ' returns.
        Application.UseWaitCursor = True


        Return False

    End Function

    Public Function DeleteFile(ByVal aFile As String) As Boolean

        Try
            ' File.Delete does not throw for a file that does not exist, so that case still
            ' returns True. Other exceptions fall through to the default False.
            File.Delete(aFile)
            Return True
        Catch exc1 As Exception
        End Try

    End Function

    Public Function RenameFile(ByVal File1 As String, ByVal File2 As String) As Boolean
        Try
            Rename(File1, File2)
            Return True
        Catch exc1 As Exception
        End Try
    End Function

#End Region

#Region "..:: File and repertory ::.."

    ''' <summary>
    ''' A backslash is always added first, so "C:\data" and "C:\data\" return the same string.
    ''' CreateDirectory also builds missing parent folders, and errors are hidden, so the returned
    ''' folder may not exist.
    ''' </summary>
    Public Function VerifRepertoire(ByVal arep As String) As String

        If Not Right(arep, 1) = "\" Then arep = arep & "\"
        On Error Resume Next
        If Directory.Exists(arep) = True Then
            Return arep
        Else
            Directory.CreateDirectory(arep)
            Return arep
        End If
        On Error GoTo 0

    End Function

    Public Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As IntPtr, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As IntPtr

    Public Function ShellExecuteSam(ByVal aFile As String, ByVal Params As String) As Boolean

        On Error Resume Next
        ' Any path containing "http" anywhere, in any case, is opened through the shell verb
        ' "open", and Params is ignored. Only an exception sets Err and gives False, because
        ' ShellExecute's return value is not examined.
        If InStr(aFile, "http", CompareMethod.Text) > 0 Then
            ShellExecute(0, "open", aFile, 0, 0, 1)
        Else
            System.Diagnostics.Process.Start(aFile, Params)
        End If

        ShellExecuteSam = True
        If Err.Number Then ShellExecuteSam = False

        On Error GoTo 0

    End Function

#End Region

#Region "..:: Update Windows ::.."
    Public Function CheckForUpdates(ByRef Infos As String) As Boolean

        Dim retCode As Boolean = False
        Dim wuaSession As Object = CreateObject("Microsoft.Update.Session")
        ' Registers c:\wsusscan.cab as an offline scan source. ServerSelection 3 with that
        ' ServiceID sends the search to this package. A missing cab or COM failure throws to the
        ' caller.
        Dim service = CreateObject("Microsoft.Update.ServiceManager").AddScanPackageService("Offline Sync Service", "c:\wsusscan.cab")
        Dim wuaSearcher = wuaSession.CreateUpdateSearcher()
        wuaSearcher.ServerSelection = 3
        wuaSearcher.ServiceID = service.ServiceID

        Dim searchResult = wuaSearcher.Search("IsInstalled=0")
        If searchResult.Updates.Count = 0 Then
            Infos = "No pending Updates"
        Else
            Infos = searchResult.Updates.Count & " Updates"
            retCode = True
        End If

        Return retCode

    End Function

#End Region

#Region "..:: DEBUGAGE :: "

    'Ajout Debug
    Public Sub AddDebugMessage(ByVal aMess As String)

        ' Creates the logger on first use, so any function here can log without setup.
        If debugLog Is Nothing Then debugLog = New Maitre
        debugLog.AddDebugMessage(aMess)

    End Sub

#End Region

#Region "..:: Diverses clefs USB, fichier .wsq, .cxwsq, ...  ::.."

    Public Function getContentFile(ByRef aFile As String) As String
        On Error Resume Next
        ' A missing file or a read error leaves the result Nothing. LCase then makes it empty
        ' text, so the sensor checks fall into their "100" path.
        If IsFileExist(aFile) Then
            getContentFile = System.IO.File.ReadAllText(aFile, Encoding.UTF8)
        End If
        On Error GoTo 0
    End Function

    Public Function IsFileExist(ByRef aFile As String) As Boolean
        On Error Resume Next
        Dim MyQuest As Boolean = System.IO.File.Exists(aFile)
        If Err.Number Then MyQuest = False
        On Error GoTo 0
        IsFileExist = MyQuest
    End Function

#End Region

#Region "..:: Diverses support ::.."

    Public Function StringToLong(ByVal aString As String) As Long

        Try
            ' Text that cannot be converted leaves the default 0. "12" gives 12, and "2.5" rounds
            ' to 2.
            StringToLong = CLng(aString)
        Catch ex As Exception
        End Try

    End Function

#End Region

    Public Function CheckUrbackup(ByRef Infos As String) As Boolean

        Try
            ' Writes a batch file that switches to the backup client's folder and redirects its
            ' status output to urbackup.txt in DirExe(). The file is run hidden and given at most
            ' 60 seconds. A timeout leaves the batch running and returns False with "TimeOut".
            Dim objStreamWriter As New StreamWriter(DirExe() & "urbackup.bat")
            objStreamWriter.WriteLine("c:")
            objStreamWriter.WriteLine("cd ""c:\Program Files\UrBackup\""")
            objStreamWriter.WriteLine("UrBackupClient_cmd.exe status>""" & DirExe() & "urbackup.txt""")
            objStreamWriter.Close()

            Dim myProcess As Process
            myProcess = Process.Start((New ProcessStartInfo(DirExe() & "urbackup.bat", "") With {.RedirectStandardError = False,
                .RedirectStandardOutput = False,
                .CreateNoWindow = False,
                .WindowStyle = ProcessWindowStyle.Hidden,
                .UseShellExecute = True}))

            Dim Time As Integer = 60000
            If Not (myProcess.WaitForExit(Time)) Then
                Infos = "TimeOut"
                Exit Function
            End If

        Catch ex As Exception
            Infos = "Urbackup.bat " & ex.Message
            Exit Function
        End Try

        Try
            Using objStreamReader As New StreamReader(DirExe() & "urbackup.txt")
                Dim str_line As String

                Do
                    str_line = objStreamReader.ReadLine
                    ' ReadLine returns Nothing at end of file, and InStr on Nothing gives 0, so
                    ' the last pass of the loop is harmless.
                    If InStr(1, str_line, "last_backup_time", CompareMethod.Text) > 0 Then
                        ' Takes the text after the first colon and strips commas and quotes.
                        ' "last_backup_time": 86400, becomes 86400, which is treated as Unix
                        ' seconds. If no such line exists, the result stays False and Infos is
                        ' unchanged.
                        Dim LastSave As DateTime = Convert.ToDateTime(ConvertUnixTimeStampToDateTime(Trim(Replace(Replace(Split(str_line, ":", , CompareMethod.Text)(1), ",", "", 1, -1, CompareMethod.Text), """", "", 1, -1, CompareMethod.Text))))
                        Infos = LastSave
                        ' A backup more than 7 whole days old gives False. Infos receives the date
                        ' as text in the current culture.
                        If DateDiff("d", LastSave, Now) > 7 Then
                            CheckUrbackup = False
                        Else
                            CheckUrbackup = True
                        End If
                    End If
                Loop Until str_line Is Nothing
            End Using

        Catch ex As Exception
            Infos = "urbackup.txt Erreur"
        End Try

    End Function

    ''' <summary>
    ''' Adds the seconds to the epoch string parsed in the current culture, with no time zone
    ''' adjustment. It returns text, which CheckUrbackup parses back into a DateTime.
    ''' </summary>
    Public Function ConvertUnixTimeStampToDateTime(input_unix_timestamp)
        Return CStr(DateAdd("s", input_unix_timestamp, "01/01/1970 00:00:00"))
    End Function

End Module
