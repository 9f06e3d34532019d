Imports System.IO
Imports FindPathChanges

''' <summary>
''' Tests of the trial period. The registry key FindPathChanges/Startup/DateFile names a date file
''' whose content is written with KraEc and read back with KraDc.
''' </summary>
Public Class TrialTests

    Private Shared ReadOnly lang As clsTranslation = clsTranslation.GetSingleton()
    Private Shared ReadOnly tools As New clsTools

    ''' <summary>
    ''' Runs the body with the registry naming a date file of the test's own that holds this text,
    ''' then names the program's own date file again.
    ''' </summary>
    Private Shared Sub WithDateFile(ByVal text As String, ByVal body As Action(Of String))
        ' The program's own setting is kept, and Finally puts it back even if the body throws, so
        ' later tests see it again.
        Dim own As String = GetSetting("FindPathChanges", "Startup", "DateFile")
        Dim dateFile As String = Path.Combine(NewFolder(), "date.dat")
        File.WriteAllText(dateFile, text & vbCrLf)
        SaveSetting("FindPathChanges", "Startup", "DateFile", dateFile)
        Try
            body(dateFile)
        Finally
            SaveSetting("FindPathChanges", "Startup", "DateFile", own)
        End Try
    End Sub

    Private Shared Function DaysAgo(ByVal days As Integer) As String
        ' For 25, today's date minus 25 days is formatted as yyyy-MM-dd and passed through KraEc,
        ' as a date file holds it.
        Return tools.KraEc(Format(Today.AddDays(-days), "yyyy-MM-dd"))
    End Function

    <Fact>
    Public Sub TheFirstStartRecordsTheDate()
        OnUi(Sub()
                 UseTemplateFolder()
                 ' With the setting deleted, the next start finds no date file and counts as a
                 ' first start.
                 If GetSetting("FindPathChanges", "Startup", "DateFile") <> "" Then DeleteSetting("FindPathChanges", "Startup", "DateFile")
                 Dim f As frmFindPathChanges = Restart()
                 Dim dateFile As String = GetSetting("FindPathChanges", "Startup", "DateFile")
                 ' The date file the start named holds today's date, read back through KraDc.
                 Assert.Equal(Format(Today, "yyyy-MM-dd"), tools.KraDc(File.ReadAllText(dateFile).Trim()))
                 Assert.Empty(Messages)
                 Assert.True(f.cmdStart.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub After20DaysTheStartWarnsAndWorks()
        OnUi(Sub()
                 UseTemplateFolder()
                 WithDateFile(DaysAgo(25), Sub()
                                               Dim f As frmFindPathChanges = Restart()
                                               ' A date 25 days back gives one warning with 5, the
                                               ' days left before the 30-day block of the next
                                               ' test. Start stays enabled.
                                               Assert.Equal({lang.Lang(50) & "5" & lang.Lang(51)}, Messages)
                                               Assert.True(f.cmdStart.Enabled)
                                           End Sub)
             End Sub)
    End Sub

    <Fact>
    Public Sub After30DaysStartIsBlockedAlsoOnTheCommandLine()
        OnUi(Sub()
                 Dim folder As String = UseTemplateFolder()
                 ' A template run happens before the date file is swapped, so the command-line
                 ' start below has a checking file to run.
                 StartTests.Start(StartTests.CheckedFolders(Restart(), Nothing, Nothing), True)
                 WithDateFile(DaysAgo(31), Sub()
                                               Dim f As frmFindPathChanges = Restart()
                                               Assert.Equal({lang.Lang(52)}, Messages)
                                               Assert.False(f.cmdStart.Enabled)
                                               f.cmdStart.PerformClick()
                                               ' A click on the disabled button sets status 54.
                                               Assert.Equal(lang.Lang(54), f.txtStatus.Text)

                                               f = Restart("PathList.pfl")
                                               Assert.Equal({lang.Lang(52)}, Messages)
                                               ' On the command line the same single message shows
                                               ' and no log file appears, so no check was run.
                                               Assert.False(File.Exists(Path.Combine(folder, "PathList-LogFile.log")))
                                               Assert.False(f.cmdStart.Enabled)
                                           End Sub)
             End Sub)
    End Sub

    <Fact>
    Public Sub ABrokenDateFileBlocks()
        OnUi(Sub()
                 UseTemplateFolder()
                 ' The date file holds KraEc of text that is no date. Message 66 carries the date
                 ' file's path, and Start stays disabled.
                 WithDateFile(tools.KraEc("no date"), Sub(dateFile)
                                             Dim f As frmFindPathChanges = Restart()
                                             Assert.Equal({lang.Lang(66) & dateFile}, Messages)
                                             Assert.False(f.cmdStart.Enabled)
                                         End Sub)
             End Sub)
    End Sub

End Class
