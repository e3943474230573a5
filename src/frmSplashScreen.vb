''' <summary>
''' Splash at start, and the About dialog, where frmMain makes PictureBoxClose visible.
''' </summary>
Public NotInheritable Class frmSplashScreen

    Private Sub PictureBoxClose_Click(sender As Object, e As EventArgs) Handles PictureBoxClose.Click
        Me.Close()
    End Sub

End Class
