' Reads a sign's brightness settings over Ethernet or a serial port and writes brightness, time
' and date back to it. On load the form builds a new device on frmMain.myDEVICE from the main
' form's toolbar text, then readDeviceSettings fills the trackbars and radio buttons. The
' brightness, time and date handlers each pad the device address to two hex digits and build a
' framed command (Chr(1), "Z", address, Chr(2), body, Chr(4)). They then connect, write, wait, put
' back the saved address and disconnect. Every method shares that one device object on frmMain, so
' the address text is saved before reformatting and restored afterwards.
Imports System.Threading
Public Class frmSettings

#Region " BRIGHTNESS MODE"
    Private Sub RadioButtonManual_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonManual.CheckedChanged
        ' Only the group box of the chosen mode is enabled, so the other mode's trackbars can't be
        ' moved.
        GroupBoxManual.Enabled = RadioButtonManual.Checked
    End Sub

    Private Sub RadioButtonAutomatic_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButtonAutomatic.CheckedChanged
        GroupBoxAutomatic.Enabled = RadioButtonAutomatic.Checked
    End Sub

#End Region

#Region " SETTINGS FORM LOAD"
    Private Sub frmSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '----------------------------------------------------------------------
        'LOADS FROM THE MAIN FORM'S ACTIVE DEVICE
        '----------------------------------------------------------------------
        RadioButtonManual.Checked = True
        ' The new clsDevice replaces whatever frmMain held, so the connection settings come only
        ' from the toolbar text parsed below.
        frmMain.myDEVICE = New clsDevice
        '-------------------------------------
        'ETHERNET
        '-------------------------------------
        If frmMain.ToolStripComboBoxCommunicationType.Text = "Ethernet" Then
            ' Maximum / 10 is a Double rounded into the Integer Value; with a maximum of 100 this
            ' gives 10, and the later Maximum / 9 gives 11.
            frmMain.ToolStripProgressBar.Value = frmMain.ToolStripProgressBar.Maximum / 10
            frmMain.myDEVICE.ConnectionType = "Ethernet"
            ' The settings text is expected as "host:port"; for "panel:3001" the address is
            ' "panel", and the port takes every character after the colon, "3001".
            frmMain.myDEVICE.IPAddress = frmMain.ToolStripTextBoxCommunicationSettings.Text.Substring(0, frmMain.ToolStripTextBoxCommunicationSettings.Text.IndexOf(":"))
            frmMain.myDEVICE.IPPortNumber = frmMain.ToolStripTextBoxCommunicationSettings.Text.Substring(frmMain.ToolStripTextBoxCommunicationSettings.Text.IndexOf(":") + 1, frmMain.ToolStripTextBoxCommunicationSettings.Text.Length - frmMain.ToolStripTextBoxCommunicationSettings.Text.IndexOf(":") - 1)
            frmMain.ToolStripProgressBar.Value = frmMain.ToolStripProgressBar.Maximum / 9
            '-------------------------------------
            'COMM PORT
            '-------------------------------------
        ElseIf frmMain.ToolStripComboBoxCommunicationType.Text.IndexOf("COM") = 0 Then
            frmMain.myDEVICE.ConnectionType = "CommPort"
            ' "COM3" gives PortNumber "3".
            frmMain.myDEVICE.PortNumber = frmMain.ToolStripComboBoxCommunicationType.Text.Replace("COM", "")
            ' Settings text like "9600,8N1" is read by position from the comma: baud "9600", data
            ' bits '8', parity 'N' and stop bits '1', one character each.
            frmMain.myDEVICE.BaudRate = frmMain.ToolStripTextBoxCommunicationSettings.Text.Substring(0, frmMain.ToolStripTextBoxCommunicationSettings.Text.IndexOf(","))
            frmMain.myDEVICE.DataBits = frmMain.ToolStripTextBoxCommunicationSettings.Text(frmMain.ToolStripTextBoxCommunicationSettings.Text.IndexOf(",") + 1)
            ' A parity letter other than N, E or O leaves Parity unset.
            Select Case frmMain.ToolStripTextBoxCommunicationSettings.Text(frmMain.ToolStripTextBoxCommunicationSettings.Text.IndexOf(",") + 2)
                Case "N"
                    frmMain.myDEVICE.Parity = "None"
                Case "E"
                    frmMain.myDEVICE.Parity = "Even"
                Case "O"
                    frmMain.myDEVICE.Parity = "Odd"
            End Select
            frmMain.myDEVICE.StopBits = frmMain.ToolStripTextBoxCommunicationSettings.Text(frmMain.ToolStripTextBoxCommunicationSettings.Text.IndexOf(",") + 3)
        Else
            ' Exits before the labels and device read, so those keep their designer values.
            MsgBox(" Select device to connect!")
            frmMain.ToolStripProgressBar.Visible = Not frmMain.ToolStripProgressBar.Visible
            Exit Sub
        End If
        '------------------------------------------------------------------------
        'LOAD LABELS
        '------------------------------------------------------------------------
        lblDate.Text = DateTime.Now.DayOfWeek.ToString + ", " + CStr(DateTime.Now.Day) + "/" + CStr(DateTime.Now.Month) + "/" + CStr(DateTime.Now.Year)
        ' No padding here either, so 9:05:03 shows as "9:5:3".
        lblTime.Text = CStr(DateTime.Now.Hour) + ":" + CStr(DateTime.Now.Minute) + ":" + CStr(DateTime.Now.Second)
        '-------------------------------------------------------------------------------------
        'READ AND DISPLAY CURRENT SIGNS SETTINGS
        '-------------------------------------------------------------------------------------
        Try
            ' Errors while reading the sign close the link and are swallowed, so the form still
            ' opens with Manual checked and the designer's trackbar values.
            Call readDeviceSettings()
        Catch ex As Exception
            frmMain.myDEVICE.disconnectDevice_Func()
        End Try
    End Sub
#End Region

#Region "  SET BRIGHTNESS"

    'set brightness
    '----------------------------------------------------------------------------------
    Private Sub btnSetBrightness_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetBrightness.Click
        Dim savAddress As String = frmMain.myDEVICE.Address
        Try

            Dim cmd As String
            Dim cmdAuto As String
            Dim cmdSave As String

            ' The address is parsed as hex and re-emitted as two digits, e.g. "A" becomes 10, then
            ' "A", then "0A"; savAddress is written back afterwards.
            frmMain.myDEVICE.Address = frmMain.myDEVICE.convHex(Hex(CInt("&H" + frmMain.myDEVICE.Address)), 2)
            ' This "ES3" command is sent last, after the brightness commands.
            cmdSave = Chr(1) + "Z" + frmMain.myDEVICE.Address + Chr(2) + "ES3" + Chr(4)
            cmd = ""
            cmdAuto = ""

            If RadioButtonManual.Checked Then
                ' For trackbar value 12 the body is "E%0C,00"; mode "00" is the one
                ' readDeviceSettings maps back to Manual.
                cmd = Chr(1) + "Z" + frmMain.myDEVICE.Address + Chr(2) + "E%" + convHex(Hex(TrackBarManualBrightnessLevel.Value), 2) + ",00" + Chr(4)
            ElseIf RadioButtonAutomatic.Checked Then
                ' Mode "22" selects automatic; the second command carries the limits, e.g. min 2
                ' and max 15 give "E%L02,0F".
                cmd = Chr(1) + "Z" + frmMain.myDEVICE.Address + Chr(2) + "E%01,22" + Chr(4)
                cmdAuto = Chr(1) + "Z" + frmMain.myDEVICE.Address + Chr(2) + "E%L" + convHex(Hex(TrackBarAutoMinLevel.Value), 2) + "," + convHex(Hex(TrackBarAutoMaxLevel.Value), 2) + Chr(4)
            Else
                Exit Sub
            End If

            ' Nothing is written if the connection can't be opened.
            If Not frmMain.myDEVICE.connectDevice_Func() Then Exit Sub

            frmMain.myDEVICE.writeToDevice(cmd)
            ' The 200 ms pauses space the writes to the device.
            Threading.Thread.Sleep(200)
            If cmdAuto <> "" Then
                frmMain.myDEVICE.writeToDevice(cmdAuto)
                Threading.Thread.Sleep(200)
            End If
            frmMain.myDEVICE.writeToDevice(cmdSave)

            ' The two-second sleep blocks the UI thread; the wait cursor shows this to the user.
            Me.Cursor = Cursors.WaitCursor
            Thread.Sleep(2000)
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        frmMain.myDEVICE.Address = savAddress

        ' Errors while disconnecting are ignored so the handler ends quietly.
        Try
            frmMain.myDEVICE.disconnectDevice()
        Catch ex As Exception
        End Try

    End Sub
#End Region

#Region " REFRESH"

    ''' <summary>
    ''' Reads the display's brightness level and mode, and its automatic limits, into the form.
    ''' </summary>
    Private Sub readDeviceSettings()
        Dim mySavAddress As String = frmMain.myDEVICE.Address
        ' Same two-digit hex reformatting as in the button handlers; mySavAddress restores it at
        ' the end.
        frmMain.myDEVICE.Address = frmMain.myDEVICE.convHex(Hex(CInt("&H" + frmMain.myDEVICE.Address)), 2)
        Dim cmdBrightnessLevel As String = Chr(1) + "Z" + frmMain.myDEVICE.Address + Chr(2) + "F%" + Chr(4)
        Dim cmdAutoLevel As String = Chr(1) + "Z" + frmMain.myDEVICE.Address + Chr(2) + "F%L" + Chr(4)

        If Not frmMain.myDEVICE.connectDevice_Func() Then Exit Sub

        Dim replyBrightnessLevel As String
        replyBrightnessLevel = frmMain.myDEVICE.readFromDevice(cmdBrightnessLevel, 200)
        ' Keeps the text after STX up to and including ETX; for a reply whose payload is
        ' "E%0C,22", Substring(2,2) is "0C" and Substring(5,2) is "22".
        replyBrightnessLevel = replyBrightnessLevel.Substring(replyBrightnessLevel.IndexOf(Chr(2)) + 1, replyBrightnessLevel.IndexOf(Chr(3)) - replyBrightnessLevel.IndexOf(Chr(2)))

        Dim replyAutoLevel As String
        Dim autoMinLevel As Integer
        Dim autoMaxLevel As Integer
        If replyBrightnessLevel.Substring(0, 2) = "E%" Then
            ' With late-bound conversion "&H0C" becomes 12; a value outside the trackbar's range
            ' throws, which the caller in Load catches.
            Dim brightnessLevel As Integer = "&H" + replyBrightnessLevel.Substring(2, 2)
            TrackBarManualBrightnessLevel.Value = brightnessLevel
            Select Case replyBrightnessLevel.Substring(5, 2)
                Case "00"
                    RadioButtonManual.Checked = True
                ' Mode "11" is recognised but changes neither radio button.
                Case "11"
                Case "22"
                    RadioButtonAutomatic.Checked = True
            End Select

            replyAutoLevel = frmMain.myDEVICE.readFromDevice(cmdAutoLevel, 200)
            ' For a payload "E%L02,0F" the minimum is Substring(3,2) "02" = 2 and the maximum
            ' Substring(6,2) "0F" = 15.
            replyAutoLevel = replyAutoLevel.Substring(replyAutoLevel.IndexOf(Chr(2)) + 1, replyAutoLevel.IndexOf(Chr(3)) - replyAutoLevel.IndexOf(Chr(2)))

            If replyAutoLevel.Substring(0, 3) = "E%L" Then
                autoMinLevel = "&H" + replyAutoLevel.Substring(3, 2)
                ' Setting Value in code doesn't raise Scroll, so the min-not-above-max rule below
                ' isn't applied to values read from the device.
                TrackBarAutoMinLevel.Value = autoMinLevel
                autoMaxLevel = "&H" + replyAutoLevel.Substring(6, 2)
                TrackBarAutoMaxLevel.Value = autoMaxLevel
            End If

        End If

        frmMain.myDEVICE.Address = mySavAddress
        Try
            frmMain.myDEVICE.disconnectDevice()
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "CLOSE SETTINGS FORM"
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
#End Region

#Region " CONVERT HEX VALUE TO STRING OF SPECIFIED LENGTH WITH LEADING ZEROS"
    ''' <summary>
    ''' Left-pads with "0" until the length reaches dig; longer strings come back unchanged, so a
    ''' four-digit year stays four digits.
    ''' </summary>
    Function convHex(ByVal val As String, ByVal dig As Integer) As String
        Try
            Do Until val.Length >= dig
                val = "0" + val
            Loop
            Return val
        Catch ex As Exception
            ' After the message box the function returns Nothing.
            MsgBox(ex.Message, , "Error Code:C0018x0")
        End Try
    End Function
#End Region

#Region "AUTO LEVEL TRACKBARS"
    Private Sub TrackBarAutoMinLevel_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBarAutoMinLevel.Scroll
        ' Dragging one limit past the other pulls the other along, keeping min at or below max.
        If TrackBarAutoMinLevel.Value > TrackBarAutoMaxLevel.Value Then
            TrackBarAutoMaxLevel.Value = TrackBarAutoMinLevel.Value
        End If
    End Sub

    Private Sub TrackBarAutoMaxLevel_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBarAutoMaxLevel.Scroll
        If TrackBarAutoMaxLevel.Value < TrackBarAutoMinLevel.Value Then
            TrackBarAutoMinLevel.Value = TrackBarAutoMaxLevel.Value
        End If
    End Sub
#End Region

#Region " SET TIME"
    Private Sub btnSetTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetTime.Click
        Dim savAddress As String = frmMain.myDEVICE.Address
        Try

            frmMain.myDEVICE.Address = frmMain.myDEVICE.convHex(Hex(CInt("&H" + frmMain.myDEVICE.Address)), 2)
            Dim cmd As String = ""
            ' Hour, minute and second are decimal, padded to two digits, so 9:05:03 gives
            ' "SDT090503".
            cmd = Chr(1) + "Z" + frmMain.myDEVICE.Address + Chr(2) + "SDT" + convHex(CStr(DateTime.Now.Hour), 2) + convHex(CStr(DateTime.Now.Minute), 2) + convHex(CStr(DateTime.Now.Second), 2) + Chr(4)

            If Not frmMain.myDEVICE.connectDevice_Func() Then Exit Sub

            frmMain.myDEVICE.writeToDevice(cmd)
            Threading.Thread.Sleep(200)
            Me.Cursor = Cursors.WaitCursor
            Thread.Sleep(2000)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        frmMain.myDEVICE.Address = savAddress
        Try
            frmMain.myDEVICE.disconnectDevice()
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region " SET DATE"
    Private Sub btnSetDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetDate.Click
        Dim savAddress As String = frmMain.myDEVICE.Address
        Try

            frmMain.myDEVICE.Address = frmMain.myDEVICE.convHex(Hex(CInt("&H" + frmMain.myDEVICE.Address)), 2)
            Dim cmd As String = ""
            ' Day and month pad to two digits while the year keeps all four, then DayOfWeek adds
            ' one digit from 0 for Sunday to 6 for Saturday; day 5 of month 3 on a Tuesday gives
            ' "SDD0503", the year digits and "2".
            cmd = Chr(1) + "Z" + frmMain.myDEVICE.Address + Chr(2) + "SDD" + convHex(CStr(DateTime.Now.Day), 2) + convHex(CStr(DateTime.Now.Month), 2) + convHex(CStr(DateTime.Now.Year), 2) + CStr(DateTime.Now.DayOfWeek) + Chr(4)

            If Not frmMain.myDEVICE.connectDevice_Func() Then Exit Sub

            frmMain.myDEVICE.writeToDevice(cmd)
            Threading.Thread.Sleep(200)
            Me.Cursor = Cursors.WaitCursor
            Thread.Sleep(2000)
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        frmMain.myDEVICE.Address = savAddress
        Try
            frmMain.myDEVICE.disconnectDevice()
        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class
