''' <summary>
''' Turns the public fields into command strings for writing, reading, querying and setting files
''' and variables. Callers set FileType, MemoryType, FileNumber, DataField, filePath or VariableID
''' first, then call a builder, which reads those fields at call time and returns the text without
''' sending it. Numbers become Hex text zero-padded by convHex. Bad field values raise a message box
''' rather than an exception, leaving an empty list or Nothing as the result.
''' </summary>
Public Class clsCommand
    Public FileType As Char
    Public MemoryType As Char
    Public FileNumber As Int16
    Private BlockNumber As Int32
    Public DataField As String
    Public filePath As String
    Public VariableID As String

    ''' <summary>
    ''' Each command is W, file type, memory type, the file number as two hex digits, the block
    ''' number as four, then the data. Up to 200 characters make one block numbered 0000. Longer
    ''' text splits into 200-character blocks numbered from 0001, and the remainder is tagged FFFF,
    ''' which is Hex(65535).
    ''' </summary>
    Public Function cmdWrite() As ArrayList
        Dim cmdArrayList As ArrayList
        Dim fullBlocks As Double
        Dim blockText As String
        Try
            cmdArrayList = New ArrayList()
            cmdArrayList.Clear()
            Dim lengthCount As Integer
            If FileType = "T" Or FileType = "G" Then
                If MemoryType = "C" Or MemoryType = "V" Then
                    If FileNumber >= 1 And FileNumber <= 255 Then
                        lengthCount = DataField.Length
                        ' Counts the full blocks before the tail: 450 characters give
                        ' Floor(449/200) = 2, so blocks 0001 and 0002 take 400 characters and FFFF
                        ' takes 50. The minus one stops an exact multiple from leaving an empty
                        ' tail: 400 characters give 1 and a 200-character tail.
                        fullBlocks = CDbl(Decimal.Floor((lengthCount - 1) / 200))
                        ' An empty DataField gives Floor(-1/200) = -1, which is clamped here, so
                        ' one 0000 command with no data results.
                        If fullBlocks <= 0 Then
                            fullBlocks = 0
                            BlockNumber = CInt(fullBlocks)
                            cmdArrayList.Add("W" & FileType & MemoryType & convHex(Hex(FileNumber), 2) & convHex(Hex(BlockNumber), 4) & DataField)
                        ElseIf fullBlocks > 0 Then
                            BlockNumber = 0
                            While BlockNumber <= fullBlocks - 1
                                blockText = DataField.Substring(200 * BlockNumber, 200)
                                cmdArrayList.Add("W" & FileType & MemoryType & convHex(Hex(FileNumber), 2) & convHex(Hex(BlockNumber + 1), 4) & blockText)
                                BlockNumber += 1
                            End While
                            blockText = DataField.Substring(200 * fullBlocks)
                            cmdArrayList.Add("W" & FileType & MemoryType & convHex(Hex(FileNumber), 2) & Hex(65535) & blockText)
                        Else
                            MsgBox("Negative Message Number!", MsgBoxStyle.Critical, "Error Code:C0001x0")
                        End If
                    Else
                        MsgBox("Wrong File Number!", MsgBoxStyle.Critical, "Error Code:C0002x0")
                    End If
                Else
                    MsgBox("Wrong Memory Type!", MsgBoxStyle.Critical, "Error Code:C0007x0")
                End If
            ElseIf FileType = "N" Then
                ' The N type skips the memory and file-number checks and addresses by filePath
                ' plus a space. It splits at 400: 900 characters give blocks 0001 and 0002 and a
                ' 100-character FFFF tail.
                lengthCount = DataField.Length
                fullBlocks = CDbl(Decimal.Floor((lengthCount - 1) / 400))
                If fullBlocks <= 0 Then
                    fullBlocks = 0
                    BlockNumber = CInt(fullBlocks)
                    cmdArrayList.Add("W" & FileType & filePath & " " & convHex(Hex(BlockNumber), 4) & DataField)
                ElseIf fullBlocks > 0 Then
                    BlockNumber = 0
                    While BlockNumber <= fullBlocks - 1
                        blockText = DataField.Substring(400 * BlockNumber, 400)
                        cmdArrayList.Add("W" & FileType & filePath & " " & convHex(Hex(BlockNumber + 1), 4) & blockText)
                        BlockNumber += 1
                    End While
                    blockText = DataField.Substring(400 * fullBlocks)
                    cmdArrayList.Add("W" & FileType & filePath & " " & Hex(65535) & blockText)
                End If
            Else
                MsgBox("Wrong File Type!", MsgBoxStyle.Critical, "Error Code:C0008x0")
            End If
            ' Validation failures return the empty list; only an exception returns Nothing, after
            ' its message is shown.
            Return cmdArrayList
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' The command is R, file type, memory type and messNo as two hex digits, e.g. RTC14 for messNo
    ''' 20. FileNumber is range-checked but not included. All 255 forms are built and one is picked
    ''' by index.
    ''' </summary>
    Public Function cmdRead(ByVal messNo As Integer) As String
        Try
            Dim CMDstr As String
            Dim recNo As Integer
            Dim cmdRListString As ArrayList
            cmdRListString = New ArrayList()
            cmdRListString.Clear()
            If FileType = "T" Or FileType = "G" Then
                If MemoryType = "C" Or MemoryType = "V" Then
                    If FileNumber >= 1 And FileNumber <= 255 Then
                        For recNo = 1 To 255
                            cmdRListString.Add("R" & FileType & MemoryType & convHex(Hex(recNo), 2))
                        Next
                    Else
                        MsgBox("Negative File Number!", MsgBoxStyle.Critical, "Error Code:C0009x0")
                    End If
                Else
                    MsgBox("Wrong Memory Type!", MsgBoxStyle.Critical, "Error Code:C0007x1")
                End If
            Else
                MsgBox("Wrong File Type!", MsgBoxStyle.Critical, "Error Code:C0008x1")
            End If
            ' Item throws when the list is empty or messNo is outside 1-255; the Catch shows the
            ' message and the function returns Nothing.
            CMDstr = cmdRListString.Item(messNo - 1)
            cmdRead = CMDstr
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' VariableID picks the query. whatFile is a file number for S, s and G, and a selector for %
    ''' (1 or 2) and D (0 or 1). Any other selector returns Nothing.
    ''' </summary>
    Public Function cmdGet(ByVal whatFile As Integer) As String
        Try
            Dim CMDstr As String
            If VariableID = "A" Then
                CMDstr = "G" & VariableID
            ElseIf VariableID = "S" Or VariableID = "s" Then
                If MemoryType = "C" Or MemoryType = "V" Then
                    If whatFile >= 1 And whatFile <= 255 Then
                        CMDstr = "G" & VariableID & MemoryType & convHex(Hex(whatFile), 2)
                    Else
                        MsgBox("Negative File Number!", MsgBoxStyle.Critical, "Error Code:C0009x1")
                    End If
                Else
                    MsgBox("Wrong Memory Type!", MsgBoxStyle.Critical, "Error Code:C0007x2")
                End If
            ElseIf VariableID = "C" Then
                CMDstr = "F" & VariableID
            ElseIf VariableID = "G" Then
                ' This branch does no checks. convHex pads but never truncates, so whatFile 300
                ' gives three digits, 12C.
                CMDstr = "G" & VariableID & MemoryType & convHex(Hex(whatFile), 2)
            ElseIf VariableID = "%" Then
                Select Case whatFile
                    Case 1
                        CMDstr = "F" & VariableID
                    Case 2
                        CMDstr = "F" & VariableID & "S"
                End Select
            ElseIf VariableID = "D" Then
                Select Case whatFile
                    Case 0 : CMDstr = "GDT"
                    Case 1 : CMDstr = "GDD"
                End Select
            ElseIf VariableID = "W" Then
                CMDstr = "F5"
            Else
                MsgBox("Wrong Viariable ID!", MsgBoxStyle.Critical, "Error Code:C0010x0")
            End If
            cmdGet = CMDstr
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' VariableID and setStatus pick the form, and the meaning of actPriority, actTime and actCRC
    ''' depends on the branch. Unmatched combinations return Nothing.
    ''' </summary>
    Public Function cmdSet(ByVal setStatus As Integer, ByVal actPriority As Int16, ByVal actTime As Integer, ByVal actCRC As Integer) As String
        Try
            Dim CMDstr As String
            If VariableID = "%" Then
                If setStatus = 0 Or setStatus = 1 Then
                    ' setStatus is written twice in decimal: FileNumber 10 with status 1 gives
                    ' E%0A,11.
                    CMDstr = "E" & VariableID & convHex(Hex(FileNumber), 2) & "," & setStatus & setStatus
                ElseIf setStatus = 2 Then
                    ' Priority 3 and time 30 give E%S03,1E,64, where ,64 is fixed text.
                    CMDstr = "E" & VariableID & "S" & convHex(Hex(actPriority), 2) & "," & convHex(Hex(actTime), 2) & ",64"
                ElseIf setStatus = 3 Then
                    CMDstr = "ES3"
                ElseIf setStatus = 4 Then
                    CMDstr = "E5" & convHex(Hex(actTime), 4)
                ElseIf setStatus = 5 Then
                    CMDstr = "E," & actPriority
                End If
            ElseIf VariableID = "D" Then
                Select Case setStatus
                    Case 0
                        ' These values skip Hex, so their decimal digits are padded: priority 7,
                        ' time 12 and CRC 5 give SDT071205.
                        CMDstr = "S" & VariableID & "T" & convHex(actPriority, 2) & convHex(actTime, 2) & convHex(actCRC, 2)
                    Case 1
                        CMDstr = "S" & VariableID & "D" & convHex(actPriority, 2) & convHex(actTime, 2) & convHex(actCRC, 4) & FileNumber
                End Select
            ElseIf VariableID = "G" Then
                ' FileNumber fills both two-digit fields, followed by setStatus, actTime and
                ' actCRC in hex; nothing is validated.
                CMDstr = "S" & VariableID & MemoryType & convHex(Hex(FileNumber), 2) & convHex(Hex(FileNumber), 2) & convHex(Hex(setStatus), 2) & convHex(Hex(actTime), 4) & convHex(Hex(actCRC), 4)
            Else
                If MemoryType = "C" Or MemoryType = "V" Then
                    If FileNumber >= 1 And FileNumber <= 255 Then
                        If VariableID = "A" And setStatus = 0 Then
                            ' Time comes before priority: FileNumber 1, time 256 and priority 2
                            ' with memory C give SAC01010002.
                            CMDstr = "S" & VariableID & MemoryType & convHex(Hex(FileNumber), 2) & convHex(Hex(actTime), 4) & convHex(Hex(actPriority), 2)
                        ElseIf (VariableID = "S" Or VariableID = "s") And setStatus >= 6 And setStatus <= 8 Then
                            ' A status of 6 to 8 goes in as one decimal digit, e.g. SsV0A7.
                            CMDstr = "S" & VariableID & MemoryType & convHex(Hex(FileNumber), 2) & setStatus
                        Else
                            MsgBox("Wrong Variable ID or Status!", MsgBoxStyle.Critical, "Error Code:C0011x0")
                        End If
                    Else
                        MsgBox("Negative File Number!", MsgBoxStyle.Critical, "Error Code:C0009x2")
                    End If
                Else
                    MsgBox("Wrong Memory Type!", MsgBoxStyle.Critical, "Error Code:C0007x3")
                End If
            End If
            cmdSet = CMDstr
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Left-pads with zeros to dig characters and returns longer text unchanged. Numeric arguments
    ''' arrive as decimal text, as in the D branch of cmdSet.
    ''' </summary>
    Public Function convHex(ByVal val As String, dig As Integer) As String
        Try
            While val.Length < dig
                val = "0" & val
            End While
            convHex = val
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

End Class
