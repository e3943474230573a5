''' <summary>
''' Holds one message's display settings. The defaults are a single line of placeholder text in the
''' big font with a duration of 5 and forced scroll. The two four-element arrays hold per-line font
''' and scroll settings.
''' </summary>
<Serializable()> Public Class clsMessage
    Public cls_Display As Boolean = True
    Public cls_Type As String = "Single Line Text"
    Public cls_Description As String = "Add text here"
    Public cls_Font As String = "Big"
    Public cls_4LFont() As String = {"Small", "Small", "Small", "Small"}
    Public cls_Duration As Integer = 5
    Public cls_forceScroll As Boolean = True
    Public cls_4LforceScroll() As Boolean = {False, False, False, False}

End Class
