''' <summary>
''' Builds sign command frames: SOH, type code, address as two hex digits, STX, command text, ETX,
''' checksum as four hex digits, EOT. Each call makes a new clsCommand, so no command state carries
''' over from one frame to the next.
''' </summary>
Public Class clsPacket
    Private CommandData As clsCommand
    Private SOH As Char = Chr(1)
    Private STX As Char = Chr(2)
    Private ETX As Char = Chr(3)
    Private EOT As Char = Chr(4)
    Private TypeCode As Char = "Z"
    Private AddressField As Short
    Private Checksum As String 'Checksum value to Calculate

    ''' <summary>
    ''' cmdWrite can return several command strings. Each one gets its own full frame and checksum,
    ''' and the frames are joined in list order. On any error a message box is shown and Nothing is
    ''' returned.
    ''' </summary>
    Public Function FrameCreationW(ByVal AddressFld As Short, ByVal typeCd As Char, ByVal dataField As String, ByVal messageNo As Integer, ByVal fileType As Char, ByVal memType As Char, Optional ByVal path As String = "") As String
        'Returns a Frame created from a message retrieved from the Frame DB
        'And plugs in the data Field, then calculates the Checksum

        Try
            CommandData = New clsCommand
            TypeCode = typeCd
            AddressField = AddressFld
            Dim str As String = ""
            Dim cnt As Integer

            CommandData.DataField = dataField
            CommandData.FileNumber = messageNo
            CommandData.FileType = fileType
            CommandData.MemoryType = memType
            CommandData.filePath = path


            Dim CommandPacket As ArrayList = CommandData.cmdWrite

            For cnt = 0 To CommandPacket.Count - 1
                ' The checksum covers only the command text, not the type code or the address.
                Checksum = calcCheckSum(CommandPacket(cnt))
                str = str & SOH & TypeCode & CommandData.convHex(Hex(AddressFld), 2) & STX & CommandPacket(cnt) & ETX & CommandData.convHex(Checksum, 4) & EOT
            Next
            Return str
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error Code:C0019x0")
        End Try
    End Function

    Public Function FrameCreationR(ByVal AddressFld As Short, ByVal typeCd As Char, ByVal messageNo As Integer, ByVal fileType As Char, ByVal memType As Char) As String
        'Returns a Frame created form a message retrieved from the Frame DB
        'And plugs in the data Field, then calculates the Checksum

        Try
            CommandData = New clsCommand
            TypeCode = typeCd
            AddressField = AddressFld

            CommandData.FileNumber = messageNo
            CommandData.FileType = fileType
            CommandData.MemoryType = memType

            ' cmdRead is called once for the checksum and again for the frame, so both calls must
            ' return the same text or the checksum will not match.
            Checksum = calcCheckSum(CommandData.cmdRead(messageNo))
            Return SOH & TypeCode & CommandData.convHex(Hex(AddressFld), 2) & STX & CommandData.cmdRead(messageNo) & ETX & CommandData.convHex(Checksum, 4) & EOT
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error Code:C0020x0")
        End Try
    End Function

    Public Function FrameCreationS(ByVal AddressFld As Short, ByVal typeCd As Char, ByVal messageNo As Integer, ByVal memType As Char, ByVal varID As String, ByVal actPriority As Short, ByVal actTime As Integer, ByVal actCRC As Integer, Optional ByVal setStatus As Integer = 0) As String
        'Returns a Frame Created From a message retrieved from the Frame DB
        'And plugs in the variable ID to replace the message contents
        'then calculates the Checksum

        Try
            CommandData = New clsCommand
            TypeCode = typeCd
            AddressField = AddressFld
            CommandData.FileNumber = messageNo
            CommandData.MemoryType = memType

            CommandData.VariableID = varID

            ' The same rule applies to cmdSet: the frame carries the text of a second call made
            ' with the same arguments.
            Checksum = calcCheckSum(CommandData.cmdSet(setStatus, actPriority, actTime, actCRC))
            Return SOH & TypeCode & CommandData.convHex(Hex(AddressFld), 2) & STX & CommandData.cmdSet(setStatus, actPriority, actTime, actCRC) & ETX & CommandData.convHex(Checksum, 4) & EOT
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error Code:C0021x0")
        End Try
    End Function

    Public Function FrameCreationG(ByVal AddressFld As Short, ByVal typeCd As Char, ByVal memType As Char, ByVal varID As String, Optional ByVal messageNo As Integer = 0) As String
        'Returns a Frame Created From a message retrieved from the Frame DB
        'And plugs in the variable ID to replace the message contents
        'then calculates the Checksum

        Try
            CommandData = New clsCommand
            TypeCode = typeCd
            AddressField = AddressFld
            CommandData.FileNumber = messageNo
            CommandData.MemoryType = memType

            CommandData.VariableID = varID

            ' The same rule applies to cmdGet: the checksum and the frame come from two separate
            ' calls.
            Checksum = calcCheckSum(CommandData.cmdGet(messageNo))
            Return SOH & TypeCode & CommandData.convHex(Hex(AddressFld), 2) & STX & CommandData.cmdGet(messageNo) & ETX & CommandData.convHex(Checksum, 4) & EOT
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error Code:C0022x0")
        End Try
    End Function

    ''' <summary>
    ''' Returns the sum of the command's character codes plus 5, in hex with no padding. Example:
    ''' "AB" gives 65 + 66 + 5 = 136, returned as "88". On error a message box is shown and Nothing
    ''' is returned.
    ''' </summary>
    Private Function calcCheckSum(ByVal x As String) As String
        'Does a Binary Addition on all the ASCII characters converted to Hex
        'Does not include SOH, STX, ETX, EOT and CheckSum.
        'Each is replaced by their HEX counterparts then added separately to the
        'addition of all the other values

        Dim Total As Integer

        Try
            ' UTF-16 little-endian gives two bytes per character, low byte first. byts gets one
            ' value per character, with one spare slot at the end.
            Dim b() As Byte = System.Text.Encoding.Unicode.GetBytes(x)
            Dim byts(b.Length / 2) As Byte
            Dim j As Integer
            Dim i As Integer

            j = 0
            For i = 0 To b.Length - 1 Step 2
                ' Any character whose low byte is 0xAC is counted as 0x1E.
                If b(i) = &HAC Then '0xAC = 172
                    b(i) = &H1E
                    b(i + 1) = &H0
                End If
                ' For ASCII the high byte is zero, so this value is just the character code.
                byts(j) = b(i) + (b(i + 1) * 16)
                j = j + 1
            Next

            Total = 0

            For i = 0 To x.Length - 1
                Total = Total + byts(i)
            Next
            Total = Total + AscW(STX) + AscW(ETX)

            Return Hex(Total)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error Code:C0023x0")
        End Try
    End Function
End Class
