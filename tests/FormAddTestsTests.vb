''' <summary>
''' Drives the "Ajouter un test" dialog the way a user would, then checks the string it leaves in
''' TestAdd: a type, a target, 10 and the test name, joined by "#". Some tests register a WhenShown
''' action before Start, so the clicks happen once the dialog is open. Others show the form without
''' Start and click on it directly. TestAdd is shared, so each test depends on the value the form
''' writes there.
''' </summary>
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
        ' Tab 11 has no target, so an empty field between "##" keeps four fields, and the name
        ' stays "Mon Test".
        Assert.Equal("cpu##10#Mon Test", TestAdd)
    End Sub

    <Fact>
    Sub AnnulerOrEscapeAddsNothing()
        ' TestAdd is filled beforehand, so the assertion shows that cancelling clears it rather
        ' than leaving it as it was.
        TestAdd = "port#127.0.0.1:8384#10#Mon Test"
        Using aForm As New FormAddTests
            aForm.Show()
            aForm.ButtonCancel.PerformClick()
        End Using
        Assert.Equal("", TestAdd)

        TestAdd = "port#127.0.0.1:8384#10#Mon Test"
        Using aForm As New FormAddTests
            aForm.Show()
            ' TypeKey delivers Escape straight to the text box's window procedure, as a typed key
            ' would arrive.
            TypeKey(aForm.TextBoxNomTest, Keys.Escape)
        End Using
        Assert.Equal("", TestAdd)
    End Sub

    <Fact>
    Sub EnterInAFieldValidates()
        TestAdd = ""
        Using aForm As New FormAddTests
            aForm.Show()
            aForm.TabControl1.SelectedIndex = 5
            TypeKey(aForm.TextBoxNomTest, Keys.Enter)
        End Using
        Assert.Equal("ping#192.168.1.254#10#Mon Test", TestAdd)
    End Sub

    <Fact>
    Sub PortTesterShowsTheErrorOfAnAddressWithoutPort()
        Dim shown As Form = Nothing
        Using aForm As New FormAddTests
            aForm.Show()
            aForm.TabControl1.SelectedIndex = 6
            aForm.TextBoxPort.Text = "127.0.0.1"
            WhenShown(Of Form)(Sub(box)
                                   shown = box
                                   box.Close()
                               End Sub)
            aForm.ButtonTestPort.PerformClick()
            ' WhenShown(Of Form) takes the newest open form, so this is the error box raised by
            ' the tester and must not be the dialog itself.
            Assert.NotNull(shown)
            Assert.NotSame(aForm, shown)
        End Using
    End Sub

End Class
