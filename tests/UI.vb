<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms as a user would: each test on its own UI thread, with dialogs and
''' message boxes answered when they open.
''' </summary>
Public Module UI
    ''' <summary>Folder of this test run's saved scenario (the program's ApplicationData).</summary>
    Public ReadOnly DataFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)

    ''' <summary>Runs body on a new STA thread, as the program's UI thread, and rethrows its failure.</summary>
    Public Sub Run(body As Action)
        Dim failure As Exception = Nothing
        Dim thread As New Thread(Sub()
                                     Try
                                         body()
                                     Catch ex As Exception
                                         failure = ex
                                     End Try
                                 End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        Assert.True(thread.Join(180000), "the test's UI thread did not finish")
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Runs answer on the first visible form of type T that opens from now on.</summary>
    Public Sub WhenShown(Of T As Form)(answer As Action(Of T))
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each form As Form In Application.OpenForms
                                       If TypeOf form Is T AndAlso form.Visible Then
                                           timer.Dispose()
                                           answer(DirectCast(form, T))
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Closes every message box that opens, and returns the list of their texts.</summary>
    Public Function CollectMessages() As List(Of String)
        Dim texts As New List(Of String)
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each form As Form In Application.OpenForms
                                       If form.GetType().Name = "MessageBoxForm" AndAlso form.Visible Then
                                           texts.Add(CStr(form.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)))
                                           form.DialogResult = DialogResult.OK
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Return texts
    End Function

    ''' <summary>Answers the open-file dialog with path, as if typed and confirmed.</summary>
    Public Sub WhenFileDialog(dialog As FileDialog, path As String)
        Dim field = Function(name As String) GetType(FileDialog).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim box As ComboBox = DirectCast(field("fileNameComboBox"), ComboBox)
                                   If box.FindForm() IsNot Nothing AndAlso box.FindForm().Visible Then
                                       timer.Dispose()
                                       box.Text = path
                                       DirectCast(field("openSaveButton"), Button).PerformClick()
                                   End If
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Raises Click and MouseClick on control, as a click of the user's does.</summary>
    Public Sub Click(control As Control)
        Dim args As New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)
        For Each handler As String In {"OnClick", "OnMouseClick"}
            GetType(Control).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {args})
        Next
    End Sub

    ''' <summary>Lets the form's pending messages run.</summary>
    Public Sub Settle()
        For i As Integer = 1 To 5
            Application.DoEvents()
            Thread.Sleep(20)
        Next
    End Sub

    ''' <summary>Shows the main window as the program starts it, from its default instance.</summary>
    Public Function StartMain(Optional fresh As Boolean = False) As frmMain
        If fresh Then
            For Each file As String In {"loader.tmp", "loader1.tmp"}
                IO.File.Delete(Path.Combine(DataFolder, file))
            Next
        End If
        Dim main As frmMain = Global.MoniTicker.My.MyProject.Forms.frmMain
        main.Show()
        Settle()
        Return main
    End Function

    ''' <summary>Opens frmAddMessage with the main window's Add or Edit button and fills it with fill.</summary>
    Public Sub AddMessage(button As Button, fill As Action(Of frmAddMessage))
        WhenShown(Of frmAddMessage)(Sub(dialog)
                                        fill(dialog)
                                        dialog.btnOK.PerformClick()
                                    End Sub)
        button.PerformClick()
        Settle()
    End Sub

    ''' <summary>Adds a message of the given kind and text with the Add button, shown on the display or not.</summary>
    Public Sub AddMessage(main As frmMain, kind As String, Optional text As String = "", Optional shown As Boolean = False)
        AddMessage(main.btnAdd, Sub(dialog)
                                    dialog.combKind.SelectedItem = kind
                                    dialog.cbDisplay.Checked = shown
                                    If text <> "" Then dialog.txtText.Text = text
                                End Sub)
    End Sub
End Module
