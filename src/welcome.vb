Imports System.IO

''' <summary>
''' Shows a start-up screen that picks a trial or licensed path from the lines of
''' Settings\licence.txt in the program folder. On load, a line containing "LICENCED VERSION" leaves
''' only the Continue button; otherwise the trial, register and buy texts are shown. Try Free and
''' Continue read Settings\wizard.txt to decide whether wizard opens and Form1 shows, and Try Free
''' also records "FREE TRIAL" in licence.txt. Register sends the typed key to a server through the
''' embedded browser and spins on DoEvents until DocumentCompleted sets fullyloaded. On a good reply
''' it rewrites licence.txt with "LICENCED VERSION" and a "KEY=" line.
''' </summary>
Public Class welcome
    ''' <summary>
    ''' Key typed in Register; it is sent trimmed but written to licence.txt as typed.
    ''' </summary>
    Dim serialNo As String
    ''' <summary>
    ''' Set while scanning licence.txt; True after a "FREE TRIAL" line, but reset to False by any
    ''' later line that matches no test.
    ''' </summary>
    Dim fnd As Boolean
    ''' <summary>
    ''' Handshake flag between Register's wait loop and the DocumentCompleted handler.
    ''' </summary>
    Dim fullyloaded As Boolean
    ''' <summary>
    ''' Set True when a licensed or key line is seen and never reset here, so it carries over to
    ''' later clicks.
    ''' </summary>
    Dim kfnd As Boolean


    '************   LOADING OF FORM  ***************

    Private Sub welcome_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' welcome_Activated restores the trial buttons only when licence is False, and this class
        ' only ever sets it True.
        licence = True
        Button4.Visible = False
        Dim sr As System.IO.StreamReader
        Dim str As String
        Dim fileName As String = Application.StartupPath & "\Settings\licence.txt"

        sr = File.OpenText(fileName)
        While sr.Peek() <> -1
            str = sr.ReadLine

            ' Substring match, so any line containing the text counts; the first match closes the
            ' reader and leaves before the trial texts are set.
            If str.Contains("LICENCED VERSION") Then
                Button4.Visible = True
                Button1.Visible = False
                Button2.Visible = False
                Button3.Visible = False
                Label2.Text = "You are registered with Licenced Version."
                Label3.Text = "Click on 'Continue' to Proceed"
                sr.Close()
                Exit Sub

            End If
        End While
        sr.Close()
        Label2.Text = "To try the free trial version of our program simply click on" & Environment.NewLine & "the 'Try Free' button."
        Label3.Text = "If you already buy a licence key for Email Extractor 14 click" & Environment.NewLine & "on the 'Register' button to unlock the full version or 'Buy" & Environment.NewLine & "Now' for instant access to the full version."


    End Sub

    '*************   TRY FREE BUTTON ***************
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim sr As System.IO.StreamReader
        Dim str As String
        Dim fileName As String = Application.StartupPath & "\Settings\wizard.txt"
        sr = File.OpenText(fileName)
        While sr.Peek() <> -1
            str = sr.ReadLine
            ' Each line is tested on its own: "yes" sets strt, and every other line calls
            ' Form1.Show once.
            If str.Contains("yes") Then
                strt = True
            Else
                Form1.Show()

            End If

        End While
        sr.Close()
        ' strt is not cleared in this class, so once any click sets it, wizard opens on every
        ' later click.
        If strt = True Then
            wizard.Show()

        End If

        Dim sr1 As System.IO.StreamReader
        Dim str1 As String
        Dim fileName1 As String = Application.StartupPath & "\Settings\licence.txt"
        sr1 = File.OpenText(fileName1)
        ' Only the last lines decide fnd: for the lines "FREE TRIAL" then "KEY=abc", fnd ends
        ' False because the key line matches neither test.
        While sr1.Peek() <> -1
            str1 = sr1.ReadLine
            If str1.Contains("FREE TRIAL") Then
                fnd = True
            ElseIf str1.Contains("LICENCED VERSION") Then
                kfnd = True
            Else
                fnd = False
            End If
        End While
        sr1.Close()

        ' When no trial line stands last, an existing licensed line is turned into "FREE TRIAL";
        ' otherwise "FREE TRIAL" is appended.
        If fnd = False Then
            If kfnd = True Then
                My.Computer.FileSystem.WriteAllText(fileName1, My.Computer.FileSystem.ReadAllText(fileName1).Replace("LICENCED VERSION", "FREE TRIAL"), False)
            Else

                Using WriteText As StreamWriter = New StreamWriter(Application.StartupPath & "\Settings\licence.txt", True)
                    WriteText.WriteLine("FREE TRIAL")
                End Using
            End If
        End If
        Me.Hide()
        Form1.Show()
    End Sub


    '*********      REGISTER BUTTON CODE     ***************

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        serialNo = InputBox("Licence Key", "Value")

        Dim done As Boolean

        Dim s As String
        Dim sr1 As System.IO.StreamReader
        Dim str1 As String
        Dim fileName1 As String = Application.StartupPath & "\Settings\licence.txt"

        sr1 = File.OpenText(fileName1)
        ' Here the second test is for "KEY", so a line "KEY=AB12" sets kfnd and stores "AB12" in
        ' key, while a "LICENCED VERSION" line resets fnd.
        While sr1.Peek() <> -1
            str1 = sr1.ReadLine
            If str1.Contains("FREE TRIAL") Then
                fnd = True
            ElseIf str1.Contains("KEY") Then
                kfnd = True
                key = str1.Replace("KEY=", "")
            Else
                fnd = False
            End If
        End While
        sr1.Close()

        WebBrowser1.Navigate("http://vendor.example/priv/" & Trim(serialNo))
        WebBrowser1.ScriptErrorsSuppressed = True
        ' Cleared before waiting; the DoEvents loop pumps messages so DocumentCompleted can run
        ' and end the wait.
        fullyloaded = False
        Label3.Text = "Please wait we are Connecting to Server...."
        Label3.Font = New Font(Label1.Font, FontStyle.Bold)
        Do While fullyloaded = False
            Application.DoEvents()
        Loop
        fullyloaded = False

        s = WebBrowser1.DocumentText
        ' "GoodLicense" is checked first, "InvalidLicense" is reported as expired, and any other
        ' page counts as a wrong key; the button chosen in each message box is ignored.
        If s.Contains("GoodLicense") Then
            done = True
            MessageBox.Show("Your Licence has been Successfully Registered!!!!", "Email Extractor 14", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)

        ElseIf s.Contains("InvalidLicense") Then
            MessageBox.Show("Your Licence has been Expired!!!!", "Email Extractor 14", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
        Else
            MessageBox.Show("You have given a Invalid Licence Key!!!", "Email Extractor 14", MessageBoxButtons.OKCancel, MessageBoxIcon.Error)

        End If

        If done = True Then
            Dim fileName As String = Application.StartupPath & "\Settings\licence.txt"
            Dim str As String
            ' With a trial line standing last, the file is read whole, the trial text replaced,
            ' the file recreated and the new key appended.
            If fnd = True Then

                Dim sr As System.IO.StreamReader
                sr = File.OpenText(fileName)
                str = sr.ReadToEnd
                sr.Close()

                str = str.Replace("FREE TRIAL", "LICENCED VERSION")

                Dim sw As StreamWriter = File.CreateText(fileName)
                sw.WriteLine(str)
                sw.WriteLine("KEY=" & serialNo)
                sw.Close()
            Else
                If kfnd = True Then
                    ' Every occurrence of the stored old key text is replaced by the new key.
                    My.Computer.FileSystem.WriteAllText(fileName, My.Computer.FileSystem.ReadAllText(fileName).Replace(key, serialNo), False)
                Else
                    Using WriteText As StreamWriter = New StreamWriter(Application.StartupPath & "\Settings\licence.txt", True)
                        WriteText.WriteLine("LICENCED VERSION")
                        WriteText.WriteLine("KEY=" & serialNo)
                    End Using
                End If
            End If
            Form1.Show()
            wizard.Show()

        End If

    End Sub

    '********* BUY NOW BUTTON **********

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim webAddress As String = "http://vendor.example/order/?source=software"
        Process.Start(webAddress)

    End Sub

    ''' <summary>
    ''' Runs each time the form becomes active, after any load or click handler has finished.
    ''' </summary>
    Private Sub welcome_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        If Not licence Then
            Button4.Visible = False
            Button1.Visible = True
            Button2.Visible = True
            Button3.Visible = True
            Label2.Text = "To try the free trail version of our program simpley click on" & Environment.NewLine & "the 'Try Free' button."
            Label3.Text = "If you already buy a licence key for Email Extractor 14 click" & Environment.NewLine & "on the 'Register' button to unlock the full version or 'Buy" & Environment.NewLine & "Now' for instant access to the full version."
        End If
    End Sub

    '************* CONTINUE BUTTON **********

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Uses the same wizard.txt rule as Try Free but leaves licence.txt untouched before hiding
        ' this form.
        Label3.Text = "Please wait we are Connecting to Server...."
        Label3.Font = New Font(Label1.Font, FontStyle.Bold)
        Dim sr As System.IO.StreamReader
        Dim str As String
        Dim fileName As String = Application.StartupPath & "\Settings\wizard.txt"
        sr = File.OpenText(fileName)
        While sr.Peek() <> -1
            str = sr.ReadLine
            If str.Contains("yes") Then
                strt = True
            Else
                Form1.Show()

            End If

        End While
        sr.Close()
        If strt = True Then
            wizard.Show()
        End If
        Me.Hide()
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted

        ' The first completion after Navigate is enough to release the wait loop in Button3_Click.
        fullyloaded = True
    End Sub
End Class
