''' <summary>The device jobs over Ethernet, against the display stand-in on 127.0.0.1.</summary>
Public Class DeviceTests
    ''' <summary>Starts a display stand-in and points the main window at it.</summary>
    Private Shared Function Connect(main As frmMain) As Display
        Dim display As New Display With {.Log = Sub(line) Console.WriteLine("display: " & line)}
        ' Listen(0) lets the system pick a free loopback port. Reading it back from the listener's
        ' LocalEndpoint gives the number the main window must dial, so no fixed port is needed.
        Dim port As Integer = DirectCast(display.Listen(0).LocalEndpoint, Net.IPEndPoint).Port
        ' The first communication type is paired with a host:port text, the same pair the
        ' silent-device test sets by hand.
        main.ToolStripComboBoxCommunicationType.SelectedIndex = 0
        main.ToolStripTextBoxCommunicationSettings.Text = "127.0.0.1:" & port
        Return display
    End Function

    ''' <summary>Opens the Settings dialog, which reads the display, and closes it.</summary>
    Private Shared Sub OpenAndCloseSettings(main As frmMain)
        ' The handler is registered before the click so it is waiting when the Settings dialog
        ' appears. It closes the dialog at once, so only the reading done on opening reaches the
        ' display.
        UI.WhenShown(Of frmSettings)(Sub(settings) settings.btnClose.PerformClick())
        main.ToolStripButtonSettings.PerformClick()
    End Sub

    ''' <summary>Listens on a free port of 127.0.0.1, hands each connection to answer and returns the port.</summary>
    Private Shared Function Device(answer As Action(Of Net.Sockets.NetworkStream)) As Integer
        ' Port 0 again asks for a free port. Unlike Connect, this listener speaks no protocol and
        ' leaves everything to answer.
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        ' Accepting runs on a background thread, which does not keep the test process alive.
        ' Answer runs on this same thread, so the next connection is accepted only after answer
        ' returns.
        Dim accept As New Thread(Sub()
                                     Do
                                         answer(listener.AcceptTcpClient().GetStream())
                                     Loop
                                 End Sub) With {.IsBackground = True}
        accept.Start()
        Return DirectCast(listener.LocalEndpoint, Net.IPEndPoint).Port
    End Function

    ''' <summary>Adds three pictures to the library, the last 12 by 10, and sends it to the display.</summary>
    Private Shared Sub SendLibrary(main As frmMain)
        ' The three pictures take library slots 1, 2 and 3 in order, and the display receives them
        ' as graphics 01, 02 and 03. Each grey value plus the picture's size stays within 255, as
        ' Picture needs.
        LibraryTests.InLibrary(main, Sub(library)
                                         LibraryTests.AddPicture(library, LibraryTests.Picture("grey1.png", 3, 2, 100))
                                         LibraryTests.AddPicture(library, LibraryTests.Picture("grey2.png", 2, 2, 200))
                                         LibraryTests.AddPicture(library, LibraryTests.Picture("large.png", 12, 10, 50))
                                         library.btnSendDeviceLibrary.PerformClick()
                                     End Sub)
    End Sub

    <Fact>
    Public Sub UploadSendsTheScenarioAsScenario01AndActivatesScenario5A()
        UI.Run(Sub()
                   Dim messages = UI.CollectMessages()
                   Dim main = UI.StartMain(fresh:=True)
                   Dim display = Connect(main)
                   ' Two messages are shown and the Date one is not. The scenario data checked
                   ' below holds two pages split by [np], so a message with shown False is left
                   ' out of the upload.
                   UI.AddMessage(main, "Text", "Hello", shown:=True)
                   UI.AddMessage(main, "Time", shown:=True)
                   UI.AddMessage(main, "Date", shown:=False)
                   main.ToolStripButtonUpload.PerformClick()

                   Assert.Equal(4, display.Scenarios("01").State)
                   ' The Text and the Time message each become one [pt10o0] page with the same
                   ' font and position codes. The Time page carries a time format where the Text
                   ' page has its fixed words.
                   Assert.Equal("[et1][cf255][pt10o0][f51,99,32,3,1,A[fo0]Hello][np][pt10o0][f51,99,32,3,1,A[fo0]%H%%%M]", display.Scenarios("01").Data)
                   Assert.Equal(4, display.Scenarios("5A").State)
                   Assert.Equal("XC010000", display.Scenarios("5A").Data)
                   Assert.Equal("5A", display.ActiveScenario)
                   ' Only one message box appears during the whole run.
                   Assert.Single(messages)
                   main.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub SettingsShowAndSetBrightnessTimeAndDate()
        UI.Run(Sub()
                   UI.CollectMessages()
                   Dim main = UI.StartMain()
                   Dim display = Connect(main)
                   ' On each opening, shown records the mode and the three track bar values the
                   ' dialog read from the display, before work changes anything.
                   Dim shown As New List(Of String)
                   Dim openSettings = Sub(work As Action(Of frmSettings))
                                          UI.WhenShown(Of frmSettings)(Sub(settings)
                                                                           shown.Add(If(settings.RadioButtonAutomatic.Checked, "Automatic ", "Manual ") & settings.TrackBarManualBrightnessLevel.Value & " " & settings.TrackBarAutoMinLevel.Value & "-" & settings.TrackBarAutoMaxLevel.Value)
                                                                           work(settings)
                                                                           settings.btnClose.PerformClick()
                                                                       End Sub)
                                          main.ToolStripButtonSettings.PerformClick()
                                      End Sub
                   openSettings(Sub(settings)
                                    settings.TrackBarManualBrightnessLevel.Value = 12
                                    settings.btnSetBrightness.PerformClick()
                                End Sub)
                   Assert.Equal({12, "00"}, {display.Level, display.Mode})
                   Assert.True(display.Saved)
                   openSettings(Sub(settings)
                                    settings.RadioButtonAutomatic.Checked = True
                                    settings.TrackBarAutoMinLevel.Value = 3
                                    settings.TrackBarAutoMaxLevel.Value = 10
                                    settings.btnSetBrightness.PerformClick()
                                End Sub)
                   Assert.Equal({"22", 3, 10}, {display.Mode, display.MinLevel, display.MaxLevel})
                   openSettings(Sub(settings)
                                    settings.btnSetTime.PerformClick()
                                    settings.btnSetDate.PerformClick()
                                End Sub)
                   Assert.Equal({"Manual 8 1-16", "Manual 12 1-16", "Automatic 1 3-10"}, shown)
                   Assert.Equal(Now.ToString("dd/MM/yyyy") & " weekday " & CInt(Now.DayOfWeek), display.DateSet)
                   ' Date.Parse of the hh:mm:ss text gives that time today, which must lie from
                   ' zero to ten seconds before Now.
                   Assert.InRange(Now - Date.Parse(display.TimeSet), TimeSpan.Zero, TimeSpan.FromSeconds(10))
                   main.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub SendLibrarySendsEachPictureAsGreyLevels()
        UI.Run(Sub()
                   Dim messages = UI.CollectMessages()
                   Dim main = UI.StartMain(fresh:=True)
                   Dim display = Connect(main)
                   ' One height unit is 8 pixels, so the display reports itself 8 pixels high.
                   display.HeightUnits = 1
                   SendLibrary(main)
                   ' The 12 by 10 picture is announced as 12 wide and 8 high, the height the
                   ' display reported, instead of its own 10.
                   Assert.Equal("type 02, width 12, height 8", display.Graphics("03").Properties)
                   Assert.Equal("type 02, width 3, height 2", display.Graphics("01").Properties)
                   ' The data holds one two-digit hex grey value per pixel, row by row. The 3 by 2
                   ' picture at grey 100 starts with 64 (100). The value rises to 65 where
                   ' Picture's green and blue offsets add up, as at x 2, y 0 and at x 1, y 1.
                   Assert.Equal("646465646565", display.Graphics("01").Data)
                   Assert.Equal("type 02, width 2, height 2", display.Graphics("02").Properties)
                   ' At grey 200, only the last pixel (x 1, y 1, with green and blue both 201)
                   ' turns to C9. The other three stay C8 (200).
                   Assert.Equal("C8C8C8C9", display.Graphics("02").Data)
                   ' Only graphics 01 and 02 are checked for state 4. Graphic 03 is checked for
                   ' its announced size alone.
                   Assert.Equal({4, 4}, {display.Graphics("01").State, display.Graphics("02").State})
                   Assert.Single(messages)
                   main.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub SendLibraryStillReachesTheDisplayAfterUploadAndSettings()
        UI.Run(Sub()
                   Dim messages = UI.CollectMessages()
                   Dim main = UI.StartMain(fresh:=True)
                   Dim display = Connect(main)
                   UI.AddMessage(main, "Text", "Hello", shown:=True)
                   main.ToolStripButtonUpload.PerformClick()
                   OpenAndCloseSettings(main)
                   SendLibrary(main)
                   Assert.Equal(4, display.Scenarios("01").State)
                   Assert.Equal({4, 4}, {display.Graphics("01").State, display.Graphics("02").State})
                   Assert.Single(messages)
                   main.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub ASilentDisplayGivesErrorBoxesAndTheNextSendStillConnects()
        UI.Run(Sub()
                   Dim messages = UI.CollectMessages()
                   Dim main = UI.StartMain(fresh:=True)
                   ' The fake device keeps each accepted stream in this list and never reads or
                   ' answers, so every job connects but gets no reply.
                   Dim silent As New List(Of Net.Sockets.NetworkStream)
                   main.ToolStripComboBoxCommunicationType.SelectedIndex = 0
                   main.ToolStripTextBoxCommunicationSettings.Text = "127.0.0.1:" & Device(AddressOf silent.Add)
                   UI.AddMessage(main, "Text", "Hello", shown:=True)
                   main.ToolStripButtonUpload.PerformClick()
                   SendLibrary(main)
                   OpenAndCloseSettings(main)
                   ' Settle lets the pending message boxes arrive before they are counted.
                   UI.Settle()
                   ' Three boxes come in all, and the second one reports the failed connection.
                   Assert.Equal(3, messages.Count)
                   Assert.Equal("Cannot connect to the device!", messages(1))
                   Dim display = Connect(main)
                   LibraryTests.InLibrary(main, Sub(library) library.btnSendDeviceLibrary.PerformClick())
                   Assert.Equal(4, display.Graphics("01").State)
                   ' The count stays at three, so the successful send after the failures shows no
                   ' further box.
                   Assert.Equal(3, messages.Count)
                   main.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub AReplyThatComesInTwoPiecesIsReadAsSent()
        UI.Run(Sub()
                   ' The fake device reads the request and waits 300 ms. It then sends ten A's,
                   ' waits 120 ms and sends BB, so the reply arrives in two separate writes.
                   Dim port = Device(Sub(stream)
                                         stream.Read(New Byte(99) {}, 0, 100)
                                         Thread.Sleep(300)
                                         stream.Write(Text.Encoding.ASCII.GetBytes("AAAAAAAAAA"), 0, 10)
                                         Thread.Sleep(120)
                                         stream.Write(Text.Encoding.ASCII.GetBytes("BB"), 0, 2)
                                     End Sub)
                   ' clsDevice is driven directly here through its Ethernet fields, without the
                   ' main window.
                   Dim link As New clsDevice With {.ConnectionType = "Ethernet", .IPAddress = "127.0.0.1", .IPPortNumber = CStr(port)}
                   Assert.True(link.connectDevice_Func())
                   ' All 12 characters must come back as one string, so readFromDevice keeps
                   ' reading after the first ten arrive instead of returning them alone.
                   Assert.Equal("AAAAAAAAAABB", link.readFromDevice("F%", 200))
                   link.disconnectDevice_Func()
               End Sub)
    End Sub

    <Fact>
    Public Sub WithNoCommunicationTypeUploadAndSettingsAskForADevice()
        UI.Run(Sub()
                   Dim messages = UI.CollectMessages()
                   Dim main = UI.StartMain()
                   ' An empty type text leaves no device chosen.
                   main.ToolStripComboBoxCommunicationType.Text = ""
                   UI.AddMessage(main, "Text", "Hello", shown:=True)
                   main.ToolStripButtonUpload.PerformClick()
                   OpenAndCloseSettings(main)
                   UI.Settle()
                   ' Each of the two jobs shows the same box. The texts are compared after Trim,
                   ' so white space around them does not count. The non-fresh start adds no box of
                   ' its own, since the total is exactly two.
                   Assert.Equal({"Select device to connect!", "Select device to connect!"}, messages.Select(Function(m) m.Trim()))
                   main.Close()
               End Sub)
    End Sub
End Class
