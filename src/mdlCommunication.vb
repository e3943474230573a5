Imports System.Threading

Module mdlCommunication

    ''' <summary>
    ''' Shared frame builder. Every frame string that commDev sends is produced by one of its
    ''' FrameCreation methods, using the device address and type taken from DEV.
    ''' </summary>
    Private myPacket As New clsPacket
    ''' <summary>
    ''' The device that supplies address, type code, timeouts, IP settings and connection type to
    ''' every frame and read. It starts as a fresh clsDevice, and comm replaces it, so comm must run
    ''' before setGraph or commDev to reach a configured device.
    ''' </summary>
    Private DEV As New clsDevice
    Friend oldCommunicationSupport As Boolean = False


    Private ActiveThreads() As Thread
    Private ActiveThreadsState() As Integer

    ''' <summary>
    ''' Index of the expected status token in the last reply, or negative when it was not found. It
    ''' is module-wide so that the MODIFYING, VALID and Active gates can read the value set by the
    ''' stage before them.
    ''' </summary>
    Private chkResp As Integer
    ''' <summary>
    ''' Graphic text and graphic type stored by setGraph just before it runs the UGtD scenario. The
    ''' update stage sends the text as data and passes the type as the last FrameCreationS argument.
    ''' </summary>
    Private grString As String
    Private grType As Short
    ''' <summary>
    ''' Set when an Ethernet link opens and closed together with myClient on every exit path. Writes
    ''' and reads themselves go through myClient.GetStream.
    ''' </summary>
    Friend netStream As Net.Sockets.NetworkStream
    ''' <summary>
    ''' Serial port. Frames are written to it whole, and replies are read one byte at a time with
    ''' Read(1), then inspected through InputStream(0).
    ''' </summary>
    Friend m_CommPort As New ClassRs232
    Friend myClient As Net.Sockets.TcpClient
    ''' <summary>
    ''' Reply text collected by the read loops. Status searches and the error messages shown to the
    ''' user both read it, so each stage either clears it first or deliberately appends to it.
    ''' </summary>
    Private tmpSTR As String
    ''' <summary>
    ''' Resend budget for Ethernet status polls, set to 2 before each poll, so a poll is sent at
    ''' most three times before the timeout message.
    ''' </summary>
    Private retriesForEthernet As Integer
    ''' <summary>
    ''' File path and file content handed to FrameCreationW with kind "N" in the UFtD scenario.
    ''' </summary>
    Private fPath As String
    Private flString As String

    ''' <summary>
    ''' Returns the second-to-last character of the device type string, so "AB7X" gives "7". A
    ''' string shorter than two characters makes Chars throw.
    ''' </summary>
    Private Function calcTypecd(ByVal str As String) As String
        calcTypecd = str.Chars(str.Length - 2)
    End Function


    ''' <summary>
    ''' Binds the device that all later communication uses. It must be called before setGraph, which
    ''' reads DEV.ConnectionType.
    ''' </summary>
    Public Sub comm(ByVal DEV1 As clsDevice)
        DEV = DEV1
    End Sub


    ''' <summary>
    ''' Runs one communication scenario against DEV over serial (type 1) or Ethernet (type 3); type
    ''' 2 does nothing in most stages. Stages always run in this order, each gated by ComScen:
    ''' connect, send S frame, poll for MODIFYING, send data, download (DfD/DGfD), resend S frame,
    ''' poll for VALID, activate and check Active, disconnect. A failed gate shows a message, closes
    ''' the link and leaves. Any exception lands in the final handler, which closes the link and
    ''' shows only a message box, so the caller always gets a normal return.
    ''' </summary>
    Private Sub commDev(ByVal type As Short, ByVal MsgNo As Integer, ByVal ComScen As String, ByVal tempGr As clsGraphic, Optional ByVal memoryType As Char = "C"c, Optional ByVal actPriority As Short = 255, Optional ByVal actTime As Integer = 0, Optional ByVal actCRC As Integer = 65535)
        Dim str As String
        Dim tmpChar As Char
        Dim pfix As String
        Dim data() As Byte
        ' Upper bound 4096 gives a 4097-byte buffer, the most that a single network Read in this
        ' method can return. Zero bytes are skipped when it is scanned, so clearing it between
        ' reads keeps stale bytes from appearing.
        Dim rcvBuf() As Byte = New Byte(4096) {}

        Dim dataText As String
        Dim strFrame As String
        Dim memT As Char
        Dim getActiveFrame As String
        Dim comTimeLeft As Integer
        Dim i As Integer
        Dim resetPacketCountFrame As String
        Dim netTimeLeft As Integer
        Dim QstrFrame, Q1strFrame, Q2strFrame As String
        Dim Q3strFrame As String
        Dim comPacketNo As Short
        Dim tmpPkt As String
        Dim tmpTxtArr() As String
        Dim j1 As Long
        Dim cnt As Short
        Dim rNum As Integer
        Dim hexNum As String
        Dim tmp As String
        Dim j As Long
        Dim idleReads As Short
        Dim tmpStrArr() As String
        Dim j2 As Long
        Dim tmp1 As String
        Dim serBytes As Integer
        Dim grData() As Byte
        Dim netPacketNo As Short
        Dim netRetries As Short
        Dim transmitOk As Boolean

        Dim retries As Short
        Dim readReady As Boolean

        Try

            'Ενεργοποίηση τερματικού επικοινωνίας (port-modem-telephone)
            Select Case type

                Case 1
                    pfix = "CommPort"

                Case 2

                Case 3
                    pfix = "Ethernet"
            End Select

            'U&A, UtD, DfD, SP, DGfD
            If ComScen = "U&A" Or ComScen = "UtD" Or ComScen = "DfD" Or ComScen = "SP" Or ComScen = "DGfD" Or ComScen = "UGtD" Or ComScen = "RfD" Or ComScen = "UFtD" Then
                Select Case type

                    Case 1
                        'Σύνδεση με το port
                        DEV.connectDevice()

                    Case 2

                    Case 3
                        'Σύνδεση σε Socket
                        myClient = New Net.Sockets.TcpClient
                        'IPTimeout
                        Try
                            ' The socket receive timeout follows DEV.IPTimeout. If that value
                            ' cannot be converted, both the device setting and the socket fall
                            ' back to 2000 ms, so every later countdown that reads DEV.IPTimeout
                            ' also uses 2000.
                            myClient.ReceiveTimeout = CType(DEV.IPTimeout, Integer)
                        Catch ex As Exception
                            DEV.IPTimeout = 2000
                            myClient.ReceiveTimeout = 2000
                        End Try
                        ' A refused or unreachable connection throws straight to the outer
                        ' handler, which closes the client and shows the exception text.
                        myClient.Connect(DEV.IPAddress, CType(DEV.IPPortNumber, Integer))
                        ' The stream is kept only so the close paths can close it.
                        netStream = myClient.GetStream

                End Select

                ' DoEvents keeps the form responsive during the blocking sequence, and the short
                ' pause gives the freshly opened link time before the first frame goes out.
                System.Windows.Forms.Application.DoEvents()
                Thread.Sleep(50)

            End If


            'U&A(1), UtD(2), RfD(3), UFtD(4)
            If ComScen = "U&A" Or ComScen = "UtD" Or ComScen = "UGtD" Or ComScen = "RfD" Then
                'Δημιουργία frame για upload (Sending to Device)(S) 
                strFrame = ""

                Select Case type

                    Case 1
                        If ComScen = "UGtD" Then
                            ' For UGtD the S frame is built with lowercase "s" and last argument
                            ' 7, for RfD with "S" and 8, and for U&A and UtD with "S" and 6. No
                            ' reply is read here; the following vote poll asks for the resulting
                            ' status.
                            strFrame = myPacket.FrameCreationS(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), MsgNo, memoryType, "s", actPriority, actTime, actCRC, 7)
                        ElseIf ComScen = "RfD" Then
                            strFrame = myPacket.FrameCreationS(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), MsgNo, memoryType, "S", actPriority, actTime, actCRC, 8)
                        Else
                            strFrame = myPacket.FrameCreationS(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), MsgNo, memoryType, "S", actPriority, actTime, actCRC, 6)
                        End If
                        ' The serial frame is written as a string, while the Ethernet branch
                        ' converts it to bytes first with StringToByteArray.
                        m_CommPort.Write(strFrame)
                        Thread.Sleep(100)

                    Case 2

                    Case 3
                        If ComScen = "UGtD" Then
                            strFrame = myPacket.FrameCreationS(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), MsgNo, memoryType, "s", actPriority, actTime, actCRC, 7)
                        ElseIf ComScen = "RfD" Then
                            strFrame = myPacket.FrameCreationS(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), MsgNo, memoryType, "S", actPriority, actTime, actCRC, 8)
                        Else
                            strFrame = myPacket.FrameCreationS(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), MsgNo, memoryType, "S", actPriority, actTime, actCRC, 6)
                        End If
                        ' Same frame choice as the serial branch, written as one byte per
                        ' character.
                        data = StringToByteArray(strFrame)
                        myClient.GetStream.Write(data, 0, data.Length)
                        Thread.Sleep(100)

                End Select
                Thread.Sleep(50)
            End If


            'Δημιουργία frame για vote
            If ComScen = "U&A" Or ComScen = "UtD" Or ComScen = "UGtD" Then
                ' The vote frame is a G frame asking the device for the status of message MsgNo.
                ' It uses lowercase "s" for graphics, matching the S frame sent before it.
                QstrFrame = ""

                Select Case type

                    Case 1
                        If ComScen = "UGtD" Then
                            QstrFrame = myPacket.FrameCreationG(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), memoryType, "s", MsgNo)
                        Else
                            QstrFrame = myPacket.FrameCreationG(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), memoryType, "S", MsgNo)
                        End If
                        m_CommPort.Write(QstrFrame)
                        'block_poll directly follows send message
                        Thread.Sleep(100)
                        ' Serial jumps past Q0, which writes to the socket, straight to the reader
                        ' at Q1.
                        GoTo Q1

                    Case 2
                        ' Type 2 and unknown types read nothing at Q1, so the status check below
                        ' runs on whatever tmpSTR already holds.
                        GoTo Q1

                    Case 3
                        'Δημιουργία frame για Ethernet
                        If ComScen = "UGtD" Then
                            QstrFrame = myPacket.FrameCreationG(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), memoryType, "s", MsgNo)
                        Else
                            QstrFrame = myPacket.FrameCreationG(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), memoryType, "S", MsgNo)
                        End If
                        ' Two resends are allowed: each timeout at Q1 jumps back to Q0, which
                        ' writes the same frame again and restarts the countdown.
                        retriesForEthernet = 2

                    Case Else
                        GoTo Q1
                End Select

' Reached by falling through from the Ethernet case and again after each read timeout. The pause
' is 2 ms per character, so a 40-character frame waits 80 ms before reading.
Q0:
                'Αποστολή frame στο Socket
                data = StringToByteArray(QstrFrame)
                myClient.GetStream.Write(data, 0, data.Length)
                Thread.Sleep(QstrFrame.Length * 2)
Q1:
                Select Case type

                    Case 1
                        'Ανάγνωση απο COM1
                        comTimeLeft = CType(DEV.Timeout, Integer)
                        tmpSTR = "" 'Καθάρισε τον buffer

                        Do

                            Try
                                ' Read errors are ignored, and the byte left in InputStream(0) is
                                ' examined anyway. A zero byte compares equal to Nothing and is
                                ' treated as no data.
                                m_CommPort.Read(1)
                            Catch ex As Exception
                            End Try

                            tmpChar = Chr(m_CommPort.InputStream(0))
                            If tmpChar = "" Or tmpChar = Nothing Then
                                comTimeLeft = comTimeLeft - 100
                                Thread.Sleep(100)
                                If comTimeLeft < 0 Then
                                    MsgBox("Timeout error")
                                    ' The timeout is shown here, then thrown. The outer handler
                                    ' closes the port and shows the message a second time.
                                    Throw New Exception("Timeout error")
                                End If
                            ElseIf tmpChar = Chr(4) Then
                                ' EOT (Chr(4)) ends the status reply and is not added to tmpSTR.
                                Exit Do
                            Else
                                tmpSTR = tmpSTR + tmpChar
                            End If

                        Loop

                    Case 2

                    Case 3
                        '(Get vote) Λήψη frame απο Ethernet
                        netTimeLeft = CType(DEV.IPTimeout, Integer) 'Metraei miliseconds
                        Array.Clear(rcvBuf, 0, rcvBuf.Length)

                        Do

                            Thread.Sleep(100)
                            netTimeLeft -= 100
                            ' Once data is seen, a further 100 ms lets more of the reply arrive
                            ' before a single Read. Every nonzero byte is then appended to str,
                            ' which keeps any text it already held.
                            If myClient.GetStream.DataAvailable Then
                                Thread.Sleep(100)
                                myClient.GetStream.Read(rcvBuf, 0, rcvBuf.Length)
                                For i = 0 To rcvBuf.Length - 1
                                    If rcvBuf(i) > 0 Then
                                        tmpChar = Chr(rcvBuf(i))
                                        str += tmpChar
                                    End If
                                Next
                                tmpSTR = str
                                Exit Do
                            Else
                                'Check for timeout
                                If netTimeLeft < 0 Then
                                    ' On silence past the budget, the buffer is cleared and the
                                    ' same vote frame is resent through Q0.
                                    If retriesForEthernet > 0 Then
                                        retriesForEthernet -= 1
                                        Array.Clear(rcvBuf, 0, rcvBuf.Length)
                                        GoTo Q0
                                    Else
                                        ' After the last resend times out, the loop ends without
                                        ' throwing, and the status check below decides on the old
                                        ' tmpSTR content.
                                        MsgBox("Timeout error")
                                        Exit Do
                                    End If
                                End If
                            End If
                        Loop

                End Select

                'Έλεγχος για αλλαγή σε MODIFYING(2) περνώντας το vote response

                If ComScen = "UGtD" Then
                    ' The status-2 token is looked for with the message number padded by one zero
                    ' and then unpadded. For memory "C" and MsgNo 5 the searches are "SsC052" and
                    ' "SsC52". For MsgNo 26 (hex 1A) they are "SsC01A2" and then "SsC1A2", which
                    ' is the one that matches a two-digit number.
                    chkResp = tmpSTR.IndexOf("Ss" & memoryType & "0" & Hex(MsgNo) & "2")
                    If chkResp < 0 Then
                        chkResp = tmpSTR.IndexOf("Ss" & memoryType & Hex(MsgNo) & "2")
                    End If
                Else
                    If ComScen = "RfD" Then
                        chkResp = tmpSTR.IndexOf("SS" & memoryType & "0" & Hex(MsgNo) & "2")
                        If chkResp < 0 Then
                            chkResp = tmpSTR.IndexOf("SS" & memoryType & Hex(MsgNo) & "2")
                        End If
                    Else
                        ' IndexOf on an unset tmpSTR throws. The generic message is then shown and
                        ' chkResp keeps its previous value.
                        Try
                            chkResp = tmpSTR.IndexOf("SS" & memoryType & "0" & Hex(MsgNo) & "2")
                            If chkResp < 0 Then
                                chkResp = tmpSTR.IndexOf("SS" & memoryType & Hex(MsgNo) & "2")
                            End If
                        Catch ex As Exception
                            MsgBox("Unknown Error. Please try again!", MsgBoxStyle.Exclamation)
                        End Try
                    End If
                End If

            End If

            If ComScen = "U&A" Or ComScen = "UtD" Or ComScen = "UGtD" Then

                'Έλεγχος αλλαγής σε MODIFYING(2)
                If chkResp < 0 Then
                    ' The device's reply is shown with NUL characters stripped. The link is closed
                    ' here before the throw, and the outer handler closes it again.
                    MsgBox("An error in transmision occured. Cannot transmit message. Please try again." + Chr(13) + Chr(13) + "[Status did not change to MODIFYING(2). Device Respond: " + tmpSTR.Replace(Chr(0), "") + "]", MsgBoxStyle.Critical, "Error Code:C0031x0")
                    If type = 1 Then
                        DEV.disconnectDevice()
                    End If
                    If type = 3 Then
                        myClient.Close()
                        netStream.Close()
                    End If
                    Throw New Exception("Status did not change to MODIFYING")
                End If
                ' Clears str so that later Ethernet reads start from empty text.
                str = ""

            End If


            'UfT - Propagate from Master to Slave 
            If ComScen = "U&A" Or ComScen = "UtD" Or ComScen = "UGtD" Or ComScen = "UFtD" Then
                'Δημιουργία frame για update
                dataText = ""
                strFrame = ""
                If ComScen = "UGtD" Then
                    ' Only UGtD supplies data text, taken from grString. U&A and UtD build their T
                    ' frame with empty text.
                    dataText = grString
                Else

                    If ComScen = "UFtD" Then
                        'FileUpload

                    End If
                End If

                ' Both frames are SOH, "Z", the device address padded to two characters, STX, a
                ' two-letter command and EOT. For address "5" the reset frame is Chr(1) & "Z05" &
                ' Chr(2) & "SP" & Chr(4). The "GP" frame is appended to each packet as the query
                ' whose reply carries the packet counter.
                resetPacketCountFrame = Chr(1) & "Z" & convHex(DEV.Address, 2) & Chr(2) & "SP" & Chr(4)
                QstrFrame = Chr(1) & "Z" & convHex(DEV.Address, 2) & Chr(2) & "GP" & Chr(4)
                Select Case type
                    Case 1
                        If ComScen = "UGtD" Then
                            ' A graphic goes out as an S frame of kind "G" carrying grType first,
                            ' then a W frame of kind "G" with the graphic text. That W frame is
                            ' also stored in tempGr.grph_Data, so the caller keeps exactly what
                            ' was sent.
                            strFrame = myPacket.FrameCreationS(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), MsgNo, memoryType, "G", actPriority, actTime, actCRC, grType)
                            m_CommPort.Write(strFrame)
                            Thread.Sleep(strFrame.Length * 2)
                            strFrame = myPacket.FrameCreationW(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), dataText, MsgNo, "G"c, memoryType, "")
                            tempGr.grph_Data = strFrame
                        ElseIf ComScen = "UFtD" Then
                            ' File upload builds a W frame of kind "N" from flString and fPath.
                            strFrame = myPacket.FrameCreationW(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), flString, MsgNo, "N"c, memoryType, fPath)
                        Else
                            strFrame = myPacket.FrameCreationW(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), dataText, MsgNo, "T"c, memoryType, "")
                        End If

                        ' Only UFtD and UGtD send the W frame over serial, and they send it packet
                        ' by packet. After the reset frame, the device is expected to report the
                        ' counter 2 after the first packet, 4 after the second, and so on.
                        If ComScen = "UFtD" Or ComScen = "UGtD" Then
                            comPacketNo = 2 'Serial Packet Number
                            'Αποστολή του S/P=1 για reset
                            DEV.writeToDevice(resetPacketCountFrame)
                            retries = 5
                            Do While (strFrame.Length() > 0)
                                'Send file
                                'Αποστολή ενός Serial Packet και έλεγχος αν περνάει απο τον device
                                tmpPkt = strFrame.Substring(0, strFrame.IndexOf(Chr(4)) + 1)

                                Do
                                    ' The packet and the GP query go out together through
                                    ' DEV.readFromDevice with 500 as the second argument, and the
                                    ' returned text is searched for the counter.
                                    tmp = DEV.readFromDevice(tmpPkt & QstrFrame, 500)

                                    ' The device has accepted the packet when the reply contains
                                    ' "SP" followed by the four-character hex form of the expected
                                    ' counter, taken from DEV.convHex. The counter then advances
                                    ' by 2 and the retry budget is restored to 5.
                                    If tmp.IndexOf("SP" & DEV.convHex(Hex(comPacketNo), 4)) >= 0 Then
                                        'Εξέτασε αν η απάντηση του device περιέχει την αντίστοιχη απαιτούμενη απάντηση
                                        comPacketNo += 2
                                        retries = 5
                                        Exit Do
                                    End If

                                    'ReTransmit file
                                    DEV.writeToDevice(resetPacketCountFrame)
                                    ' On a mismatch the counter is reset to 2 and the same packet
                                    ' is sent again; packets already accepted are not resent. With
                                    ' the budget starting at 5, the sixth consecutive failure on
                                    ' one packet throws.
                                    comPacketNo = 2 'Serial Packet Number
                                    If retries = 0 Then
                                        Throw New Exception("Could not upload file!")
                                    End If
                                    retries -= 1
                                Loop

                                strFrame = strFrame.Remove(0, strFrame.IndexOf(Chr(4)) + 1)
                            Loop

                        End If
                        ' Pause after the serial data stage so the device can take in the frame
                        ' before the next S frame arrives.
                        Thread.Sleep(200)

                    Case 2

                    Case 3
                        'Δημιουργία frame για Ethernet
                        If ComScen = "UGtD" Then
                            ' The Ethernet graphic path mirrors the serial one: an S frame with
                            ' grType, then the W frame, which is kept in tempGr.grph_Data.
                            strFrame = myPacket.FrameCreationS(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), MsgNo, memoryType, "G", actPriority, actTime, actCRC, grType)
                            data = StringToByteArray(strFrame)
                            myClient.GetStream.Write(data, 0, data.Length)
                            Thread.Sleep(strFrame.Length * 2)
                            strFrame = myPacket.FrameCreationW(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), dataText, MsgNo, "G"c, memoryType, "")
                            tempGr.grph_Data = strFrame
                        Else
                            If ComScen = "UFtD" Then
                                strFrame = myPacket.FrameCreationW(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), flString, MsgNo, "N"c, memoryType, fPath)
                            Else
                                strFrame = myPacket.FrameCreationW(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), dataText, MsgNo, "T"c, memoryType, "")
                            End If
                        End If

                        If ComScen = "UFtD" Then
                            ' Over Ethernet only UFtD is split into packets, still with the
                            ' counter expected at 2, 4, 6 and so on. U&A, UtD and UGtD send the
                            ' whole W frame in one socket write.
                            netPacketNo = 2 'Serial Packet Number
                            'Αποστολή του S/P=1 για reset
                            DEV.writeToDevice(resetPacketCountFrame)
                            netRetries = 5
                            While (strFrame.Length() > 0)
                                'Send file
                                'Αποστολή ενός Serial Packet και έλεγχος αν περνάει απο τον device
                                tmp = strFrame.Substring(0, strFrame.IndexOf(Chr(4)) + 1)

                                Do

                                    ' Packets and the GP query go through DEV.readFromDevice with
                                    ' 100 as the second argument, not through myClient.
                                    tmp1 = DEV.readFromDevice(tmp & QstrFrame, 100)

                                    If tmp1.IndexOf("SP" & DEV.convHex(Hex(netPacketNo), 4)) >= 0 Then
                                        'Εξέτασε αν η απάντηση του device περιέχει την αντίστοιχη απαιτούμενη απάντηση
                                        netPacketNo += 2
                                        netRetries = 5
                                        Exit Do
                                    Else

                                        ' Unlike the serial loop, a mismatch here sends no reset
                                        ' and keeps the counter. It waits 100 ms and resends the
                                        ' packet, and the sixth consecutive failure throws.
                                        If netRetries = 0 Then
                                            Throw New Exception("Could not upload file!")
                                        End If
                                        Thread.Sleep(100)
                                        netRetries -= 1

                                    End If

                                Loop

                                strFrame = strFrame.Remove(0, strFrame.IndexOf(Chr(4)) + 1)
                            End While

                        Else
                            data = StringToByteArray(strFrame)
                            myClient.GetStream.Write(data, 0, data.Length)
                        End If

                        ' Pause so the device can process the data before the S frame that
                        ' follows.
                        Thread.Sleep(400)

                End Select
                System.Windows.Forms.Application.DoEvents()
                Thread.Sleep(50)
            End If

            'Φόρτωση απο το Device
            'Μόνο για - DfD, DGfD -
            If ComScen = "DfD" Or ComScen = "DGfD" Then
                ' readReady stays False until a byte of value 1 has been seen in an Ethernet read.
                ' Bytes before that are dropped, and once set it stays True for the rest of the
                ' call, including later reads in the same scenario.
                readReady = False
                Select Case type

                    Case 1
                        Select Case ComScen
                            Case "DfD"
                                System.Windows.Forms.Application.DoEvents()
                                ' Download starts with a G frame of kind "C" asking for the
                                ' message's status header, read up to EOT.
                                QstrFrame = myPacket.FrameCreationG(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), memoryType, "C", MsgNo)
                                m_CommPort.Write(QstrFrame)
                                Thread.Sleep(100)

                                'Ανάγνωση απο COM1
                                retries = 4
                                ' Here every read, data or not, takes 100 from the budget and
                                ' nothing sleeps, so the budget is a count of reads. With Timeout
                                ' 3000, an empty read after more than 30 reads throws.
                                comTimeLeft = CType(DEV.Timeout, Integer)
                                tmpSTR = "" 'Καθάρισε τον buffer

                                Do

                                    Try
                                        m_CommPort.Read(1)
                                    Catch ex As Exception
                                    End Try

                                    tmpChar = Chr(m_CommPort.InputStream(0))
                                    comTimeLeft = comTimeLeft - 100
                                    If tmpChar = "" Or tmpChar = Nothing Then
                                        If comTimeLeft < 0 Then
                                            MsgBox("Timeout error")
                                            Throw New Exception("Timeout error")
                                        End If
                                    ElseIf tmpChar = Chr(4) Then
                                        Exit Do
                                    Else

                                        ' Only byte values 1 to 255 are kept, so NUL padding never
                                        ' enters the text.
                                        If m_CommPort.InputStream(0) > 0 And m_CommPort.InputStream(0) <= 255 Then
                                            tmpSTR = tmpSTR + tmpChar
                                        End If

                                    End If
                                Loop

                                ' The loop leaves on EOT without storing it, so it is added back
                                ' to keep the header a complete frame in readData.
                                If tmpChar = Chr(4) Then tmpSTR = tmpSTR & tmpChar

                                frmMain.readData = tmpSTR

                                'λήψη των περιεχομένων και προσθήκη στον readData
                                Q3strFrame = myPacket.FrameCreationR(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), MsgNo, "T"c, memoryType)
                                m_CommPort.Write(Q3strFrame)
                                Thread.Sleep(100)

                                'Ανάγνωση απο COM1
                                comTimeLeft = CType(DEV.Timeout, Integer)
                                tmpSTR = "" 'Καθάρισε τον buffer
                                ' Holds up to 65536 received frames in order. The first unused
                                ' slot stays Nothing and marks the end when they are joined.
                                tmpTxtArr = New String(65535) {}
                                j1 = 0

                                Do

                                    Try
                                        m_CommPort.Read(1)
                                    Catch ex As Exception
                                    End Try

                                    tmpChar = Chr(m_CommPort.InputStream(0))

                                    comTimeLeft = comTimeLeft - 100
                                    If tmpChar = "" Or tmpChar = Nothing Then
                                        If comTimeLeft < 0 Then
                                            MsgBox("Timeout error")
                                            Throw New Exception("Timeout error")
                                        Else
                                            Thread.Sleep(100)
                                        End If
                                    Else

                                        Try
                                            ' The end marker is "WTC", the two-digit hex message
                                            ' number, then "0000" or "FFFF"; for MsgNo 10 it is
                                            ' "WTC0A0000" or "WTC0AFFFF". It is searched only in
                                            ' the frame being collected, because tmpSTR is emptied
                                            ' after each EOT.
                                            hexNum = convHex(Hex(MsgNo), 2)
                                            tmp = "WTC" & hexNum & "0000"
                                            i = tmpSTR.IndexOf(tmp)
                                            If i < 0 Then
                                                tmp = "WTC" & hexNum & "FFFF"
                                                i = tmpSTR.IndexOf(tmp)
                                            End If
                                        Catch Ex2 As Exception
                                            i = -1
                                        End Try

                                        ' Reading stops at an EOT only when the current frame
                                        ' holds the marker at an index above zero. Any other EOT
                                        ' just closes the frame into the array and starts the next
                                        ' one.
                                        If tmpChar = Chr(4) And i > 0 Then
                                            tmpSTR = tmpSTR + tmpChar
                                            tmpTxtArr(j1) = tmpSTR
                                            Exit Do
                                        ElseIf m_CommPort.InputStream(0) > 0 And m_CommPort.InputStream(0) <= 255 Then
                                            tmpSTR = tmpSTR + tmpChar
                                            If tmpChar = Chr(4) Then
                                                tmpTxtArr(j1) = tmpSTR
                                                j1 += 1
                                                tmpSTR = ""
                                            End If

                                        End If
                                        ' Each data byte restores the full budget, so only an
                                        ' unbroken stretch of empty reads (100 ms each) can time
                                        ' out.
                                        comTimeLeft = CType(DEV.Timeout, Integer) 'timeout was not restarted
                                    End If
                                Loop

                                tmpSTR = ""
                                'Πέρασμα των εξαγόμενων σημάτων στον Buffer
                                For j = 0 To tmpTxtArr.Length - 1
                                    If tmpTxtArr(j) Is Nothing Then Exit For
                                    tmpSTR = tmpSTR & tmpTxtArr(j)
                                Next

                                frmMain.readData += tmpSTR

                            Case "DGfD"
                                System.Windows.Forms.Application.DoEvents()
                                Thread.Sleep(50)
                                ' The graphic properties request always uses memory "C" and kind
                                ' "G", whatever memoryType was passed.
                                Q3strFrame = myPacket.FrameCreationG(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), "C"c, "G", MsgNo)
                                m_CommPort.Write(Q3strFrame)
                                Thread.Sleep(100)

                                'Ανάγνωση απο COM1
                                comTimeLeft = CType(DEV.Timeout, Integer)
                                tmpSTR = "" 'Καθάρισε τον buffer

                                Do

                                    Try
                                        m_CommPort.Read(1)
                                    Catch ex As Exception
                                    End Try

                                    tmpChar = Chr(m_CommPort.InputStream(0))
                                    comTimeLeft = comTimeLeft - 100
                                    If tmpChar = "" Or tmpChar = Nothing Then
                                        If comTimeLeft < 0 Then
                                            ' This timeout throws without its own message box; the
                                            ' outer handler shows the text.
                                            Throw New Exception("Timeout error")
                                        End If
                                    ElseIf tmpChar = Chr(4) Then
                                        Exit Do
                                    Else
                                        If m_CommPort.InputStream(0) > 0 And m_CommPort.InputStream(0) <= 255 Then
                                            tmpSTR = tmpSTR + tmpChar
                                        End If
                                    End If

                                Loop
                                'Εδώ επιστρέφει: sGGid*indm*type*widthhex*heighthexPath to file.


                                If tmpSTR.Substring(5, 3) = "SGG" Then
                                    tempGr.grph_FileNumber = CInt("&H" & tmpSTR.Substring(9, 2))
                                    tempGr.grph_Index = CInt("&H" & tmpSTR.Substring(11, 2))
                                    tempGr.grph_Type = CInt("&H" & tmpSTR.Substring(13, 2))
                                    tempGr.grph_Width = CInt("&H" & tmpSTR.Substring(15, 4))
                                    tempGr.grph_Height = CInt("&H" & tmpSTR.Substring(19, 4))
                                    Try
                                        tempGr.grph_FileName = tmpSTR.Substring(23)
                                    Catch Ex7 As Exception
                                        tempGr.grph_FileName = ""
                                    End Try
                                Else
                                    ' A wrong header is only reported. The file is still requested
                                    ' below, and tempGr keeps its earlier properties.
                                    MsgBox("Error in reading graphic properties: " & tmpSTR.Substring(5, 3), MsgBoxStyle.OkOnly, "Error Code:C0032x0")
                                End If

                                'Τώρα ζητά το αρχείο απο το device.
                                Q3strFrame = myPacket.FrameCreationR(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), MsgNo, "G"c, "C"c) 'Saving file
                                m_CommPort.Write(Q3strFrame)

                                'receive the Q message with the data
                                Thread.Sleep(200)
                                comTimeLeft = CType(DEV.Timeout, Integer)
                                tmpSTR = "" 'Καθάρισε τον buffer
                                tmpStrArr = New String(65535) {}
                                j2 = 0
                                'Reading byte by byte until a byte = Termination(EOT)
                                Do

                                    Try
                                        m_CommPort.Read(1)
                                    Catch ex2 As Exception
                                    End Try

                                    tmpChar = Chr(m_CommPort.InputStream(0))

                                    comTimeLeft = comTimeLeft - 100
                                    If tmpChar = "" Or tmpChar = Nothing Then
                                        If comTimeLeft < 0 Then
                                            MsgBox("Timeout error")
                                            Throw New Exception("Timeout error")
                                        Else
                                            Thread.Sleep(100)
                                        End If
                                    Else

                                        Try
                                            hexNum = convHex(Hex(MsgNo), 2)
                                            ' Same end-of-data rule as the text download, with
                                            ' "WGC" instead of "WTC" in the marker.
                                            tmp = "WGC" & hexNum & "0000"
                                            i = tmpSTR.IndexOf(tmp)
                                            If i < 0 Then
                                                tmp = "WGC" & hexNum & "FFFF"
                                                i = tmpSTR.IndexOf(tmp)
                                            End If
                                        Catch ex1 As Exception
                                            i = -1
                                        End Try 'EOT
                                        If tmpChar = Chr(4) And i > 0 Then
                                            tmpSTR = tmpSTR & tmpChar
                                            tmpStrArr(j2) = tmpSTR
                                            Exit Do
                                        Else
                                            If m_CommPort.InputStream(0) > 0 And m_CommPort.InputStream(0) <= 255 Then
                                                tmpSTR = tmpSTR + tmpChar
                                                If tmpChar = Chr(4) Then
                                                    tmpStrArr(j2) = tmpSTR
                                                    j2 += 1
                                                    tmpSTR = ""
                                                End If

                                            End If
                                        End If
                                        comTimeLeft = CType(DEV.Timeout, Integer)
                                    End If

                                Loop

                                tmpSTR = ""
                                'Πέρασμα των εξαγόμενων σημάτων στον Buffer
                                For j = 0 To tmpStrArr.Length - 1
                                    If tmpStrArr(j) Is Nothing Then Exit For
                                    tmpSTR = tmpSTR & tmpStrArr(j)
                                Next
                                ' The graphic data is every collected frame joined in order.
                                tempGr.grph_Data = tmpSTR

                        End Select

                    Case 2

                    Case 3
                        Select Case ComScen
                            Case "DfD"
                                System.Windows.Forms.Application.DoEvents()
                                Thread.Sleep(50)
                                ' Three resends are allowed. Each idle pass here costs 100 plus
                                ' 200 ms, so a resend happens after about DEV.IPTimeout ms of
                                ' silence, and the fourth timeout throws.
                                retries = 3
                                QstrFrame = myPacket.FrameCreationG(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), memoryType, "C", MsgNo)
                                data = StringToByteArray(QstrFrame)
' Each resend returns here, rewrites the same bytes and restarts the countdown.
Q1F:
                                'Αποστολή frame στο Socket

                                myClient.GetStream.Write(data, 0, data.Length)

                                'Χρόνος για απάντηση απο το Device.
                                netTimeLeft = CType(DEV.IPTimeout, Integer) 'Metraei miliseconds

                                Array.Clear(rcvBuf, 0, rcvBuf.Length)

                                Do

                                    Thread.Sleep(100)
                                    netTimeLeft -= 100
                                    If myClient.GetStream.DataAvailable Then

                                        Thread.Sleep(100)
                                        myClient.GetStream.Read(rcvBuf, 0, rcvBuf.Length)
                                        For i = 0 To rcvBuf.Length - 1
                                            If rcvBuf(i) > 0 Then
                                                tmpChar = Chr(rcvBuf(i))
                                                ' A byte of value 1 starts the kept text, so
                                                ' anything the socket delivered before the frame
                                                ' start is dropped.
                                                If rcvBuf(i) = 1 Then
                                                    readReady = True
                                                End If
                                                If readReady Then
                                                    str += tmpChar
                                                End If
                                            End If
                                        Next
                                        tmpSTR = str
                                        Exit Do
                                    Else
                                        'Check for timeout
                                        If netTimeLeft < 0 Then
                                            If retries > 0 Then
                                                retries -= 1
                                                Array.Clear(rcvBuf, 0, rcvBuf.Length)
                                                GoTo Q1F
                                            Else
                                                Throw New Exception
                                            End If
                                        Else
                                            Thread.Sleep(200)
                                            netTimeLeft -= 200
                                        End If
                                    End If
                                Loop

                                'Μεταφορά των δεδομένων για παρακολούθηση στην οθόνη
                                frmMain.readData = tmpSTR

                                'λήψη των περιεχομένων και προσθήκη στον readData
                                QstrFrame = myPacket.FrameCreationR(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), MsgNo, "T"c, memoryType)
                                data = StringToByteArray(QstrFrame)
                                myClient.GetStream.Write(data, 0, data.Length)

                                'Wait for answer;
                                Thread.Sleep(200)

                                'Ανάγνωση απο το Socket
                                cnt = 1
                                tmpSTR = "" 'Καθάρισε τον buffer
                                Array.Clear(rcvBuf, 0, rcvBuf.Length)

                                rNum = 10 'for Eternet 10 repeats
                                While rNum > 0
                                    If myClient.GetStream.DataAvailable Then
                                        rNum = 0
                                        Thread.Sleep(1000)
                                        myClient.GetStream.Read(rcvBuf, 0, rcvBuf.Length)
                                        For i = 0 To rcvBuf.Length - 1
                                            If rcvBuf(i) > 0 Then
                                                tmpChar = Chr(rcvBuf(i))
                                                If rcvBuf(i) = 1 Then
                                                    readReady = True
                                                End If
                                                If readReady Then
                                                    str += tmpChar
                                                End If
                                            End If
                                        Next
                                        tmpSTR = str
                                    Else
                                        rNum -= 1
                                        Thread.Sleep(200)
                                    End If
                                End While
                                frmMain.readData = tmpSTR

                            Case "DGfD"
                                'Start-Stop transmission
                                Thread.Sleep(50)
                                ' Cleared first, so a failed download leaves no data from an
                                ' earlier graphic in tempGr.
                                tempGr.grph_Data = ""

                                Q3strFrame = myPacket.FrameCreationG(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), "C"c, "G", MsgNo)
                                data = StringToByteArray(Q3strFrame)
                                ' Three resends, with the same timing as the DfD request above.
                                retries = 3
Q1DG:
                                'Αποστολή frame στο Socket

                                myClient.GetStream.Write(data, 0, data.Length)
                                'Πρώτα αναμένει μήνυμα ένδειξης για διαθεσιμότητα
                                netTimeLeft = CType(DEV.IPTimeout, Integer) 'Metraei miliseconds
                                tmpSTR = "" 'Καθάρισε τον buffer
                                Array.Clear(rcvBuf, 0, rcvBuf.Length)

                                Do

                                    Thread.Sleep(100)
                                    netTimeLeft -= 100
                                    If myClient.GetStream.DataAvailable Then
                                        Thread.Sleep(100)
                                        myClient.GetStream.Read(rcvBuf, 0, rcvBuf.Length)
                                        For i = 0 To rcvBuf.Length - 1
                                            If rcvBuf(i) > 0 Then
                                                tmpChar = Chr(rcvBuf(i))
                                                If rcvBuf(i) = 1 Then
                                                    readReady = True
                                                End If
                                                If readReady Then
                                                    str += tmpChar
                                                End If
                                            End If
                                        Next
                                        tmpSTR = str
                                        Exit Do
                                    Else
                                        If netTimeLeft < 0 Then
                                            If retries > 0 Then
                                                retries -= 1
                                                Array.Clear(rcvBuf, 0, rcvBuf.Length)
                                                GoTo Q1DG
                                            Else
                                                Throw New Exception
                                            End If
                                        Else
                                            Thread.Sleep(200)
                                            netTimeLeft -= 200
                                            ' Clearing the buffer on idle passes means a later
                                            ' Read shows only new bytes.
                                            Array.Clear(rcvBuf, 0, rcvBuf.Length)
                                        End If
                                    End If
                                Loop
                                'Εδώ επιστρέφει: sGGid*indm*type*widthhex*heighthexPath to file.

                                If tmpSTR.IndexOf("SGG") > 0 Then
                                    Try
                                        tmpSTR = tmpSTR.Substring(tmpSTR.IndexOf("SGG") - 5)
                                    Catch Ex As Exception
                                    End Try
                                End If

                                If tmpSTR.Substring(5, 3) = "SGG" Then
                                    tempGr.grph_FileNumber = CInt("&H" & tmpSTR.Substring(9, 2))
                                    tempGr.grph_Index = CInt("&H" & tmpSTR.Substring(11, 2))
                                    tempGr.grph_Type = CInt("&H" & tmpSTR.Substring(13, 2))
                                    tempGr.grph_Width = CInt("&H" & tmpSTR.Substring(15, 4))
                                    tempGr.grph_Height = CInt("&H" & tmpSTR.Substring(19, 4))
                                    Try
                                        tempGr.grph_FileName = tmpSTR.Substring(23)
                                    Catch Ex As Exception
                                        tempGr.grph_FileName = ""
                                    End Try
                                Else
                                    MsgBox("Error in reading graphic properties: " & tmpSTR.Substring(5, 3), MsgBoxStyle.OkOnly, "Error Code:C0032x0")
                                End If

                                'Τώρα ζητά το αρχείο απο το device.
                                str = ""

                                QstrFrame = myPacket.FrameCreationR(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), MsgNo, "G"c, "C"c) 'Saving file
                                data = StringToByteArray(QstrFrame)
                                myClient.GetStream.Write(data, 0, data.Length)

                                netTimeLeft = CType(DEV.IPTimeout, Integer)
                                ' The expected size is width times height divided by 2, rounded to
                                ' an integer: 96 × 16 gives 768. The buffer gets 769 bytes, and
                                ' the first poll waits 768 ms so most of the data can arrive
                                ' first.
                                serBytes = CType(tempGr.grph_Width * tempGr.grph_Height / 2, Integer)
                                grData = New Byte(serBytes) {}
                                Array.Clear(grData, 0, grData.Length)
                                Thread.Sleep(serBytes)

                                Do

                                    Thread.Sleep(200)
                                    netTimeLeft -= 200
                                    If myClient.GetStream.DataAvailable Then
                                        Array.Clear(grData, 0, grData.Length)
                                        myClient.GetStream.Read(grData, 0, grData.Length)

                                        For i = 0 To grData.Length - 1
                                            If grData(i) > 0 Then
                                                tmpChar = Chr(grData(i))
                                                If grData(i) = 1 Then
                                                    readReady = True
                                                End If
                                                If readReady Then
                                                    str += tmpChar
                                                End If
                                            End If
                                        Next
                                        ' The graphic can span several reads. After each one the
                                        ' loop waits 200 ms and goes on only if more data is
                                        ' pending, while tmpSTR keeps everything collected so far.
                                        tmpSTR = str
                                        ' The graphic may come in several packets: read on while more arrives.
                                        Thread.Sleep(200)
                                        If Not myClient.GetStream.DataAvailable Then Exit Do
                                    Else
                                        ' Check for timeout
                                        If netTimeLeft < 0 Then
                                            MsgBox("Reading Timeout")
                                            Throw New Exception
                                        Else
                                            Thread.Sleep(400)
                                            netTimeLeft -= 400
                                        End If
                                    End If
                                Loop

                                tempGr.grph_Data = tmpSTR
                        End Select

                        ' Cleared so that the disconnect stage and the next call start with no
                        ' reply text.
                        tmpSTR = ""

                End Select

            End If

            'UF1 - Propagate from Master to Slave 
            If ComScen = "U&A" Or ComScen = "UtD" Or ComScen = "UGtD" Then
                'Δημιουργία frame για update 
                Q1strFrame = ""

                Select Case type

                    Case 1
                        If ComScen = "UGtD" Then
                            ' The S frame is sent again after the data, this time with last
                            ' argument 8 for UGtD and 7 otherwise. Type 2 also writes it to the
                            ' serial port.
                            Q1strFrame = myPacket.FrameCreationS(DEV.Address, calcTypecd(DEV.DeviceType), MsgNo, memoryType, "s", actPriority, actTime, actCRC, 8)
                        Else
                            Q1strFrame = myPacket.FrameCreationS(DEV.Address, calcTypecd(DEV.DeviceType), MsgNo, memoryType, "S", actPriority, actTime, actCRC, 7)
                        End If
                        m_CommPort.Write(Q1strFrame)
                        Thread.Sleep(100)

                    Case 2
                        If ComScen = "UGtD" Then
                            Q1strFrame = myPacket.FrameCreationS(DEV.Address, calcTypecd(DEV.DeviceType), MsgNo, memoryType, "s", actPriority, actTime, actCRC, 8)
                        Else
                            Q1strFrame = myPacket.FrameCreationS(DEV.Address, calcTypecd(DEV.DeviceType), MsgNo, memoryType, "S", actPriority, actTime, actCRC, 7)
                        End If
                        m_CommPort.Write(Q1strFrame)
                        Thread.Sleep(100)

                    Case 3
                        'Δημιουργία frame για Ethernet
                        If ComScen = "UGtD" Then
                            Q1strFrame = myPacket.FrameCreationS(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), MsgNo, memoryType, "s", actPriority, actTime, actCRC, 8)
                        Else
                            Q1strFrame = myPacket.FrameCreationS(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), MsgNo, memoryType, "S", actPriority, actTime, actCRC, 7)
                        End If
                        'Αποστολή frame στο Socket
                        data = StringToByteArray(Q1strFrame)
                        myClient.GetStream.Write(data, 0, data.Length)
                        ' A longer pause over Ethernet before the VALID poll that follows.
                        Thread.Sleep(400)
                End Select

            End If

            'UF2 - Propagate from Master to Slave 
            If ComScen = "U&A" Or ComScen = "UtD" Or ComScen = "UGtD" Then
                'Δημιουργία frame για update 
                Q2strFrame = ""
                Select Case type

                    Case 1

                    Case 2

                    ' Only Ethernet polls for VALID. For serial, chkResp still holds the
                    ' non-negative index from the MODIFYING check, so the gate below lets it
                    ' through.
                    Case 3
                        '(Vote) Λήψη απάντησης απο Ethernet
                        If ComScen = "UGtD" Then
                            Q2strFrame = myPacket.FrameCreationG(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), memoryType, "s", MsgNo)
                        Else
                            Q2strFrame = myPacket.FrameCreationG(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), memoryType, "S", MsgNo)
                        End If
                        data = StringToByteArray(Q2strFrame)
                        ' The budget is decremented before each poll, so at most ten polls are
                        ' made and the eleventh entry to Q3F throws.
                        retries = 10
Q3F:
                        'While the device answers status 3, the status is asked ten times at most
                        retries -= 1
                        If retries < 0 Then Throw New Exception("Status did not change to VALID(4)")
                        ' Each poll may be resent twice on silence, through Q3F1.
                        retriesForEthernet = 2
' Each resend rewrites the poll and restarts the countdown.
Q3F1:
                        'Αποστολή frame στο Socket                       
                        myClient.GetStream.Write(data, 0, data.Length)
                        'Χρόνος για απάντηση απο το Device.
                        netTimeLeft = CType(DEV.IPTimeout, Integer) 'Metraei miliseconds
                        Array.Clear(rcvBuf, 0, rcvBuf.Length)

                        Do

                            Thread.Sleep(100)
                            netTimeLeft -= 100
                            If myClient.GetStream.DataAvailable Then
                                Thread.Sleep(100)
                                myClient.GetStream.Read(rcvBuf, 0, rcvBuf.Length)
                                For i = 0 To rcvBuf.Length - 1
                                    If rcvBuf(i) > 0 Then
                                        tmpChar = Chr(rcvBuf(i))
                                        ' Reply bytes are appended to tmpSTR. On the first poll it
                                        ' still holds the earlier vote reply; it is emptied only
                                        ' before a repeat poll.
                                        tmpSTR = tmpSTR & tmpChar
                                    End If
                                Next
                                GoTo Q3F2

                            Else
                                'Check for timeout
                                If netTimeLeft < 0 Then
                                    If retriesForEthernet > 0 Then
                                        retriesForEthernet -= 1
                                        Array.Clear(rcvBuf, 0, rcvBuf.Length)
                                        GoTo Q3F1
                                    Else
                                        MsgBox("Timeout error")
                                        Exit Do
                                    End If
                                End If
                            End If
                        Loop
Q3F2:
                        If ComScen = "UGtD" Then

                            ' VALID is status 4, searched first with the padded and then the
                            ' unpadded message number. Status 3 means the device is still busy, so
                            ' tmpSTR is cleared and the poll repeats through Q3F. A status-3 match
                            ' is acted on only at an index above zero.
                            chkResp = tmpSTR.IndexOf("Ss" & memoryType & "0" & Hex(MsgNo) & "4")
                            If chkResp < 0 Then
                                chkResp = tmpSTR.IndexOf("Ss" & memoryType & Hex(MsgNo) & "4")
                            End If
                            If chkResp < 0 Then
                                chkResp = tmpSTR.IndexOf("Ss" & memoryType & "0" & Hex(MsgNo) & "3")
                                If chkResp > 0 Then
                                    tmpSTR = ""
                                    GoTo Q3F
                                Else
                                    chkResp = tmpSTR.IndexOf("Ss" & memoryType & Hex(MsgNo) & "3")
                                    If chkResp > 0 Then
                                        tmpSTR = ""
                                        GoTo Q3F
                                    End If
                                End If
                            End If
                        Else
                            'Validate
                            chkResp = tmpSTR.IndexOf("SS" & memoryType & "0" & Hex(MsgNo) & "4")
                            If chkResp < 0 Then
                                chkResp = tmpSTR.IndexOf("SS" & memoryType & Hex(MsgNo) & "4")
                            End If
                            If chkResp < 0 Then
                                chkResp = tmpSTR.IndexOf("SS" & memoryType & "0" & Hex(MsgNo) & "3")
                                If chkResp > 0 Then
                                    tmpSTR = ""
                                    GoTo Q3F
                                Else
                                    chkResp = tmpSTR.IndexOf("SS" & memoryType & Hex(MsgNo) & "3")
                                    If chkResp > 0 Then
                                        tmpSTR = ""
                                        GoTo Q3F
                                    End If
                                End If
                            End If
                        End If

                End Select

            End If

            If ComScen = "U&A" Or ComScen = "UtD" Or ComScen = "UGtD" Then
                If chkResp < 0 Then
                    ' The reply is shown without NULs and the link is closed. Exit Sub, rather
                    ' than a throw, skips the outer handler and its second message.
                    MsgBox("An error occured. The message transmited but could not be activated because it is not Valid(4).Please try again." & Chr(13) & Chr(13) & "[Status did not change to VALID(4). Device Respond: " + tmpSTR.Replace(Chr(0), "") + "] - Check 'Transmition.log'", MsgBoxStyle.Critical, "Error Code:C0033x0")
                    If type = 1 Then
                        DEV.disconnectDevice()
                    End If
                    If type = 3 Then
                        myClient.Close()
                        netStream.Close()
                    End If
                    Exit Sub
                End If
                System.Windows.Forms.Application.DoEvents()
                ' Cleared so the activation read below starts with empty text.
                str = ""
            End If


            strFrame = ""
            If ComScen = "U&A" Or ComScen = "SP" Then
                ' memT carries the memory type into the activation read. The two blocks run for
                ' the same scenarios, so it is always set before it is used.
                memT = memoryType

                Select Case type
                    Case 1
                        'Δημιουργία frame για activation 
                        'Ενεργοποίηση στο device περνώντας μήνυμα SA
                        strFrame = myPacket.FrameCreationS(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), MsgNo, memT, "A", actPriority, actTime, actCRC, 0)
                        m_CommPort.Write(strFrame)
                        Thread.Sleep(100)

                    Case 2

                    Case 3
                        'Δημιουργία frame για Ethernet
                        strFrame = myPacket.FrameCreationS(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), MsgNo, memT, "A", actPriority, actTime, actCRC, 0)
                        data = StringToByteArray(strFrame)
                        'Αποστολή frame στο Socket
                        myClient.GetStream.Write(data, 0, data.Length)
                        Thread.Sleep(100)
                End Select
                System.Windows.Forms.Application.DoEvents()

            End If


            If ComScen = "U&A" Or ComScen = "SP" Then
                getActiveFrame = ""
                Select Case type

                    Case 1
                        'Ανάγνωση απο COM1
                        tmpSTR = "" 'Καθάρισε τον buffer

                        ' A G frame of kind "A" with message number 0 asks which message is
                        ' active.
                        getActiveFrame = myPacket.FrameCreationG(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), memT, "A", 0)
                        m_CommPort.Write(getActiveFrame)
                        ' Reading stops at EOT or after 10 consecutive empty reads. Any data byte
                        ' restores the count, and nothing sleeps between reads.
                        idleReads = 10
                        Do

                            Try
                                m_CommPort.Read(1)
                            Catch ex As Exception
                            End Try
                            tmpChar = Chr(m_CommPort.InputStream(0))

                            If tmpChar = "" Or tmpChar = Nothing Then
                                idleReads = idleReads - 1
                                If idleReads = 0 Then
                                    Exit Do
                                End If
                            ElseIf tmpChar = Chr(4) Then
                                Exit Do
                            Else
                                idleReads = 10
                                tmpSTR = tmpSTR + tmpChar
                            End If

                        Loop

                        ' Activation succeeded when the reply holds "SA", the memory type and the
                        ' message number, padded by one zero or unpadded. For memory "C" and MsgNo
                        ' 5 that is "SAC05" or "SAC5".
                        chkResp = tmpSTR.IndexOf("SA" & memT & "0" & Hex(MsgNo))
                        If chkResp < 0 Then
                            chkResp = tmpSTR.IndexOf("SA" & memT & Hex(MsgNo))
                        End If

                    Case 2

                    Case 3

                        getActiveFrame = myPacket.FrameCreationG(CType(DEV.Address, Short), calcTypecd(DEV.DeviceType), memT, "A", 0)
                        data = StringToByteArray(getActiveFrame)

                        'Αποστολή frame στο Socket
                        myClient.GetStream.Write(data, 0, data.Length)
                        ' The first wait is a fifth of the IP timeout, so 2000 gives 400 ms. After
                        ' that the socket is polled up to 5 times, 100 ms apart.
                        Thread.Sleep(CInt(DEV.IPTimeout / 5)) '==> TimeOut / 5
                        Array.Clear(rcvBuf, 0, rcvBuf.Length)

                        Dim maxcounts As Integer = 5
                        Do While maxcounts > 0

                            If myClient.GetStream.DataAvailable Then
                                maxcounts = 0
                                ' Once data arrives, reading continues while more is pending, with
                                ' a 200 ms pause before each Read, so a reply split across packets
                                ' is collected whole.
                                While myClient.GetStream.DataAvailable
                                    Thread.Sleep(200)
                                    Array.Clear(rcvBuf, 0, rcvBuf.Length)
                                    myClient.GetStream.Read(rcvBuf, 0, rcvBuf.Length)
                                    For i = 0 To rcvBuf.Length - 1
                                        If rcvBuf(i) > 0 Then
                                            tmpChar = Chr(rcvBuf(i))
                                            str += tmpChar
                                        End If
                                    Next
                                End While
                                tmpSTR = str
                            Else
                                maxcounts = maxcounts - 1
                                Thread.Sleep(100)
                            End If

                        Loop

                        chkResp = tmpSTR.IndexOf("SA" & memT & "0" & Hex(MsgNo))
                        If chkResp < 0 Then chkResp = tmpSTR.IndexOf("SA" & memT & Hex(MsgNo))

                End Select

            End If

            If ComScen = "U&A" Or ComScen = "SP" Then
                If chkResp < 0 Then
                    ' The error text is the same as the VALID gate's except for the status named.
                    ' The link is closed and Exit Sub skips the outer handler.
                    MsgBox("An error occured. The message transmited and Validated(4) but could not be activated. Please try again." & Chr(13) & Chr(13) & "[Status did not change to Active. Device Respond: " + tmpSTR.Replace(Chr(0), "") + "] - Check 'Transmition.log'", MsgBoxStyle.Critical, "Error Code:C0034x0")
                    If type = 1 Then
                        DEV.disconnectDevice()
                    End If
                    If type = 3 Then
                        myClient.Close()
                        netStream.Close()
                    End If
                    Exit Sub
                End If
                System.Windows.Forms.Application.DoEvents()
            End If

            ' Normal completion closes the link for every scenario that opened one.
            If ComScen = "U&A" Or ComScen = "UtD" Or ComScen = "DfD" Or ComScen = "SP" Or ComScen = "DGfD" Or ComScen = "UGtD" Or ComScen = "RfD" Or ComScen = "UFtD" Then
                If type = 1 Then
                    DEV.disconnectDevice()
                End If
                If type = 3 Then
                    myClient.Close()
                    netStream.Close()
                End If
            End If

            ' Leaves before the Catch block, which is reached only by an exception.
            Exit Sub

        Catch ex As Exception
            transmitOk = False
            If type = 1 Then
                DEV.disconnectDevice()
            End If
            If type = 3 Then
                myClient.Close()
                ' The null-conditional close allows for a stream that was never assigned, as when
                ' the connect itself failed.
                netStream?.Close()
            End If
            ' The failure ends here as a message box and is not rethrown, so the caller cannot
            ' tell it apart from success.
            MsgBox(ex.Message)
        End Try

    End Sub


    'Converts a decimal to a hexadecimal, and adds 0's until the size of the integer is digits in length
    Public Function convHex(ByVal val As String, ByVal dig As Integer) As String
        ' The value is only padded on the left with zeros until it has dig characters; no number
        ' conversion happens. "A" with 2 gives "0A", and "123" with 2 comes back unchanged. A
        ' Nothing value throws inside the Try, which shows the error and returns Nothing.
        Try
            While val.Length < dig
                val = "0" & val
            End While

            convHex = val

        Catch ex As Exception
            MsgBox(ex.Message(), , "Error Code:C0018x0")
        End Try
    End Function

    'Επιστρέφει το Byte array απο το string
    Private Function StringToByteArray(ByVal str As String) As Byte()

        Dim charASCII As Integer
        Dim j1 As Integer

        ' One byte per UTF-16 character, taken from its code. Codes above 900 are shifted down by
        ' 720, so 950 becomes 230, while codes up to 900 are stored as they are.
        Dim data() As Byte = New Byte(str.Length - 1) {}
        For j1 = 0 To str.Length - 1
            charASCII = AscW(str.Substring(j1, 1))
            If charASCII > 900 Then charASCII = charASCII - 720
            data(j1) = charASCII
        Next
        Return data
    End Function

    Public Sub setGraph(ByVal actMsg As Short, ByVal memoryType As Char, ByVal graphicString As String, ByVal wdth As Integer, ByVal hgth As Integer, ByVal graphicType As Short, ByVal tempGr As clsGraphic)
        ' The graphic text and type must be in the module fields before commDev runs, because its
        ' UGtD stages read grString and grType, not parameters.
        grString = graphicString
        grType = graphicType

        ' The connection type string selects the transport: "CommPort" runs type 1 and "Ethernet"
        ' runs type 3. "Modem" and any other value send nothing.
        Select Case DEV.ConnectionType
            Case "CommPort"
                ' The priority is fixed at 255. Width and height fill the actTime and actCRC
                ' parameter slots, so FrameCreationS receives them in those positions in every S
                ' frame of the scenario.
                commDev(1, actMsg, "UGtD", tempGr, memoryType, 255, wdth, hgth)

            Case "Modem"

            Case "Ethernet"
                commDev(3, actMsg, "UGtD", tempGr, memoryType, 255, wdth, hgth)


        End Select
    End Sub

End Module
