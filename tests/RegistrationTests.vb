''' <summary>
''' Checks the registration dialog once the trial is over. KeyDaysBack formats the time the given
''' number of days ago with the pattern ssddmmyyHHMM, and the tests expect a key 31 days old to be
''' past the trial. The first test runs Child in a mono process of its own, because Exit there ends
''' the whole process, and reads back the key shown and the closing message. The second opens the
''' dialog directly and records its state at each step: the agreement enables the accept box,
''' ticking it enables OK, a wrong number brings a message while the dialog stays open, and Exit
''' returns a result whose string form is 0.
''' </summary>
Public Class RegistrationTests

    Private Shared Function KeyDaysBack(days As Integer) As String
        Return Format(Now.AddDays(-days), "ssddmmyyHHMM")
    End Function

    <Fact>
    Public Sub AfterTheTrialTheDialogShowsTheKeyAndExitEndsTheProgram()
        Dim key As String = KeyDaysBack(31)
        Assert.Equal({Convert_Registration_Key_For_Display(key), "The trial period has ended. The program will now close."},
                     RunWithMono($"""{GetType(Child).Assembly.Location}"" {key}", NewFolder()))
    End Sub

    <Fact>
    Public Sub DialogRefusesAWrongNumberAndEnablesAcceptAndOkInTurn()
        Dim display As String = Convert_Registration_Key_For_Display(KeyDaysBack(31))
        Dim states As New List(Of String)
        Dim result As String = ""
        Using rego As New frmRegistration(display)
            Dim shown As List(Of String) = Answering(
                Sub() result = rego.ShowDialog(),
                Sub(f)
                    Dim r As frmRegistration = f
                    states.Add($"{r.txtProductKey.Text} accept:{r.chkAgreement.Enabled} ok:{r.btnOK.Enabled}")
                    r.btnCopy.PerformClick()
                    states.Add(Clipboard.GetText())
                    r.btnAgreement.PerformClick()
                    states.Add($"accept:{r.chkAgreement.Enabled} ok:{r.btnOK.Enabled}")
                    r.chkAgreement.Checked = True
                    states.Add($"ok:{r.btnOK.Enabled}")
                    r.txtRego.Text = "12345"
                    r.btnOK.PerformClick()
                    states.Add($"visible:{r.Visible}")
                    r.btnExit.PerformClick()
                End Sub,
                Sub(f) ClickButton(f, "Close"),
                Ok)
            Assert.Equal({"frmRegistration", "frmAgreement", "Registration key does not appear to be correct. Try Again"}, shown)
        End Using
        Assert.Equal({display & " accept:False ok:False", display, "accept:True ok:False", "ok:True", "visible:True"}, states)
        Assert.Equal("0", result)
    End Sub

End Class
