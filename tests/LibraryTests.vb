''' <summary>
''' Tests the Graphic Library dialog as the main window opens it. Picture writes small PNG files.
''' InLibrary opens the dialog, runs the given work in it and closes it with its Close button.
''' AddPicture answers the Add button's file dialog with a chosen file. The tests check three
''' things: added pictures fill the first empty slot and the main window's labels follow the
''' library; selecting a graphic for a message needs a clicked slot first; and messages and pictures
''' come back after Exit and a plain restart. Each test runs its steps inside UI.Run and collects
''' message boxes with UI.CollectMessages.
''' </summary>
Public Class LibraryTests
    ''' <summary>Writes a small picture file for the library and returns its path.</summary>
    Public Shared Function Picture(name As String, width As Integer, height As Integer, grey As Integer) As String
        ' Files go to a MoniTicker.Tests folder under the temp path, which is created if missing.
        ' Save overwrites a picture with the same name from an earlier run.
        Dim file As String = Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "MoniTicker.Tests")).FullName, name)
        Using image As New Bitmap(width, height)
            For x As Integer = 0 To width - 1
                For y As Integer = 0 To height - 1
                    ' Red is the grey value, while green and blue grow with x and y, so the pixels
                    ' differ slightly. grey + width - 1 and grey + height - 1 must stay within
                    ' 255, or Color.FromArgb throws. For grey 100 at x 2, y 1 the colour is 100,
                    ' 102, 101.
                    image.SetPixel(x, y, Color.FromArgb(grey, grey + x, grey + y))
                Next
            Next
            image.Save(file, Imaging.ImageFormat.Png)
        End Using
        Return file
    End Function

    ''' <summary>Opens the Graphic Library from the main window and runs work in it, then closes it.</summary>
    Public Shared Sub InLibrary(main As frmMain, work As Action(Of AeroForm))
        ' The handler is registered before the click so it runs once the library window is shown.
        ' Closing the window through btnClose lets the work finish there.
        UI.WhenShown(Of AeroForm)(Sub(library)
                                      work(library)
                                      library.btnClose.PerformClick()
                                  End Sub)
        main.ToolStripButtonGraphicLibrary.PerformClick()
        ' Settle runs whatever the closing left pending before the caller goes on.
        UI.Settle()
    End Sub

    Public Shared Sub AddPicture(library As AeroForm, file As String)
        ' The dialog opens in the pictures' own folder, which holds no .bmp for it to list.
        library.OpenFileDialog1.InitialDirectory = Path.GetDirectoryName(file)
        ' The file dialog is answered with this file when Add opens it.
        UI.WhenFileDialog(library.OpenFileDialog1, file)
        library.btnAdd.PerformClick()
    End Sub

    <Fact>
    Public Sub AddFillsTheFirstFreeSlotAndRemoveEmptiesTheSelectedOne()
        UI.Run(Sub()
                   UI.CollectMessages()
                   Dim main = UI.StartMain(fresh:=True)
                   InLibrary(main, Sub(library)
                                       AddPicture(library, Picture("first.png", 4, 2, 10))
                                       AddPicture(library, Picture("second.png", 4, 2, 20))
                                       ' The first two pictures take slots 1 and 2, and slot 3
                                       ' still shows the empty-slot text "...".
                                       Assert.Equal({"first.png", "second.png", "..."}, {library.lbl1.Text, library.lbl2.Text, library.lbl3.Text})
                                       Assert.NotNull(library.pb2.BackgroundImage)
                                       UI.Click(library.pb1)
                                       ' Remove acts on the slot clicked last, here slot 1, which
                                       ' goes back to "..." with no image.
                                       library.btnRemove.PerformClick()
                                       Assert.Equal("...", library.lbl1.Text)
                                       Assert.Null(library.pb1.BackgroundImage)
                                       AddPicture(library, Picture("third.png", 4, 2, 30))
                                       ' third.png goes into the freed slot 1, the first empty
                                       ' one, not into slot 3 after the last filled one.
                                       Assert.Equal({"third.png", "second.png"}, {library.lbl1.Text, library.lbl2.Text})
                                   End Sub)
                   ' After the library closes, the main window's first picture label shows the
                   ' same name, so the two stay in step.
                   Assert.Equal("third.png", main.lblArray(0).Text)
                   main.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub SelectModeAsksForASelection()
        UI.Run(Sub()
                   Dim messages = UI.CollectMessages()
                   Dim main = UI.StartMain(fresh:=True)
                   ' A Graphic message opens the library in select mode, where Add is hidden.
                   UI.AddMessage(main.btnAdd, Sub(dialog)
                                                  dialog.combKind.SelectedItem = "Graphic"
                                                  UI.WhenShown(Of AeroForm)(Sub(library)
                                                                                Assert.False(library.btnAdd.Visible)
                                                                                ' Selecting with no slot clicked shows the warning
                                                                                ' checked at the end. Settle lets that box be
                                                                                ' handled before the slot is clicked.
                                                                                library.btnSelectGraphic.PerformClick()
                                                                                UI.Settle()
                                                                                UI.Click(library.pb3)
                                                                                ' With slot 3 clicked, selection succeeds, and the
                                                                                ' message's Description becomes the slot number 3.
                                                                                library.btnSelectGraphic.PerformClick()
                                                                            End Sub)
                                                  dialog.btnGraphics.PerformClick()
                                              End Sub)
                   ' The warning is the last box, so the successful selection adds none.
                   Assert.Equal("Please, select a graphic from the list!", messages.Last())
                   Assert.Equal("3", main.DataGridViewMessages.Rows(0).Cells("Description").Value)
                   main.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub MessagesPicturesAndNamesComeBackAfterExit()
        UI.Run(Sub()
                   UI.CollectMessages()
                   Dim main = UI.StartMain(fresh:=True)
                   ' The next StartMain has no fresh flag, so it begins from what this Exit left
                   ' behind.
                   main.ToolStripButtonExit.PerformClick()
                   main = UI.StartMain()
                   UI.AddMessage(main, "Text", "Kept")
                   InLibrary(main, Sub(library) AddPicture(library, Picture("kept.png", 3, 2, 40)))
                   main.ToolStripButtonExit.PerformClick()

                   ' A plain start after Exit must bring back both the message text and the
                   ' picture, with its name and its 3 by 2 size.
                   main = UI.StartMain()
                   Assert.Equal("Kept", main.DataGridViewMessages.Rows(0).Cells("Description").Value)
                   InLibrary(main, Sub(library)
                                       Assert.Equal({"kept.png", "..."}, {library.lbl1.Text, library.lbl2.Text})
                                       Assert.Equal(New Size(3, 2), library.pb1.BackgroundImage.Size)
                                   End Sub)
                   main.Close()
               End Sub)
    End Sub
End Class
