''' <summary>Start, trial and registration, copy, resize and exit.</summary>
Public Class StartTests
    Inherits UiTest

    <Fact>
    Public Sub StartShowsTrialAndStores()
        Dim f = MainWindow()
        ' A fresh trial file makes the label show the trial text, and ListBox1 offers eight
        ' stores, with trusted roots first.
        Assert.StartsWith("Registred to: Trial period expires in ", f.RegLabel.Text)
        Assert.Equal(8, f.ListBox1.Items.Count)
        Assert.Equal("Trusted root certificates", f.ListBox1.Items(0))
    End Sub

    <Fact>
    Public Sub OldTrialAndWrongRegistrationFileExpire()
        Dim check = Galvavex.My.MyProject.Forms.Registration
        Assert.True(check.checkrego())
        ' Setting the trial file's write time 40 days back makes checkrego fail and set the shared
        ' regname to "Expired"; UiTest.Dispose puts the original time back.
        File.SetLastWriteTime(TrialFile, Date.Now.AddDays(-40))
        Assert.False(check.checkrego())
        Assert.Equal("Expired", Galvavex.Registration.regname)

        ' A file holding an encrypted name and code that checkrego does not accept also fails and
        ' leaves regname at "Expired".
        File.WriteAllText(TrialFile, check.encryptinfo("Somebody") & vbCrLf & check.encryptinfo("0123456789"))
        Assert.False(check.checkrego())
        Assert.Equal("Expired", Galvavex.Registration.regname)
    End Sub

    <Fact>
    Public Sub RegistrationRefusesShortNameBadCodeAndWrongCode()
        Dim f = MainWindow()
        Dim label = f.RegLabel.Text
        ' Each entry pairs a name and a code with the one message expected: a three-letter name is
        ' refused first, then a five-digit code, then a well-formed code that does not match.
        For Each entry In {({"Bob", "0123456789"}, "Please enter your name longer"),
                           ({"Somebody", "12345"}, "Please enter valid registration code!"),
                           ({"Somebody", "0123456789"}, "Wrong registration code!")}
            Messages.Clear()
            Dim title = "", result As DialogResult
            ' The Registration dialog is modal, so Answer's timer fills it in while the menu click
            ' blocks; AnswerMessage is armed before OK so the message box that OK raises is
            ' recorded and closed.
            Answer("Registration", Sub(form)
                                       Dim dialog = CType(form, Galvavex.Registration)
                                       title = dialog.Text
                                       dialog.TextName.Text = entry.Item1(0)
                                       dialog.TextBox1.Text = entry.Item1(1)
                                       AnswerMessage()
                                       dialog.OKButton.PerformClick()
                                       result = dialog.DialogResult
                                   End Sub)
            f.EnterKeyToolStripMenuItem1.PerformClick()
            Assert.Equal("ENTER DATA", title)
            Assert.Equal({entry.Item2}, Messages)
            ' Every refusal leaves the dialog result at No, so the main window stays in the trial.
            Assert.Equal(DialogResult.No, result)
        Next
        ' Still in the trial: each round appends the trial text again.
        Assert.StartsWith(label & "Trial period expires in ", f.RegLabel.Text)
    End Sub

    <Fact>
    Public Sub CopyTakesSelectionOrWholeText()
        Dim f = MainWindow()
        f.TextBox1.Text = "Version 3"
        f.CopyCert.PerformClick()
        Assert.Equal("Version 3", Clipboard.GetText())
        ' With nothing selected, Copy takes the whole text and leaves the selection length at 0;
        ' selecting the first seven characters copies only "Version".
        Assert.Equal(0, f.TextBox1.SelectionLength)
        f.TextBox1.Select(0, 7)
        f.CopyCert.PerformClick()
        Assert.Equal("Version", Clipboard.GetText())
    End Sub

    <Fact>
    Public Sub ResizeMovesButtonsAndStretchesText()
        Dim f = MainWindow()
        ' At a client size of 900 by 600, the delete button sits at 560, the text box is 892 wide
        ' (900 − 8) and ends at 543 (243 + 300), and ListBox2 is 604 wide.
        f.ClientSize = New Drawing.Size(900, 600)
        Assert.Equal(560, f.DeleteCert.Top)
        Assert.Equal(New Drawing.Rectangle(4, 243, 892, 300), f.TextBox1.Bounds)
        Assert.Equal(604, f.ListBox2.Width)
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindow()
        Dim f = MainWindow()
        ' Exit closes the main window, and a form shown without ShowDialog is disposed when it
        ' closes.
        f.ExitToolStripMenuItem1.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub

End Class
