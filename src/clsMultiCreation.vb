''' <summary>
''' Declares a class with no members.
''' </summary>
Public Class clsMultiCreation

End Class
