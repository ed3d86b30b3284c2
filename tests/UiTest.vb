' The tests run one at a time: they share the trial file, the stores and the display.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base of the tests. It opens the main window as the start does (its default instance), answers
''' the modal dialogs that a click opens, and puts the trial file back as the test found it.
''' </summary>
Public MustInherit Class UiTest
    Implements IDisposable

    Protected Shared ReadOnly TrialFile As String = FileIO.SpecialDirectories.ProgramFiles & "\Common Files\setobj126drv567.dat"
    Protected Shared ReadOnly Data As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data")
    Protected ReadOnly Messages As New List(Of String)
    Private ReadOnly timers As New List(Of Timer)
    Private ReadOnly trialKept As Byte()
    Private ReadOnly trialTime As Date
    Private main As Galvavex.Certificates

    Protected Sub New()
        If File.Exists(TrialFile) Then
            trialKept = File.ReadAllBytes(TrialFile)
            trialTime = File.GetLastWriteTime(TrialFile)
        End If
    End Sub

    Protected Function MainWindow() As Galvavex.Certificates
        main = Galvavex.My.MyProject.Forms.Certificates
        main.Show()
        Return main
    End Function

    ''' <summary>
    ''' A modal dialog blocks the click that opens it, so a WinForms timer on the same thread finds
    ''' the open form of that type and hands it to answer.
    ''' </summary>
    Protected Sub Answer(typeName As String, act As Action(Of Form))
        Dim timer As New Timer With {.Interval = 100}
        timers.Add(timer)
        AddHandler timer.Tick, Sub()
                                   Dim found = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = typeName AndAlso f.Visible)
                                   If found IsNot Nothing Then
                                       timer.Stop()
                                       act(found)
                                   End If
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Notes the text of the next message box (Mono's MessageBoxForm) and closes it.</summary>
    Protected Sub AnswerMessage()
        Answer("MessageBoxForm", Sub(box)
                                     Messages.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                                     box.Close()
                                 End Sub)
    End Sub

    ''' <summary>Types the path into Mono's file dialog and presses its Open or Save button.</summary>
    Protected Sub ChooseFile(dialog As FileDialog, file As String)
        Answer("DialogForm", Sub(form)
                                 Dim field = Function(name As String) GetType(FileDialog).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)
                                 CType(field("fileNameComboBox"), ComboBox).Text = file
                                 CType(field("openSaveButton"), Button).PerformClick()
                             End Sub)
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        timers.ForEach(Sub(timer) timer.Dispose())
        If main IsNot Nothing Then main.Close()
        If trialKept Is Nothing Then
            File.Delete(TrialFile)
        Else
            File.WriteAllBytes(TrialFile, trialKept)
            File.SetLastWriteTime(TrialFile, trialTime)
        End If
    End Sub

End Class
