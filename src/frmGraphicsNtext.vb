''' <summary>
''' Windows form class with a Load event handler that runs no code.
''' </summary>
Public Class frmGraphicsNtext
    Private Sub frmGraphicsNtext_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
