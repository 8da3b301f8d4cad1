<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAddTests
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAddTests))
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxMinutes = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPageTemp = New System.Windows.Forms.TabPage()
        Me.TextBoxTemperatureUrl = New System.Windows.Forms.TextBox()
        Me.ButtonTemperatureTest = New System.Windows.Forms.Button()
        Me.TabPageEau = New System.Windows.Forms.TabPage()
        Me.TextBoxInnondation = New System.Windows.Forms.TextBox()
        Me.ButtoninondationTest = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ButtonCheckProcess = New System.Windows.Forms.Button()
        Me.TextBoxProcess = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TextBoxDisque = New System.Windows.Forms.TextBox()
        Me.ButtontestDisque = New System.Windows.Forms.Button()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TextBoxUrl = New System.Windows.Forms.TextBox()
        Me.ButtonTestUrl = New System.Windows.Forms.Button()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TextBoxPing = New System.Windows.Forms.TextBox()
        Me.ButtonTestPing = New System.Windows.Forms.Button()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TextBoxPort = New System.Windows.Forms.TextBox()
        Me.ButtonTestPort = New System.Windows.Forms.Button()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TextBoxService = New System.Windows.Forms.TextBox()
        Me.ButtonTestService = New System.Windows.Forms.Button()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.ButtonTestAllDisk = New System.Windows.Forms.Button()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.ButtonSecu = New System.Windows.Forms.Button()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.ButtonTestBackup = New System.Windows.Forms.Button()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.ButtonTestCPU = New System.Windows.Forms.Button()
        Me.TextBoxNomTest = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPageTemp.SuspendLayout()
        Me.TabPageEau.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonOK
        '
        Me.ButtonOK.Image = My.Resources.Resources.icons8_coche_40
        Me.ButtonOK.Location = New System.Drawing.Point(469, 352)
        Me.ButtonOK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(131, 80)
        Me.ButtonOK.TabIndex = 1
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Image = CType(resources.GetObject("ButtonCancel.Image"), System.Drawing.Image)
        Me.ButtonCancel.Location = New System.Drawing.Point(636, 352)
        Me.ButtonCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(131, 80)
        Me.ButtonCancel.TabIndex = 2
        Me.ButtonCancel.Text = "Annuler"
        Me.ButtonCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(272, 365)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(181, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Tester toutes les (minutes)"
        '
        'TextBoxMinutes
        '
        Me.TextBoxMinutes.Location = New System.Drawing.Point(283, 389)
        Me.TextBoxMinutes.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBoxMinutes.Name = "TextBoxMinutes"
        Me.TextBoxMinutes.Size = New System.Drawing.Size(99, 27)
        Me.TextBoxMinutes.TabIndex = 4
        Me.TextBoxMinutes.Text = "10"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPageTemp)
        Me.TabControl1.Controls.Add(Me.TabPageEau)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(771, 300)
        Me.TabControl1.TabIndex = 24
        '
        'TabPageTemp
        '
        Me.TabPageTemp.Controls.Add(Me.TextBoxTemperatureUrl)
        Me.TabPageTemp.Controls.Add(Me.ButtonTemperatureTest)
        Me.TabPageTemp.Location = New System.Drawing.Point(4, 29)
        Me.TabPageTemp.Name = "TabPageTemp"
        Me.TabPageTemp.Size = New System.Drawing.Size(763, 267)
        Me.TabPageTemp.TabIndex = 6
        Me.TabPageTemp.Text = "Température"
        Me.TabPageTemp.UseVisualStyleBackColor = True
        '
        'TextBoxTemperatureUrl
        '
        Me.TextBoxTemperatureUrl.Location = New System.Drawing.Point(11, 126)
        Me.TextBoxTemperatureUrl.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBoxTemperatureUrl.Name = "TextBoxTemperatureUrl"
        Me.TextBoxTemperatureUrl.Size = New System.Drawing.Size(251, 27)
        Me.TextBoxTemperatureUrl.TabIndex = 7
        Me.TextBoxTemperatureUrl.Text = "https://monitoring.example"
        '
        'ButtonTemperatureTest
        '
        Me.ButtonTemperatureTest.Location = New System.Drawing.Point(290, 118)
        Me.ButtonTemperatureTest.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ButtonTemperatureTest.Name = "ButtonTemperatureTest"
        Me.ButtonTemperatureTest.Size = New System.Drawing.Size(131, 43)
        Me.ButtonTemperatureTest.TabIndex = 6
        Me.ButtonTemperatureTest.Text = "Tester"
        Me.ButtonTemperatureTest.UseVisualStyleBackColor = True
        '
        'TabPageEau
        '
        Me.TabPageEau.Controls.Add(Me.TextBoxInnondation)
        Me.TabPageEau.Controls.Add(Me.ButtoninondationTest)
        Me.TabPageEau.Location = New System.Drawing.Point(4, 29)
        Me.TabPageEau.Name = "TabPageEau"
        Me.TabPageEau.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageEau.Size = New System.Drawing.Size(763, 267)
        Me.TabPageEau.TabIndex = 0
        Me.TabPageEau.Text = "Detection eau"
        Me.TabPageEau.UseVisualStyleBackColor = True
        '
        'TextBoxInnondation
        '
        Me.TextBoxInnondation.Location = New System.Drawing.Point(24, 38)
        Me.TextBoxInnondation.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBoxInnondation.Name = "TextBoxInnondation"
        Me.TextBoxInnondation.Size = New System.Drawing.Size(251, 27)
        Me.TextBoxInnondation.TabIndex = 7
        Me.TextBoxInnondation.Text = "https://monitoring.example"
        '
        'ButtoninondationTest
        '
        Me.ButtoninondationTest.Location = New System.Drawing.Point(281, 30)
        Me.ButtoninondationTest.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ButtoninondationTest.Name = "ButtoninondationTest"
        Me.ButtoninondationTest.Size = New System.Drawing.Size(131, 43)
        Me.ButtoninondationTest.TabIndex = 6
        Me.ButtoninondationTest.Text = "Tester"
        Me.ButtoninondationTest.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ButtonCheckProcess)
        Me.TabPage2.Controls.Add(Me.TextBoxProcess)
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(763, 267)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Process"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ButtonCheckProcess
        '
        Me.ButtonCheckProcess.Location = New System.Drawing.Point(296, 35)
        Me.ButtonCheckProcess.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ButtonCheckProcess.Name = "ButtonCheckProcess"
        Me.ButtonCheckProcess.Size = New System.Drawing.Size(131, 43)
        Me.ButtonCheckProcess.TabIndex = 7
        Me.ButtonCheckProcess.Text = "Tester"
        Me.ButtonCheckProcess.UseVisualStyleBackColor = True
        '
        'TextBoxProcess
        '
        Me.TextBoxProcess.Location = New System.Drawing.Point(22, 43)
        Me.TextBoxProcess.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBoxProcess.Name = "TextBoxProcess"
        Me.TextBoxProcess.Size = New System.Drawing.Size(251, 27)
        Me.TextBoxProcess.TabIndex = 6
        Me.TextBoxProcess.Text = "notepad"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TextBoxDisque)
        Me.TabPage3.Controls.Add(Me.ButtontestDisque)
        Me.TabPage3.Location = New System.Drawing.Point(4, 29)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(763, 267)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Disque"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TextBoxDisque
        '
        Me.TextBoxDisque.Location = New System.Drawing.Point(20, 37)
        Me.TextBoxDisque.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBoxDisque.Name = "TextBoxDisque"
        Me.TextBoxDisque.Size = New System.Drawing.Size(251, 27)
        Me.TextBoxDisque.TabIndex = 18
        Me.TextBoxDisque.Text = "C:\"
        '
        'ButtontestDisque
        '
        Me.ButtontestDisque.Location = New System.Drawing.Point(299, 40)
        Me.ButtontestDisque.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ButtontestDisque.Name = "ButtontestDisque"
        Me.ButtontestDisque.Size = New System.Drawing.Size(131, 43)
        Me.ButtontestDisque.TabIndex = 17
        Me.ButtontestDisque.Text = "Tester"
        Me.ButtontestDisque.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TextBoxUrl)
        Me.TabPage4.Controls.Add(Me.ButtonTestUrl)
        Me.TabPage4.Location = New System.Drawing.Point(4, 29)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(763, 267)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Url"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TextBoxUrl
        '
        Me.TextBoxUrl.Location = New System.Drawing.Point(13, 42)
        Me.TextBoxUrl.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBoxUrl.Name = "TextBoxUrl"
        Me.TextBoxUrl.Size = New System.Drawing.Size(251, 27)
        Me.TextBoxUrl.TabIndex = 7
        Me.TextBoxUrl.Text = "https://monitoring.example"
        '
        'ButtonTestUrl
        '
        Me.ButtonTestUrl.Location = New System.Drawing.Point(292, 34)
        Me.ButtonTestUrl.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ButtonTestUrl.Name = "ButtonTestUrl"
        Me.ButtonTestUrl.Size = New System.Drawing.Size(131, 43)
        Me.ButtonTestUrl.TabIndex = 6
        Me.ButtonTestUrl.Text = "Tester"
        Me.ButtonTestUrl.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.TextBoxPing)
        Me.TabPage5.Controls.Add(Me.ButtonTestPing)
        Me.TabPage5.Location = New System.Drawing.Point(4, 29)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(763, 267)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Ping"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TextBoxPing
        '
        Me.TextBoxPing.Location = New System.Drawing.Point(14, 62)
        Me.TextBoxPing.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBoxPing.Name = "TextBoxPing"
        Me.TextBoxPing.Size = New System.Drawing.Size(251, 27)
        Me.TextBoxPing.TabIndex = 7
        Me.TextBoxPing.Text = "192.168.1.254"
        '
        'ButtonTestPing
        '
        Me.ButtonTestPing.Location = New System.Drawing.Point(293, 54)
        Me.ButtonTestPing.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ButtonTestPing.Name = "ButtonTestPing"
        Me.ButtonTestPing.Size = New System.Drawing.Size(131, 43)
        Me.ButtonTestPing.TabIndex = 6
        Me.ButtonTestPing.Text = "Tester"
        Me.ButtonTestPing.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.TextBoxPort)
        Me.TabPage6.Controls.Add(Me.ButtonTestPort)
        Me.TabPage6.Location = New System.Drawing.Point(4, 29)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(763, 267)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Port"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TextBoxPort
        '
        Me.TextBoxPort.Location = New System.Drawing.Point(12, 68)
        Me.TextBoxPort.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBoxPort.Name = "TextBoxPort"
        Me.TextBoxPort.Size = New System.Drawing.Size(251, 27)
        Me.TextBoxPort.TabIndex = 7
        Me.TextBoxPort.Text = "127.0.0.1:8384"
        '
        'ButtonTestPort
        '
        Me.ButtonTestPort.Location = New System.Drawing.Point(291, 60)
        Me.ButtonTestPort.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ButtonTestPort.Name = "ButtonTestPort"
        Me.ButtonTestPort.Size = New System.Drawing.Size(131, 43)
        Me.ButtonTestPort.TabIndex = 6
        Me.ButtonTestPort.Text = "Tester"
        Me.ButtonTestPort.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TextBoxService)
        Me.TabPage1.Controls.Add(Me.ButtonTestService)
        Me.TabPage1.Location = New System.Drawing.Point(4, 29)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(763, 267)
        Me.TabPage1.TabIndex = 7
        Me.TabPage1.Text = "Service"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TextBoxService
        '
        Me.TextBoxService.Location = New System.Drawing.Point(33, 46)
        Me.TextBoxService.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBoxService.Name = "TextBoxService"
        Me.TextBoxService.Size = New System.Drawing.Size(251, 27)
        Me.TextBoxService.TabIndex = 7
        Me.TextBoxService.Text = "service"
        '
        'ButtonTestService
        '
        Me.ButtonTestService.Location = New System.Drawing.Point(312, 38)
        Me.ButtonTestService.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ButtonTestService.Name = "ButtonTestService"
        Me.ButtonTestService.Size = New System.Drawing.Size(131, 43)
        Me.ButtonTestService.TabIndex = 6
        Me.ButtonTestService.Text = "Tester"
        Me.ButtonTestService.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.ButtonTestAllDisk)
        Me.TabPage7.Location = New System.Drawing.Point(4, 29)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(763, 267)
        Me.TabPage7.TabIndex = 8
        Me.TabPage7.Text = "Tous les disques"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'ButtonTestAllDisk
        '
        Me.ButtonTestAllDisk.Location = New System.Drawing.Point(204, 112)
        Me.ButtonTestAllDisk.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ButtonTestAllDisk.Name = "ButtonTestAllDisk"
        Me.ButtonTestAllDisk.Size = New System.Drawing.Size(131, 43)
        Me.ButtonTestAllDisk.TabIndex = 8
        Me.ButtonTestAllDisk.Text = "Tester"
        Me.ButtonTestAllDisk.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.ButtonSecu)
        Me.TabPage8.Location = New System.Drawing.Point(4, 29)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(763, 267)
        Me.TabPage8.TabIndex = 9
        Me.TabPage8.Text = "Securité"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'ButtonSecu
        '
        Me.ButtonSecu.Location = New System.Drawing.Point(333, 102)
        Me.ButtonSecu.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ButtonSecu.Name = "ButtonSecu"
        Me.ButtonSecu.Size = New System.Drawing.Size(131, 43)
        Me.ButtonSecu.TabIndex = 7
        Me.ButtonSecu.Text = "Tester"
        Me.ButtonSecu.UseVisualStyleBackColor = True
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.ButtonTestBackup)
        Me.TabPage9.Location = New System.Drawing.Point(4, 29)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(763, 267)
        Me.TabPage9.TabIndex = 10
        Me.TabPage9.Text = "Sauvegarde (UrBackup)"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'ButtonTestBackup
        '
        Me.ButtonTestBackup.Location = New System.Drawing.Point(277, 94)
        Me.ButtonTestBackup.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ButtonTestBackup.Name = "ButtonTestBackup"
        Me.ButtonTestBackup.Size = New System.Drawing.Size(131, 43)
        Me.ButtonTestBackup.TabIndex = 8
        Me.ButtonTestBackup.Text = "Tester"
        Me.ButtonTestBackup.UseVisualStyleBackColor = True
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.ButtonTestCPU)
        Me.TabPage10.Location = New System.Drawing.Point(4, 29)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(763, 267)
        Me.TabPage10.TabIndex = 11
        Me.TabPage10.Text = "CPU"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'ButtonTestCPU
        '
        Me.ButtonTestCPU.Location = New System.Drawing.Point(204, 112)
        Me.ButtonTestCPU.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ButtonTestCPU.Name = "ButtonTestCPU"
        Me.ButtonTestCPU.Size = New System.Drawing.Size(131, 43)
        Me.ButtonTestCPU.TabIndex = 9
        Me.ButtonTestCPU.Text = "Tester"
        Me.ButtonTestCPU.UseVisualStyleBackColor = True
        '
        'TextBoxNomTest
        '
        Me.TextBoxNomTest.Location = New System.Drawing.Point(28, 389)
        Me.TextBoxNomTest.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBoxNomTest.Name = "TextBoxNomTest"
        Me.TextBoxNomTest.Size = New System.Drawing.Size(198, 27)
        Me.TextBoxNomTest.TabIndex = 25
        Me.TextBoxNomTest.Text = "Mon Test"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(28, 365)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 20)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Nom du test"
        '
        'FormAddTests
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(795, 484)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBoxNomTest)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TextBoxMinutes)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "FormAddTests"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ajouter un test"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageTemp.ResumeLayout(False)
        Me.TabPageTemp.PerformLayout()
        Me.TabPageEau.ResumeLayout(False)
        Me.TabPageEau.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage10.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonOK As Button
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBoxMinutes As TextBox
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPageEau As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TextBoxInnondation As TextBox
    Friend WithEvents ButtoninondationTest As Button
    Friend WithEvents ButtonCheckProcess As Button
    Friend WithEvents TextBoxProcess As TextBox
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents TextBoxDisque As TextBox
    Friend WithEvents ButtontestDisque As Button
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents TextBoxUrl As TextBox
    Friend WithEvents ButtonTestUrl As Button
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents TextBoxPing As TextBox
    Friend WithEvents ButtonTestPing As Button
    Friend WithEvents TabPage6 As TabPage
    Friend WithEvents TextBoxPort As TextBox
    Friend WithEvents ButtonTestPort As Button
    Friend WithEvents TabPageTemp As TabPage
    Friend WithEvents TextBoxTemperatureUrl As TextBox
    Friend WithEvents ButtonTemperatureTest As Button
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TextBoxService As TextBox
    Friend WithEvents ButtonTestService As Button
    Friend WithEvents TextBoxNomTest As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TabPage7 As TabPage
    Friend WithEvents TabPage8 As TabPage
    Friend WithEvents TabPage9 As TabPage
    Friend WithEvents TabPage10 As TabPage
    Friend WithEvents ButtonSecu As Button
    Friend WithEvents ButtonTestAllDisk As Button
    Friend WithEvents ButtonTestBackup As Button
    Friend WithEvents ButtonTestCPU As Button
End Class
