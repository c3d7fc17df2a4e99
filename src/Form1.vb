Public Class Form1

    '*********  CLOSING THE MAIN WINDOW ENDS THE PROGRAM (welcome is only hidden) *********
    Private Sub Form1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Application.Exit()
    End Sub
End Class
