''' <summary>
''' Holds the colour buttons whose BackColor clsGraphic.getBitmapFromString uses for type 3 pixels.
''' </summary>
Public Class frmMBD
    Inherits Form

    Public clrObjAr() As ToolStripButton
End Class
