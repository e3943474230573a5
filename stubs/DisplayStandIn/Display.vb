''' <summary>
''' Stand-in for the LED display, a device that is not rebuilt. It answers the frames that
''' MoniTicker sends (SOH "Z" address STX command [ETX checksum] EOT), as the program parses them,
''' holds what they set and prints it. It answers queries only, never a set command.
''' </summary>
Public Class Display
    ''' <summary>A scenario or a graphic file: its state, its data and whether the last block came.</summary>
    Public Class StoredFile
        Public State As Integer
        Public Data As String = ""
        Public Complete As Boolean
        Public Properties As String = ""
    End Class

    Public ReadOnly Scenarios As New Dictionary(Of String, StoredFile)
    Public ReadOnly Graphics As New Dictionary(Of String, StoredFile)
    Public ActiveScenario As String = ""
    ''' <summary>Size reported to FC, in units of 8 pixels.</summary>
    Public WidthUnits As Integer = 12
    Public HeightUnits As Integer = 4
    Public Level As Integer = 8
    Public Mode As String = "00"
    Public MinLevel As Integer = 1
    Public MaxLevel As Integer = 16
    Public Saved As Boolean
    Public TimeSet As String = ""
    Public DateSet As String = ""
    Private framesReceived As Integer
    Public Log As Action(Of String) = AddressOf Console.WriteLine

    ''' <summary>
    ''' Takes one frame (up to its EOT) and returns the reply frame, or Nothing for a set command.
    ''' </summary>
    Public Function Handle(frame As String) As String
        SyncLock Me
            Dim start As Integer = frame.IndexOf(Chr(2)) + 1
            Dim stopAt As Integer = frame.IndexOfAny({Chr(3), Chr(4)}, start)
            If start = 0 Then Return Nothing
            If stopAt < 0 Then stopAt = frame.Length
            Return Command(frame.Substring(start, stopAt - start))
        End SyncLock
    End Function

    Private Function Command(cmd As String) As String
        framesReceived += 1
        Dim m As Match
        If cmd = "FC" Then
            Return Reply("EC" & Hex2(WidthUnits) & "," & Hex2(HeightUnits))
        ElseIf cmd = "SP" Then
            framesReceived = 0
        ElseIf cmd = "GP" Then
            Return Reply("SP" & Hex(framesReceived).PadLeft(4, "0"c))
        ElseIf Regex.IsMatch(cmd, "^(SSC|SsC)[0-9A-F]{2}[678]$") Then
            Dim files = If(cmd(1) = "S"c, Scenarios, Graphics)
            Dim nn As String = cmd.Substring(3, 2)
            Dim kind As String = If(cmd(1) = "S"c, "scenario", "graphic")
            If (cmd(1) = "S"c AndAlso cmd(5) = "6"c) OrElse (cmd(1) = "s"c AndAlso cmd(5) = "7"c) Then
                files(nn) = New StoredFile With {.State = 2}
                Log(kind & " " & nn & " MODIFYING (2)")
            ElseIf files.ContainsKey(nn) Then
                files(nn).State = If(files(nn).Complete, 4, 1)
                Log(kind & " " & nn & If(files(nn).Complete, " VALID (4) ", " INVALID (1) ") & files(nn).Properties & ": " & files(nn).Data)
            End If
        ElseIf Regex.IsMatch(cmd, "^(GSC|GsC)[0-9A-F]{2}$") Then
            Dim files = If(cmd(1) = "S"c, Scenarios, Graphics)
            Dim nn As String = cmd.Substring(3, 2)
            Return Reply("S" & cmd.Substring(1, 2) & nn & If(files.ContainsKey(nn), files(nn).State, 0))
        ElseIf Regex.IsMatch(cmd, "^SAC[0-9A-F]{2}") Then
            ActiveScenario = cmd.Substring(3, 2)
            Log("scenario " & ActiveScenario & " active")
        ElseIf Regex.IsMatch(cmd, "^W[TG]C[0-9A-F]{6}") Then
            Dim file As StoredFile = Nothing
            If (If(cmd(1) = "T"c, Scenarios, Graphics)).TryGetValue(cmd.Substring(3, 2), file) AndAlso file.State = 2 Then
                Dim block As String = cmd.Substring(5, 4)
                file.Data &= cmd.Substring(9)
                file.Complete = (block = "0000" OrElse block = "FFFF")
            End If
        ElseIf Regex.IsMatch(cmd, "^SGC[0-9A-F]{14}$") Then
            Dim file As StoredFile = Nothing
            If Graphics.TryGetValue(cmd.Substring(3, 2), file) Then
                file.Properties = "type " & cmd.Substring(7, 2) & ", width " & Convert.ToInt32(cmd.Substring(9, 4), 16) & ", height " & Convert.ToInt32(cmd.Substring(13, 4), 16)
            End If
        ElseIf cmd = "F%" Then
            Return Reply("E%" & Hex2(Level) & "," & Mode)
        ElseIf cmd = "F%L" Then
            Return Reply("E%L" & Hex2(MinLevel) & "," & Hex2(MaxLevel))
        ElseIf Regex.IsMatch(cmd, "^E%L[0-9A-F]{2},[0-9A-F]{2}$") Then
            MinLevel = Convert.ToInt32(cmd.Substring(3, 2), 16)
            MaxLevel = Convert.ToInt32(cmd.Substring(6, 2), 16)
            Saved = False
            Log("automatic limits " & cmd.Substring(3, 2) & "/" & cmd.Substring(6, 2))
        ElseIf Regex.IsMatch(cmd, "^E%[0-9A-F]{2},[0-9]{2}$") Then
            Level = Convert.ToInt32(cmd.Substring(2, 2), 16)
            Mode = cmd.Substring(5, 2)
            Saved = False
            Log("brightness level " & cmd.Substring(2, 2) & ", mode " & Mode & If(Mode = "22", " (automatic)", " (manual)"))
        ElseIf cmd = "ES3" Then
            Saved = True
            Log("brightness saved: level " & Hex2(Level) & ", mode " & Mode & ", limits " & Hex2(MinLevel) & "/" & Hex2(MaxLevel))
        ElseIf Regex.IsMatch(cmd, "^SDT\d{6}$") Then
            TimeSet = cmd.Substring(3, 2) & ":" & cmd.Substring(5, 2) & ":" & cmd.Substring(7, 2)
            Log("time " & TimeSet)
        ElseIf Regex.IsMatch(cmd, "^SDD\d{9}$") Then
            DateSet = cmd.Substring(3, 2) & "/" & cmd.Substring(5, 2) & "/" & cmd.Substring(7, 4) & " weekday " & cmd.Substring(11, 1)
            Log("date " & DateSet)
        Else
            Log("not understood: " & cmd)
        End If
        Return Nothing
    End Function

    Private Shared Function Hex2(value As Integer) As String
        Return Hex(value).PadLeft(2, "0"c)
    End Function

    ''' <summary>Frames a reply: SOH Z 00 STX text ETX checksum EOT; the checksum is the sum of the codes plus 5.</summary>
    Private Shared Function Reply(text As String) As String
        Dim sum As Integer = 5
        For Each c As Char In text
            sum += AscW(c)
        Next
        Return Chr(1) & "Z00" & Chr(2) & text & Chr(3) & Hex(sum).PadLeft(4, "0"c) & Chr(4)
    End Function

    ''' <summary>
    ''' Answers the frames that arrive on one stream until it closes.
    ''' </summary>
    Public Sub Serve(stream As Stream)
        Dim pending As New List(Of Byte)
        Dim buffer(4095) As Byte
        Try
            Do
                Dim count As Integer = stream.Read(buffer, 0, buffer.Length)
                If count <= 0 Then Exit Do
                For i As Integer = 0 To count - 1
                    pending.Add(buffer(i))
                    If buffer(i) = 4 Then
                        Dim answer As String = Handle(Encoding.UTF8.GetString(pending.ToArray()))
                        pending.Clear()
                        If answer IsNot Nothing Then
                            Dim bytes As Byte() = Encoding.ASCII.GetBytes(answer)
                            stream.Write(bytes, 0, bytes.Length)
                            stream.Flush()
                        End If
                    End If
                Next
            Loop
        Catch ex As IOException
        End Try
    End Sub

    ''' <summary>
    ''' Listens on 127.0.0.1 at port (0 picks a free one) and serves each connection on its own thread.
    ''' </summary>
    Public Function Listen(port As Integer) As TcpListener
        Dim listener As New TcpListener(Net.IPAddress.Loopback, port)
        listener.Start()
        Background(Sub()
                       Do
                           Dim client As TcpClient = listener.AcceptTcpClient()
                           Background(Sub()
                                          Using client
                                              Serve(client.GetStream())
                                          End Using
                                      End Sub)
                       Loop
                   End Sub)
        Return listener
    End Function

    Public Shared Sub Background(work As Threading.ThreadStart)
        Dim thread As New Threading.Thread(work)
        thread.IsBackground = True
        thread.Start()
    End Sub
End Class
