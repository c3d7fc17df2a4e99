''' <summary>
''' Its Finish button shows the main window, then closes this wizard window.
''' </summary>
Public Class wizard

    '*********  FINISH BUTTON  *********
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Form1.Show()
        Me.Close()
    End Sub
End Class
