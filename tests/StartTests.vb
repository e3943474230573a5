''' <summary>
''' Drives the program's main window through the UI module, as a user would. Each test runs on its
''' own STA thread via UI.Run. Each test starts the message collector before StartMain, so message
''' boxes raised during startup are recorded and dismissed instead of blocking. Each test closes the
''' main window before it ends. Together they cover a first start with no saved loader files,
''' communication defaults chosen by connection type, settings kept across exit and restart, and the
''' About window opened from the company label.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub FirstStartShowsTheMissingFileMessageThenTheMainWindow()
        UI.Run(Sub()
                   Dim messages = UI.CollectMessages()
                   ' fresh:=True deletes loader.tmp and loader1.tmp from ApplicationData before
                   ' showing, so exactly one message, naming loader.tmp, is expected.
                   Dim main = UI.StartMain(fresh:=True)
                   Assert.True(main.Visible)
                   Assert.Single(messages)
                   Assert.Contains("loader.tmp", messages(0))
                   Assert.False(main.btnEdit.Enabled)
                   Assert.False(main.ToolStripButtonUpload.Enabled)
                   main.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub EthernetFillsItsDefaultAndExitKeepsTheEditedSettingsForTheNextStart()
        UI.Run(Sub()
                   UI.CollectMessages()
                   Dim main = UI.StartMain()
                   Assert.Equal("Ethernet", main.ToolStripComboBoxCommunicationType.Items(0))
                   main.ToolStripComboBoxCommunicationType.SelectedIndex = 0
                   Assert.Equal("192.168.1.231:30101", main.ToolStripTextBoxCommunicationSettings.Text)
                   main.ToolStripTextBoxCommunicationSettings.Text = "127.0.0.1:30101"
                   main.ToolStripButtonExit.PerformClick()
                   Assert.True(main.IsDisposed)

                   ' Reload discards in-memory settings and rereads the saved ones, so the second
                   ' start sees only what the exit persisted.
                   Global.MoniTicker.My.MySettings.Default.Reload()
                   ' The first default instance is disposed, so My.Forms creates a new frmMain
                   ' here.
                   main = UI.StartMain()
                   Assert.Equal("Ethernet", main.ToolStripComboBoxCommunicationType.Text)
                   Assert.Equal("127.0.0.1:30101", main.ToolStripTextBoxCommunicationSettings.Text)
                   main.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub ASerialPortTakesTheSerialDefault()
        UI.Run(Sub()
                   UI.CollectMessages()
                   Dim main = UI.StartMain()
                   main.ToolStripComboBoxCommunicationType.Items.Add("COM1")
                   main.ToolStripComboBoxCommunicationType.SelectedItem = "COM1"
                   Assert.Equal("9600,8N1", main.ToolStripTextBoxCommunicationSettings.Text)
                   main.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub CompanyNameOpensAboutWhoseClosePictureClosesIt()
        UI.Run(Sub()
                   UI.CollectMessages()
                   Dim main = UI.StartMain()
                   Dim closePictureShown As Boolean
                   ' The handler is registered before the click, so its timer already polls even
                   ' if the click blocks until the About window closes.
                   UI.WhenShown(Of frmSplashScreen)(Sub(about)
                                                        closePictureShown = about.PictureBoxClose.Visible
                                                        UI.Click(about.PictureBoxClose)
                                                    End Sub)
                   UI.Click(main.lblCompany)
                   ' Read after the click returns, from the value captured inside the handler,
                   ' since the window is closed by then.
                   Assert.True(closePictureShown)
                   main.Close()
               End Sub)
    End Sub
End Class
