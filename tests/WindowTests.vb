Imports System.IO
Imports FindPathChanges

Public Class WindowTests

    ''' <summary>
    ''' Fills every field that a path-checking file stores; the path text ends in CRLF, so the saved
    ''' list gets a trailing empty line.
    ''' </summary>
    Private Shared Sub FillPathCheckingFile(ByVal f As frmFindPathChanges)
        f.txtPathes.Text = "/data/one\" & vbCrLf & "\Test" & vbCrLf
        f.txtFilter.Text = "*.txt"
        f.chkCRC.Checked = True
        f.txtEmailAddr.Text = "a@example.com;b@example.com"
        f.txtEmailSubject.Text = "Changes"
    End Sub

    ''' <summary>
    ''' Checks exactly the five values that FillPathCheckingFile sets, so a fill followed by a save
    ''' and load can be confirmed field by field.
    ''' </summary>
    Private Shared Sub AssertPathCheckingFileShown(ByVal f As frmFindPathChanges)
        Assert.Equal("/data/one\" & vbCrLf & "\Test" & vbCrLf, f.txtPathes.Text)
        Assert.Equal("*.txt", f.txtFilter.Text)
        Assert.True(f.chkCRC.Checked)
        Assert.Equal("a@example.com;b@example.com", f.txtEmailAddr.Text)
        Assert.Equal("Changes", f.txtEmailSubject.Text)
    End Sub

    ''' <summary>
    ''' Round trip: the path text becomes three lines, the last one empty, and Mine-Filter.txt holds
    ''' the filter, the CRC box as "1" when checked, the addresses and the subject, in that order.
    ''' </summary>
    <Fact>
    Public Sub SaveWritesThePathListAndLoadReadsItBack()
        OnUi(Sub()
                 Dim folder As String = UseTemplateFolder()
                 Dim f As frmFindPathChanges = Restart()
                 FillPathCheckingFile(f)
                 ' The file name is queued before each click that asks for one, because the click
                 ' reads it from Answers.
                 Answers.Enqueue(ChooseFile("Mine.pfl"))
                 f.cmdSave.PerformClick()
                 Assert.Equal("Mine.pfl", f.txtPathCheckingFile.Text)
                 Assert.Equal({"/data/one\", "\Test", ""}, File.ReadAllLines(Path.Combine(folder, "Mine.pfl")))
                 Assert.Equal({"*.txt", "1", "a@example.com;b@example.com", "Changes"}, File.ReadAllLines(Path.Combine(folder, "Mine-Filter.txt")))

                 ' Each field is set to a value different from the filled one, so the load must
                 ' restore every field rather than leave it alone.
                 f.txtPathes.Text = ""
                 f.txtFilter.Text = "*.*"
                 f.chkCRC.Checked = False
                 f.txtEmailAddr.Text = ""
                 f.txtEmailSubject.Text = ""
                 Answers.Enqueue(ChooseFile("Mine.pfl"))
                 f.cmdLoad.PerformClick()
                 AssertPathCheckingFileShown(f)

                 ' A folder named Dir.pfl blocks the file write, so StoreFile returns False and
                 ' the shown file name stays Mine.pfl.
                 Directory.CreateDirectory(Path.Combine(folder, "Dir.pfl"))
                 Assert.False(New clsTools().StoreFile(Path.Combine(folder, "Dir.pfl"), f.txtPathes.Text, f.txtTemplatePath.Text, f.txtFilter.Text, f.chkCRC.CheckState, f.txtPathCheckingFile.Text, f.txtTemplCreated.Text))
                 Assert.Equal("Mine.pfl", f.txtPathCheckingFile.Text)
             End Sub)
    End Sub

    ''' <summary>
    ''' No file name is queued before this save, yet after a restart the form shows PathList.pfl,
    ''' the template folder with a trailing backslash, and all the filled values.
    ''' </summary>
    <Fact>
    Public Sub ARestartShowsTheSavedTemplateFolderAndPathCheckingFile()
        OnUi(Sub()
                 Dim folder As String = UseTemplateFolder()
                 Dim f As frmFindPathChanges = Restart()
                 FillPathCheckingFile(f)
                 f.cmdSave.PerformClick()
                 f.cmdExit.PerformClick()
                 ' Exit hides the form, and Restart then builds the form again from the stored
                 ' settings.
                 Assert.False(f.Visible)

                 f = Restart()
                 Assert.Equal(folder & "\", f.txtTemplatePath.Text)
                 Assert.Equal("PathList.pfl", f.txtPathCheckingFile.Text)
                 AssertPathCheckingFileShown(f)
             End Sub)
    End Sub

    ''' <summary>
    ''' The template button appends a backslash to the typed folder and writes the result to
    ''' Settings.reg_txtTemplatePath.
    ''' </summary>
    <Fact>
    Public Sub AddPathAndTheTemplateFolderButtonFillTheirBoxes()
        OnUi(Sub()
                 UseTemplateFolder()
                 Dim f As frmFindPathChanges = Restart()
                 Dim chosen As String = NewFolder()
                 f.txtTemplatePath.Text = chosen
                 f.cmdTemplatePath.PerformClick()
                 Assert.Equal(chosen & "\", f.txtTemplatePath.Text)
                 Assert.Equal(chosen & "\", Settings.reg_txtTemplatePath)

                 ' Add Path puts, as the first line, a folder that exists and ends with a
                 ' backslash.
                 f.cmdAddPath.PerformClick()
                 Dim line As String = f.txtPathes.Lines(0)
                 Assert.EndsWith("\", line)
                 Assert.True(Directory.Exists(line))
             End Sub)
    End Sub

    <Fact>
    Public Sub HelpAndOpenFoundChangesShowTheirFiles()
        OnUi(Sub()
                 Dim folder As String = UseTemplateFolder()
                 ' The log file is named after the default list, PathList plus -LogFile.log,
                 ' inside the template folder.
                 File.WriteAllText(Path.Combine(folder, "PathList-LogFile.log"), "a.txt - New File" & vbLf)
                 Dim f As frmFindPathChanges = Restart()
                 Dim output As String = RecordStandIns("Notepad", "write.exe")

                 f.cmdOpenFoundChanges.PerformClick()
                 ' Each check waits until the .shown file exists before reading it.
                 WaitFor(Function() File.Exists(Path.Combine(output, "Notepad.shown")))
                 Assert.Equal("a.txt - New File" & vbLf, File.ReadAllText(Path.Combine(output, "Notepad.shown")))

                 f.cmdHelp.PerformClick()
                 WaitFor(Function() File.Exists(Path.Combine(output, "write.exe.shown")))
                 Assert.StartsWith("Find Path Changes - Help", File.ReadAllText(Path.Combine(output, "write.exe.shown")))
             End Sub)
    End Sub

    ''' <summary>
    ''' Both separators split the path, so the dot in the folder a.b never counts as an extension,
    ''' and a name without a dot gives an empty extension.
    ''' </summary>
    <Fact>
    Public Sub PathHelpersSplitAtSlashesAndBackslashes()
        Dim tools As New clsTools
        Assert.Equal("List.pfl", tools.FileGetName("/tmp/a.b/List.pfl"))
        Assert.Equal("List.pfl", tools.FileGetName("C:\a.b\List.pfl"))
        Assert.Equal("List", tools.FileGetNameWithoutExtension("/tmp/a.b/List.pfl"))
        Assert.Equal("List", tools.FileGetNameWithoutExtension("C:\a.b\List"))
        Assert.Equal("", tools.FileGetExtension("/tmp/a.b/List"))
        Assert.Equal(".pfl", tools.FileGetExtension("C:\a.b\List.pfl"))
    End Sub

End Class
