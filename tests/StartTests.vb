Imports System.IO
Imports FindPathChanges

''' <summary>
''' Tests of the check run started from the main window: template and compare runs, CRC, priority,
''' stop, refusals, the save prompt and the command line. Each test starts from UseTemplateFolder,
''' so the saved lists, template, filter and log files land in a new folder.
''' </summary>
Public Class StartTests

    Private Shared ReadOnly lang As clsTranslation = clsTranslation.GetSingleton()

    ''' <summary>
    ''' Two folders to check: one with a file in a sub-folder, a thumbs.db, a file excluded by the
    ''' "\Test" line and one that the filter leaves out; the window shows them, saved.
    ''' </summary>
    Friend Shared Function CheckedFolders(ByVal f As frmFindPathChanges, ByRef one As String, ByRef two As String) As frmFindPathChanges
        one = NewFolder()
        two = NewFolder()
        Directory.CreateDirectory(Path.Combine(one, "sub"))
        ' The "\Test" line of txtPathes excludes this sub-folder, so c.txt is never checked.
        Directory.CreateDirectory(Path.Combine(one, "Test"))
        File.WriteAllText(Path.Combine(one, "a.txt"), "alpha")
        File.WriteAllText(Path.Combine(one, "sub", "b.txt"), "bravo")
        File.WriteAllText(Path.Combine(one, "thumbs.db"), "x")
        File.WriteAllText(Path.Combine(one, "Test", "c.txt"), "charlie")
        ' The "*.txt" filter leaves d.dat out, and the thumbs.db above is not checked either.
        File.WriteAllText(Path.Combine(one, "d.dat"), "delta")
        File.WriteAllText(Path.Combine(two, "e.txt"), "echo")
        ' Each folder line ends in "\", as the reports print paths such as one & "\a.txt".
        f.txtPathes.Text = one & "\" & vbCrLf & two & "\" & vbCrLf & "\Test" & vbCrLf
        f.txtFilter.Text = "*.txt"
        ' With CRC on, a change that keeps the file size is still found.
        f.chkCRC.Checked = True
        ' Saving writes the lists to the template folder's files, which later runs and restarts
        ' read.
        f.cmdSave.PerformClick()
        Return f
    End Function

    Friend Shared Sub Start(ByVal f As frmFindPathChanges, ByVal template As Boolean)
        ' True builds a new template; False compares the folders with the saved one.
        f.chkCreateTempl.Checked = template
        f.cmdStart.PerformClick()
    End Sub

    <Fact>
    Public Sub StartFindsNewChangedAndLostFilesAgainstTheTemplate()
        OnUi(Sub()
                 Dim folder As String = UseTemplateFolder()
                 Dim one As String = Nothing, two As String = Nothing
                 Dim f As frmFindPathChanges = CheckedFolders(Restart(), one, two)
                 Start(f, True)
                 Assert.Equal(lang.Lang(37), f.txtStatus.Text)
                 Dim template() As String = File.ReadAllLines(Path.Combine(folder, "PathList-CRCs.txt"))
                 ' Four lines: a first line with the creation date, quoted, which the window shows
                 ' in txtTemplCreated, and one line each for a.txt, sub\b.txt and e.txt.
                 Assert.Equal(4, template.Length)
                 Assert.Equal(f.txtTemplCreated.Text, template(0).Trim(""""c))

                 File.WriteAllText(Path.Combine(one, "new.txt"), "november")
                 File.WriteAllText(Path.Combine(one, "a.txt"), "alpha and more")
                 ' "bravo" to "BRAVO" keeps the size at 5 bytes, so only the CRC reveals this
                 ' change.
                 File.WriteAllText(Path.Combine(one, "sub", "b.txt"), "BRAVO")
                 File.Delete(Path.Combine(two, "e.txt"))
                 Start(f, False)
                 ' Lines come in path order, with the lost e.txt of the second folder last; its
                 ' line joins text 34 without " - ".
                 Dim expected As String = one & "\a.txt - " & lang.Lang(44) & vbCrLf &
                                          one & "\new.txt - " & lang.Lang(32) & vbCrLf &
                                          one & "\sub\b.txt - " & lang.Lang(44) & vbCrLf &
                                          two & "\e.txt" & lang.Lang(34) & vbCrLf
                 Assert.Equal(expected, f.txtResult.Text)
                 Assert.Equal(lang.Lang(35), f.txtStatus.Text)
                 ' The log file ends with the same report after a line break.
                 Assert.EndsWith(vbCrLf & expected, File.ReadAllText(Path.Combine(folder, "PathList-LogFile.log")))
                 Assert.Empty(Messages)

                 ' Saving the current state as template makes the next compare find nothing, so
                 ' the result is text 36 alone.
                 f.cmdSaveAsTemplate.PerformClick()
                 Start(f, False)
                 Assert.Equal(lang.Lang(36) & vbCrLf, f.txtResult.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub TheSearchEndsWithOneDimension()
        ' Bounds (2, 3) give indexes 0 to 2 and 0 to 3; row 1, columns 1 to 3 hold "a", "b" and
        ' "c".
        Dim list(2, 3) As String
        list(1, 1) = "a" : list(1, 2) = "b" : list(1, 3) = "c"
        Dim found As Integer = -1
        ' The search for "C" in row 1 between columns 1 and 3 runs on a background thread. If it
        ' does not return, Join fails after 5 seconds and the test run is not held.
        Dim search As New Threading.Thread(Sub() found = New clsTools().ImaBinarySearchINT(list, "C", 1, 3, 1)) With {.IsBackground = True}
        search.Start()
        Assert.True(search.Join(5000))
        ' Index 3 is expected: "C" is found at "c" though the case differs.
        Assert.Equal(3, found)
    End Sub

    <Fact>
    Public Sub WithoutCrcOnlyTheSizeCounts()
        OnUi(Sub()
                 UseTemplateFolder()
                 Dim one As String = Nothing, two As String = Nothing
                 Dim f As frmFindPathChanges = CheckedFolders(Restart(), one, two)
                 f.chkCRC.Checked = False
                 f.cmdSave.PerformClick()
                 Start(f, True)
                 ' "alpha" to "ALPHA" keeps five bytes. With CRC off and saved, the compare
                 ' reports no change: text 36.
                 File.WriteAllText(Path.Combine(one, "a.txt"), "ALPHA")
                 Start(f, False)
                 Assert.Equal(lang.Lang(36) & vbCrLf, f.txtResult.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PrioritySetsTheNiceValueOfTheRun()
        OnUi(Sub()
                 UseTemplateFolder()
                 Dim f As frmFindPathChanges = CheckedFolders(Restart(), Nothing, Nothing)
                 For Each choice As KeyValuePair(Of RadioButton, Integer) In {New KeyValuePair(Of RadioButton, Integer)(f.optLow, 19),
                                                                              New KeyValuePair(Of RadioButton, Integer)(f.optHigh, -10),
                                                                              New KeyValuePair(Of RadioButton, Integer)(f.optNormal, 0)}
                     choice.Key.Checked = True
                     Start(f, True)
                     ' Splitting after the ")" that ends the command name puts the state at index
                     ' 1 and the nice value, field 19 of /proc/self/stat, at index 17. Each run
                     ' must leave this process at 19, -10 or 0.
                     Assert.Equal(choice.Value, CInt(File.ReadAllText("/proc/self/stat").Split(")"c)(1).Split(" "c)(17)))
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub StopEndsALongRun()
        OnUi(Sub()
                 Dim folder As String = UseTemplateFolder()
                 Dim f As frmFindPathChanges = Restart()
                 Dim many As String = NewFolder()
                 ' 3000 files make the run long enough for the cancel to land during it.
                 For i As Integer = 1 To 3000
                     File.WriteAllText(Path.Combine(many, i & ".txt"), "x")
                 Next
                 f.txtPathes.Text = many & "\" & vbCrLf
                 f.cmdSave.PerformClick()
                 ' The timer has a 1 ms interval, and its handler stops it before pressing Cancel,
                 ' so Cancel is pressed only once. Its tick needs the message loop, so it comes in
                 ' while the run below is processing messages.
                 Dim stopper As New Timer With {.Interval = 1}
                 AddHandler stopper.Tick, Sub()
                                              stopper.Stop()
                                              f.cmdCancel.PerformClick()
                                          End Sub
                 stopper.Start()
                 Start(f, True)
                 ' A stopped template run ends with status 38, no template file and Start enabled
                 ' again.
                 Assert.Equal(lang.Lang(38), f.txtStatus.Text)
                 Assert.False(File.Exists(Path.Combine(folder, "PathList-CRCs.txt")))
                 Assert.True(f.cmdStart.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub StartRefusesWhatItCannotRun()
        OnUi(Sub()
                 UseTemplateFolder()
                 Dim f As frmFindPathChanges = Restart()
                 ' Six starts follow, each refused with one message box, in the order of the
                 ' expected list. This first one runs with no folders saved.
                 Start(f, False)
                 Dim gone As String = NewFolder()
                 f.txtPathes.Text = gone & "\" & vbCrLf
                 f.cmdSave.PerformClick()
                 ' The saved folder exists but is empty.
                 Start(f, False)
                 Directory.Delete(gone)
                 ' The folder is gone, and the message names it.
                 Start(f, False)
                 ' The path checking file names a sub-folder.
                 f.txtPathCheckingFile.Text = "sub/PathList.pfl"
                 Start(f, False)
                 f.txtPathCheckingFile.Text = ""
                 Start(f, False)
                 ' With the file name empty, the next refusal comes from the empty template path.
                 f.txtTemplatePath.Text = ""
                 Start(f, False)
                 Assert.Equal({lang.Lang(23), lang.Lang(30), lang.Lang(56) & gone & "\" & lang.Lang(57),
                               lang.Lang(60), lang.Lang(25), lang.Lang(24)}, Messages)
             End Sub)
    End Sub

    <Fact>
    Public Sub StartAsksToSaveEditsFirst()
        OnUi(Sub()
                 Dim folder As String = UseTemplateFolder()
                 Dim f As frmFindPathChanges = CheckedFolders(Restart(), Nothing, Nothing)
                 f.txtFilter.Text = "*.*"
                 Answers.Enqueue(Reply(DialogResult.No))
                 ' The filter was edited but not saved. Answering No leaves the saved filter at
                 ' "*.txt" and the start still runs.
                 Start(f, True)
                 Assert.Equal("*.txt", File.ReadAllLines(Path.Combine(folder, "PathList-Filter.txt"))(0))

                 f.txtEmailSubject.Text = "Changes"
                 ' Two Yes answers are queued for this start, one for each dialog it opens, so
                 ' nothing falls back to a first-button press.
                 Answers.Enqueue(Reply(DialogResult.Yes))
                 Answers.Enqueue(Reply(DialogResult.Yes))
                 Start(f, True)
                 ' After Yes the filter file holds the new filter first and the new mail subject
                 ' last.
                 Assert.Equal({"*.*", "1", "", "Changes"}, File.ReadAllLines(Path.Combine(folder, "PathList-Filter.txt")))
                 ' The recorded message boxes are two, both text 73 followed by the file name.
                 Assert.Equal({lang.Lang(73) & "PathList.pfl'", lang.Lang(73) & "PathList.pfl'"}, Messages)
             End Sub)
    End Sub

    <Fact>
    Public Sub TheCommandLineRunMailsTheReportWithoutAWindow()
        OnUi(Sub()
                 Using server As New MailServer("checker", "secret")
                     Dim folder As String = UseTemplateFolder()
                     Dim f As frmFindPathChanges = Restart()
                     f.txtEmailAddr.Text = "admin@example.com"
                     Dim one As String = Nothing
                     CheckedFolders(f, one, Nothing)
                     Answers.Enqueue(Sub(d)
                                         OptionsTests.TypeMailSettings(server)
                                         ' The result window is hidden, which lets the
                                         ' command-line run below stay without a window.
                                         Options.chkHideResWind.Checked = True
                                         Options.cmdOK.PerformClick()
                                     End Sub)
                     f.cmdLanguage.PerformClick()
                     ' The template is built before exit. new.txt is added afterwards, so the
                     ' command-line run has one change to report.
                     Start(f, True)
                     f.cmdExit.PerformClick()
                     File.WriteAllText(Path.Combine(one, "new.txt"), "november")

                     ' The checking file's name as argument makes the start run it at once. The
                     ' report goes to the mail and the log with no message box.
                     f = Restart("PathList.pfl")
                     Assert.False(f.Visible)
                     Assert.Empty(Messages)
                     Assert.Contains(one & "\new.txt - " & lang.Lang(32), server.Received().Single())
                     Assert.Contains(one & "\new.txt - " & lang.Lang(32), File.ReadAllText(Path.Combine(folder, "PathList-LogFile.log")))

                     ' An unknown file name gets one message box, the name followed by text 21,
                     ' and the window stays hidden.
                     f = Restart("Missing.pfl")
                     Assert.False(f.Visible)
                     Assert.Equal({"Missing.pfl" & lang.Lang(21)}, Messages)
                 End Using
             End Sub)
    End Sub

End Class
