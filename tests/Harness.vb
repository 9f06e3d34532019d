Imports System.Collections.Concurrent
Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports FindPathChanges

''' <summary>
''' Runs the program's forms on one UI thread, starts and restarts the program as its own start
''' does, and answers the message boxes, input boxes and dialogs that it shows.
''' </summary>
Friend Module Harness

    Private ReadOnly queue As New BlockingCollection(Of Action)
    Private uiThread As Thread
    Private closer As Windows.Forms.Timer
    Private answering As Boolean

    ''' <summary>Texts of the message boxes shown since the last start.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>What to do with each next modal dialog; without one, its first or accept button is pressed.</summary>
    Public ReadOnly Answers As New Queue(Of Action(Of Form))

    Public Sub OnUi(ByVal body As Action)
        If uiThread Is Nothing Then
            uiThread = New Thread(Sub()
                                      For Each job As Action In queue.GetConsumingEnumerable()
                                          job()
                                      Next
                                  End Sub)
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.IsBackground = True
            uiThread.Start()
        End If
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim()
            queue.Add(Sub()
                          Try
                              If closer Is Nothing Then
                                  closer = New Windows.Forms.Timer With {.Interval = 50}
                                  AddHandler closer.Tick, AddressOf AnswerDialogs
                                  closer.Start()
                              End If
                              body()
                          Catch ex As Exception
                              failure = ex
                          Finally
                              done.Set()
                          End Try
                      End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' Answers the newest open modal dialog. The answer is posted to the message loop, so that the
    ''' timer ticks on while the answer opens a dialog of its own.
    ''' </summary>
    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        If answering Then Exit Sub
        Dim dialog As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible AndAlso f.Modal)
        If dialog Is Nothing Then Exit Sub
        Dim text As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim answer As Action(Of Form)
        If text IsNot Nothing Then Messages.Add(CStr(text.GetValue(dialog)))
        If Answers.Count > 0 Then
            answer = Answers.Dequeue()
        ElseIf TypeOf dialog Is frmLanguage Then
            answer = Sub(d) Options.cmdOK.PerformClick()
        ElseIf text IsNot Nothing Then
            answer = Sub(d) CType(d.GetType().GetField("buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(d), Button()).First(Function(b) b IsNot Nothing).PerformClick()
        Else
            answer = Sub(d) CType(d.AcceptButton, Button).PerformClick()
        End If
        answering = True
        dialog.BeginInvoke(New MethodInvoker(Sub()
                                                 answering = False
                                                 answer(dialog)
                                             End Sub))
    End Sub

    Public Function Reply(ByVal result As DialogResult) As Action(Of Form)
        Return Sub(dialog) dialog.DialogResult = result
    End Function

    Public Function TypeIn(ByVal text As String) As Action(Of Form)
        Return Sub(dialog)
                   dialog.Controls.OfType(Of TextBox)().First().Text = text
                   dialog.DialogResult = DialogResult.OK
               End Sub
    End Function

    ''' <summary>Types a name into a file dialog and presses its Open or Save button.</summary>
    Public Function ChooseFile(ByVal name As String) As Action(Of Form)
        Return Sub(dialog)
                   dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = name
                   CType(dialog.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    ''' <summary>Lets the message loop run until the condition holds.</summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(20)
        Do Until condition() OrElse Now > until
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    Public ReadOnly Property Program As frmFindPathChanges
        Get
            Return FindPathChanges.My.MyProject.Forms.frmFindPathChanges
        End Get
    End Property

    Public ReadOnly Property Options As frmLanguage
        Get
            Return FindPathChanges.My.MyProject.Forms.frmLanguage
        End Get
    End Property

    Public ReadOnly Property Settings As FindPathChanges.My.MySettings
        Get
            Return FindPathChanges.My.MySettings.Default
        End Get
    End Property

    ''' <summary>
    ''' Ends the program as closing its window does, then starts it again with these arguments:
    ''' new forms, the settings read back from their file, no expired licence carried over.
    ''' </summary>
    Public Function Restart(ByVal ParamArray args() As String) As frmFindPathChanges
        EndProgram()
        Settings.Reload()
        bGLObLicenseExpired = False
        Messages.Clear()
        Answers.Clear()
        GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(FindPathChanges.My.MyProject.Application, New ReadOnlyCollection(Of String)(args))
        Program.Show()
        Application.DoEvents()
        Return Program
    End Function

    ''' <summary>Ends the program as closing its window does.</summary>
    Public Sub EndProgram()
        If Program.Visible Then Program.Close()
        FindPathChanges.My.MyProject.Forms.frmFindPathChanges = Nothing
        FindPathChanges.My.MyProject.Forms.frmLanguage = Nothing
    End Sub

    ''' <summary>A new template folder, saved as the program's template path; the other settings as at first.</summary>
    Public Function UseTemplateFolder() As String
        Dim folder As String = NewFolder()
        EndProgram()
        Settings.Reset()
        Settings.reg_txtTemplatePath = folder & "\"
        Settings.reg_strPathCheckingFile = "PathList.pfl"
        Settings.Save()
        Return folder
    End Function

    ''' <summary>
    ''' Puts wrappers of these stand-ins of stubs/bin first on PATH; each writes what its stand-in
    ''' shows to NAME.shown in the folder returned.
    ''' </summary>
    Public Function RecordStandIns(ByVal ParamArray names() As String) As String
        Dim output As String = NewFolder()
        Dim searchPath As String = Environment.GetEnvironmentVariable("PATH")
        For Each name As String In names
            Dim standIn As String = searchPath.Split(":"c).Select(Function(p) Path.Combine(p, name)).First(AddressOf File.Exists)
            Dim shown As String = Path.Combine(output, name & ".shown")
            File.WriteAllText(Path.Combine(output, name), "#!/bin/sh" & vbLf & """" & standIn & """ ""$@"" > """ & shown & ".part"" && mv """ & shown & ".part"" """ & shown & """" & vbLf)
            Process.Start("chmod", "+x """ & Path.Combine(output, name) & """").WaitForExit()
        Next
        Environment.SetEnvironmentVariable("PATH", output & ":" & searchPath)
        Return output
    End Function

    ''' <summary>A new empty folder under the system's temporary folder.</summary>
    Public Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "fpc-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

End Module

''' <summary>The mail server of tests/mailserver.py on a free port of this machine.</summary>
Friend Class MailServer
    Implements IDisposable

    Public ReadOnly Port As Integer
    Private ReadOnly maildir As String = Path.Combine(NewFolder(), "mail")
    Private ReadOnly server As Process

    Public Sub New(ByVal user As String, ByVal password As String)
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Port = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()
        Dim script As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "mailserver.py")
        server = Process.Start(New ProcessStartInfo("/usr/bin/python3", String.Join(" ", {script, Port, maildir, user, password})) With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        Assert.Equal("ready", server.StandardOutput.ReadLine())
    End Sub

    ''' <summary>The messages received, as their text.</summary>
    Public Function Received() As String()
        Dim folder As String = Path.Combine(maildir, "new")
        If Not Directory.Exists(folder) Then Return {}
        Return Directory.GetFiles(folder).Select(AddressOf File.ReadAllText).ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        server.StandardInput.Close()
        If Not server.WaitForExit(5000) Then server.Kill()
    End Sub

End Class
