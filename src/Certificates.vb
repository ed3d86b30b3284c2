' Lists the certificates in eight current-user stores and lets the user view, add, export and
' delete them, and inspect certificate files from disk. ListBox1 picks a store, and the subject
' names of its certificates fill ListBox2. Picking a row reopens the shared store, fetches the
' certificate at the same index into Scert and passes it to extractdata, which writes a text
' report into TextBox1. Delete reads the certificate at the selected index again, and Export
' writes Scert, so both rely on ListBox2 rows matching the store's order. Password-protected files
' are retried with the password left in pass after a login dialog.
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Security
Imports System.IO

Public Class Certificates
    Inherits System.Windows.Forms.Form

    Dim res As Boolean
    ''' <summary>
    ''' tmp is shared scratch text. Form1_Load loops with it, extractdata builds each extension line
    ''' in it, and the file handlers keep exception messages in it.
    ''' </summary>
    Dim tmp, tmp1, tmp2, rep As String
    Dim filestring, bodystring As String
    ''' <summary>
    ''' Public so another form can set it. ViewCert and AddCert read it right after LoginForm1's
    ''' dialog closes, as the password for a PFX file.
    ''' </summary>
    Public pass As String
    ''' <summary>
    ''' Overwritten with the chosen path in ViewCert, AddCert and ExportCert before any of them
    ''' reads it.
    ''' </summary>
    Dim file As String = "c:\vb\CMaker\test.cer"
    Dim newfile As String = "c:\vb\CMaker\exp.cer"
    Dim newfile2 As String = "c:\vb\CMaker\exp.p12"
    Dim newfile3 As String = "c:\vb\CMaker\exp.pfx"
    Dim bar As Byte()
    Dim bin() As Byte
    Dim cc, cco As Char
    Dim strarr() As String

    ''' <summary>
    ''' The stores are declared in the same order as the storename entries, so ListBox1 row k
    ''' selects store k+1.
    ''' </summary>
    Dim store1 As New X509Store(System.Security.Cryptography.X509Certificates.StoreName.Root, StoreLocation.CurrentUser)
    Dim store2 As New X509Store(System.Security.Cryptography.X509Certificates.StoreName.AddressBook, StoreLocation.CurrentUser)
    Dim store3 As New X509Store(System.Security.Cryptography.X509Certificates.StoreName.My, StoreLocation.CurrentUser)
    Dim store4 As New X509Store(System.Security.Cryptography.X509Certificates.StoreName.AuthRoot, StoreLocation.CurrentUser)
    Dim store5 As New X509Store(System.Security.Cryptography.X509Certificates.StoreName.CertificateAuthority, StoreLocation.CurrentUser)
    Dim store6 As New X509Store(System.Security.Cryptography.X509Certificates.StoreName.TrustedPeople, StoreLocation.CurrentUser)
    Dim store7 As New X509Store(System.Security.Cryptography.X509Certificates.StoreName.TrustedPublisher, StoreLocation.CurrentUser)
    Dim store8 As New X509Store(System.Security.Cryptography.X509Certificates.StoreName.Disallowed, StoreLocation.CurrentUser)
    ''' <summary>
    ''' Display names for store1 to store8, added to ListBox1 in this order by Form1_Load.
    ''' </summary>
    Dim storename() As String = {"Trusted root certificates", "Other users certificates", "Personal certificates", "Third-party certificates", "Intermediate certificate authorities(CAs)", "Trusted people and resources certificates", "Trusted publishers", "Revoked certificates"}
    Dim certColl As X509Certificate2Collection
    ''' <summary>
    ''' i numbers the extensions in extractdata's report.
    ''' </summary>
    Dim i, j, k As Integer
    Dim asciiEncoding As Encoding = Encoding.ASCII
    Dim ttt As AsnEncodedData
    Dim fileDialog As New OpenFileDialog()
    Dim SfileDialog As New SaveFileDialog()

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The certificate most recently fetched by ListBox2_SelectedIndexChanged or DeleteCert_Click.
    ''' ExportCert_Click writes this object, not a fresh lookup.
    ''' </summary>
    Private Shared Scert As New X509Certificate2
    ''' <summary>
    ''' The store chosen in ListBox1. Until a choice is made, it is a parameterless X509Store, which
    ''' refers to the current user's personal store.
    ''' </summary>
    Private Shared mystore As New X509Store

    ''' <summary>
    ''' Runs on entering, clicking or changing the store list. It repoints mystore and rebuilds
    ''' ListBox2 so that row n is the store's n-th certificate.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.Enter, ListBox1.Click, ListBox1.DoubleClick, ListBox1.SelectedIndexChanged
        mystore.Certificates.Clear()
        ListBox2.Items.Clear()
        ' SelectedIndex is zero-based, so row 0 ("Trusted root certificates") gives Case 1,
        ' store1. With no selection, -1 gives 0, no case matches, and the previous store is listed
        ' again.
        Select Case ListBox1.SelectedIndex + 1
            Case 1
                mystore = store1
            Case 2
                mystore = store2
            Case 3
                mystore = store3
            Case 4
                mystore = store4
            Case 5
                mystore = store5
            Case 6
                mystore = store6
            Case 7
                mystore = store7
            Case 8
                mystore = store8
        End Select
        ' MaxAllowed asks for the highest access the user has, so read-only stores still open.
        mystore.Open(OpenFlags.MaxAllowed)
        Dim tempcert As X509Certificate2
        Dim ie As X509Certificate2Enumerator
        ie = mystore.Certificates.GetEnumerator()
        While ie.MoveNext()
            tempcert = ie.Current
            ListBox2.Items.Add(tempcert.SubjectName.Name)
        End While
        mystore.Close()
        ListBox2.Refresh()

    End Sub

    ''' <summary>
    ''' Checks the registration first and closes the form if it is still not valid after the
    ''' Registration dialog. Then it fills the store list.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Show()
        ' On success, the registered name is appended to the label's existing text.
        If Registration.checkrego() = False Then
            MsgBox("Trial period expired, please visit WWW.VENDOR.EXAMPLE and buy the program")
            Dim x As New Registration
            x.ShowDialog()
            If Registration.checkrego() = False Then
                Me.Close()
            Else
                RegLabel.Text = RegLabel.Text & Registration.regname
            End If
        Else
            RegLabel.Text = RegLabel.Text & Registration.regname
        End If
        Me.Refresh()
        ' Filling ListBox1 here is what gives its rows the order the Select Case in the ListBox1
        ' handler depends on.
        For Each tmp In storename
            ListBox1.Items.Add(tmp)
        Next
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged

        ' -1 means no row is selected. This also happens when ListBox2 is cleared.
        If ListBox2.SelectedIndex > -1 Then
            mystore.Open(OpenFlags.MaxAllowed)
            ' The index into the reopened store equals the ListBox2 row only because the list was
            ' filled by enumerating the same store.
            Scert = mystore.Certificates.Item(ListBox2.SelectedIndex)
            extractdata(Scert)
            mystore.Close()
        End If

    End Sub

    ''' <summary>
    ''' Keeps the buttons 40 pixels above the bottom edge and stretches the text box and certificate
    ''' list. For an 800 by 600 client area, the buttons sit at 560 and TextBox1 is 792 wide and 300
    ''' high.
    ''' </summary>
    Private Sub Resizemainwindow(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        Dim X As Integer = Me.ClientRectangle.Width
        Dim Y As Integer = Me.ClientRectangle.Height
        CopyCert.Top = Y - 40
        ViewCert.Top = Y - 40
        AddCert.Top = Y - 40
        ExportCert.Top = Y - 40
        DeleteCert.Top = Y - 40
        TextBox1.SetBounds(4, 243, X - 8, Y - 300)
        ListBox2.SetBounds(292, 46, X - 296, 139)

    End Sub

    Private Sub CopyCert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyCert.Click
        ' With nothing selected, the whole report is copied and the selection is then removed.
        ' Otherwise only the selected text is copied.
        If TextBox1.SelectedText.Length < 1 Then
            TextBox1.SelectAll()
            TextBox1.Copy()
            TextBox1.DeselectAll()
        Else
            TextBox1.Copy()
        End If
    End Sub
    ''' <summary>
    ''' Replaces TextBox1's content with a report on cert: basic fields, every extension, then the
    ''' public and private key sections when they can be read.
    ''' </summary>
    Private Sub extractdata(ByVal cert As X509Certificate2)

        TextBox1.Clear()
        TextBox1.AppendText("Version " & cert.Version.ToString & vbCrLf)
        TextBox1.AppendText("Signature algorithm: " & cert.SignatureAlgorithm.FriendlyName & vbCrLf)
        TextBox1.AppendText("Valid FROM: " & cert.NotBefore & "    TILL: " & cert.NotAfter & vbCrLf)
        TextBox1.AppendText("Subject name: " & cert.SubjectName.Name & vbCrLf)
        TextBox1.AppendText("DNS name: " & cert.GetNameInfo(X509NameType.DnsName, True) & vbCrLf)
        TextBox1.AppendText("Simple name: " & cert.GetNameInfo(X509NameType.SimpleName, True) & vbCrLf)
        TextBox1.AppendText("Issuer name: " & cert.Issuer & vbCrLf)
        ' Up to 8 hex digits also get a decimal value. For example, "1A2B" gives 6699. Longer
        ' serial numbers are shown as hex only.
        If cert.SerialNumber.Length < 9 Then
            TextBox1.AppendText("Serial number: hex=" & cert.SerialNumber & " dec=" & Convert.ToInt64(cert.SerialNumber, 16) & vbCrLf)
        Else
            TextBox1.AppendText("Serial number: hex=" & cert.SerialNumber & vbCrLf)
        End If
        TextBox1.AppendText("DNS alt name: " & cert.GetNameInfo(X509NameType.DnsFromAlternativeName, True) & vbCrLf)
        TextBox1.AppendText("Email name: " & cert.GetNameInfo(X509NameType.EmailName, True) & vbCrLf)
        TextBox1.AppendText("UPN name: " & cert.GetNameInfo(X509NameType.UpnName, True) & vbCrLf)
        TextBox1.AppendText("URL name: " & cert.GetNameInfo(X509NameType.UrlName, True) & vbCrLf)
        TextBox1.AppendText("Friendly name: " & cert.FriendlyName & vbCrLf)
        TextBox1.AppendText("Thumbprint: " & cert.Thumbprint & vbCrLf)

        Dim ext As X509Extension
        Dim exten As X509ExtensionEnumerator
        i = 1
        exten = cert.Extensions.GetEnumerator()
        While exten.MoveNext()
            ext = exten.Current
            TextBox1.AppendText("----------------Extention " & i & " --------------" & vbCrLf)
            i = i + 1
            ' Format(False) gives the extension's value on one line. Extensions without special
            ' handling are printed exactly as formatted.
            tmp = ext.Format(False)

            ' The next two checks apply only to formatted text longer than 10 characters that
            ' starts with one of two fixed prefixes. That keeps Substring(0, 5) and Substring(6)
            ' within range.
            If tmp.Length > 10 Then
                If tmp.Substring(0, 5) = "16 0b" Then
                    tmp1 = tmp.Substring(6, tmp.Length - 6)
                    strarr = Split(tmp1, " ", , CompareMethod.Binary)
                    tmp = "ABN: "
                    For Each tmp2 In strarr
                        ' Each space-separated token is parsed as a decimal byte and shifted by 18
                        ' into a character. For example, the token "31" becomes 49, which is '1'.
                        tmp = tmp & Convert.ToChar(Convert.ToByte(tmp2) + 18)
                    Next
                End If
                If tmp.Substring(0, 5) = "16 0a" Then
                    tmp1 = tmp.Substring(6, tmp.Length - 6)
                    strarr = Split(tmp1, " ", , CompareMethod.Binary)
                    tmp = "Number: "
                    For Each tmp2 In strarr
                        tmp = tmp & Convert.ToChar(Convert.ToByte(tmp2) + 18)
                    Next
                End If

            End If
            TextBox1.AppendText(tmp & vbCrLf)
        End While

        ' Reading PublicKey.Key fails for a key type the framework cannot decode, such as an
        ' elliptic-curve key. The empty Catch then leaves the public-key section out.
        Try
            tmp = cert.PublicKey.Key.ToXmlString(False)
            TextBox1.AppendText(vbCrLf & "======== Public Key ========" & vbCrLf & tmp & vbCrLf)
            TextBox1.AppendText("Siganture Alorithm: " & cert.PublicKey.Key.SignatureAlgorithm & vbCrLf)
            TextBox1.AppendText("Exchange Alorithm: " & cert.PublicKey.Key.KeyExchangeAlgorithm & vbCrLf)
            TextBox1.AppendText("Key size: " & cert.PublicKey.Key.KeySize.ToString & vbCrLf)
        Catch ex As Exception
        End Try
        Try
            ' PrivateKey is Nothing when the certificate has no private key. The resulting
            ' exception is swallowed, so the section is simply left out. ToXmlString(False) writes
            ' only the public parameters.
            tmp = cert.PrivateKey.ToXmlString(False)

            TextBox1.AppendText(vbCrLf & "======== Private Key ========" & vbCrLf & tmp & vbCrLf)
            TextBox1.AppendText("Siganture Alorithm: " & cert.PrivateKey.SignatureAlgorithm & vbCrLf)
            TextBox1.AppendText("Exchange Alorithm: " & cert.PrivateKey.KeyExchangeAlgorithm & vbCrLf)
            TextBox1.AppendText("Key size: " & cert.PrivateKey.KeySize.ToString & vbCrLf)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows a report for a .cer or .pfx file without adding it to any store.
    ''' </summary>
    Private Sub Viewcert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewCert.Click

        OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyComputer)
        OpenFileDialog1.DefaultExt = "cer, pfx"
        OpenFileDialog1.Filter = "Public keys (*.cer)|*.cer|Certificate with all keys (*.pfx)|*.pfx"
        OpenFileDialog1.FileName = ""
        ' A cancelled dialog leaves TextBox1 unchanged.
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            file = OpenFileDialog1.FileName
            TextBox1.Clear()
            Try
                Dim fcert As New X509Certificate2(file)
                extractdata(fcert)
            Catch ex As Exception
                tmp = ex.Message
                ' A missing or wrong PFX password is recognised by its message text: Windows' text,
                ' including the trailing line break, or Mono's. Any other error is just shown.
                If tmp = "The specified network password is not correct." & vbCrLf OrElse tmp = "Unable to decode certificate." Then
                    Dim y As New LoginForm1
                    y.ShowDialog()
                    Try
                        ' The retry uses whatever pass holds after the login dialog. A wrong
                        ' password again is reported by message box. Exportable lets the loaded
                        ' key be exported later.
                        Dim tcert As New X509Certificate2(file, pass, X509KeyStorageFlags.Exportable)
                        extractdata(tcert)
                    Catch exum As Exception
                        MsgBox(exum.Message)
                    End Try
                Else
                    MsgBox(tmp)
                End If
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Writes Scert to a file as a bare certificate or as a password-protected PFX, as chosen in
    ''' ExportDialog. It needs a row selected in ListBox2.
    ''' </summary>
    Private Sub ExportCert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportCert.Click
        If ListBox2.SelectedIndex > -1 Then
            mystore.Open(OpenFlags.MaxAllowed)
            Dim x As New ExportDialog
            x.ShowDialog()
            If x.DialogResult = Windows.Forms.DialogResult.OK Then
                SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.CurrentDirectory
                SaveFileDialog1.FileName = "myCertificate"
                ' The two radio buttons set both the file filter and the export format used
                ' further down.
                If x.RadioButton1.Checked = True Then
                    SaveFileDialog1.DefaultExt = "cer"
                    SaveFileDialog1.Filter = "Certificate files (*.cer)|*.cer"
                End If
                If x.RadioButton2.Checked = True Then
                    SaveFileDialog1.DefaultExt = "pfx"
                    SaveFileDialog1.Filter = "Certificate files (*.pfx)|*.pfx"
                End If
                If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    file = SaveFileDialog1.FileName
                    If file <> "" Then
                        Try
                            If x.RadioButton1.Checked = True Then
                                bin = Scert.Export(X509ContentType.Cert)
                                My.Computer.FileSystem.WriteAllBytes(file, bin, False)
                            End If
                            If x.RadioButton2.Checked = True Then
                                ' The PFX is protected with the text typed into ExportDialog's
                                ' password box. Export fails, with its message shown, if the key
                                ' cannot be exported.
                                bin = Scert.Export(X509ContentType.Pfx, x.PasswordTextBox.Text)
                                My.Computer.FileSystem.WriteAllBytes(file, bin, False)
                            End If

                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                    End If
                End If

            End If
            mystore.Close()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected certificate from the store and rebuilds ListBox2 from the store while
    ''' it is still open.
    ''' </summary>
    Private Sub DeleteCert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteCert.Click
        If ListBox2.SelectedIndex > -1 Then
            mystore.Open(OpenFlags.ReadWrite)
            ' The certificate is looked up again by row index here instead of using the earlier
            ' Scert. What is removed is whatever the store currently holds at that position.
            Scert = mystore.Certificates.Item(ListBox2.SelectedIndex)
            mystore.Remove(Scert)
            ListBox2.Items.Clear()
            Dim tempcert As X509Certificate2
            Dim ie As X509Certificate2Enumerator
            ie = mystore.Certificates.GetEnumerator()
            While ie.MoveNext()
                tempcert = ie.Current
                ListBox2.Items.Add(tempcert.SubjectName.Name)
            End While
            TextBox1.Clear()
            mystore.Close()
        End If
    End Sub

    ''' <summary>
    ''' Each click copies the current selection. If nothing is selected, nothing is copied.
    ''' </summary>
    Private Sub TextBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Click
        TextBox1.Copy()
    End Sub

    ''' <summary>
    ''' Imports a .cer or .pfx file into the store chosen in ListBox1. The same password retry is
    ''' used as in ViewCert.
    ''' </summary>
    Private Sub AddCert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddCert.Click
        ' Without a chosen store, mystore would still be the default store, so the import is
        ' refused.
        If ListBox1.SelectedIndex > -1 Then


            OpenFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyComputer)
            OpenFileDialog1.DefaultExt = "cer, pfx"
            OpenFileDialog1.Filter = "Public keys (*.cer)|*.cer|Certificate with all keys (*.pfx)|*.pfx"
            OpenFileDialog1.FileName = ""
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                file = OpenFileDialog1.FileName
                TextBox1.Clear()
                Try
                    Dim tcert As New X509Certificate2(file)
                    ' ReadWrite is needed for Add. On failure the Catch closes the store before
                    ' the password retry reopens it.
                    mystore.Open(OpenFlags.ReadWrite)
                    mystore.Add(tcert)
                    ' The store is opened again so the rows below follow the order in which the
                    ' other handlers, opening it afresh, index its certificates.
                    mystore.Close()
                    mystore.Open(OpenFlags.ReadWrite)
                    Dim tempcert As X509Certificate2
                    Dim ie As X509Certificate2Enumerator
                    ListBox2.Items.Clear()
                    ie = mystore.Certificates.GetEnumerator()
                    While ie.MoveNext()
                        tempcert = ie.Current
                        ListBox2.Items.Add(tempcert.SubjectName.Name)
                    End While
                    TextBox1.Clear()
                    mystore.Close()
                Catch ex As Exception
                    ' Closing first keeps the retry's Open from acting on a store left open by the
                    ' failed attempt.
                    mystore.Close()
                    tmp = ex.Message
                    If tmp = "The specified network password is not correct." & vbCrLf OrElse tmp = "Unable to decode certificate." Then
                        Dim y As New LoginForm1
                        y.ShowDialog()
                        Try
                            Dim tcert As New X509Certificate2(file, pass, X509KeyStorageFlags.Exportable)
                            mystore.Open(OpenFlags.ReadWrite)
                            mystore.Add(tcert)
                            mystore.Close()
                            mystore.Open(OpenFlags.ReadWrite)
                            Dim tempcert As X509Certificate2
                            Dim ie As X509Certificate2Enumerator
                            ListBox2.Items.Clear()
                            ie = mystore.Certificates.GetEnumerator()
                            While ie.MoveNext()
                                tempcert = ie.Current
                                ListBox2.Items.Add(tempcert.SubjectName.Name)
                            End While
                            TextBox1.Clear()
                            mystore.Close()
                        Catch exum As Exception
                            mystore.Close()
                            MsgBox(exum.Message)
                        End Try
                    Else
                        MsgBox(tmp)
                    End If
                End Try

            End If
        End If
    End Sub

    ''' <summary>
    ''' Passes the link text to the shell, which opens it with the associated program.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start(LinkLabel1.Text)
    End Sub

    ''' <summary>
    ''' Opens any link clicked inside the report text the same way.
    ''' </summary>
    Private Sub TextBox1_LinkClick(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles TextBox1.LinkClicked
        Process.Start(e.LinkText)
    End Sub

    Private Sub ExitToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lets the user enter a registration at any time. The label is extended only when the check
    ''' then succeeds.
    ''' </summary>
    Private Sub EnterKeyToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnterKeyToolStripMenuItem1.Click

        Dim x As New Registration
        x.ShowDialog()
        If Registration.checkrego() = True Then
            RegLabel.Text = RegLabel.Text & Registration.regname
            Me.Refresh()
        End If


    End Sub

End Class
