''' <summary>
''' Bundles messages, 20 background images and 20 label texts into one serializable object. The set
''' methods copy values out of live controls. The get methods build new PictureBox and Label
''' instances from the stored values.
''' </summary>
<Serializable()>
Public Class clsSerializeObjects
    ''' <summary>
    ''' The array is sized for 89 entries, but setMessages replaces the whole array, so the stored
    ''' length is whatever the caller passed.
    ''' </summary>
    Public msgCollection(88) As clsMessage
    Public imageArray(19) As Bitmap
    Public lblArray(19) As String

    Public Sub setMessages(msgs() As clsMessage)
        msgCollection = msgs
    End Sub

    Public Sub setGraphics(pctrbxArray() As PictureBox)
        ' With On Error Resume Next, a short array or a Nothing entry leaves that slot unchanged
        ' and the loop continues.
        On Error Resume Next
        For i = 0 To 19
            imageArray(i) = pctrbxArray(i).BackgroundImage
        Next
    End Sub

    Public Sub setLabels(labelArray() As Label)
        On Error Resume Next
        For i = 0 To 19
            lblArray(i) = labelArray(i).Text
        Next
    End Sub

    Public Function getMessages()
        Return msgCollection

    End Function

    ''' <summary>
    ''' Always returns 20 new PictureBox instances that carry only the stored image; their other
    ''' properties keep their defaults.
    ''' </summary>
    Public Function getGraphics()
        Dim retPCTBX(19) As PictureBox
        For i = 0 To 19
            Dim pctBx As New PictureBox
            pctBx.BackgroundImage = imageArray(i)
            retPCTBX(i) = pctBx
        Next
        Return retPCTBX
    End Function

    Public Function getLabels()
        Dim retLbl(19) As Label
        For i = 0 To 19
            Dim lbl As New Label
            lbl.Text = lblArray(i)
            retLbl(i) = lbl
        Next
        Return retLbl
    End Function

End Class
