''' <summary>
''' Modal dialog that builds one monitoring test definition and leaves it in the shared TestAdd
''' string for whoever opened it. The selected tab picks the test type, and Okk joins type, target,
''' minutes and test name with "#". Cancel and Escape on the form empty TestAdd instead. Each Test
''' button runs the matching check on the current field value and only shows the outcome in a
''' message box, so trying a test does not set TestAdd here. Start is the entry point: it shows the
''' form modally and disposes it once it closes.
''' </summary>
Public Class FormAddTests


    ''' <summary>
    ''' ShowDialog blocks until the form closes, so TestAdd already holds its final value when Start
    ''' returns, and Using disposes the form right after.
    ''' </summary>
    Public Shared Sub Start()
        Using aForm As New FormAddTests
            aForm.ShowDialog()
        End Using
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        ' Cleared before closing so that no earlier value survives a cancel.
        TestAdd = ""
        Close()
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Okk()
    End Sub

    Private Sub ButtonTestPing_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ButtonTestPort_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ButtonCheckProcess_Click(sender As Object, e As EventArgs) Handles ButtonCheckProcess.Click

        Dim myListOfProcess As String
        ' Shows the check result first, then the process list text on a second line of the same
        ' box.
        MessageBox.Show(CheckProcess(TextBoxProcess.Text, myListOfProcess) & vbCrLf & myListOfProcess)

    End Sub

    Private Sub ButtonTestUrl_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Okk()

        ' SelectedIndex follows the order in which pages were added to TabControl1, not their
        ' TabIndex values. So 7 is TabPage1 (service) and 8 is TabPage7 (all disks). Reordering
        ' the tabs changes which type gets saved.
        Select Case TabControl1.SelectedIndex
            Case 0
                ' For example, target T1 with minutes 10 and name Lab gives temperature#T1#10
                ' here, and temperature#T1#10#Lab once the name is added below.
                TestAdd = "temperature#" & TextBoxTemperatureUrl.Text & "#" & TextBoxMinutes.Text
            Case 1
                TestAdd = "inondation#" & TextBoxInnondation.Text & "#" & TextBoxMinutes.Text
            Case 2
                TestAdd = "process#" & TextBoxProcess.Text & "#" & TextBoxMinutes.Text
            Case 3
                TestAdd = "disque#" & TextBoxDisque.Text & "#" & TextBoxMinutes.Text
            Case 4
                TestAdd = "url#" & TextBoxUrl.Text & "#" & TextBoxMinutes.Text
            Case 5
                TestAdd = "ping#" & TextBoxPing.Text & "#" & TextBoxMinutes.Text
            Case 6
                TestAdd = "port#" & TextBoxPort.Text & "#" & TextBoxMinutes.Text
            Case 7
                TestAdd = "service#" & TextBoxService.Text & "#" & TextBoxMinutes.Text
            Case 8
                ' Types without a target keep an empty second field, as in "cpu##10#Mon Test", so
                ' every entry still has four fields.
                TestAdd = "disques##" & TextBoxMinutes.Text
            ' Cases 8 to 11 write no target, so text typed into other tabs' target boxes is
            ' ignored for these types.
            Case 9
                TestAdd = "securite##" & TextBoxMinutes.Text
            Case 10
                TestAdd = "sauvegarde urbackup##" & TextBoxMinutes.Text
            Case 11
                TestAdd = "cpu##" & TextBoxMinutes.Text
        End Select
        ' Appended for every tab, which makes the name the fourth field. Minutes and name come
        ' from boxes shared by all tabs, not from the selected page.
        TestAdd = TestAdd & "#" & TextBoxNomTest.Text

        Close()

    End Sub

    ''' <summary>
    ''' Enter saves exactly as OK does and Escape discards exactly as Cancel does, and each closes
    ''' the form.
    ''' </summary>
    Private Sub FormAddTests_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Enter Then
            Okk()
            Exit Sub
        End If

        If e.KeyCode = Keys.Escape Then
            TestAdd = ""
            Close()
            Exit Sub
        End If

    End Sub

    Private Sub ComboBoxTypeTest_KeyDown(sender As Object, e As KeyEventArgs)

        If e.KeyCode = Keys.Enter Then
            Okk()
            Exit Sub
        End If

        If e.KeyCode = Keys.Escape Then
            Close()
            Exit Sub
        End If

    End Sub

    Private Sub ButtontestDisque_Click_1(sender As Object, e As EventArgs)
    End Sub

    Private Sub ButtonTemperatureTest_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub GroupBoxinondation_Enter(sender As Object, e As EventArgs)

    End Sub

    Private Sub ButtoninondationTest_Click(sender As Object, e As EventArgs)
        MsgBox(CheckinondationSensor(TextBoxInnondation.Text, False))
    End Sub

    Private Sub ButtonTemperatureTest_Click_1(sender As Object, e As EventArgs) Handles ButtonTemperatureTest.Click
        MsgBox(CheckTempSensor(TextBoxTemperatureUrl.Text))
    End Sub

    Private Sub ButtonTestPing_Click_1(sender As Object, e As EventArgs) Handles ButtonTestPing.Click
        Dim myError As String
        MessageBox.Show(CheckHost_Ping(TextBoxPing.Text) & vbCrLf & myError)
    End Sub

    Private Sub ButtonSecu_Click(sender As Object, e As EventArgs) Handles ButtonSecu.Click
        Dim myList As String
        MsgBox(CheckSecurityCenter(myList))
        ' The appended legend maps 0 to OK and 1 to HS for reading the entries in myList.
        MsgBox(myList & vbCrLf & "0: OK / 1 : HS")
    End Sub

    Private Sub ButtonTestAllDisk_Click(sender As Object, e As EventArgs) Handles ButtonTestAllDisk.Click
        Dim myList As String
        ' The check result is shown first, then the per-disk detail text in a second box.
        MsgBox(CheckAllHDD(myList))
        MsgBox(myList)
    End Sub

    Private Sub ButtontestDisque_Click(sender As Object, e As EventArgs) Handles ButtontestDisque.Click
        ' The value from CheckHDD is shown as a used-space percentage.
        MsgBox("Occupé à " & CheckHDD(TextBoxDisque.Text) & "%")
    End Sub

    Private Sub ButtonTestUrl_Click_1(sender As Object, e As EventArgs) Handles ButtonTestUrl.Click
        Dim myError As String
        MsgBox(CheckURL(TextBoxUrl.Text, myError) & vbCrLf & myError, MsgBoxStyle.Information)
    End Sub

    Private Sub ButtonTestPort_Click_1(sender As Object, e As EventArgs) Handles ButtonTestPort.Click
        Dim myError As String
        Try
            ' The text is split on colons, so host:8080 calls CheckPort with host and 8080, and
            ' any third part is ignored. CInt needs the second part to be a number.
            MessageBox.Show(CheckPort(Split(TextBoxPort.Text, ":", -1, CompareMethod.Text)(0), CInt(Split(TextBoxPort.Text, ":", -1, CompareMethod.Text)(1)), myError) & vbCrLf & myError)
        Catch ex As Exception
            ' An address without ":port", or a port that is not a number.
            MessageBox.Show(False & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub ButtonTestCPU_Click(sender As Object, e As EventArgs) Handles ButtonTestCPU.Click
        MsgBox(GetCpuUsage())
    End Sub

    Private Sub ButtonTestService_Click(sender As Object, e As EventArgs) Handles ButtonTestService.Click
        MsgBox(CheckIfServiceIsRunning(TextBoxService.Text))
    End Sub

    Private Sub ButtonTestBackup_Click(sender As Object, e As EventArgs) Handles ButtonTestBackup.Click
        Dim myList As String
        ' The backup check result comes first, then the detail list in a separate box.
        MsgBox(CheckUrbackup(myList))
        MsgBox(myList)
    End Sub

    Private Sub ButtoninondationTest_Click_1(sender As Object, e As EventArgs) Handles ButtoninondationTest.Click
        MsgBox(CheckinondationSensor(TextBoxInnondation.Text, False))
    End Sub

End Class
