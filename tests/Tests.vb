' Drives the program's real welcome form through each job, on Settings files written beside this
' exe, and ends with the line "N passed, N failed".
Module Tests
    ''' <summary>
    ''' Tallied by Check; any failure makes the process exit with code 1.
    ''' </summary>
    Dim passed, failed As Integer
    ''' <summary>
    ''' Start writes licence.txt and wizard.txt into this folder before each welcome form is
    ''' created.
    ''' </summary>
    ReadOnly settings As String = Application.StartupPath & "\Settings\"
    ''' <summary>
    ''' Holds the text of the last MessageBox that Answer caught, or Nothing if none appeared.
    ''' </summary>
    Dim message As String

    Sub Check(job As String, ok As Boolean)
        ' In a single-line If, the statement after the colon belongs to the Else, so only failures
        ' are printed.
        If ok Then passed += 1 Else failed += 1 : Console.WriteLine("FAILED: " & job)
    End Sub

    ' Sets one of the program's globals, as a new start of the program has them.
    Sub SetGlobal(name As String, value As Object)
        ' Globals is found by its full name in welcome's assembly; its fields are shared, so
        ' SetValue takes Nothing as target.
        GetType(welcome).Assembly.GetType("eMail_Extractor.Globals").GetField(name).SetValue(Nothing, value)
    End Sub

    ' A new start: earlier windows hidden, the Settings files written, the welcome form shown.
    Function Start(licenceText As String, Optional wizardText As String = "yes") As welcome
        ' Forms are hidden, not closed, because closing Form1 calls Application.Exit and would end
        ' the run.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            f.Hide()
        Next
        SetGlobal("strt", False)
        File.WriteAllText(settings & "licence.txt", licenceText)
        File.WriteAllText(settings & "wizard.txt", wizardText & vbLf)
        Dim w As New welcome()
        w.Show()
        ' Lets the welcome form's load and show handlers run before the caller checks it.
        Application.DoEvents()
        Return w
    End Function

    Sub Click(f As Form, button As String)
        ' PerformClick runs the handler at once; DoEvents then processes the forms it showed or
        ' hid.
        CType(f.Controls(button), Button).PerformClick()
        Application.DoEvents()
    End Sub

    Function Shown(name As String) As Boolean
        ' Hidden forms stay in OpenForms, so visibility is checked as well as the name.
        Return Application.OpenForms.Cast(Of Form).Any(Function(f) f.Name = name AndAlso f.Visible)
    End Function

    ' Answers the modal dialogs that a click opens, as a user would: types the key into the
    ' InputBox, and keeps the text of the MessageBox that follows.
    Sub Answer(key As String)
        message = Nothing
        ' The timer ticks inside the modal dialog's own message loop, so it can act while the
        ' click is still running.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                    If f.GetType().Name = "MessageBoxForm" Then
                        ' The message is read from a non-public field; the timer stops after the
                        ' first MessageBox.
                        message = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
                        t.Stop()
                        f.Close()
                    ElseIf f.Visible AndAlso f.Controls.OfType(Of TextBox).Any() Then
                        f.Controls.OfType(Of TextBox).First().Text = key
                        f.AcceptButton.PerformClick()
                    End If
                Next
            End Sub
        t.Start()
    End Sub

    Function Buttons(w As welcome) As String
        ' Lists the visible buttons in fixed order, for example "Button4" when only Button4 shows.
        Return String.Join(",", From b In {"Button1", "Button2", "Button3", "Button4"} Where w.Controls(b).Visible)
    End Function

    Sub Main()
        Dim w As welcome = Start("")
        Check("Start unlicensed", w.Controls("Label2").Text.Contains("free trial") AndAlso Buttons(w) = "Button1,Button2,Button3")
        w = Start("LICENCED VERSION" & vbLf & "KEY=abc")
        Check("Start licensed", w.Controls("Label2").Text = "You are registered with Licenced Version." AndAlso Buttons(w) = "Button4")

        SetGlobal("licence", False)
        ' Raises Activated through Form's protected method, as returning to the welcome window
        ' would.
        GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(w, {EventArgs.Empty})
        Check("Back unlicensed", Buttons(w) = "Button1,Button2,Button3")
        Click(w, "Button1")
        ' Try Free rewrites only the first line, so the KEY=abc line is kept.
        Check("Try Free after a licence", File.ReadAllText(settings & "licence.txt") = "FREE TRIAL" & vbLf & "KEY=abc")

        w = Start("LICENCED VERSION", "no")
        Click(w, "Button4")
        ' With wizard.txt reading "no", Continue goes straight to Form1; the default "yes" opens
        ' the wizard.
        Check("Continue to the main window", Not w.Visible AndAlso Shown("Form1") AndAlso Not Shown("wizard"))
        w = Start("LICENCED VERSION")
        Click(w, "Button4")
        Check("Continue to the wizard", Not w.Visible AndAlso Shown("wizard") AndAlso Not Shown("Form1"))

        w = Start("")
        Click(w, "Button1")
        Check("Try Free", File.ReadAllText(settings & "licence.txt") = "FREE TRIAL" & vbLf AndAlso Not w.Visible AndAlso Shown("Form1") AndAlso Shown("wizard"))
        Click(Application.OpenForms("wizard"), "Button1")
        Check("Wizard Finish", Shown("Form1") AndAlso Not Shown("wizard"))

        w = Start("")
        Answer("TESTKEY")
        Click(w, "Button3")
        ' The licence server stub refuses every key; its log shows the key was sent under /priv/.
        Check("Register", message = "Your Licence has been Expired!!!!" AndAlso File.ReadAllText(Environment.GetEnvironmentVariable("LICENCE_LOG")).Contains("/priv/TESTKEY" & vbLf) AndAlso
              File.ReadAllText(settings & "licence.txt") = "" AndAlso Not Shown("Form1"))
        Answer("")
        Click(w, "Button3")
        Check("Register with no key", message = "You have given a Invalid Licence Key!!!")

        Application.Exit()
        Console.WriteLine(passed & " passed, " & failed & " failed")
        ' Exit code 0 means every check passed, 1 means at least one failed.
        Environment.Exit(If(failed = 0, 0, 1))
    End Sub
End Module
