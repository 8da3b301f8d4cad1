Public Class FormAddTestsTests

    <Fact>
    Sub StartOpensTheDialogAndOkComposesTheTest()
        WhenShown(Of FormAddTests)(Sub(aForm)
                                       aForm.TabControl1.SelectedIndex = 6
                                       aForm.TextBoxNomTest.Text = "Mon Port"
                                       aForm.ButtonOK.PerformClick()
                                   End Sub)
        FormAddTests.Start()
        Assert.Equal("port#127.0.0.1:8384#10#Mon Port", TestAdd)
    End Sub

    <Fact>
    Sub TypesWithoutTargetKeepFourFields()
        Using aForm As New FormAddTests
            aForm.Show()
            aForm.TabControl1.SelectedIndex = 11
            aForm.ButtonOK.PerformClick()
        End Using
        Assert.Equal("cpu##10#Mon Test", TestAdd)
    End Sub

    <Fact>
    Sub AnnulerAddsNothing()
        TestAdd = "port#127.0.0.1:8384#10#Mon Test"
        Using aForm As New FormAddTests
            aForm.Show()
            aForm.ButtonCancel.PerformClick()
        End Using
        Assert.Equal("", TestAdd)
    End Sub

    <Fact>
    Sub EnterInAFieldValidates()
        TestAdd = ""
        Using aForm As New FormAddTests
            aForm.Show()
            aForm.TabControl1.SelectedIndex = 5
            ' A typed Enter: WM_KEYDOWN handed to the window procedure of the focused text box.
            Dim keyDown As Message = Message.Create(aForm.TextBoxNomTest.Handle, &H100, New IntPtr(Keys.Enter), IntPtr.Zero)
            GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(aForm.TextBoxNomTest, {keyDown})
        End Using
        Assert.Equal("ping#192.168.1.254#10#Mon Test", TestAdd)
    End Sub

End Class
