''' <summary>
''' Holds the settings for one device reached over a serial port or TCP, and exchanges framed text
''' requests and replies with it. The shared flag frmMain.connectionST records whether a link is
''' open. The connect methods set it, and the disconnect methods clear it. Reads and writes pick
''' their branch from ConnectionType and assume a connect call has already opened m_CommPort or
''' created myClient. File reads build a frame of SOH, "Z", a two-digit hex address, STX, command
''' and path, ETX, a four-digit checksum and EOT. They then collect the reply until an EOT or until
''' the line goes quiet. The "Modem" branches do nothing.
''' </summary>
Public Class clsDevice
    Public ConnectionType As String
    Public DeviceType As String = "All [Z]"
    Public Description As String = ""
    Public PortNumber As String = "1"
    Public BaudRate As String = "9600"
    Public DataBits As String = "8"
    Public StopBits As String = "1"
    ''' <summary>
    ''' Parity is turned into an enum value by prefixing "Parity_", so it must match a
    ''' ClassRs232.DataParity member name after that prefix; otherwise Enum.Parse throws.
    ''' </summary>
    Public Parity As String = "None"
    ''' <summary>
    ''' The serial read loops use Timeout as a budget, not a time. Each empty read subtracts 200,
    ''' and each received byte restores the full value.
    ''' </summary>
    Public Timeout As String = "1000"
    Public SecondaryTimeout As String = "50"
    ''' <summary>
    ''' Address holds a decimal number as text; the framing passes it through Hex and pads it to two
    ''' digits, so "10" is sent as "0A".
    ''' </summary>
    Public Address As String = "00"
    Public TelephoneNumber As String

    Public InitCommand As String = ""
    Public DialCommand As String = ""
    Public ConnectResponse As String = "CONNECT"
    Public HangupCommand As String = ""
    Public EscapeSequence As String = ""
    ' +++ at
    Public ConnectTimeout As String = ""
    ' sec
    Public ConnectRetries As String = ""
    ' nos
    Public ResponseTimeout As String = ""
    ' 1/10 sec
    Public ResponseRetries As String = ""
    ' nos
    Public EscapeTimeout As String = ""
    ' sec/num
    Public EscapeSpacing As String = ""
    ' sec
    Public IPAddress As String = "0.0.0.0"
    Public IPPortNumber As String = "80"
    Public IPTimeout As String = "4000"
    Public IPRetries As String = ""

    ''' <summary>
    ''' Set on connect and closed on disconnect, but every socket read and write below goes through
    ''' myClient.GetStream instead of this field.
    ''' </summary>
    Public myNetStream As Net.Sockets.NetworkStream
    ''' <summary>
    ''' Scratch array for outgoing bytes, overwritten by each send.
    ''' </summary>
    Private Buffer() As Byte
    ''' <summary>
    ''' Has 513 elements (upper bound 512) and is shared by all socket reads. It is cleared before
    ''' each Read so that zero bytes past the received data can be skipped; this also drops any real
    ''' zero byte from the device.
    ''' </summary>
    Private InBuff(512) As Byte
    Dim tks As String

    ''' <summary>
    ''' Returns at once if the shared flag is already set, so a second call does not reopen the
    ''' link. The flag is set for any ConnectionType, including "Modem" and unknown values where
    ''' nothing was opened. An exception from Open or Connect reaches the caller with the flag
    ''' unchanged.
    ''' </summary>
    Public Sub connectDevice()
        If frmMain.connectionST = True Then Exit Sub
        Select Case ConnectionType
            Case "CommPort"
                ' Port, baud rate and sizes are strings here and rely on implicit conversion to
                ' the parameter types of Open.
                Call m_CommPort.Open(PortNumber, BaudRate, DataBits, [Enum].Parse(GetType(ClassRs232.DataParity), "Parity_" & Parity), StopBits, 512, Timeout)
            Case "Modem"
            Case "Ethernet"
                myClient = New Net.Sockets.TcpClient()
                myClient.Connect(IPAddress, IPPortNumber)
                myNetStream = myClient.GetStream
        End Select
        frmMain.connectionST = True
    End Sub

    ''' <summary>
    ''' Clears the flag only if closing did not throw; the Ethernet branch expects myClient to exist
    ''' from an earlier connect.
    ''' </summary>
    Public Sub disconnectDevice()
        Select Case ConnectionType
            Case "CommPort"
                Call m_CommPort.Close()
            Case "Modem"
            Case "Ethernet"
                myClient.Close()
                myNetStream?.Close()
        End Select
        frmMain.connectionST = False
    End Sub

    ''' <summary>
    ''' Takes the same steps as connectDevice, but a failure is shown in a message box, the client
    ''' is closed if one was created, the flag is cleared and False is returned, so callers test the
    ''' result instead of catching.
    ''' </summary>
    Public Function connectDevice_Func() As Boolean
        Try
            If frmMain.connectionST = True Then Return True
            Select Case ConnectionType
                Case "CommPort"
                    Call m_CommPort.Open(PortNumber, BaudRate, DataBits, [Enum].Parse(GetType(ClassRs232.DataParity), "Parity_" & Parity), StopBits, 512, Timeout)
                Case "Modem"
                Case "Ethernet"
                    myClient = New Net.Sockets.TcpClient()
                    myClient.Connect(IPAddress, IPPortNumber)
                    myNetStream = myClient.GetStream
            End Select
            frmMain.connectionST = True
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            myClient?.Close()
            frmMain.connectionST = False
            Return False
        End Try
    End Function
    ''' <summary>
    ''' The flag ends up cleared whether or not closing succeeded; only the return value tells the
    ''' two apart.
    ''' </summary>
    Public Function disconnectDevice_Func() As Boolean
        Try
            Select Case ConnectionType
                Case "CommPort"
                    Call m_CommPort.Close()
                Case "Modem"
                Case "Ethernet"
                    myClient.Close()
                    myNetStream?.Close()
            End Select
            frmMain.connectionST = False
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            frmMain.connectionST = False
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sends the text unframed and reads no reply, then pauses so the device can take it in. Socket
    ''' errors are shown in a message box and not rethrown; serial errors reach the caller.
    ''' </summary>
    Public Sub writeToDevice(ByVal writePacket As String)
        Select Case ConnectionType
            Case "CommPort"
                Call m_CommPort.Write(writePacket)
                Threading.Thread.Sleep(20)
            Case "Modem"
            Case "Ethernet"
                Try
                    ' Encoding.Default is the system code page, so characters outside it do not
                    ' reach the device as typed.
                    Buffer = System.Text.Encoding.Default.GetBytes(writePacket.ToCharArray())
                    myClient.GetStream.Write(Buffer, 0, Buffer.Length)
                    Threading.Thread.Sleep(50)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' Sends one read request and returns the raw reply, including every frame and its EOT. Over
    ''' serial the reply ends at the first EOT that comes after EndingFlag has been seen; over TCP
    ''' it ends when no more data arrives.
    ''' </summary>
    Public Function readFileFromDevice(pathAndFilename As String, Optional command As String = "RN", Optional EndingFlag As String = "WNFFFF", Optional addDelay As Integer = 50) As String
        Dim packet, totalRead, delayStr As String
        Dim buffRead As Byte
        Dim endFound As Boolean
        Dim delayCount As Integer
        Dim checkSum As String
        Dim i As Integer
        Dim i2 As Integer
        Dim ch As Char
        checkSum = calcCheckSum(command & pathAndFilename)
        ' The checksum covers only command and path. Example: Address "5", command "RN", path "X"
        ' gives SOH Z 05 STX RNX ETX 00FD EOT, since &H52 + &H4E + &H58 + 5 = &HFD.
        packet = Chr(1) & "Z" & convHex(Hex(Address), 2) & Chr(2) & command & pathAndFilename & Chr(3) & convHex(checkSum, 4) & Chr(4)
        totalRead = ""
        delayStr = ""
        endFound = False

        Select Case ConnectionType
            Case "CommPort"
                Call m_CommPort.Write(packet)
                Threading.Thread.Sleep(20 + addDelay)
                ' With the default Timeout of 1000, five empty reads bring the budget to 0 and the
                ' sixth to -200, which shows a message and throws to the caller.
                delayCount = Timeout
                Do
                    Try
                        m_CommPort.Read(1)
                    Catch ex As Exception
                    End Try

                    ' A zero here counts as no data, so a real zero byte from the device is
                    ' treated like silence and never stored.
                    buffRead = m_CommPort.InputStream(0)
                    If buffRead = 0 Then
                        Application.DoEvents()
                        delayCount = delayCount - 200
                        Threading.Thread.Sleep(10)
                        If delayCount < 0 Then
                            MsgBox("Timeout error")
                            Throw New Exception("Timeout error")
                        Else
                            Continue Do
                        End If
                    End If
                    ' Ends only on an EOT that follows the EndingFlag; an EOT before the flag just
                    ' closes a frame, and reading goes on.
                    If buffRead = 4 And endFound = True Then
                        totalRead = totalRead & Chr(buffRead)
                        Exit Do
                    Else
                        totalRead = totalRead & Chr(buffRead)
                        delayStr = delayStr & Chr(buffRead)
                        delayCount = Timeout
                        ' delayStr holds only the bytes since the last EOT, so EndingFlag must
                        ' arrive within a single frame to be found, while totalRead keeps
                        ' everything.
                        If delayStr.IndexOf(EndingFlag) > -1 Then
                            endFound = True
                        End If

                        If buffRead = 4 Then
                            delayStr = ""
                            Application.DoEvents()
                        End If
                    End If
                    delayCount = Timeout

                Loop
            Case "Modem"
            Case "Ethernet"
                Try
                    Buffer = System.Text.Encoding.Default.GetBytes(packet.ToCharArray())
                    myClient.GetStream.Write(Buffer, 0, Buffer.Length)
                    Threading.Thread.Sleep(200 + addDelay)
                    ' The reply is awaited for up to 60 polls of 50 ms (about 3 s); if nothing
                    ' comes, an empty string is returned without an error.
                    i = 60
                    Do While i > 0

                        If myClient.GetStream.DataAvailable = True Then
                            i = 0
                            Do While myClient.GetStream.DataAvailable = True
                                Array.Clear(InBuff, 0, InBuff.Length)
                                myClient.GetStream.Read(InBuff, 0, InBuff.Length)
                                ' There is no end marker check on TCP: after each chunk the code
                                ' waits 40 + addDelay ms, and if no more data is waiting by then,
                                ' the reply is treated as complete.
                                Threading.Thread.Sleep(40 + addDelay)
                                For i2 = 0 To InBuff.Length - 1
                                    If InBuff(i2) > 0 Then
                                        ' Chr maps each byte through the default code page,
                                        ' matching the encoding used to send.
                                        ch = Chr(InBuff(i2))
                                        totalRead = totalRead & ch
                                    End If
                                Next

                            Loop
                        Else
                            i = i - 1
                            Threading.Thread.Sleep(50)
                        End If

                    Loop
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
        End Select
        Return totalRead
    End Function

    'Read blocks by blocks
    Public Function readFileFromDevice_BlockByBlock(pathAndFilename As String, Optional command As String = "Rn", Optional EndingFlag As String = "WnFFFF") As String

        ' Requests a file block by block, numbered from 1. Each reply is kept as a separate entry
        ' in Collection, and the entries are joined at the end. The default command and flag
        ' differ only in letter case from those of readFileFromDevice.
        Dim blockNum As Long
        Dim Collection As ArrayList
        Dim MainCount As Integer
        Dim i As Integer
        Dim FinishedFlag As Boolean

        'Elements of original function
        Dim packet, totalRead As String
        Dim buffRead As Byte
        Dim endFound As Boolean
        Dim delayCount As Integer
        Dim checkSum As String
        Dim i2 As Integer
        Dim i3 As Integer
        Dim ch As Char

        blockNum = 1

        FinishedFlag = False
        Collection = New ArrayList

        totalRead = ""

        Do While FinishedFlag = False
            checkSum = calcCheckSum(command & pathAndFilename & " " & convHex(Hex(blockNum), 4))
            ' The block number goes after a space as four hex digits and is part of the checksum,
            ' so block 26 is sent as " 001A"; past FFFF it grows to five digits because convHex
            ' never truncates.
            packet = Chr(1) & "Z" & convHex(Hex(Address), 2) & Chr(2) & command & pathAndFilename & " " & convHex(Hex(blockNum), 4) & Chr(3) & convHex(checkSum, 4) & Chr(4)

            Select Case ConnectionType
                Case "CommPort"
                    ' Over serial a block ends at its EOT; if EndingFlag appeared anywhere in the
                    ' block before that EOT, the block is the last one. A timeout throws out of
                    ' the whole function, and the blocks already collected are lost.
                    endFound = False
                    Call m_CommPort.Write(packet)
                    ' Unlike readFileFromDevice, these pauses are fixed, with no extra delay
                    ' parameter.
                    Threading.Thread.Sleep(20)
                    delayCount = Timeout
                    Do
                        Try
                            m_CommPort.Read(1)
                        Catch ex As Exception
                        End Try

                        buffRead = m_CommPort.InputStream(0)
                        If buffRead = 0 Then
                            Application.DoEvents()
                            delayCount = delayCount - 200
                            Threading.Thread.Sleep(10)
                            If delayCount < 0 Then
                                MsgBox("Timeout error")
                                Throw New Exception("Timeout error")
                            Else
                                Continue Do
                            End If
                        End If
                        If buffRead = 4 And endFound = True Then
                            totalRead = totalRead & Chr(buffRead)
                            Collection.Add(totalRead)
                            FinishedFlag = True
                            Exit Do
                        Else
                            totalRead = totalRead & Chr(buffRead)
                            delayCount = Timeout
                            If totalRead.IndexOf(EndingFlag) > -1 Then
                                endFound = True
                            End If

                            If buffRead = 4 Then
                                Collection.Add(totalRead)
                                totalRead = ""
                                Exit Do
                            End If
                        End If
                        delayCount = Timeout

                    Loop

                Case "Modem"
                Case "Ethernet"
                    Try
                        Buffer = System.Text.Encoding.Default.GetBytes(packet.ToCharArray())
                        myClient.GetStream.Write(Buffer, 0, Buffer.Length)
                        Threading.Thread.Sleep(200)
                        ' Waits up to 100 polls of 50 ms for the first byte of each block. Running
                        ' out throws, and the Catch below turns that into a message box and an
                        ' empty result, so any earlier blocks are lost too.
                        i2 = 100
                        Do While i2 > 0

                            If myClient.GetStream.DataAvailable = True Then
                                i2 = 0
                                Do While myClient.GetStream.DataAvailable = True

                                    Array.Clear(InBuff, 0, InBuff.Length)
                                    myClient.GetStream.Read(InBuff, 0, InBuff.Length)
                                    Threading.Thread.Sleep(50)
                                    For i3 = 0 To InBuff.Length - 1
                                        If InBuff(i3) > 0 Then
                                            ch = Chr(InBuff(i3))
                                            totalRead = totalRead & ch
                                        End If
                                    Next

                                Loop
                            Else

                                i2 = i2 - 1
                                If i2 = 0 Then
                                    Throw New Exception("Timeout occured while reading data!")
                                End If
                                Threading.Thread.Sleep(50)

                            End If

                        Loop
                        ' Only the presence of EndingFlag in this block stops the requests; any
                        ' block without it leads to a request for the next number.
                        If totalRead.IndexOf(EndingFlag) > -1 Then FinishedFlag = True
                        Collection.Add(totalRead)
                        totalRead = ""
                    Catch ex As Exception
                        FinishedFlag = True
                        MsgBox(ex.Message)
                        Return ""
                    End Try
            End Select
            ' Lets the window handle its messages between block requests.
            Application.DoEvents()
            blockNum = blockNum + 1
        Loop
        ' The blocks are joined in the order they were received, so the result is the whole reply
        ' stream.
        totalRead = ""
        MainCount = Collection.Count
        For i = 0 To MainCount - 1
            totalRead = totalRead & Collection(i)
        Next
        Return totalRead

    End Function

    ''' <summary>
    ''' Sends a request the caller has already framed and returns the reply text.
    ''' </summary>
    Public Function readFromDevice(ByVal AskPacket As String, Optional ByVal delay As Integer = 200) As String
        Dim tStr As String
        tStr = ""
        Dim i As Integer
        Dim delayCount As Integer
        Dim buffRead As Char
        Dim i1 As Integer
        Dim i2 As Integer
        Dim ch As Char

        Buffer = System.Text.Encoding.Default.GetBytes(AskPacket.ToCharArray())

        ' Every byte 128 is replaced by 30 before sending; the byte-array overload sends its bytes
        ' unchanged.
        If Buffer.Contains(128) Then
            For i = 0 To Buffer.Length - 1
                If Buffer(i) = 128 Then
                    Buffer(i) = 30
                End If
            Next
        End If

        Select Case ConnectionType
            Case "CommPort"
                Call m_CommPort.Write(Buffer)
                Threading.Thread.Sleep(20 + delay)
                ' An empty read appears as Chr(0), which is what Nothing equals for a Char, so the
                ' second test catches it. Unlike the byte-array overload, a timeout here returns
                ' an empty string instead of throwing.
                delayCount = Timeout
                Do
                    Try
                        m_CommPort.Read(1)
                    Catch ex As Exception
                    End Try

                    buffRead = Chr(CInt(m_CommPort.InputStream(0)))
                    If buffRead = "" Or buffRead = Nothing Then
                        Application.DoEvents()
                        delayCount = delayCount - 200
                        Threading.Thread.Sleep(10)
                        If delayCount < 0 Then
                            MsgBox("Timeout error")
                            Return ""
                        Else
                            Continue Do
                        End If
                    End If
                    If buffRead = Chr(4) Then Exit Do
                    delayCount = Timeout
                    tStr = tStr & buffRead
                Loop
                ' After the loop buffRead still holds the EOT, so the returned text ends with
                ' Chr(4).
                tStr = tStr & buffRead
            Case "Modem"
            Case "Ethernet"
                Try
                    myClient.GetStream.Write(Buffer, 0, Buffer.Length)
                    Threading.Thread.Sleep(10 + delay)
                    Array.Clear(InBuff, 0, InBuff.Length - 1)
                    ' Waits up to 300 polls of about 10 ms each for the first data, handling
                    ' window messages meanwhile; if nothing arrives, the result is empty. Between
                    ' chunks it sleeps 10 + delay ms.
                    i2 = 300
                    Do While i2 > 0
                        If myClient.GetStream.DataAvailable = True Then
                            i2 = 0
                            Do While myClient.GetStream.DataAvailable = True
                                Array.Clear(InBuff, 0, InBuff.Length)
                                myClient.GetStream.Read(InBuff, 0, InBuff.Length)
                                Threading.Thread.Sleep(10 + delay)
                                For i1 = 0 To InBuff.Length - 1
                                    If InBuff(i1) > 0 Then
                                        ch = Chr(InBuff(i1))
                                        If ch <> Chr(0) Then tStr = tStr & ch
                                    End If
                                Next
                            Loop
                        Else
                            i2 = i2 - 1
                            Application.DoEvents()
                            Threading.Thread.Sleep(10)
                        End If
                    Loop
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
        End Select
        Return tStr
    End Function


    ''' <summary>
    ''' Sends raw bytes without the 128 replacement. A serial timeout shows a message and then
    ''' throws, and a TCP reply is awaited for only 20 polls of 50 ms (about 1 s).
    ''' </summary>
    Public Function readFromDevice(ByVal AskPacket() As Byte, Optional ByVal delay As Integer = 200) As String
        Dim tStr As String

        tStr = ""
        Dim buffRead As Char
        Dim delayCount As Integer
        Dim i As Integer
        Dim i1 As Integer
        Dim ch As Char

        Select Case ConnectionType
            Case "CommPort"
                Call m_CommPort.Write(AskPacket)
                Threading.Thread.Sleep(10 + delay)
                delayCount = Timeout

                Do
                    Try
                        m_CommPort.Read(1)
                    Catch ex As Exception
                    End Try
                    buffRead = Chr(CInt(m_CommPort.InputStream(0)))
                    If buffRead = "" Or buffRead = Nothing Then
                        delayCount = delayCount - 200
                        Threading.Thread.Sleep(10)
                        If delayCount < 0 Then
                            MsgBox("Timeout error")
                            Throw New Exception("Timeout error")
                        Else
                            Continue Do
                        End If
                    End If
                    If buffRead = Chr(4) Then Exit Do
                    delayCount = Timeout
                    tStr = tStr & buffRead
                Loop
                ' As in the string overload, the closing EOT is appended to the result.
                tStr = tStr & buffRead
            Case "Modem"
            Case "Ethernet"
                Try
                    Buffer = AskPacket
                    Array.Clear(InBuff, 0, InBuff.Length - 1)
                    myClient.GetStream.Write(Buffer, 0, Buffer.Length)
                    Threading.Thread.Sleep(10 + delay)

                    i = 20
                    Do While i > 0

                        If myClient.GetStream.DataAvailable = True Then
                            i = 0
                            Do While myClient.GetStream.DataAvailable = True
                                Array.Clear(InBuff, 0, InBuff.Length)
                                myClient.GetStream.Read(InBuff, 0, InBuff.Length)
                                Threading.Thread.Sleep(10 + delay)
                                For i1 = 0 To InBuff.Length - 1
                                    If InBuff(i1) > 0 Then
                                        ch = Chr(InBuff(i1))
                                        If ch <> Chr(0) Then
                                            tStr = tStr & ch
                                        End If
                                    End If
                                Next
                            Loop
                        Else
                            Threading.Thread.Sleep(50)
                            i = i - 1
                        End If

                    Loop
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
        End Select
        Return tStr
    End Function

    ''' <summary>
    ''' Takes the UTF-16 bytes of the text and combines each pair as low + high × 16. For characters
    ''' up to &amp;HFF the high byte is zero, so each entry is just the character code. Returns the
    ''' unpadded hex sum, or Nothing after a message box if anything throws.
    ''' </summary>
    Public Function calcCheckSum(x As String) As String
        Try
            Dim bByte() As Byte
            Dim bByteTmp() As Byte
            Dim i As Integer
            Dim i1 As Integer
            Dim CheckSum As Integer
            Dim pntr As Integer


            bByte = System.Text.Encoding.Unicode.GetBytes(x)
            ' The bound bByte.Length / 2 equals x.Length, so the array has one more element than
            ' characters; only the first x.Length entries are summed.
            ReDim bByteTmp((bByte.Length / 2))
            pntr = 0

            For i = 0 To bByte.Length - 1 Step 2
                bByteTmp(pntr) = bByte(i) + bByte(i + 1) * 16
                pntr = pntr + 1
            Next

            CheckSum = 0
            For i1 = 0 To x.Length - 1
                CheckSum = CheckSum + bByteTmp(i1)
            Next
            ' The sum gains 2 and 3, the codes of the STX and ETX bytes that frame the text. For
            ' "RN" that is &H52 + &H4E + 5 = &HA5, returned as "A5".
            CheckSum = CheckSum + 2 + 3
            Return Hex(CheckSum)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Left-pads with "0" up to dig characters but never shortens, so ("A5", 4) gives "00A5" and
    ''' ("12345", 4) comes back unchanged. A Nothing argument throws inside the Try and ends in a
    ''' message box and Nothing.
    ''' </summary>
    Public Function convHex(val As String, dig As Integer) As String

        Try
            Do While val.Length < dig
                val = "0" & val
            Loop
            Return val
        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing
        End Try

    End Function


End Class
