Imports System.IO

''' <summary>
''' Validates a user name against a 10-digit registration code and keeps a registration or trial
''' state in a file under the Common Files folder. The OK handler pads or truncates the name to ten
''' characters and asks getcode for the expected code. If the code matches, it stores the name and
''' code Base64-encoded on two lines. checkrego later reads that file: a missing file starts a
''' 30-day trial, a file that does not split into two lines counts days from its creation time, and
''' a two-line file has its code derived again and compared. i and j are counters shared by every
''' method, and Aname is shared between methods.
''' </summary>
Public Class Registration
    Const Fname As String = "setobj126drv567.dat"
    Dim Aname(10) As Char
    Dim Acode(10) As Char
    ''' <summary>
    ''' Each method reuses these counters and resets them before its loops, so calls that use them
    ''' must not overlap.
    ''' </summary>
    Dim i As Byte
    Dim j As Byte
    Const daysgood As Byte = 30
    ''' <summary>
    ''' Status text written by checkrego, such as the user name, a trial message, "Expired" or
    ''' "Error".
    ''' </summary>
    Public Shared regname As String
    Dim regfile As String = My.Computer.FileSystem.SpecialDirectories.ProgramFiles.ToString + "\Common Files\" & Fname
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' The name must be longer than five characters and the code exactly ten characters.
        If TextName.Text.Length > 5 Then
            If TextBox1.Text.Length = 10 Then
                fillname()

                If getcode(Aname) = TextBox1.Text Then
                    ' checkrego splits on this CRLF and treats exactly two parts as a
                    ' registration.
                    My.Computer.FileSystem.WriteAllText(regfile, encryptinfo(TextName.Text) + vbCrLf + encryptinfo(TextBox1.Text), False)
                    Me.DialogResult = Windows.Forms.DialogResult.Yes
                Else
                    MsgBox("Wrong registration code!")
                    Me.DialogResult = Windows.Forms.DialogResult.No
                    Me.Close()
                End If
            Else
                MsgBox("Please enter valid registration code!")
                Me.DialogResult = Windows.Forms.DialogResult.No
                Me.Close()
            End If
        Else
            MsgBox("Please enter your name longer")
            Me.DialogResult = Windows.Forms.DialogResult.No
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Longer names are truncated to ten characters. Shorter ones are padded by position, so
    ''' "Robert" becomes "RobertGHIJ" with Chr(65+6) through Chr(65+9).
    ''' </summary>
    Private Sub fillname()
        If TextName.Text.Length > 10 Then
            Aname = (TextName.Text.Substring(0, 10).ToCharArray)
        Else
            Aname = TextName.Text.ToCharArray
            ReDim Preserve Aname(9)
            i = TextName.Text.Length
            While i <= 9
                Aname(i) = Chr(65 + i)
                i += 1
            End While
        End If
    End Sub
    ''' <summary>
    ''' The array is modified in place through its reference, so the caller's Aname changes. Only
    ''' indices 0–9 are read, so longer arrays give the same code as their first ten characters.
    ''' </summary>
    Private Function getcode(ByVal namearray() As Char) As String
        Dim temp As Char

        Dim refstr As String

        Dim ref() As Byte = {10, 6, 8, 3, 9, 2, 4, 1, 5, 7}
        'check duplicates
        i = 0

        ' Each earlier duplicate is shifted by i+j. For example, 'A' at 0 and 1 turns position 0
        ' into Chr(65+0+1), 'B', and later comparisons use the shifted value.
        While i <= 8
            j = (i + 1)
            While j <= 9
                If namearray(i) = namearray(j) Then
                    namearray(i) = Chr((Asc(namearray(j)) + i + j))
                End If
                j += 1
            End While
            i += 1
        End While
        'reorder
        i = 0
        ' Swaps happen one after another, for example position 0 with 9 first, so each swap works
        ' on the result of the earlier ones.
        While i <= 9
            temp = namearray(i)
            namearray(i) = namearray(ref(i) - 1)
            namearray(ref(i) - 1) = temp
            i += 1
        End While


        getcode = ""
        i = 0
        While i <= 9

            ' Keeps only the last decimal digit of each character code, so 'A' (65) gives "5".
            j = Asc(namearray(i))
            refstr = CStr(j)
            j = Byte.Parse(refstr.Substring(refstr.Length - 1, 1))
            getcode &= CStr(j)
            i += 1
        End While
    End Function
    Public Function checkrego() As Boolean
        Try
            Dim mainregstring As String
            If My.Computer.FileSystem.FileExists(regfile) Then
                mainregstring = (My.Computer.FileSystem.ReadAllText(regfile))
                Dim substr() As String = Split(mainregstring, Chr(13) & Chr(10))
                ' A file without a CRLF splits into one part and is treated as a trial marker.
                If substr.Length <> 2 Then
                    Dim testedfile As FileInfo = My.Computer.FileSystem.GetFileInfo(regfile)
                    Dim creationdate As Date = testedfile.CreationTime
                    ' A file made 12 days ago gives "Trial period expires in 18 days". Day 30
                    ' still passes, and day 31 returns False.
                    Dim expireddays As Long = DateDiff(DateInterval.Day, creationdate, DateTime.Now)
                    If expireddays > daysgood Then
                        regname = "Expired"

                        checkrego = False
                    Else
                        regname = "Trial period expires in " & daysgood - expireddays & " days"
                        checkrego = True
                    End If
                Else
                    Aname = (decryptinfo(substr(0)).ToCharArray)
                    ' Pads like fillname but does not truncate; getcode reads only the first ten
                    ' characters.
                    If Aname.Length < 10 Then
                        i = Aname.Length
                        ReDim Preserve Aname(9)
                        While i <= 9
                            Aname(i) = Chr(65 + i)
                            i += 1
                        End While
                    End If
                    If getcode(Aname) = decryptinfo(substr(1)) Then
                        Me.DialogResult = Windows.Forms.DialogResult.Yes
                        regname = decryptinfo(substr(0))
                        checkrego = True
                    Else
                        regname = "Expired"
                        checkrego = False
                    End If
                End If
            Else
                My.Computer.FileSystem.WriteAllText(regfile, "10218821", False)
                regname = "Trial period expires in " & daysgood & " days"
                checkrego = True
            End If

        Catch ex As Exception
            ' Any failure, such as an unreadable file or invalid Base64, reports "Error" and fails
            ' the check.
            regname = "Error"
            checkrego = False
        End Try
    End Function
   
    Private Sub Registration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' The ASCII bytes of the text are encoded as Base64, and decryptinfo reverses this.
    ''' </summary>
    Public Function encryptinfo(ByVal message As String) As String
        Dim encoder As System.Text.Encoding = System.Text.Encoding.ASCII
        Dim messageBytes() As Byte = New [Byte](encoder.GetByteCount(message)) {}

        messageBytes = encoder.GetBytes(message)
        Return Convert.ToBase64String(messageBytes)
    End Function
    Public Function decryptinfo(ByVal message As String) As String

        Dim encoder As System.Text.Encoding = System.Text.Encoding.ASCII
        Dim messageBytes() As Byte = New [Byte](encoder.GetByteCount(message)) {}

        messageBytes = Convert.FromBase64String(message)
        Return encoder.GetString(messageBytes)
    End Function

End Class
