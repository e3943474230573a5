''' <summary>
''' Manages a 20-slot picture library whose images and captions live in frmMain's pbArray and
''' lblArray, and can upload the stored pictures to a device. Load disables the owner form, maps the
''' pb1..pb20 and lbl1..lbl20 controls into local arrays and fills them from frmMain through
''' ldImages. Add and remove write into frmMain's arrays first and then re-run ldImages so the local
''' view and the free-slot counter follow. Closing assigns the local control arrays back to frmMain
''' and re-enables the owner. When showJustToSelect is set, only the select button shows, and the
''' chosen 1-based slot number is written to the owner's Description before closing.
''' </summary>
Public Class AeroForm
    ''' <summary>
    ''' 1-based number of the clicked slot, 0 meaning nothing is selected; btnRemove indexes with
    ''' selectedPB - 1 and btnSelectGraphic refuses 0.
    ''' </summary>
    Public selectedPB As Int16 = 0
    ''' <summary>
    ''' Upper bound 19 gives 20 elements, index i holding lbl(i+1); pbArray1 below follows the same
    ''' mapping.
    ''' </summary>
    Dim lblArray1(19) As Label
    Dim pbArray1(19) As PictureBox
    Dim hg, wd As Int32
    Dim openedBMP As Bitmap
    Dim nearClrsN, nearClrsC As ArrayList
    Public GraphicType As Int16
    Public showJustToSelect As Boolean = False
    ''' <summary>
    ''' Counts slots whose caption is not "...", so with slots 0, 1 and 3 filled it is 3 even though
    ''' slot 2 is empty.
    ''' </summary>
    Dim lastindex As Integer
    ''' <summary>
    ''' Lowest slot whose caption is "...", or 20 when every slot is filled; btnAdd writes there.
    ''' </summary>
    Dim firstfreeindex As Integer

    Public frmsender As Object

    Const OutOfBounds As String = "You have exceeded the limit of the pictures memory."



    ''' <summary>
    ''' Runs on every close, including the one from btnSelectGraphic, so the owner is always
    ''' re-enabled and frmMain's arrays end up pointing at this form's controls.
    ''' </summary>
    Private Sub AeroForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        frmMain.pbArray = pbArray1
        frmMain.lblArray = lblArray1

        frmsender.Enabled = True

    End Sub

    Private Sub AeroForm_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' Owner must be set by the caller; frmsender is used again at close and in select mode.
        frmsender = Me.Owner

        frmsender.Enabled = False

        ' Slot order matters: index i must be pb(i+1) so that selectedPB - 1 and the file number i
        ' + 1 used when sending refer to the same picture.
        pbArray1(0) = pb1
        pbArray1(1) = pb2
        pbArray1(2) = pb3
        pbArray1(3) = pb4
        pbArray1(4) = pb5
        pbArray1(5) = pb6
        pbArray1(6) = pb7
        pbArray1(7) = pb8
        pbArray1(8) = pb9
        pbArray1(9) = pb10
        pbArray1(10) = pb11
        pbArray1(11) = pb12
        pbArray1(12) = pb13
        pbArray1(13) = pb14
        pbArray1(14) = pb15
        pbArray1(15) = pb16
        pbArray1(16) = pb17
        pbArray1(17) = pb18
        pbArray1(18) = pb19
        pbArray1(19) = pb20

        lblArray1(0) = lbl1
        lblArray1(1) = lbl2
        lblArray1(2) = lbl3
        lblArray1(3) = lbl4
        lblArray1(4) = lbl5
        lblArray1(5) = lbl6
        lblArray1(6) = lbl7
        lblArray1(7) = lbl8
        lblArray1(8) = lbl9
        lblArray1(9) = lbl10
        lblArray1(10) = lbl11
        lblArray1(11) = lbl12
        lblArray1(12) = lbl13
        lblArray1(13) = lbl14
        lblArray1(14) = lbl15
        lblArray1(15) = lbl16
        lblArray1(16) = lbl17
        lblArray1(17) = lbl18
        lblArray1(18) = lbl19
        lblArray1(19) = lbl20

        ' Must follow the array setup, because ldImages indexes both arrays.
        ldImages()

        ' Select mode shows only the select button; library mode shows every other button.
        btnAdd.Visible = Not showJustToSelect
        btnRemove.Visible = Not showJustToSelect
        btnSendDeviceLibrary.Visible = Not showJustToSelect
        btnClose.Visible = Not showJustToSelect
        btnSelectGraphic.Visible = showJustToSelect

    End Sub

    Private Sub ldImages()

        ' A statement that fails on one slot is skipped and the loop goes on with the next
        ' statement.
        On Error Resume Next

        ' Both counters are reset because this is re-run after every add and remove.
        lastindex = 0
        firstfreeindex = 0

        For i = 0 To 19
            pbArray1(i).BackgroundImage = frmMain.pbArray(i).BackgroundImage
            lblArray1(i).Text = frmMain.lblArray(i).Text
            ' A caption of exactly "..." marks an empty slot; any other text counts as filled.
            If lblArray1(i).Text <> "..." Then lastindex += 1
        Next i

        ' AndAlso stops before reading index 20 when all slots are full. With captions "a", "...",
        ' "b" and the rest "...", this gives 1.
        While firstfreeindex < 20 AndAlso lblArray1(firstfreeindex).Text <> "..."
            firstfreeindex += 1
        End While

    End Sub
    Private Sub btnAdd_Click(sender As System.Object, e As System.EventArgs) Handles btnAdd.Click

        Dim currentImg As Bitmap

        ' Adding fills the first gap, not the end: after slot 2 of five filled slots is removed,
        ' the next picture goes into index 1.
        If firstfreeindex < 20 Then ' out of bounds

            Try ' to get the img
                If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

                    ' A file the Bitmap constructor cannot read throws, and the Catch below shows
                    ' its message without changing any slot.
                    currentImg = New Bitmap(OpenFileDialog1.FileName)

                    pbArray1(firstfreeindex).BackgroundImage = currentImg

                    ' The same Bitmap object is assigned to both the local and the frmMain picture
                    ' box.
                    frmMain.pbArray(firstfreeindex).BackgroundImage = currentImg
                    ' SafeFileName is the name without its folder, so the caption no longer reads
                    ' "..." and the slot counts as filled.
                    lblArray1(firstfreeindex).Text = OpenFileDialog1.SafeFileName

                    frmMain.lblArray(firstfreeindex).Text = OpenFileDialog1.SafeFileName

                    ' Recomputes firstfreeindex so the next add goes to the next gap.
                    ldImages()

                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Else

            MsgBox(OutOfBounds)

        End If
    End Sub

    Private Sub btnRemove_Click(sender As System.Object, e As System.EventArgs) Handles btnRemove.Click

        Try
            ' Only frmMain's slot is cleared; the local box picks up the change in ldImages. With
            ' selectedPB = 0 the index is -1, the exception is swallowed and nothing changes.
            frmMain.pbArray(selectedPB - 1).BackgroundImage = Nothing
            frmMain.lblArray(selectedPB - 1).Text = "..."

            ldImages()

        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each pbN handler below does the same thing for its own N: it highlights only the caption
    ''' under that picture and records N in selectedPB.
    ''' </summary>
    Private Sub pb1_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles pb1.MouseClick
        clearLabelHighlight()
        lbl1.BackColor = Color.Blue
        selectedPB = 1
    End Sub

    Private Sub pb2_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles pb2.MouseClick
        clearLabelHighlight()
        lbl2.BackColor = Color.Blue
        selectedPB = 2
    End Sub

    Private Sub pb3_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles pb3.MouseClick
        clearLabelHighlight()
        lbl3.BackColor = Color.Blue
        selectedPB = 3
    End Sub

    Private Sub pb4_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles pb4.MouseClick
        clearLabelHighlight()
        lbl4.BackColor = Color.Blue
        selectedPB = 4
    End Sub

    Private Sub pb5_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles pb5.MouseClick
        clearLabelHighlight()
        lbl5.BackColor = Color.Blue
        selectedPB = 5
    End Sub

    Private Sub pb6_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles pb6.MouseClick
        clearLabelHighlight()
        lbl6.BackColor = Color.Blue
        selectedPB = 6
    End Sub

    Private Sub pb7_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles pb7.MouseClick
        clearLabelHighlight()
        lbl7.BackColor = Color.Blue
        selectedPB = 7
    End Sub

    Private Sub pb8_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles pb8.MouseClick
        clearLabelHighlight()
        lbl8.BackColor = Color.Blue
        selectedPB = 8
    End Sub

    Private Sub pb9_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles pb9.MouseClick
        clearLabelHighlight()
        lbl9.BackColor = Color.Blue
        selectedPB = 9
    End Sub

    Private Sub pb10_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles pb10.MouseClick
        clearLabelHighlight()
        lbl10.BackColor = Color.Blue
        selectedPB = 10
    End Sub
    Private Sub pb11_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles pb11.MouseClick
        clearLabelHighlight()
        lbl11.BackColor = Color.Blue
        selectedPB = 11
    End Sub


    Private Sub pb12_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles pb12.MouseClick
        clearLabelHighlight()
        lbl12.BackColor = Color.Blue
        selectedPB = 12
    End Sub
    Private Sub pb13_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles pb13.MouseClick
        clearLabelHighlight()
        lbl13.BackColor = Color.Blue
        selectedPB = 13
    End Sub
    Private Sub pb14_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles pb14.MouseClick
        clearLabelHighlight()
        lbl14.BackColor = Color.Blue
        selectedPB = 14
    End Sub

    Private Sub pb15_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles pb15.MouseClick
        clearLabelHighlight()
        lbl15.BackColor = Color.Blue
        selectedPB = 15
    End Sub

    Private Sub pb16_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles pb16.MouseClick
        clearLabelHighlight()
        lbl16.BackColor = Color.Blue
        selectedPB = 16
    End Sub

    Private Sub pb17_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles pb17.MouseClick
        clearLabelHighlight()
        lbl17.BackColor = Color.Blue
        selectedPB = 17
    End Sub
    Private Sub pb18_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles pb18.MouseClick
        clearLabelHighlight()
        lbl18.BackColor = Color.Blue
        selectedPB = 18
    End Sub

    Private Sub pb19_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles pb19.MouseClick
        clearLabelHighlight()
        lbl19.BackColor = Color.Blue
        selectedPB = 19
    End Sub

    Private Sub pb20_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles pb20.MouseClick
        clearLabelHighlight()
        lbl20.BackColor = Color.Blue
        selectedPB = 20
    End Sub

    ''' <summary>
    ''' Resets every caption to black so that at most one is blue after a click.
    ''' </summary>
    Private Sub clearLabelHighlight()
        lbl1.BackColor = Color.Black
        lbl2.BackColor = Color.Black
        lbl3.BackColor = Color.Black
        lbl4.BackColor = Color.Black
        lbl5.BackColor = Color.Black
        lbl6.BackColor = Color.Black
        lbl7.BackColor = Color.Black
        lbl8.BackColor = Color.Black
        lbl9.BackColor = Color.Black
        lbl10.BackColor = Color.Black
        lbl11.BackColor = Color.Black
        lbl12.BackColor = Color.Black
        lbl13.BackColor = Color.Black
        lbl14.BackColor = Color.Black
        lbl15.BackColor = Color.Black
        lbl16.BackColor = Color.Black
        lbl17.BackColor = Color.Black
        lbl18.BackColor = Color.Black
        lbl19.BackColor = Color.Black
        lbl20.BackColor = Color.Black
    End Sub

    ''' <summary>
    ''' Builds a fresh clsDevice from frmMain's toolbar settings, asks the device for its display
    ''' height, then uploads each filled slot as a hex stream.
    ''' </summary>
    Private Sub btnSendDeviceLibrary_Click(sender As System.Object, e As System.EventArgs) Handles btnSendDeviceLibrary.Click
        Dim maxDeviceHeight As Integer

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Finally re-enables the form on every path, including the Exit Sub and the Catch.
            Me.Enabled = False
            frmMain.myDEVICE = New clsDevice

            If frmMain.ToolStripComboBoxCommunicationType.Text = "Ethernet" Then
                ' The Double quotient is converted to Integer; with Maximum 100 this sets 10 and
                ' later 100 / 9 = 11.1, which becomes 11.
                frmMain.ToolStripProgressBar.Value = frmMain.ToolStripProgressBar.Maximum / 10
                frmMain.myDEVICE.ConnectionType = "Ethernet"
                ' Settings text has the form host:port. Text before the first colon is the address
                ' and the rest is the port, so "abc:3001" gives "abc" and "3001".
                frmMain.myDEVICE.IPAddress = frmMain.ToolStripTextBoxCommunicationSettings.Text.Substring(0, frmMain.ToolStripTextBoxCommunicationSettings.Text.IndexOf(":"))
                frmMain.myDEVICE.IPPortNumber = frmMain.ToolStripTextBoxCommunicationSettings.Text.Substring(frmMain.ToolStripTextBoxCommunicationSettings.Text.IndexOf(":") + 1, frmMain.ToolStripTextBoxCommunicationSettings.Text.Length - frmMain.ToolStripTextBoxCommunicationSettings.Text.IndexOf(":") - 1)
                frmMain.ToolStripProgressBar.Value = frmMain.ToolStripProgressBar.Maximum / 9
            ElseIf frmMain.ToolStripComboBoxCommunicationType.Text.IndexOf("COM") = 0 Then
                frmMain.myDEVICE.ConnectionType = "CommPort"
                ' "COM3" gives port "3".
                frmMain.myDEVICE.PortNumber = frmMain.ToolStripComboBoxCommunicationType.Text.Replace("COM", "")
                ' Settings text such as "9600,8N1" is read by position: "9600" is the baud rate,
                ' '8' the data bits, 'N' the parity and '1' the stop bits.
                frmMain.myDEVICE.BaudRate = frmMain.ToolStripTextBoxCommunicationSettings.Text.Substring(0, frmMain.ToolStripTextBoxCommunicationSettings.Text.IndexOf(","))
                frmMain.myDEVICE.DataBits = frmMain.ToolStripTextBoxCommunicationSettings.Text(frmMain.ToolStripTextBoxCommunicationSettings.Text.IndexOf(",") + 1)
                ' Any letter other than N, E or O leaves Parity at the value it has in the new
                ' clsDevice.
                Select Case frmMain.ToolStripTextBoxCommunicationSettings.Text(frmMain.ToolStripTextBoxCommunicationSettings.Text.IndexOf(",") + 2)
                    Case "N"c
                        frmMain.myDEVICE.Parity = "None"
                    Case "E"c
                        frmMain.myDEVICE.Parity = "Even"
                    Case "O"c
                        frmMain.myDEVICE.Parity = "Odd"
                End Select
                frmMain.myDEVICE.StopBits = frmMain.ToolStripTextBoxCommunicationSettings.Text(frmMain.ToolStripTextBoxCommunicationSettings.Text.IndexOf(",") + 3)

            Else
                ' This path toggles the progress bar's visibility instead of resetting it; the
                ' form is still re-enabled by Finally.
                MsgBox(" Select device to connect!")
                Me.Cursor = Cursors.Default

                frmMain.ToolStripProgressBar.Visible = Not frmMain.ToolStripProgressBar.Visible
                Exit Sub
            End If


            ' A failed connection goes to the Catch, which disconnects and shows the message.
            If Not frmMain.myDEVICE.connectDevice_Func() Then Throw New System.Exception("Could not connect with the device")

            ' Find the Maximum Height for the Display
            ' --------------------------------------------

            Dim HTinfo As String = ChrW(1) + "Z" + frmMain.myDEVICE.Address + ChrW(2) + "F" + "C" + ChrW(4)
            Dim resp As String

            ' The reply must contain a comma followed by two hex digits, or the Substring or CInt
            ' below throws.
            resp = frmMain.myDEVICE.readFromDevice(HTinfo, 200)

            ' The two hex digits times 8 give the height in rows, so "04" gives 32.
            maxDeviceHeight = CInt("&H" + resp.Substring(resp.IndexOf(",") + 1, 2)) * 8

            frmMain.myDEVICE.disconnectDevice()

            ' ------------------------------------


            For i As Int16 = 0 To 19
                ' Empty slots are skipped, and the file number i + 1 keeps the same 1-based
                ' numbering as selectedPB.
                If frmMain.pbArray(i).BackgroundImage IsNot Nothing Then
                    Dim myLibImage As New clsGraphic
                    Dim h, w As Integer

                    myLibImage.grph_FileNumber = i + 1
                    myLibImage.grph_Index = i
                    myLibImage.grph_Type = 2
                    ' Height is capped at the height read from the device. Taller pictures are cut
                    ' off at the bottom, not scaled.
                    w = frmMain.pbArray(i).BackgroundImage.Width
                    h = If(frmMain.pbArray(i).BackgroundImage.Height > maxDeviceHeight, maxDeviceHeight, frmMain.pbArray(i).BackgroundImage.Height)
                    ' Width is not capped; only rows 0 to h - 1 of the picture are read.
                    myLibImage.grph_Data = makeBitStream(2, w, h, frmMain.pbArray(i).BackgroundImage)

                    myLibImage.grph_Width = w
                    myLibImage.grph_Height = h

                    comm(frmMain.myDEVICE)
                    setGraph(i + 1, "C"c, myLibImage.grph_Data, w, h, 2, myLibImage)

                    ' Waits 1000 ms after each uploaded picture before the next one.
                    System.Threading.Thread.Sleep(1000)
                End If
            Next

            frmMain.myDEVICE.disconnectDevice()

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' Any failure from the parsing, the height query or an upload ends the whole loop
            ' here.
            frmMain.myDEVICE.disconnectDevice_Func()
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message)

        Finally
            Me.Enabled = True


        End Try
    End Sub

    ''' <summary>
    ''' Only grType 2 produces data: each pixel is reduced to a gray value, written as 8 binary
    ''' digits, and every 4 digits become one hex digit. Pixels go left to right and rows top to
    ''' bottom, so the result is 2 * wd * ht characters. Other types yield "".
    ''' </summary>
    Private Function makeBitStream(ByVal grType As Int16, wd As Int32, ht As Int32, ByVal myBMP As Bitmap) As String
        Dim clr As System.Drawing.Color
        Dim val As Int32
        Dim i, j, bytevalue As Int32
        Dim ctrl As Boolean
        Dim myString, str As String

        myString = ""
        nearClrsN = New ArrayList
        nearClrsC = New ArrayList


        For j = 0 To ht - 1
            For i = 0 To wd - 1

                Select Case grType

                    Case 3 ' css_ColorLow
                    Case 4 'css_ColorExLow
                    Case 1 'css_Mono

                    Case 2 'css_Color
                        ctrl = False
                        bytevalue = 0
                        clr = myBMP.GetPixel(i, j)
                        ' Dividing with / gives a Double that is rounded when stored, so (10 + 10
                        ' + 11) / 3 = 10.33 gives 10. The result never exceeds 255, so DecToBin
                        ' always returns exactly 8 digits here.
                        val = (CInt(clr.R) + CInt(clr.G) + CInt(clr.B)) / 3
                        myString = myString + DecToBin(val, 8)
                        ' Records the type in the public GraphicType field as a side effect.
                        GraphicType = 2
                End Select
            Next i
        Next j

        str = ""

        ' Each binary digit is read as a hex digit worth 0 or 1 and weighted 8, 4, 2, 1. A red
        ' pixel (255, 0, 0) averages 85, giving "01010101" and then "55".
        For i = 0 To myString.Length - 1 Step 4

            Try
                bytevalue = CInt("&H" & myString(i)) * 8 + CInt("&H" & myString(i + 1)) * 4 + CInt("&H" & myString(i + 2)) * 2 + CInt("&H" & myString(i + 3))
                str = str + Hex(bytevalue)
            Catch ex As Exception
                ' Reached only when fewer than 4 digits remain, which leaves the missing low bits
                ' as 0, so a tail "10" gives "8". Type 2 output always has a multiple of 8 digits.
                Try
                    str = str & Hex(CInt("&H" & myString(i)) * 8 + CInt("&H" & myString(i + 1)) * 4 + CInt("&H" & myString(i + 2)) * 2)
                Catch ex2 As Exception
                    Try
                        str = str & Hex(CInt("&H" & myString(i)) * 8 + CInt("&H" & myString(i + 1)) * 4)
                    Catch ex3 As Exception
                        Try
                            str = str & Hex(CInt("&H" & myString(i)) * 8)
                        Catch ex4 As Exception
                            If grType = 1 Then
                                str = str & "0"
                            End If

                        End Try
                    End Try

                End Try


            End Try
        Next

        ' Pads to whole byte pairs; type 2 output is already even.
        If Not IsEven(str.Length) Then
            str = str + "0"
        End If

        Return str
    End Function

    ''' <summary>
    ''' The dig argument is ignored, and val is converted to Long for DecToBin. If that conversion
    ''' fails, a message box is shown and sr is returned unassigned.
    ''' </summary>
    Private Function make8chrs(val As String, ByVal dig As Integer) As String
        Dim sr$

        Try
            sr = DecToBin(val, 8)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Return sr
    End Function


    Private Function IsEven(ByVal number As Integer) As Boolean
        Return number Mod 2 = 0
    End Function
    ''' <summary>
    ''' Writes DeciValue as binary digits, adding 8 more bits whenever the value does not fit. For
    ''' example, 5 gives "00000101", and 300 gives 16 digits because it exceeds 255.
    ''' </summary>
    Public Function DecToBin(ByVal DeciValue As Long, Optional ByVal NoOfBits As Integer = 8) As String

        Const Base = 2
        Dim I As Integer
        Dim Result As String
        Dim Temp As Long

        ' Negative values never widen and come out as their low two's-complement bits, so -1 with
        ' 8 bits gives "11111111".
        While DeciValue > Math.Pow(Base, NoOfBits) - 1
            NoOfBits += 8
        End While

        '-- Next removes Base^i bits from DeciValue, starting
        '-- with highest i, and continuing while i >= 0, adding
        '-- the corresponding digit to the string Result

        For I = 0 To NoOfBits - 1
            Temp = DeciValue And (Base ^ I)
            Result = CStr(Temp / (Base ^ I)) & Result

        Next I
        Return Result
    End Function

    Private Sub btnSelectGraphic_Click(sender As System.Object, e As System.EventArgs) Handles btnSelectGraphic.Click
        If selectedPB = 0 Then
            MsgBox("Please, select a graphic from the list!")
        Else

            ' Writes the 1-based slot number to the owner's Description property through late
            ' binding; the close that follows hands the arrays back and re-enables the owner.
            If showJustToSelect Then frmsender.Description = selectedPB
            Me.Close()

        End If

    End Sub
End Class
