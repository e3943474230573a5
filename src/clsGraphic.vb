''' <summary>
''' Decodes image text stored in grph_Data into a Bitmap at a chosen zoom. The value of grph_Type
''' picks the pixel format: 1 is one bit per pixel, 2 is an 8-bit grey level, and 3 is an 8-bit
''' index into a colour table held by toolbar buttons. Each case first strips framing characters and
''' "W" command sequences out of the text, which leaves only hex pixel characters. It then paints
''' each source pixel as a zoom-sized block, reading pixels left to right and then top to bottom.
''' DecToBin expands one hex digit into the four bit characters that type 1 needs.
''' </summary>
<Serializable()> Public Class clsGraphic
    Public grph_FileNumber As Integer
    Public grph_Index As Integer
    ''' <summary>
    ''' Chooses the decoding branch in getBitmapFromString; only 1, 2 and 3 draw anything.
    ''' </summary>
    Public grph_Type As Integer
    ''' <summary>
    ''' grph_Width and grph_Height are the source size in pixels, before zoom.
    ''' </summary>
    Public grph_Width As Integer
    Public grph_Height As Integer
    Public grph_FileName As String
    ''' <summary>
    ''' Hex pixel text that may be interleaved with Chr(1) to Chr(4) framing and "W" command
    ''' sequences, which the decoder skips.
    ''' </summary>
    Public grph_Data As String
    Public Function getBitmapFromString(zoom As Integer, bkColor As Color, frColor As Color) As Bitmap
        Dim bitMapData As Bitmap = Nothing
        ' Type 4 and any unlisted type draw nothing, so the method returns Nothing for them.
        Select Case grph_Type
            Case 1
                Dim inFraming As Boolean = False
                Dim pixelData As String
                Dim commandCharsLeft As Integer = 0
                For i = 0 To grph_Data.Length - 1
                    ' Chr(1) or Chr(3) opens a skipped region. It is tested before the pixel step,
                    ' so the opener itself is dropped. The closer is also dropped because it is
                    ' tested only after the pixel step.
                    If grph_Data(i) = Chr(1) Or grph_Data(i) = Chr(3) Then
                        inFraming = True
                    End If
                    If grph_Data(i) = "W" Then
                        ' A "W" starts a nine-character skip: the W itself plus the eight
                        ' characters after it, because the counter is decremented on the W's own
                        ' pass.
                        commandCharsLeft = 9
                    End If
                    If commandCharsLeft = 0 Then
                        If inFraming = False Then
                            ' Each kept character is read as one hex digit. For example, "A" gives
                            ' 10, which DecToBin turns into "1010": four pixels, leftmost bit
                            ' first.
                            Dim m As Integer = CInt("&H" & grph_Data(i))
                            Dim glyph As String = DecToBin(m, 4)
                            pixelData &= glyph
                        End If
                    Else
                        commandCharsLeft -= 1
                    End If
                    If grph_Data(i) = Chr(2) Or grph_Data(i) = Chr(4) Then
                        inFraming = False
                    End If
                Next
                Dim bm As Bitmap = Nothing
                Try
                    ' The output is zoom times the source size, so a 16 by 8 image at zoom 3
                    ' becomes 48 by 24.
                    bm = New Bitmap(grph_Width * zoom, grph_Height * zoom)
                    Dim blockY, i As Integer
                    i = 0
                    Dim zoomCorrection As Int16 = 0
                    ' Above zoom 1, each block is drawn one pixel short in both directions, which
                    ' leaves an unpainted line on its right and bottom that looks like a grid. At
                    ' zoom 4, a 3 by 3 square is filled.
                    If zoom > 1 Then
                        zoomCorrection = 1
                    End If
                    ' Short data is padded with off pixels only at zoom 1. The loop is inclusive,
                    ' so 60 bits for an 8 by 8 image gain five zeros and reach 65.
                    If pixelData.Length < bm.Height * bm.Width And zoom = 1 Then
                        For cntr As Integer = pixelData.Length To bm.Height * bm.Width
                            pixelData &= "0"
                        Next
                    End If
                    ' i moves through the pixel string once per block, row by row.
                    For blockY = 0 To bm.Height - 1 Step zoom
                        For blockX = 0 To bm.Width - 1 Step zoom
                            If pixelData(i) = "1" Then
                                For Dy = 0 To (zoom - 1) - zoomCorrection
                                    For Dx = 0 To (zoom - 1) - zoomCorrection
                                        ' A failed SetPixel is swallowed, so only that point is
                                        ' skipped.
                                        Try
                                            bm.SetPixel(blockX + Dx, blockY + Dy, frColor)
                                        Catch ex As Exception

                                        End Try
                                    Next
                                Next
                            Else
                                For Dy = 0 To (zoom - 1) - zoomCorrection
                                    For Dx = 0 To (zoom - 1) - zoomCorrection
                                        Try
                                            bm.SetPixel(blockX + Dx, blockY + Dy, bkColor)
                                        Catch ex As Exception

                                        End Try
                                    Next
                                Next
                            End If
                            i += 1
                        Next
                    Next
                    bitMapData = bm
                Catch ex As Exception
                    ' Any other failure, such as running past the end of the pixel string, returns
                    ' the bitmap as far as it was drawn.
                    bitMapData = bm
                End Try
            Case 2
                ' The same stripping pass as type 1, but characters are kept as they are, at two
                ' hex characters per pixel.
                Dim inFraming As Boolean = False
                Dim pixelData As String
                Dim commandCharsLeft As Integer = 0
                For i = 0 To grph_Data.Length - 1
                    If grph_Data(i) = Chr(1) Or grph_Data(i) = Chr(3) Then
                        inFraming = True
                    End If
                    If grph_Data(i) = "W" Then
                        commandCharsLeft = 9
                    End If
                    If commandCharsLeft = 0 Then
                        If inFraming = False Then
                            pixelData &= grph_Data(i)
                        End If
                    Else
                        commandCharsLeft -= 1
                    End If
                    If grph_Data(i) = Chr(2) Or grph_Data(i) = Chr(4) Then
                        inFraming = False
                    End If
                Next
                Dim bm As Bitmap = Nothing
                Try
                    bm = New Bitmap(grph_Width * zoom, grph_Height * zoom)
                    Dim blockY, i As Integer
                    i = 0
                    Dim zoomCorrection As Int16 = 0
                    If zoom > 1 Then
                        zoomCorrection = 1
                    End If
                    ' Padding here counts two characters per pixel.
                    If pixelData.Length < bm.Height * bm.Width * 2 And zoom = 1 Then
                        For cntr As Integer = pixelData.Length To bm.Height * bm.Width * 2
                            pixelData &= "0"
                        Next
                    End If
                    For blockY = 0 To bm.Height - 1 Step zoom
                        For blockX = 0 To bm.Width - 1 Step zoom
                            For Dy = 0 To (zoom - 1) - zoomCorrection
                                For Dx = 0 To (zoom - 1) - zoomCorrection
                                    Dim m As Integer
                                    Dim C As Color
                                    Try
                                        ' Two hex characters give a level from 0 to 255, used for
                                        ' red, green and blue alike, so "80" yields grey 128.
                                        ' Every point in the block reuses the same i.
                                        m = CInt("&H" & pixelData(i) & pixelData(i + 1))
                                        C = Color.FromArgb(255, m, m, m)
                                        bm.SetPixel(blockX + Dx, blockY + Dy, C)
                                    Catch ex As Exception

                                    End Try
                                Next
                            Next
                            ' i moves two characters for each source pixel.
                            i += 2
                        Next
                    Next
                    bitMapData = bm
                Catch ex As Exception
                    bitMapData = bm
                End Try
            Case 3
                ' The same stripping pass as type 2; the two characters per pixel are a table
                ' index rather than a grey level.
                Dim inFraming As Boolean = False
                Dim pixelData As String
                Dim commandCharsLeft As Integer = 0
                For i = 0 To grph_Data.Length - 1
                    If grph_Data(i) = Chr(1) Or grph_Data(i) = Chr(3) Then
                        inFraming = True
                    End If
                    If grph_Data(i) = "W" Then
                        commandCharsLeft = 9
                    End If
                    If commandCharsLeft = 0 Then
                        If inFraming = False Then
                            pixelData &= grph_Data(i)
                        End If
                    Else
                        commandCharsLeft -= 1
                    End If
                    If grph_Data(i) = Chr(2) Or grph_Data(i) = Chr(4) Then
                        inFraming = False
                    End If
                Next
                Dim bm As Bitmap = Nothing
                Try
                    bm = New Bitmap(grph_Width * zoom, grph_Height * zoom)
                    Dim blockY, i As Integer
                    i = 0
                    Dim zoomCorrection As Int16 = 0
                    If zoom > 1 Then
                        zoomCorrection = 1
                    End If
                    If pixelData.Length < bm.Height * bm.Width * 2 And zoom = 1 Then
                        For cntr As Integer = pixelData.Length To bm.Height * bm.Width * 2
                            pixelData &= "0"
                        Next
                    End If
                    For blockY = 0 To bm.Height - 1 Step zoom
                        For blockX = 0 To bm.Width - 1 Step zoom
                            For Dy = 0 To (zoom - 1) - zoomCorrection
                                For Dx = 0 To (zoom - 1) - zoomCorrection
                                    Dim m As Integer
                                    Dim C As Color
                                    Try
                                        m = CInt("&H" & pixelData(i) & pixelData(i + 1))
                                        ' The byte indexes a shared array of toolbar buttons, and
                                        ' that button's background colour becomes the pixel
                                        ' colour. An index outside the array throws, and the point
                                        ' is left unpainted.
                                        Dim cLight As ToolStripButton = frmMBD.clrObjAr(m)
                                        C = cLight.BackColor
                                        bm.SetPixel(blockX + Dx, blockY + Dy, C)
                                    Catch ex As Exception

                                    End Try
                                Next
                            Next
                            i += 2
                        Next
                    Next
                    bitMapData = bm
                Catch ex As Exception
                    bitMapData = bm
                End Try
            Case 4

        End Select
        Return bitMapData
    End Function
    ''' <summary>
    ''' Builds a binary string with the most significant bit first. NoOfBits grows by 8 until the
    ''' value fits, so DecToBin(300, 4) gives 12 digits.
    ''' </summary>
    Function DecToBin(ByVal DeciValue As Long, Optional ByVal NoOfBits As Integer = 8) As String
        While DeciValue > Math.Pow(2, NoOfBits) - 1
            NoOfBits += 8
        End While
        Dim i As Integer
        Dim strBin As String = Nothing
        For i = 0 To NoOfBits - 1
            ' Each step isolates bit i, divides it back down to 0 or 1, and prepends it, so lower
            ' bits end up on the right.
            strBin = ((DeciValue And CLng(Math.Pow(2, i))) / Math.Pow(2, i)) & strBin
        Next
        Return strBin
    End Function
End Class
