Public Class AboutBox1

    ''' <summary>
    ''' Hidden, not closed, so the version text that Form1_Load wrote is still there the next time
    ''' About / Help shows the window.
    ''' </summary>
    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        Hide()
    End Sub

End Class
