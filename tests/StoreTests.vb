''' <summary>Stores and certificate files: browse, show, view, add, delete and export.</summary>
Public Class StoreTests
    Inherits UiTest

    ' "Trusted people and resources certificates" in ListBox1, the TrustedPeople store.
    Private Const People As Integer = 5
    ''' <summary>
    ''' InStore matches this prefix with StartsWith, so it also catches the "CN=Galvavex Test EC"
    ''' certificate.
    ''' </summary>
    Private Const Subject As String = "CN=Galvavex Test"
    Private ReadOnly cer As String = Path.Combine(Data, "test.cer")
    Private ReadOnly pfx As String = Path.Combine(Data, "test.pfx")
    ' An elliptic-curve certificate, "CN=Galvavex Test EC".
    Private ReadOnly ec As String = Path.Combine(Data, "ec.cer")

    ''' <summary>
    ''' Opens the CurrentUser TrustedPeople store for writing, adds the given certificate first if
    ''' there is one, and collects the certificates whose subject starts with Subject. It removes
    ''' them on request and returns the count found before removal; after adding test.cer and
    ''' ec.cer, InStore(remove:=True) returns 2 and empties them.
    ''' </summary>
    Private Shared Function InStore(Optional add As X509Certificate2 = Nothing, Optional remove As Boolean = False) As Integer
        Dim store As New X509Store(StoreName.TrustedPeople, StoreLocation.CurrentUser)
        store.Open(OpenFlags.ReadWrite)
        If add IsNot Nothing Then store.Add(add)
        Dim found = store.Certificates.Cast(Of X509Certificate2).Where(Function(c) c.Subject.StartsWith(Subject)).ToList()
        If remove Then found.ForEach(Sub(c) store.Remove(c))
        store.Close()
        Return found.Count
    End Function

    ''' <summary>
    ''' Answers the password dialog; LoginForm1's OK copies the text into Certificates.pass, where
    ''' the main window reads it.
    ''' </summary>
    Private Shared Sub TypeSecret(form As Form)
        Dim login = CType(form, Galvavex.LoginForm1)
        login.PasswordTextBox.Text = "secret"
        login.OK.PerformClick()
    End Sub

    Private Shared Function Rows(f As Galvavex.Certificates) As String()
        Return f.ListBox2.Items.Cast(Of String).ToArray()
    End Function

    ''' <summary>
    ''' Removes the test certificates before the base class closes the window and restores the trial
    ''' file, so no test sees certificates left by another.
    ''' </summary>
    Public Overrides Sub Dispose()
        InStore(remove:=True)
        MyBase.Dispose()
    End Sub

    <Fact>
    Public Sub ChoosingStoreListsItsCertificatesAndRowShowsDetails()
        ' Both certificates are put into the store before the window opens, so choosing the People
        ' store lists them.
        InStore(New X509Certificate2(cer))
        InStore(New X509Certificate2(ec))
        Dim f = MainWindow()
        f.ListBox1.SelectedIndex = People
        Assert.Contains(Subject, Rows(f))
        ' A row is chosen by its subject text; the serial 0A1B in hex is 10 × 256 + 27 = 2587 in
        ' decimal.
        f.ListBox2.SelectedIndex = f.ListBox2.Items.IndexOf(Subject)
        Assert.Contains("Subject name: " & Subject, f.TextBox1.Text)
        Assert.Contains("Serial number: hex=0A1B dec=2587", f.TextBox1.Text)
        Assert.Contains("ABN: 12345678901", f.TextBox1.Text)

        f.ListBox2.SelectedIndex = f.ListBox2.Items.IndexOf(Subject & " EC")
        Assert.Contains("Subject name: " & Subject & " EC", f.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub ViewCertFileShowsCerAndAsksPfxPassword()
        Dim f = MainWindow()
        ' ChooseFile arms its timer before the click that opens the file dialog; a .cer holds no
        ' private key, so no Private Key section appears.
        ChooseFile(f.OpenFileDialog1, cer)
        f.ViewCert.PerformClick()
        Assert.Contains("Subject name: " & Subject, f.TextBox1.Text)
        Assert.DoesNotContain("Private Key", f.TextBox1.Text)

        ChooseFile(f.OpenFileDialog1, pfx)
        ' The .pfx needs a password, so LoginForm1 is answered with "secret"; AnswerMessage
        ' catches any error box, and the empty Messages list shows that none appeared.
        Answer("LoginForm1", AddressOf TypeSecret)
        AnswerMessage()
        f.ViewCert.PerformClick()
        Assert.Empty(Messages)
        Assert.Contains("Subject name: " & Subject, f.TextBox1.Text)
        Assert.Contains("======== Private Key ========", f.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub AddCertPutsCerAndPfxIntoChosenStore()
        Dim f = MainWindow()
        f.ListBox1.SelectedIndex = People
        ChooseFile(f.OpenFileDialog1, cer)
        AnswerMessage()
        f.AddCert.PerformClick()
        Assert.Empty(Messages)
        Assert.Contains(Subject, Rows(f))
        ' A count of 1 shows that exactly one copy was added; removing it clears the store for the
        ' .pfx step.
        Assert.Equal(1, InStore(remove:=True))

        ChooseFile(f.OpenFileDialog1, pfx)
        Answer("LoginForm1", AddressOf TypeSecret)
        f.AddCert.PerformClick()
        Assert.Empty(Messages)
        Assert.Contains(Subject, Rows(f))
        Assert.Equal(1, InStore())

        ' Each row shows its own certificate after Add, whichever order the store keeps them in.
        For Each added In {ec, cer}
            ' The store keeps only the other certificate before the file is added. Each row must
            ' then show its own subject, which catches a row pointing at the wrong store entry.
            InStore(remove:=True)
            InStore(New X509Certificate2(If(added = ec, cer, ec)))
            ChooseFile(f.OpenFileDialog1, added)
            f.AddCert.PerformClick()
            For Each row In Rows(f)
                f.ListBox2.SelectedIndex = f.ListBox2.Items.IndexOf(row)
                Assert.Contains("Subject name: " & row, f.TextBox1.Lines)
            Next
        Next
    End Sub

    <Fact>
    Public Sub DeleteCertRemovesChosenRowOnly()
        InStore(New X509Certificate2(cer))
        Dim f = MainWindow()
        f.ListBox1.SelectedIndex = People
        Dim before = Rows(f)
        ' With no row selected, Delete leaves both the list and the store unchanged.
        f.DeleteCert.PerformClick()
        Assert.Equal(before, Rows(f))
        Assert.Equal(1, InStore())

        f.ListBox2.SelectedIndex = f.ListBox2.Items.IndexOf(Subject)
        AnswerMessage()
        ' Deleting the selected row raises no message, drops the row, clears the details and
        ' empties the store.
        f.DeleteCert.PerformClick()
        Assert.Empty(Messages)
        Assert.DoesNotContain(Subject, Rows(f))
        Assert.Equal("", f.TextBox1.Text)
        Assert.Equal(0, InStore())
    End Sub

    <Fact>
    Public Sub ExportCertWritesCerOrPfxAndCancelWritesNothing()
        InStore(New X509Certificate2(cer))
        Dim f = MainWindow()
        f.ListBox1.SelectedIndex = People
        f.ListBox2.SelectedIndex = f.ListBox2.Items.IndexOf(Subject)
        ' A unique base name in the temp folder keeps the outputs apart; the Finally block deletes
        ' them.
        Dim target = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Try
            ' OK with the default choice exports a .cer whose bytes equal the source file.
            Answer("ExportDialog", Sub(form) CType(form, Galvavex.ExportDialog).OK_Button.PerformClick())
            ChooseFile(f.SaveFileDialog1, target & ".cer")
            f.ExportCert.PerformClick()
            Assert.Equal(File.ReadAllBytes(cer), File.ReadAllBytes(target & ".cer"))

            Answer("ExportDialog", Sub(form)
                                       Dim export = CType(form, Galvavex.ExportDialog)
                                       ' RadioButton2 selects the .pfx export; reopening the file
                                       ' with the same password gives back the subject.
                                       export.RadioButton2.Checked = True
                                       export.PasswordTextBox.Text = "secret"
                                       export.OK_Button.PerformClick()
                                   End Sub)
            ChooseFile(f.SaveFileDialog1, target & ".pfx")
            f.ExportCert.PerformClick()
            Assert.Equal(Subject, New X509Certificate2(target & ".pfx", "secret").Subject)

            ' Cancel in the export dialog writes no file, even though a path was chosen.
            Answer("ExportDialog", Sub(form) CType(form, Galvavex.ExportDialog).Cancel_Button.PerformClick())
            ChooseFile(f.SaveFileDialog1, target & ".none")
            f.ExportCert.PerformClick()
            Assert.False(File.Exists(target & ".none"))
        Finally
            File.Delete(target & ".cer")
            File.Delete(target & ".pfx")
        End Try
    End Sub

End Class
