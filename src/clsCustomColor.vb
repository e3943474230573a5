''' <summary>
''' Holds a named opaque color, built either directly or by parsing text such as Sky,R135G206B235.
''' The name is the text before the first comma, and each channel is the three characters after R, G
''' and B. A parse failure shows a message and then rethrows.
''' </summary>
Public Class clsCustomColor
    Private customColorName As String
    Private customColor As Color

    Sub New(ByVal clrName As String, ByVal clr As Color)
        customColorName = clrName
        customColor = clr
    End Sub

    Sub New(ByVal attrib As String)
        Try
            ' The name is cut off first so its letters cannot match the R, G and B searches. Each
            ' channel needs three digits, e.g. R007.
            customColorName = attrib.Substring(0, attrib.IndexOf(","))
            attrib = attrib.Remove(0, attrib.IndexOf(","))
            Dim R, G, B As Short
            R = CInt(attrib.Substring(attrib.IndexOf("R") + 1, 3))
            G = CInt(attrib.Substring(attrib.IndexOf("G") + 1, 3))
            B = CInt(attrib.Substring(attrib.IndexOf("B") + 1, 3))
            customColor = Color.FromArgb(255, R, G, B)
        Catch ex As Exception
            MsgBox("ERROR", MsgBoxStyle.Critical)
            Throw
        End Try
    End Sub

    Public Function getCustomColorName() As String
        Try
            Return customColorName
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Function getCustomColor() As Color
        Return customColor
    End Function
End Class
