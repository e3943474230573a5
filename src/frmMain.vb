Imports System.IO.Ports
Imports System.IO
Imports System.ComponentModel
Imports System.Threading
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Math

Public Class frmMain

    'add a variable of type "BinaryFormatter"
    Dim serializer As BinaryFormatter = New BinaryFormatter()
    ''' <summary>
    ''' Messages fill slots 0..88 with no gaps, starting at slot 0. The first Nothing ends the list
    ''' for loadMessages and crMMDL, and the grid row index equals the slot index.
    ''' </summary>
    Dim msgCollection(88) As clsMessage
    Public pbArray(19) As PictureBox
    Public lblArray(19) As Label

    'Collection of messages is a part of scenario.
    'Non-scenario items are numbers of associations between picture boxes and images, 
    'Collections of messages and graphic library are singleton instances of the application,
    'One device is one instance of the application.
    Public myDEVICE As clsDevice
    Public Shared readData As String


    Dim myFileStream As Stream

    Private whatToSerialize As New clsSerializeObjects

    Private byPassGraphicSelection As Boolean = False
    Private byPass2lineText As Boolean = False
    Dim NumOfRows As UInt16

    ''' <summary>
    ''' btnEdit sets this before its dialog opens. RefreshMsgList reads it to overwrite the current
    ''' row instead of appending, then clears it.
    ''' </summary>
    Dim MessageEditMode As Boolean = False
    Dim IndexOfCurrentMessage As UInt16


    Const cfx As UInt16 = &HFF
    ''' <summary>
    ''' This is the upper limit for the summed line heights of a multi-line text message, in the
    ''' same units as the 8 and 16 used per line.
    ''' </summary>
    Const maxdisplayHeight As Integer = 144
    Public connectionST As Boolean = False

    '-----------------------------------------------------Program controls--------------------------------------------------------------

    Private Sub frmMain_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Settings errors are ignored so that the scenario is still saved on every close.
        Try

            'remember current communication settings
            My.Settings.CommType = ToolStripComboBoxCommunicationType.Text
            My.Settings.CommSettings = ToolStripTextBoxCommunicationSettings.Text
            My.Settings.Save()

        Catch ex As Exception

        End Try


        'Serialize current scenario - Even if there is no scenario....
        serializeScenario(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "loader")



    End Sub

    Private Sub frmMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        'Load current user settings
        Try
            ' Restoring these texts also fires the TextChanged handlers, which write the same
            ' values back to My.Settings.
            ToolStripComboBoxCommunicationType.Text = My.Settings.CommType
            ToolStripTextBoxCommunicationSettings.Text = My.Settings.CommSettings
        Catch ex As Exception

        End Try

        ' Mono sizes a tool strip text box to its text; the minimum keeps the designer's width.
        ToolStripTextBoxCommunicationSettings.TextBox.MinimumSize = ToolStripTextBoxCommunicationSettings.Size

        'Get communication settings for computer's serial ports
        ToolStripComboBoxCommunicationType.Items.Clear()
        ' Ethernet is always item 0, and the SelectedIndexChanged handler relies on that.
        ToolStripComboBoxCommunicationType.Items.Add("Ethernet")
        For Each sp As String In My.Computer.Ports.SerialPortNames
            ToolStripComboBoxCommunicationType.Items.Add(sp)
        Next

        ' Until a saved library is loaded, every slot is empty, marked "..." as the library form expects.
        For i = 0 To 19
            pbArray(i) = New PictureBox
            lblArray(i) = New Label With {.Text = "..."}
        Next

        'Deserialize the last scenario (when program starts)
        deserializeScenario(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "loader")

        'Load Message List with deserialized data
        loadMessages()

        'Set button states
        If DataGridViewMessages.Rows.Count = 0 Then
            btnDelete.Enabled = False
            btnEdit.Enabled = False
            btnMoveDown.Enabled = False
            btnMoveUp.Enabled = False
            ToolStripButtonUpload.Enabled = False
        End If

    End Sub

    '-----------------------------------------------Ribbon Bar icons - functionality----------------------------------

    Private Sub ToolStripButtonUpload_Click(ByVal sender As System.Object, e As System.EventArgs) Handles ToolStripButtonUpload.Click

        Try

            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ToolStripProgressBar.Value = ToolStripProgressBar.Minimum
            ' Visibility is toggled, not set. The designer starts the bar hidden, and the empty
            ' script, the device-check failure, the success path and the Catch each toggle it back
            ' once.
            ToolStripProgressBar.Visible = Not ToolStripProgressBar.Visible

            Dim masterScenarioMMDL As String
            Dim masterScenarioDDDL As String = "XC010000"
            masterScenarioMMDL = crMMDL()


            If masterScenarioMMDL = "" Then
                Me.UseWaitCursor = False
                Me.Cursor = Cursors.Default
                ToolStripProgressBar.Visible = Not ToolStripProgressBar.Visible
                Exit Sub
            End If

            myDEVICE = New clsDevice

            If ToolStripComboBoxCommunicationType.Text = "Ethernet" Then
                ' With the default Maximum of 100 these give 10 and 11, since 100 / 9 rounds to
                ' 11.
                ToolStripProgressBar.Value = ToolStripProgressBar.Maximum / 10
                myDEVICE.ConnectionType = "Ethernet"
                ' The settings text must be "address:port". Without a ":" Substring throws and the
                ' Catch reports that the device cannot be reached.
                myDEVICE.IPAddress = ToolStripTextBoxCommunicationSettings.Text.Substring(0, ToolStripTextBoxCommunicationSettings.Text.IndexOf(":"))
                myDEVICE.IPPortNumber = ToolStripTextBoxCommunicationSettings.Text.Substring(ToolStripTextBoxCommunicationSettings.Text.IndexOf(":") + 1, _
                                            ToolStripTextBoxCommunicationSettings.Text.Length - ToolStripTextBoxCommunicationSettings.Text.IndexOf(":") - 1)

                ToolStripProgressBar.Value = ToolStripProgressBar.Maximum / 9
            ElseIf ToolStripComboBoxCommunicationType.Text.IndexOf("COM") = 0 Then
                myDEVICE.ConnectionType = "CommPort"
                ' "COM3" gives "3".
                myDEVICE.PortNumber = ToolStripComboBoxCommunicationType.Text.Replace("COM", "")
                ' The settings text must be "baud,DPS", so "9600,8N1" gives baud "9600", data bits
                ' "8", parity "None" and stop bits "1". A parity letter other than N, E or O
                ' leaves Parity unset.
                myDEVICE.BaudRate = ToolStripTextBoxCommunicationSettings.Text.Substring(0, ToolStripTextBoxCommunicationSettings.Text.IndexOf(","))
                myDEVICE.DataBits = ToolStripTextBoxCommunicationSettings.Text.Chars(ToolStripTextBoxCommunicationSettings.Text.IndexOf(",") + 1)


                Select Case ToolStripTextBoxCommunicationSettings.Text.Chars(ToolStripTextBoxCommunicationSettings.Text.IndexOf(",") + 2)
                    Case Is = "N"c
                        myDEVICE.Parity = "None"
                    Case Is = "E"c
                        myDEVICE.Parity = "Even"
                    Case Is = "O"c
                        myDEVICE.Parity = "Odd"
                End Select

                myDEVICE.StopBits = ToolStripTextBoxCommunicationSettings.Text.Chars(ToolStripTextBoxCommunicationSettings.Text.IndexOf(",") + 3)
            Else
                MsgBox("Select device to connect!")
                ToolStripProgressBar.Visible = Not ToolStripProgressBar.Visible
                Exit Sub
            End If

            Console.WriteLine(masterScenarioMMDL)
            ' Scenario 1 gets the built script and is not activated. Scenario 90 then gets the
            ' fixed "XC010000" script and is activated. A failure in either call disconnects and
            ' reaches the Catch below.
            UploadScenarioMMDLtoDDevice(masterScenarioMMDL, myDEVICE, 1, True)
            UploadScenarioMMDLtoDDevice(masterScenarioDDDL, myDEVICE, 90, False)

            ToolStripProgressBar.Visible = Not ToolStripProgressBar.Visible

            Me.Cursor = Cursors.Default

        Catch ex As Exception


            ToolStripProgressBar.Value = ToolStripProgressBar.Minimum
            ToolStripProgressBar.Visible = Not ToolStripProgressBar.Visible
            Me.Cursor = Cursors.Default
            MsgBox("Cannot connect to the device!")

        Finally

            ' This runs on every path, including the Exit Sub statements.
            Me.Enabled = True

        End Try


    End Sub

    Private Sub ToolStripButtonGraphicLibrary_Click(ByVal sender As System.Object, e As System.EventArgs) Handles ToolStripButtonGraphicLibrary.Click

        'Change context to "editing library mode"
        AeroForm.showJustToSelect = False

        'Open Graphic library
        AeroForm.StartPosition = FormStartPosition.CenterParent
        AeroForm.ShowDialog(Me)
    End Sub

    Private Sub ToolStripButtonExit_Click(ByVal sender As Object, e As System.EventArgs) Handles ToolStripButtonExit.Click

        Close()

    End Sub

    Private Sub lblCompany_Click(ByVal sender As Object, e As System.EventArgs) Handles lblCompany.Click
        frmSplashScreen.PictureBoxClose.Visible = True
        frmSplashScreen.StartPosition = FormStartPosition.CenterParent
        frmSplashScreen.ShowDialog()

    End Sub


    Private Sub ToolStripComboBoxCommunicationType_SelectedIndexChanged(ByVal sender As System.Object, e As System.EventArgs) Handles ToolStripComboBoxCommunicationType.SelectedIndexChanged
        'If Ethernet is selected set the default IP address and Port Number in the ToolStripTextBoxCommunicationSettings control,
        'otherwise set the default serial port settings

        If ToolStripComboBoxCommunicationType.SelectedIndex = 0 Then

            ToolStripTextBoxCommunicationSettings.Text = "192.168.1.231:30101"
        Else
            ToolStripTextBoxCommunicationSettings.Text = "9600,8N1"
        End If

    End Sub

    'Scenario - Message list Action functionality (Add:Delete:Edit:ChangePosition)

    Private Sub btnAdd_Click(sender As System.Object, e As System.EventArgs) Handles btnAdd.Click

        Dim AddMessageDialog = New frmAddMessage
        MessageEditMode = False

        AddMessageDialog.ShowDialog(Me)

        'Set some buttons enabled
        If AddMessageDialog.Type <> "" Then
            ' The buttons are enabled only when the dialog reports a non-empty Type.
            If Not btnDelete.Enabled Then btnDelete.Enabled = True
            If Not btnEdit.Enabled Then btnEdit.Enabled = True
            If Not btnMoveDown.Enabled Then btnMoveDown.Enabled = True
            If Not btnMoveUp.Enabled Then btnMoveUp.Enabled = True
            If Not ToolStripButtonUpload.Enabled Then ToolStripButtonUpload.Enabled = True
        End If
    End Sub

    Public Sub RefreshMsgList(ByVal sender As Object)

        ' This local hides the field of the same name, so the field keeps the value last set by
        ' btnDelete.
        Dim IndexOfCurrentMessage As UInt16


        ' A new message takes the slot equal to the row count, which is the first free slot
        ' because the grid mirrors msgCollection from slot 0.
        If MessageEditMode = False Then
            IndexOfCurrentMessage = DataGridViewMessages.Rows.Count
            msgCollection(IndexOfCurrentMessage) = New clsMessage
        Else
            IndexOfCurrentMessage = DataGridViewMessages.CurrentRow.Index
            MessageEditMode = False
        End If

        Try
            With msgCollection(IndexOfCurrentMessage)
                ' sender is read late-bound, so it must expose Display, Type, Duration,
                ' Description, mFont and mScroll. Any failure here is swallowed and the grid is
                ' still reloaded.
                .cls_Display = sender.Display
                .cls_Type = sender.Type
                .cls_Duration = sender.Duration
                .cls_Description = sender.Description
                ' Only the two multi-line types store four font and scroll entries; every other
                ' type uses entry 0.
                If .cls_Type <> "Text (Up to 4 lines)" And .cls_Type <> "Graphic and text" Then
                    .cls_Font = sender.mFont(0)
                    .cls_forceScroll = sender.mScroll(0)
                    If .cls_Type <> "Graphic" Then
                        .cls_forceScroll = sender.mScroll(0)
                    End If
                Else
                    Dim LineNumb As Integer
                    For LineNumb = 0 To 3
                        .cls_4LFont(LineNumb) = sender.mFont(LineNumb)
                        .cls_4LforceScroll(LineNumb) = sender.mScroll(LineNumb)
                    Next
                End If
            End With

        Catch ex As Exception

        End Try


        loadMessages()

    End Sub


    Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click

        Try

            IndexOfCurrentMessage = DataGridViewMessages.CurrentRow.Index
            msgCollection(IndexOfCurrentMessage) = Nothing
            ' With a single hole, one pass of reorderMessageList shifts every later message up by
            ' one slot.
            reorderMessageList()
            loadMessages()


            'adjusting the current selection after deleting a line
            NumOfRows = DataGridViewMessages.Rows.Count


            If DataGridViewMessages.Rows.Count = 0 Then

                btnDelete.Enabled = False
                btnEdit.Enabled = False
                btnMoveDown.Enabled = False
                btnMoveUp.Enabled = False
                ToolStripButtonUpload.Enabled = False

                Exit Sub

            End If

            ' NumOfRows is unsigned, but the zero-row case has already returned, so this cannot
            ' wrap. After this line it holds the last row index.
            NumOfRows = NumOfRows - 1


            ' The selection is clamped to the rows left. Deleting the last of 6 rows leaves 5, and
            ' the selection moves to index 4.
            If IndexOfCurrentMessage <= 0 Then

                IndexOfCurrentMessage = 0

            ElseIf IndexOfCurrentMessage >= NumOfRows Then

                IndexOfCurrentMessage = NumOfRows


            End If


            DataGridViewMessages.CurrentCell = DataGridViewMessages.Rows(IndexOfCurrentMessage).Cells(0)

            DataGridViewMessages.Refresh()


        Catch ex As Exception

            MsgBox(ex.Message)

            If DataGridViewMessages.Rows.Count = 0 Then
                btnDelete.Enabled = False
                btnEdit.Enabled = False
                btnMoveDown.Enabled = False
                btnMoveUp.Enabled = False
                ToolStripButtonUpload.Enabled = False
            End If

        End Try

    End Sub

    Private Sub loadMessages()
        Dim arrayIndexOfMessage As Integer

        'first of all clear the grid
        Dim tempMessage2LForceScroll As Boolean = False

        ' The grid must be cleared first, because the row index returned by Rows.Add is used as
        ' the slot index of the next message.
        DataGridViewMessages.Rows.Clear()

        'load all messages from the newly compiled collection of messages
        Dim tempMessage As clsMessage = msgCollection(0)
        Dim rowInDataGridView As Object()

        While Not tempMessage Is Nothing
            ' The values must follow the designer's column order: Display, Type, Description,
            ' Font, scroll, Duration.
            rowInDataGridView = {tempMessage.cls_Display, tempMessage.cls_Type, tempMessage.cls_Description, tempMessage.cls_Font, tempMessage.cls_forceScroll Or tempMessage2LForceScroll, tempMessage.cls_Duration}
            arrayIndexOfMessage = DataGridViewMessages.Rows.Add(rowInDataGridView)
            tempMessage = msgCollection(arrayIndexOfMessage + 1)
        End While

    End Sub

    Private Sub reorderMessageList()
        Dim index As Integer = 0
        ' The loop stops at 87 because each step also reads slot index + 1, and the last slot is
        ' 88. Each move empties the next slot, so a single hole travels to the end in one pass.
        For index = 0 To 87
            'if counter is empty, set the counter to next item (meantime delete the next message)
            If msgCollection(index) Is Nothing And msgCollection(index + 1) IsNot Nothing Then
                msgCollection(index) = msgCollection(index + 1)
                msgCollection(index + 1) = Nothing
            End If
        Next
    End Sub


    Private Sub btnMoveUp_Click(sender As System.Object, e As System.EventArgs) Handles btnMoveUp.Click

        Try
            Dim tempMsg As clsMessage
            Dim rowNum As Integer

            'get row no of selected row
            rowNum = DataGridViewMessages.SelectedRows(0).Index

            'if clicked message is not on top
            If rowNum > 0 Then

                tempMsg = msgCollection(rowNum - 1)


                msgCollection(rowNum - 1) = msgCollection(rowNum)
                msgCollection(rowNum) = tempMsg

                'reload messages
                loadMessages()

                'select the moved row, not the row that is moved down
                DataGridViewMessages.Rows(rowNum - 1).Selected = True

            Else
                'Select the row anyway (if clicked inside the selected row, but on the left of the cell
                DataGridViewMessages.Rows(rowNum).Selected = True
                'message when first row is moved
                MsgBox("The message is already on top")

            End If

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub

    Private Sub btnMoveDown_Click(sender As System.Object, e As System.EventArgs) Handles btnMoveDown.Click

        Try
            Dim tempMsg As clsMessage
            Dim rowNum As Integer

            'get row no of selected row
            rowNum = DataGridViewMessages.SelectedRows(0).Index

            ' A Nothing in the next slot marks the selected row as the last one.
            tempMsg = msgCollection(rowNum + 1)

            'if clicked message is not on bottom
            If Not tempMsg Is Nothing Then

                msgCollection(rowNum + 1) = msgCollection(rowNum)
                msgCollection(rowNum) = tempMsg

                'reload messages
                loadMessages()

                'select the moved row, not the row that is moved up
                DataGridViewMessages.Rows(rowNum + 1).Selected = True

            Else
                'Select the row anyway (if clicked inside the selected row, but on the left of the cell
                DataGridViewMessages.Rows(rowNum).Selected = True
                'message when last row is moved
                MsgBox("The message is already on bottom")
            End If

        Catch ex As Exception

            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub serializeScenario(ByVal path As String, ByVal name As String)
        ' serialize all variables that need to be serialized

        whatToSerialize.setMessages(msgCollection)
        whatToSerialize.setGraphics(pbArray)
        whatToSerialize.setLabels(lblArray)

        Try

            ' The stream is written to name & "1.tmp" first and copied over name & ".tmp" only
            ' after a full write. A failed write therefore leaves the previous ".tmp" file as it
            ' was.
            myFileStream = File.Create(path + "\" + name + "1.tmp")

        Catch ex As Exception
            myFileStream.Close()
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Try


            'serialize user settings
            serializer.Serialize(myFileStream, whatToSerialize)
            myFileStream.Close()

        Catch ex As Exception
            myFileStream.Close()
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Try

            My.Computer.FileSystem.CopyFile(path + "\" + name + "1.tmp", path + "\" + name + ".tmp", True)

        Catch ex As Exception
            myFileStream.Close()
            MsgBox(ex.Message)
            Exit Sub
        End Try

        myFileStream.Close()

    End Sub


    Private Sub deserializeScenario(path As String, fileName As String)

        Try
            'open file to read from it
            myFileStream = File.OpenRead(path + "\" + fileName + ".tmp")

            'read class clsSerializeObjects
            whatToSerialize = serializer.Deserialize(myFileStream)


        Catch ex As Exception
            If myFileStream IsNot Nothing Then myFileStream.Close()

            Try
                'open file to read from it
                myFileStream = File.OpenRead(path + "\" + fileName + "1.tmp")

                'read class clsSerializeObjects
                whatToSerialize = serializer.Deserialize(myFileStream)

            Catch ex2 As Exception
                If myFileStream IsNot Nothing Then myFileStream.Close()
                'If custom font is deleted (it is on some other computer
                MsgBox(ex.Message)
                ' When both files fail, the first error is shown and msgCollection, pbArray and
                ' lblArray keep their current values.
                Exit Sub

            End Try

        End Try

        'get the counter with all messages
        msgCollection = whatToSerialize.getMessages
        'get loaded graphics
        pbArray = whatToSerialize.getGraphics
        'get loaded labels
        lblArray = whatToSerialize.getLabels

        myFileStream.Close()
    End Sub

    '--------------------------------------------------Communication with the device------------------------------------

    ' -----------------------------UPLOAD SCENARIO PROCESS AND FUNCTIONS THAT ARE CALLED FROM IT-------------------------
    ' 1. CREATE SCENARIO
    ' 2. SELECT COMMUNICATION PORT (NET or COM)
    ' 3. CONNECT TO DEVICE
    ' 4. CHANGE SCENARIO STATUS TO "MODIFYING"
    ' 5. LOAD THE SCENARIO MESSAGE TO MODIFYING SCENARIO ONE-BY-ONE
    ' 6. CHANGE SCENARIO STATUE TO "COMPARING"
    ' 7. WHEN SCENARIO STATE IS "INVALID 3" - SCENARIO IS NOT TRANSFERRED SUCCESSFULLY.
    '7.1 WHEN SCENARIO STATE IS "VALID", ACTIVATE THE SCENARIO
    ' 8. DISCONNECT FROM THE DEVICE.


    Private Function crMMDL() As String
        ' Any runtime error in this function is skipped and execution continues with the next
        ' statement. A failing step therefore yields a partial script rather than an exception.
        On Error Resume Next

        Dim FrmSize As String
        Dim ScenarioText As String
        Dim scenarioNewLine As String
        'Character counter that counts the usage of the memory for the messages in the display.
        'Maximum number of characters is 8180. 
        'The program will show error message if remaining number of chars is less than zero.

        Dim msgIndex As Integer


        'set up variables in the beginning
        scenarioNewLine = ""
        Dim temp_Display As String = ""
        msgIndex = 0

        'one standard first step of every message (when it is not scrolling)
        FrmSize = "[f51,99,^SIZE^,3,1,A"

        'one standard first step of every message (when it is scrolling)
        Dim FrmSizeScroll As String = "[f51,99,^SIZE^,3,1,L "

        'ScenarioTxt - for all settings of the messages, other than graphics
        ScenarioText = ""

        'ScenarioGraph - for all settings of the messages containing graphics
        Dim ScenarioGraph As String = ""

        Dim tempLineBreak As String

        Dim tempMsg As clsMessage = msgCollection(msgIndex)
        ' Only the first message's duration is refreshed from the grid. The others use the value
        ' stored in their clsMessage.
        tempMsg.cls_Duration = DataGridViewMessages.Rows(msgIndex).Cells("Duration").Value

        Dim splitText() As String
        Dim lFont() As String
        Dim lForceScroll() As Boolean
        Dim lineHeight() As String
        Dim totalHeight As Integer
        Dim sCaret, vCaret As Integer

        ' This walks msgCollection from slot 0 to the first Nothing. Messages whose cls_Display is
        ' False produce no output.
        Do While Not (tempMsg Is Nothing)

            If tempMsg.cls_Display = True Then

                'Duration set...
                scenarioNewLine = scenarioNewLine & "[pt" & CStr(tempMsg.cls_Duration * 10) & "o0]"

                Select Case tempMsg.cls_Type
                    Case Is = "Text"
                        'if scrolling:
                        If tempMsg.cls_forceScroll Then
                            scenarioNewLine = scenarioNewLine & FrmSizeScroll
                        Else
                            scenarioNewLine = scenarioNewLine & FrmSize
                        End If

                        ' Only these four names produce a font tag; any other font value emits
                        ' none.
                        Select Case tempMsg.cls_Font
                            Case Is = "Small"
                                scenarioNewLine = scenarioNewLine & "[fo0]"
                            Case Is = "Big"
                                scenarioNewLine = scenarioNewLine & "[fo1]"
                            Case Is = "Big Caps"
                                scenarioNewLine = scenarioNewLine & "[fo2]"
                            Case Is = "Rotated"
                                scenarioNewLine = scenarioNewLine & "[fo4]"
                        End Select

                        If tempMsg.cls_forceScroll Then
                            scenarioNewLine = scenarioNewLine & tempMsg.cls_Description & "       ]"
                        Else
                            scenarioNewLine = scenarioNewLine & tempMsg.cls_Description & "]"
                        End If

                    Case Is = "Text (Up to 4 lines)"

                        'Split text into lines 
                        splitText = tempMsg.cls_Description.Split("|")

                        'Init variables

                        ReDim lForceScroll(splitText.Length - 1)
                        ReDim lFont(splitText.Length - 1)
                        ReDim lineHeight(splitText.Length - 1)

                        totalHeight = 0


                        'Set line typefonts, scrolling and calculate heights of lines:
                        For sCaret = 0 To splitText.Length - 1
                            lFont(sCaret) = tempMsg.cls_4LFont(sCaret)
                            ' A "[fo0]" line is 8 high and any other non-empty font is 16 high. A
                            ' line with an empty font gets no height value.
                            If lFont(sCaret) = "[fo0]" Then
                                lineHeight(sCaret) = "8"

                            ElseIf lFont(sCaret) <> "" Then

                                lineHeight(sCaret) = "16"

                            End If

                            totalHeight = totalHeight + lineHeight(sCaret)

                            lForceScroll(sCaret) = tempMsg.cls_4LforceScroll(sCaret)
                        Next


                        'See if text is longore than maximum display height (48 or 144 for Dxxx M-series)

                        If totalHeight > maxdisplayHeight Then

                            MsgBox("The height of the whole text exceeds display vertical size." & totalHeight)
                            crMMDL = ""
                            Exit Function

                        End If


                        'Calculate sum of heights of lines and put text in lines

                        totalHeight = 1

                        For vCaret = 0 To splitText.Length - 1
                            If splitText(vCaret) <> "" Then
                                scenarioNewLine = scenarioNewLine & "[xy,1," & totalHeight & "][jp2][jl2]"
                                scenarioNewLine = scenarioNewLine & lFont(vCaret)
                                ' These placeholders become the same codes that the Time, Date and
                                ' Temperature message types emit.
                                splitText(vCaret) = splitText(vCaret).Replace("#TEMP#", "%T")
                                splitText(vCaret) = splitText(vCaret).Replace("#TIME#", "%H%%%M")
                                splitText(vCaret) = splitText(vCaret).Replace("#DATE#", "%W, %D/%N/%Y")
                                If lForceScroll(vCaret) = True Then
                                    scenarioNewLine = scenarioNewLine & "[f51,99,^SIZE^,3," & CStr(vCaret + 1) & ",L"
                                    scenarioNewLine = scenarioNewLine & splitText(vCaret) & "        ]"

                                Else
                                    scenarioNewLine = scenarioNewLine & "[f51,99,^SIZE^,3," & CStr(vCaret + 1) & ",A"
                                    scenarioNewLine = scenarioNewLine & splitText(vCaret) & "]"
                                End If

                                totalHeight = totalHeight + lineHeight(vCaret)
                            End If
                        Next
                    Case Is = "Graphic"
                        'if scrolling:
                        If tempMsg.cls_forceScroll Then
                            scenarioNewLine = scenarioNewLine & FrmSizeScroll
                        Else
                            scenarioNewLine = scenarioNewLine & FrmSize
                        End If

                        ' The second "]" closes the frame opened by FrmSize or FrmSizeScroll. The
                        ' description is used as the graphic name.
                        scenarioNewLine = scenarioNewLine & "[g" & tempMsg.cls_Description & "]]"
                    Case Is = "Time"
                        'if scrolling:
                        If tempMsg.cls_forceScroll Then
                            scenarioNewLine = scenarioNewLine & FrmSizeScroll
                        Else
                            scenarioNewLine = scenarioNewLine & FrmSize
                        End If

                        Select Case tempMsg.cls_Font
                            Case Is = "Small"
                                scenarioNewLine = scenarioNewLine & "[fo0]"
                            Case Is = "Big"
                                scenarioNewLine = scenarioNewLine & "[fo1]"
                            Case Is = "Big Caps"
                                scenarioNewLine = scenarioNewLine & "[fo2]"
                            Case Is = "Rotated"
                                scenarioNewLine = scenarioNewLine & "[fo4]"
                        End Select

                        If tempMsg.cls_forceScroll Then
                            scenarioNewLine = scenarioNewLine & "%H%%%M        ]"
                        Else
                            scenarioNewLine = scenarioNewLine & "%H%%%M]"
                        End If

                    Case Is = "Date"
                        'if scrolling:
                        If tempMsg.cls_forceScroll Then
                            scenarioNewLine = scenarioNewLine & FrmSizeScroll
                        Else
                            scenarioNewLine = scenarioNewLine & FrmSize
                        End If

                        Select Case tempMsg.cls_Font
                            Case Is = "Small"
                                scenarioNewLine = scenarioNewLine & "[fo0]"
                            Case Is = "Big"
                                scenarioNewLine = scenarioNewLine & "[fo1]"
                            Case Is = "Big Caps"
                                scenarioNewLine = scenarioNewLine & "[fo2]"
                            Case Is = "Rotated"
                                scenarioNewLine = scenarioNewLine & "[fo4]"
                        End Select

                        If tempMsg.cls_forceScroll Then
                            scenarioNewLine = scenarioNewLine & "%W, %D/%N/%Y        ]"
                        Else
                            scenarioNewLine = scenarioNewLine & "%W, %D/%N/%Y]"
                        End If


                    Case Is = "Temperature"
                        'if scrolling:
                        If tempMsg.cls_forceScroll Then
                            scenarioNewLine = scenarioNewLine & FrmSizeScroll
                        Else
                            scenarioNewLine = scenarioNewLine & FrmSize
                        End If

                        Select Case tempMsg.cls_Font
                            Case Is = "Small"
                                scenarioNewLine = scenarioNewLine & "[fo0]"
                            Case Is = "Big"
                                scenarioNewLine = scenarioNewLine & "[fo1]"
                            Case Is = "Big Caps"
                                scenarioNewLine = scenarioNewLine & "[fo2]"
                            Case Is = "Rotated"
                                scenarioNewLine = scenarioNewLine & "[fo4]"
                        End Select

                        If tempMsg.cls_forceScroll Then
                            scenarioNewLine = scenarioNewLine & "%T       ]"
                        Else
                            scenarioNewLine = scenarioNewLine & "%T]"
                        End If

                    Case Is = "Graphics and text"

                End Select

                tempLineBreak = "]"

                '--------this is what was splitting-------- (no [np], even though temp < items-1)
                If (DataGridViewMessages.Rows.Count > (msgIndex + 1)) Then
                    scenarioNewLine = scenarioNewLine & "[np]"
                End If

            End If
            'increase the counter
            msgIndex = msgIndex + 1

            tempMsg = msgCollection(msgIndex)

        Loop
        If scenarioNewLine.IndexOf("[np]") > -1 Then

            ' cfx is a UInt16, so it is concatenated in decimal and the script always starts with
            ' "[et1][cf255]".
            scenarioNewLine = "[et1][cf" & cfx & "]" & scenarioNewLine

            Dim NoOfChar As Integer
            NoOfChar = scenarioNewLine.LastIndexOf("[np]")

            If NoOfChar = scenarioNewLine.Length - 4 Then
                scenarioNewLine = scenarioNewLine.Remove(NoOfChar, 4)
            End If
        Else

            scenarioNewLine = "[et1][cf" & cfx & "]" & scenarioNewLine

        End If

        ' The limit covers the whole script, prefix included. Returning "" makes the upload stop
        ' before connecting.
        If scenarioNewLine.Length > 8180 Then
            MsgBox("Scenario is too long. Remove some messages and try again!")
            Return ""
        Else
            crMMDL = scenarioNewLine
        End If

    End Function

    Public Sub UploadScenarioMMDLtoDDevice(ByVal mmdl As String, ByVal theDevice As clsDevice, Optional ByVal msgNo As Integer = 1, Optional ByVal byPassActivation As Boolean = False)

        Dim strGetScenarioStatus As String

        Thread.Sleep(500)

        Dim strCreateScen As String
        Dim strActivateScen As String
        Dim strSetScenarioStatValidating As String
        Dim strResetPacketCount As String
        Dim strGetPacketCount As String
        Dim strGetDisplayHeight As String

        Dim scenarioSize As Integer

        Dim sMessage As String

        ' Every command is framed as Chr(1), "Z", the address, Chr(2), the command, then Chr(4).
        ' The scenario number is two hex digits, so msgNo 1 gives "SSC016" and msgNo 90 gives
        ' "SSC5A6".
        strCreateScen = Chr(1) & "Z" & theDevice.Address & Chr(2) & "SSC" & convHex(Hex(msgNo), 2) & "6" & Chr(4)
        strSetScenarioStatValidating = Chr(1) & "Z" & theDevice.Address & Chr(2) & "SSC" & convHex(Hex(msgNo), 2) & "7" & Chr(4)
        ' Suffix 6 on SSC creates the scenario and suffix 7 is sent once loading is complete. GSC
        ' reads back the scenario state.
        strGetScenarioStatus = Chr(1) & "Z" & theDevice.Address & Chr(2) & "GSC" & convHex(Hex(msgNo), 2) & Chr(4)
        strActivateScen = Chr(1) & "Z" & theDevice.Address & Chr(2) & "SAC" & convHex(Hex(msgNo), 2) & Chr(4)
        strResetPacketCount = Chr(1) & "Z" & theDevice.Address & Chr(2) & "SP" & Chr(4) '-----------NO NEED
        strGetPacketCount = Chr(1) & "Z" & theDevice.Address & Chr(2) & "GP" & Chr(4)
        strGetDisplayHeight = Chr(1) & "Z" & theDevice.Address & Chr(2) & "FC" & Chr(4)

        ToolStripProgressBar.Value = CInt(ToolStripProgressBar.Maximum / 8) * 1

        Try


            Try

                theDevice.connectDevice_Func()


            Catch ex As Exception

                ' Connection errors are replaced by a plain exception, which the Catch at the end
                ' of this method handles.
                Throw New System.Exception()

            End Try

            '5. Get size of buffer
            Dim myPacket As New clsPacket
            sMessage = theDevice.readFromDevice(strGetDisplayHeight, 200)

            ' The reply's two hex digits after the first comma, times 8, give the size written
            ' into every ^SIZE^ field. A reply holding ",1E" gives 30 * 8 = 240.
            scenarioSize = CInt("&H" + sMessage.Substring(sMessage.IndexOf(",") + 1, 2)) * 8


            mmdl = mmdl.Replace("^SIZE^", scenarioSize)

            '7. Add message (Load message in device's buffer (MODIFYING scenario)
            Dim framesToSend As String
            ' The device address is parsed as hex, so "0A" gives 10. The type code is the
            ' second-last character of DeviceType.
            framesToSend = myPacket.FrameCreationW(CInt("&H" + theDevice.Address), _
                                                       CChar(calcTypecd(theDevice.DeviceType)), _
                                                       mmdl, msgNo, "T"c, "C"c, "")

            'Increase progress bar
            ToolStripProgressBar.Value = CInt(ToolStripProgressBar.Maximum / 8) * 2

            'Step 3: Create Modif Scenario
            'Fill out the packet details and create a packet
            theDevice.writeToDevice(strCreateScen)

            'wait for some time to device not to answer, not to wait for timeout
            Thread.Sleep(100)

            'Increase progress bar
            ToolStripProgressBar.Value = CInt(ToolStripProgressBar.Maximum / 8) * 3

            'Step 4: Get scenario status - from SSC...2
            'if the status of the scenario is MODIFYING then...start loading the messages in it
            'else --------> shoow msg "Not possible to modify!"
            sMessage = theDevice.readFromDevice(strGetScenarioStatus, 200)
            ' The test is IndexOf > 0, so a match at the very start of the reply counts as
            ' failure. With msgNo 1 the reply must contain "SSC012" here.
            If Not (sMessage.IndexOf("SSC" + convHex(Hex(msgNo), 2) + "2") > 0) Then
                'show error message - quit process
                Throw New System.Exception("Not changed to MODIFYING(2)")
            End If

            'Step 5: Add messages one-by-one
            While framesToSend.Length > 0
                'Increase progress bar
                ToolStripProgressBar.Value = CInt(ToolStripProgressBar.Maximum / 8) * 4

                'Take the next message from the buffer
                ' Every frame in the buffer must end with Chr(4). The loop only shrinks the buffer
                ' when it finds one, and it sends each frame, including its Chr(4), followed by
                ' the GP request.
                Dim nextFrame As String = framesToSend.Substring(0, framesToSend.IndexOf(Chr(4)) + 1)

                'Step 7: Get scenario status stuff
                Try
                    ' A failed read during loading is ignored, and loading goes on with the next
                    ' frame.
                    sMessage = theDevice.readFromDevice(nextFrame + strGetPacketCount, 200)
                Catch ex As Exception
                    'If device has performed activation of the next message internally, exception is given - 
                    'ignore it
                    sMessage = ""
                End Try

                Thread.Sleep(100)
                'get the next message
                framesToSend = framesToSend.Remove(0, framesToSend.IndexOf(Chr(4)) + 1)

            End While

            'Increase progress bar
            ToolStripProgressBar.Value = CInt(ToolStripProgressBar.Maximum / 8) * 5

            'When the scenario is completely created, then send the scenario status command (SSC...7)
            theDevice.writeToDevice(strSetScenarioStatValidating)

            'wait for some time to device not to answer, not to wait for timeout
            Thread.Sleep(500)

            'Increase progress bar
            ToolStripProgressBar.Value = CInt(ToolStripProgressBar.Maximum / 8) * 6

            'Step 8: Get scenario status (until you get VALIDATING)"SSC3<SID>4"
            Do
                sMessage = theDevice.readFromDevice(strGetScenarioStatus, 200)
                If Not sMessage.IndexOf("SSC" + convHex(Hex(msgNo), 2) + "3") > 0 Then Exit Do

                'wait for some time to device not to answer, not to wait for timeout
                Thread.Sleep(300)
            Loop

            'check if scenario is VALIDATING - if check is valid, then do the rest of the job
            If Not sMessage.IndexOf("SSC" + convHex(Hex(msgNo), 2) + "4") > 0 Then
                Throw New System.Exception("Message Not VALID(4): " & mmdl)
            End If

            If Not byPassActivation Then
                'Step 9: This is ACTIVATE - activating scenario
                'Increase progress bar
                ToolStripProgressBar.Value = CInt(ToolStripProgressBar.Maximum / 8) * 7
                theDevice.writeToDevice(strActivateScen)
            End If
            ToolStripProgressBar.Value = CInt(ToolStripProgressBar.Maximum / 8) * 8
            theDevice.disconnectDevice_Func()
        Catch
            theDevice.disconnectDevice_Func()
            Throw
        End Try


    End Sub


    'Gets str (a string with the type of device) and returns TYCD - the character with the type of the device.
    Private Function calcTypecd(ByVal str As String) As String
        ' For a string of length n this returns the character at index n - 2, so "XY1" gives "Y".
        ' A string shorter than 2 characters throws.
        Return str.Chars(str.Length - 2)
    End Function

    ''' <summary>
    ''' This left-pads with zeros to dig characters, so "A" with dig 2 gives "0A". A value already
    ''' that long or longer is returned unchanged.
    ''' </summary>
    Public Function convHex(ByVal val As String, ByVal dig As Integer) As String
        'This fucntion converts a hexadecimal number to another hexadecimal number that has n digits

        Try

            While val.Length < dig
                val = "0" & val
            End While

            convHex = val

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try


    End Function


    ''' <summary>
    ''' Every change is stored in My.Settings at once, and FormClosing saves it.
    ''' </summary>
    Private Sub ToolStripComboBoxCommunicationType_TextChanged(sender As Object, e As System.EventArgs) Handles ToolStripComboBoxCommunicationType.TextChanged
        My.Settings.CommType = ToolStripComboBoxCommunicationType.Text
    End Sub

    Private Sub ToolStripTextBoxCommunicationSettings_TextChanged(sender As System.Object, e As System.EventArgs) Handles ToolStripTextBoxCommunicationSettings.TextChanged
        My.Settings.CommSettings = ToolStripTextBoxCommunicationSettings.Text
    End Sub


    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonSettings.Click
        Dim formSet As New frmSettings
        ' The main form stays disabled while the settings dialog is open.
        Me.Enabled = False

        formSet.StartPosition = FormStartPosition.CenterParent

        formSet.ShowDialog()

        Me.Enabled = True
    End Sub

    Private Sub DataGridViewMessages_CellMouseDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridViewMessages.CellMouseDoubleClick

        ' A double click on the Display column toggles the flag in both msgCollection and the
        ' cell, and crMMDL skips messages whose flag is False. A double click anywhere else opens
        ' the editor.
        If DataGridViewMessages.CurrentCell.ColumnIndex = 0 Then
            msgCollection(DataGridViewMessages.CurrentRow.Index).cls_Display = Not msgCollection(DataGridViewMessages.CurrentRow.Index).cls_Display
            DataGridViewMessages.CurrentCell.Value = msgCollection(DataGridViewMessages.CurrentRow.Index).cls_Display

        Else
            btnEdit_Click(Me, e)
        End If

    End Sub


    ''' <summary>
    ''' An attached handler, even an empty one, stops the grid from showing its default error
    ''' dialog.
    ''' </summary>
    Private Sub DataErrorsHandler() Handles DataGridViewMessages.DataError

    End Sub

    Private Sub btnEdit_Click(sender As System.Object, e As System.EventArgs) Handles btnEdit.Click


        Dim EditMessageDialog As New frmAddMessage
        ' This must be set before ShowDialog so that RefreshMsgList overwrites the current row
        ' instead of appending a new one.
        MessageEditMode = True
        Try

            Dim tempMsg As clsMessage = msgCollection(DataGridViewMessages.CurrentRow.Index)

            EditMessageDialog.Edit = True
            EditMessageDialog.Display = tempMsg.cls_Display
            EditMessageDialog.Type = tempMsg.cls_Type


            ' Only the two multi-line types load four font and scroll entries into the dialog; all
            ' others load entry 0.
            If EditMessageDialog.Type = "Text (Up to 4 lines)" Or EditMessageDialog.Type = "Graphic and text" Then
                Dim iLine As Integer
                For iLine = 0 To 3
                    EditMessageDialog.mFont(iLine) = tempMsg.cls_4LFont(iLine)
                    EditMessageDialog.mScroll(iLine) = tempMsg.cls_4LforceScroll(iLine)
                Next
            Else
                EditMessageDialog.mFont(0) = tempMsg.cls_Font
                EditMessageDialog.mScroll(0) = tempMsg.cls_forceScroll

            End If

            EditMessageDialog.Description = tempMsg.cls_Description

            EditMessageDialog.Duration = tempMsg.cls_Duration

            tempMsg = Nothing

            EditMessageDialog.ShowDialog(Me)


        Catch ex As Exception
            Me.Enabled = True
        End Try

    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    Private Sub ToolStripComboBoxCommunicationType_Click(sender As Object, _
     e As EventArgs) Handles ToolStripComboBoxCommunicationType.Click

    End Sub


   End Class
