Option Explicit On
Option Infer Off

Imports System.Net.Mail

Public Class frmFindPathChanges

    'VARIABLES
    Private strMOdLastAddedPath As String '                                Last user added path
    ''' <summary>
    ''' Running count of files recorded in the current run. cmdStart_Click resets it to 0 and
    ''' ScanDirectories raises it for each file it stores; it is shown in txtStatus only when
    ''' bMOdTimerTick is set.
    ''' </summary>
    Private nMOdFileNo As Integer '                                        File Number for display in status window
    ''' <summary>
    ''' Number of filled columns in arrGLObChecksums. Entries start at column 1, so this is also the
    ''' last used index; HeapSortL, CompareArrays, the report loop and cmdSaveAsTemplate_Click all
    ''' iterate from 1 to this value.
    ''' </summary>
    Private lMOdArrayCount As Integer '                                    Current Number of entries in the Array arrGLObChecksums
    ''' <summary>
    ''' Number of path/value pairs read from the -CRCs.txt baseline into arrGLObChecksumsRead, also
    ''' counted from column 1; it is the upper bound handed to the binary search in CompareArrays.
    ''' </summary>
    Private intMOdNoOfFileEntries As Integer '                             Number of lines in the file with the CRCs
    ''' <summary>
    ''' Shared translation object. Lang(n) supplies every caption and message, and SetCaptions calls
    ''' MyTranslation before reading any of them.
    ''' </summary>
    Private instTranslation As clsTranslation = clsTranslation.GetSingleton() 
    ''' <summary>
    ''' True when the compare report lists at least one entry; together with chkSendEMailAlways it
    ''' decides whether mail goes out.
    ''' </summary>
    Private bMOdResult As Boolean '                                        Comparisation result
    ''' <summary>
    ''' Set in the Load handler when a command-line argument is present; it suppresses the
    ''' AskForSaving prompts and makes Load start the run by itself.
    ''' </summary>
    Private bMOdCommandLineExisting As Boolean '                           Indicates, that PathCompare has been started by the Windows Task Planner
    ''' <summary>
    ''' Cancel flag polled by ScanDirectories on every directory entry and by CompareArrays on every
    ''' item. It is set by cmdCancel, cmdExit and the out-of-memory branch, and cleared at the start
    ''' of each run. The polling only sees a click because both loops call Application.DoEvents.
    ''' </summary>
    Private bMOdCancel As Boolean '                                        User has pressed the cancel button
    ''' <summary>
    ''' Folders to scan, filled by cmdStart_Click from index 1; index 0 stays unused.
    ''' </summary>
    Private arrMOdPathToBeChecked(100) As String '                         Array that holds the paths to be checked
    ''' <summary>
    ''' Path fragments that exclude a file when they occur anywhere in its full path; filled from
    ''' index 1 with the lines of txtPathes that start with a single backslash.
    ''' </summary>
    Private arrMOdPathNOTtoBeChecked(100) As String '                      Array that holds the paths that are not to be checked (e.g.: \Test)
    ''' <summary>
    ''' Set by Timer1 every 750 ms and cleared after each status update, so the scan writes to
    ''' txtStatus at most once per tick instead of once per file.
    ''' </summary>
    Private bMOdTimerTick As Boolean '                                     Time is up
    Private instTools As clsTools = New clsTools

    ''' <summary>
    ''' Load and cmdStart are wired with AddHandler rather than Handles; cmdStart_Click is also
    ''' called directly from Load for unattended runs.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        AddHandler Me.Load, AddressOf frmFindPathChanges_Load
        AddHandler cmdStart.Click, AddressOf cmdStart_Click

    End Sub
    ''' <summary>
    ''' Startup order matters. Settings are migrated first and captions set, then the trial check
    ''' may lock the form. Saved settings fill the controls, the checking file is loaded and, in
    ''' command-line mode, the run starts immediately.
    ''' </summary>
    Private Sub frmFindPathChanges_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim intFile As Integer
        Dim strDateFile As String
        Dim strDate As String
        Dim intDays As Integer

        ' Upgrade copies stored user settings forward into the current settings store; clearing
        ' and saving the flag makes this happen only once.
        If My.Settings.ShouldUpgrade Then
            My.Settings.Upgrade()
            My.Settings.ShouldUpgrade = False
            My.Settings.Save()
        End If

        SetCaptions()
        Me.txtStatus.Text = instTranslation.Lang(54)

        'Test license: days since the first start
        If conGLObMakeReleaseVersion = False Then
            ' The location of the date file is kept in the registry. An empty value means first
            ' start: the file is then created in the ApplicationData folder, holding today's date
            ' passed through instTools.KraEc, and its path is stored.
            strDateFile = GetSetting("FindPathChanges", "Startup", "DateFile")
            If strDateFile = "" Then
                strDateFile = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
                IO.Directory.CreateDirectory(strDateFile)
                strDateFile = IO.Path.Combine(strDateFile, "FindPathChanges.dat")
                intFile = FreeFile()
                FileOpen(intFile, strDateFile, OpenMode.Output)
                PrintLine(intFile, instTools.KraEc(Format(Today, "yyyy-MM-dd")))
                FileClose(intFile)
                SaveSetting("FindPathChanges", "Startup", "DateFile", strDateFile)
            End If
            ' Cleared first, so that any failure to open, read or decode the file under Resume
            ' Next leaves a non-date value, which the check below treats as an expired licence.
            strDate = ""
            intFile = FreeFile()
            On Error Resume Next
            FileOpen(intFile, strDateFile, OpenMode.Input)
            strDate = instTools.KraDc(LineInput(intFile))
            FileClose(intFile)
            On Error GoTo 0
            If IsDate(strDate) = False Then
                MsgBox(instTranslation.Lang(66) & strDateFile, vbOKOnly)
                bGLObLicenseExpired = True
            Else
                ' Whole days since the first start. A first start on the 1st with today the 25th
                ' gives 24, which only shows the warning; 21 to 30 days warn, and 31 or more days
                ' mark the licence expired.
                intDays = DateDiff(DateInterval.Day, CDate(strDate), Today)
                If intDays > 30 Then
                    instTools.Show30DaysWarning()
                    bGLObLicenseExpired = True
                ElseIf intDays > 20 Then
                    instTools.Show20DaysWarning(intDays)
                End If
            End If
            ' SetInvalid disables the working controls, and cmdStart_Click also returns at once
            ' while bGLObLicenseExpired is set, so both the button and an unattended start are
            ' blocked.
            If bGLObLicenseExpired Then SetInvalid()
        End If

        ' Restore the window bounds and paths saved by FormClosing or cmdExit_Click.
        Me.Size = My.Settings.reg_frmFPC_LastSize
        Me.Location = My.Settings.reg_frmFPC_LastLocation
        Me.txtTemplatePath.Text = My.Settings.reg_txtTemplatePath
        Me.txtPathCheckingFile.Text = My.Settings.reg_strPathCheckingFile
        ' Setting Checked raises the CheckedChanged handlers, which write the same value back to
        ' reg_strPriority; any value other than High or Low falls to Normal.
        Select Case My.Settings.reg_strPriority
            Case "High"
                optHigh.Checked = True
            Case "Low"
                optLow.Checked = True
            Case Else
                optNormal.Checked = True
        End Select

        ' The mail settings live on the default instance of frmLanguage. They are filled here and
        ' written back on close, and SendEmail reads them from that form.
        frmLanguage.txtEMailAccount.Text = My.Settings.reg_strEMailAccount
        frmLanguage.txtEMailPW.Text = My.Settings.reg_strEMailPW
        frmLanguage.txtEMailDomain.Text = My.Settings.reg_strEMailDomain
        frmLanguage.txtEMailServer.Text = My.Settings.reg_strEMailServer
        frmLanguage.txtEMailSender.Text = My.Settings.reg_strEMailSender
        frmLanguage.txtPort.Text = My.Settings.reg_strPort
        frmLanguage.chkEncrypted.Checked = My.Settings.reg_chkEncrypted
        frmLanguage.chkActivateEMail.Checked = My.Settings.reg_chkActivateEMail
        frmLanguage.chkSSL.Checked = My.Settings.reg_chkSSL
        frmLanguage.chkSendEMailAlways.Checked = My.Settings.reg_chkSendEMailAlways
        frmLanguage.chkHideResWind.Checked = My.Settings.reg_chkHideResWind
        ' With chkEncrypted set, these two boxes hold text that SendEmail decrypts before use, so
        ' they are greyed out and disabled.
        If frmLanguage.chkEncrypted.Checked Then
            frmLanguage.txtEMailAccount.BackColor = SystemColors.ScrollBar
            frmLanguage.txtEMailAccount.Enabled = False
            frmLanguage.txtEMailPW.BackColor = SystemColors.ScrollBar
            frmLanguage.txtEMailPW.Enabled = False
        End If

        'Started by the Windows Task Planner with the name of a path checking file
        If My.Application.CommandLineArgs.Count > 0 Then
            ' The first argument replaces the checking file name. It is appended to the template
            ' folder, so it must be a bare file name, which cmdStart_Click enforces.
            bMOdCommandLineExisting = True
            Me.txtPathCheckingFile.Text = My.Application.CommandLineArgs(0)
        End If

        ' LoadPathCheckingFile runs in every case. Only a failed load in command-line mode shows a
        ' message and closes the form; an interactive start continues with the path list cleared.
        If Not LoadPathCheckingFile(Me.txtTemplatePath.Text & Me.txtPathCheckingFile.Text) And bMOdCommandLineExisting Then
            MsgBox(Me.txtPathCheckingFile.Text & instTranslation.Lang(21), vbOKOnly)
            Me.Close()
            Exit Sub
        End If

        ' Unattended run: the compare starts at once, and the window closes afterwards only when
        ' the result window is to be hidden and mail is active.
        If bMOdCommandLineExisting Then
            cmdStart_Click(cmdStart, EventArgs.Empty)
            If frmLanguage.chkHideResWind.Checked And frmLanguage.chkActivateEMail.Checked Then
                Me.Close()
            End If
        End If

    End Sub

    Private Sub frmFindPathChanges_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' A minimized window reports placeholder bounds, so size and location are stored only when
        ' the window is normal or maximized.
        If Me.WindowState <> FormWindowState.Minimized Then
            My.Settings.reg_frmFPC_LastSize = Me.Size
            My.Settings.reg_frmFPC_LastLocation = Me.Location
        End If

        ' cmdExit_Click stores the same values and then calls Close, which runs this handler
        ' again, so both blocks have to stay in step.
        My.Settings.reg_strEMailAccount = frmLanguage.txtEMailAccount.Text
        My.Settings.reg_strEMailPW = frmLanguage.txtEMailPW.Text
        My.Settings.reg_strEMailDomain = frmLanguage.txtEMailDomain.Text
        My.Settings.reg_strEMailServer = frmLanguage.txtEMailServer.Text
        My.Settings.reg_strEMailSender = frmLanguage.txtEMailSender.Text
        My.Settings.reg_strPort = frmLanguage.txtPort.Text

        ' Each CheckState is reduced to a Boolean; only Checked counts as True.
        If frmLanguage.chkEncrypted.CheckState = CheckState.Checked Then
            My.Settings.reg_chkEncrypted = True
        Else
            My.Settings.reg_chkEncrypted = False
        End If

        If frmLanguage.chkActivateEMail.CheckState = CheckState.Checked Then
            My.Settings.reg_chkActivateEMail = True
        Else
            My.Settings.reg_chkActivateEMail = False
        End If

        If frmLanguage.chkSSL.CheckState = CheckState.Checked Then
            My.Settings.reg_chkSSL = True
        Else
            My.Settings.reg_chkSSL = False
        End If
        
        If frmLanguage.chkSendEMailAlways.CheckState = CheckState.Checked Then
            My.Settings.reg_chkSendEMailAlways = True
        Else
            My.Settings.reg_chkSendEMailAlways = False
        End If
        
        If frmLanguage.chkHideResWind.CheckState = CheckState.Checked Then
            My.Settings.reg_chkHideResWind = True
        Else
            My.Settings.reg_chkHideResWind = False
        End If

        My.Settings.Save()
        Application.DoEvents()

    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click

        ' Setting the cancel flag first stops a running scan or compare at its next poll, because
        ' those loops keep pumping messages.
        bMOdCancel = True

        My.Settings.reg_frmFPC_LastSize = Me.Size
        My.Settings.reg_frmFPC_LastLocation = Me.Location

        My.Settings.reg_strEMailAccount = frmLanguage.txtEMailAccount.Text
        My.Settings.reg_strEMailPW = frmLanguage.txtEMailPW.Text
        My.Settings.reg_strEMailDomain = frmLanguage.txtEMailDomain.Text
        My.Settings.reg_strEMailServer = frmLanguage.txtEMailServer.Text
        My.Settings.reg_strEMailSender = frmLanguage.txtEMailSender.Text
        My.Settings.reg_strPort = frmLanguage.txtPort.Text

        If frmLanguage.chkEncrypted.CheckState = CheckState.Checked Then
            My.Settings.reg_chkEncrypted = True
        Else
            My.Settings.reg_chkEncrypted = False
        End If

        If frmLanguage.chkActivateEMail.CheckState = CheckState.Checked Then
            My.Settings.reg_chkActivateEMail = True
        Else
            My.Settings.reg_chkActivateEMail = False
        End If

        If frmLanguage.chkSSL.CheckState = CheckState.Checked Then
            My.Settings.reg_chkSSL = True
        Else
            My.Settings.reg_chkSSL = False
        End If
        
        If frmLanguage.chkSendEMailAlways.CheckState = CheckState.Checked Then
            My.Settings.reg_chkSendEMailAlways = True
        Else
            My.Settings.reg_chkSendEMailAlways = False
        End If
        
        If frmLanguage.chkHideResWind.CheckState = CheckState.Checked Then
            My.Settings.reg_chkHideResWind = True
        Else
            My.Settings.reg_chkHideResWind = False
        End If
        
        My.Settings.Save()
        Application.DoEvents()
        ' Releases the scanned entries before the form closes.
        arrGLObChecksums = Nothing
        Me.Close()

    End Sub
    Private Sub cmdAddPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddPath.Click

        ' Any edit to the path list makes the last scan unsuitable as a baseline, so saving it is
        ' switched off.
        cmdSaveAsTemplate.Enabled = False

        Dim objFolderBrowserDialog As FolderBrowserDialog = New FolderBrowserDialog
        Dim strTempDir As String

        With objFolderBrowserDialog
            .Description = instTranslation.Lang(63)
            .ShowNewFolderButton = False
            .RootFolder = System.Environment.SpecialFolder.Desktop
            ' The dialog reopens at the last folder added during this session.
            If strMOdLastAddedPath <> "" Then
                .SelectedPath = strMOdLastAddedPath
            End If
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Normalizes to exactly one trailing backslash: the RemoveLastBackslash result
                ' gets one appended, and if that still leaves two, one is cut off.
                strTempDir = instTools.RemoveLastBackslash(.SelectedPath) & "\"
                If Strings.Right(strTempDir, 2) = "\\" Then
                    strTempDir = Mid(strTempDir, 1, Len(strTempDir) - 1)
                End If
                ' Each folder becomes one line of txtPathes, which cmdStart_Click later splits by
                ' line.
                Me.txtPathes.Text = Me.txtPathes.Text & strTempDir & vbCrLf
                ' The raw dialog path, not the normalized one, is remembered for the next dialog.
                strMOdLastAddedPath = .SelectedPath
            End If
        End With

    End Sub
    Private Sub cmdLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoad.Click

        Dim strChoose As String

        cmdSaveAsTemplate.Enabled = False

        Dim objOpen As New OpenFileDialog
        With objOpen
            .CheckFileExists = True
            .CheckPathExists = True
            .DefaultExt = "*.pfl"
            .Title = instTranslation.Lang(42)
            .InitialDirectory = Me.txtTemplatePath.Text
            .Filter = "Path Files (*.pfl)|*.pfl"
            ' Cancelling leaves the current fields untouched; only a chosen file clears and
            ' reloads them.
            If .ShowDialog = DialogResult.Cancel Then Exit Sub
            strChoose = .FileName
        End With

        ' A load failure is reported here. The form keeps whatever LoadPathCheckingFile filled
        ' before the error, which is at least an emptied path list.
        If Not LoadPathCheckingFile(strChoose) Then
            MsgBox(instTranslation.Lang(75), vbOKOnly)
        End If

    End Sub
    ''' <summary>
    ''' Loads one checking configuration and its side files. These are the .pfl list of folders;
    ''' '-Filter.txt' with the filter, CRC flag, mail address and subject; and the first field of
    ''' '-CRCs.txt', the baseline's creation time. Returns True unless opening or reading the .pfl
    ''' fails; missing side files only fall back to defaults.
    ''' </summary>
    Private Function LoadPathCheckingFile(ByVal strChoose As String) As Boolean

        Dim intFile As Integer
        Dim strTempDir As String
        Dim strFilterFile As String
        Dim strCRCsFile As String

        ' Cleared before reading, so a failed load leaves an empty list rather than a mix of old
        ' and new paths.
        Me.txtPathes.Text = ""

        strTempDir = ""

        intFile = FreeFile()
        On Error GoTo LoadFailed
        FileOpen(intFile, strChoose, OpenMode.Input)
        ' Input reads comma- or line-delimited fields; blank fields are dropped, and each
        ' non-empty one becomes a line of txtPathes.
        Do Until EOF(intFile)
            Input(intFile, strTempDir)
            If Trim(strTempDir) <> "" Then
                Me.txtPathes.Text = Me.txtPathes.Text & strTempDir & vbCrLf
            End If
        Loop
        FileClose(intFile)
        On Error GoTo 0

        ' Only the file name is kept, because every file this form uses is found by prefixing
        ' txtTemplatePath to it.
        My.Settings.reg_strPathCheckingFile = instTools.FileGetName(strChoose)
        Me.txtPathCheckingFile.Text = instTools.FileGetName(strChoose)
        ' Snapshot for AskForSaving: cmdStart_Click compares the current field with this value to
        ' decide whether to offer saving.
        strGLObTxtPathesCompare = Me.txtPathes.Text

        'Clear output area when loading old compare configuration
        Me.txtResult.Text = ""

        'Display filter when loading old compare configuration
        intFile = FreeFile()
        ' Side file name: template folder, then the checking file's name from
        ' FileGetNameWithoutExtension, then '-Filter.txt'. The CRCs and log files follow the same
        ' pattern.
        strFilterFile = Me.txtTemplatePath.Text & instTools.FileGetNameWithoutExtension(Me.txtPathCheckingFile.Text) & "-Filter.txt"
        strTempDir = ""
        ' Under Resume Next, a missing or short filter file makes each Input fail and leaves the
        ' preset value. That gives the defaults '*.*', CRC off ('0'), and an empty mail address
        ' and subject.
        On Error Resume Next
        FileOpen(intFile, strFilterFile, OpenMode.Input)
        Input(intFile, strTempDir)
        If strTempDir <> "" Then
            Me.txtFilter.Text = strTempDir
        Else
            Me.txtFilter.Text = "*.*"
        End If
        ' Preset to '0' so that a missing field means CRC off; any other stored value checks the
        ' box. The raw value becomes the snapshot that cmdStart_Click compares with
        ' CStr(chkCRC.CheckState), which is '0' or '1'.
        strTempDir = "0"
        Input(intFile, strTempDir)
        If strTempDir = "0" Then
            chkCRC.CheckState = CheckState.Unchecked
        Else
            chkCRC.CheckState = CheckState.Checked
        End If
        strGLObFilterCompare = Me.txtFilter.Text
        strGLObChkCRCcompare = strTempDir

        strTempDir = ""
        Input(intFile, strTempDir)
        Me.txtEmailAddr.Text = strTempDir
        strTempDir = ""
        Input(intFile, strTempDir)
        Me.txtEmailSubject.Text = strTempDir
        strGLObtxtEmailAddrCompare = Me.txtEmailAddr.Text
        strGLObtxtEmailSubjectCompare = Me.txtEmailSubject.Text
        On Error GoTo 0
        FileClose(intFile)

        'Display CRC creation date and time when loading old compare configuration
        strCRCsFile = Me.txtTemplatePath.Text & instTools.FileGetNameWithoutExtension(Me.txtPathCheckingFile.Text) & "-CRCs.txt"
        ' Only the first field of the baseline is read, which cmdSaveAsTemplate_Click writes as
        ' the creation timestamp; with no baseline the box stays empty.
        intFile = FreeFile()
        Me.txtTemplCreated.Text = ""
        strTempDir = ""
        On Error Resume Next
        FileOpen(intFile, strCRCsFile, OpenMode.Input)
        Input(intFile, strTempDir)
        Me.txtTemplCreated.Text = strTempDir
        FileClose(intFile)
        On Error GoTo 0

        ' Reached only when the .pfl was read; the side files never cause a False result.
        Return True

' Error target for the .pfl read. The file is closed and the function ends without Return, so it
' yields the Boolean default False.
LoadFailed:
        FileClose(intFile)

    End Function
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Dim strFile As String

        Dim objSave As New SaveFileDialog
        With objSave
            .CheckFileExists = False
            .CheckPathExists = True
            .DefaultExt = "*.pfl"
            .Title = instTranslation.Lang(40)
            .InitialDirectory = Me.txtTemplatePath.Text
            ' Suggests the current checking file name inside the template folder.
            .FileName = Me.txtPathCheckingFile.Text
            .Filter = "Path Files (*.pfl)|*.pfl"
            If .ShowDialog = DialogResult.Cancel Then Exit Sub
            strFile = .FileName
        End With

        ' Appends .pfl when the name lacks it, so the load dialog's filter lists the file again.
        strFile = instTools.FileAddExtensionIfNeeded(strFile, ".pfl")
        ' StoreFile receives the path list together with the filter, CRC state and baseline time.
        ' On success only the path snapshot is refreshed, so the next run no longer asks about the
        ' path list.
        If instTools.StoreFile(strFile, Me.txtPathes.Text, Me.txtTemplatePath.Text, Me.txtFilter.Text, Me.chkCRC.CheckState, Me.txtPathCheckingFile.Text, Me.txtTemplCreated.Text) = True Then
            strGLObTxtPathesCompare = Me.txtPathes.Text
        End If

    End Sub
    Private Sub cmdTemplatePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTemplatePath.Click

        Dim objFolderBrowserDialog As FolderBrowserDialog = New FolderBrowserDialog

        cmdSaveAsTemplate.Enabled = False

        With objFolderBrowserDialog
            .Description = instTranslation.Lang(62)
            .ShowNewFolderButton = True
            .RootFolder = System.Environment.SpecialFolder.Desktop
            .SelectedPath = Me.txtTemplatePath.Text
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.txtTemplatePath.Text = .SelectedPath
                ' The template folder always ends in exactly one backslash, because side file
                ' names are concatenated straight onto it.
                Me.txtTemplatePath.Text = instTools.RemoveLastBackslash(Me.txtTemplatePath.Text) & "\"
                ' Saved at once, unlike most settings, which wait for the form to close.
                My.Settings.reg_txtTemplatePath = Me.txtTemplatePath.Text
                My.Settings.Save()
            End If
        End With

    End Sub
    Public Sub SetCaptions()
        ' MyTranslation must run first so that Lang returns the strings of the chosen language;
        ' this is called at load and after a language change.
        instTranslation.MyTranslation()
        Me.Text = instTranslation.Lang(1)
        Me.lblPathesToBeChecked.Text = instTranslation.Lang(2)
        Me.lblPathCheckingFile.Text = instTranslation.Lang(3)
        Me.cmdLoad.Text = instTranslation.Lang(4)
        Me.cmdSave.Text = instTranslation.Lang(5)
        Me.cmdAddPath.Text = instTranslation.Lang(6)
        Me.lblChangesFound.Text = instTranslation.Lang(7)
        Me.cmdOpenFoundChanges.Text = instTranslation.Lang(8)
        Me.lblFilePath.Text = instTranslation.Lang(9)
        Me.lblEmailAddr.Text = instTranslation.Lang(78)
        Me.lblEmailSubject.Text = instTranslation.Lang(79)
        Me.lblStatus.Text = instTranslation.Lang(10)
        Me.grbProcessPriority.Text = instTranslation.Lang(11)
        Me.optHigh.Text = instTranslation.Lang(12)
        Me.optNormal.Text = instTranslation.Lang(13)
        Me.optLow.Text = instTranslation.Lang(14)
        Me.chkCreateTempl.Text = instTranslation.Lang(15)
        Me.chkCRC.Text = instTranslation.Lang(16)
        Me.lblCopyRight.Text = instTranslation.Lang(17)
        Me.cmdStart.Text = instTranslation.Lang(18)
        Me.cmdCancel.Text = instTranslation.Lang(19)
        Me.cmdExit.Text = instTranslation.Lang(20)
        Me.lblTemplCreated.Text = instTranslation.Lang(58)     
        Me.cmdSaveAsTemplate.Text = instTranslation.Lang(76)
    End Sub
    Private Sub cmdLanguage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLanguage.Click

        ' The dialog is preset from the stored language; any choice other than German is stored as
        ' English afterwards.
        If My.Settings.reg_strLanguage = "English" Then
            frmLanguage.optEnglish.Checked = True
        Else
            frmLanguage.optDeutsch.Checked = True
        End If

        ' frmLanguage also holds the mail settings, so they can be edited in this same modal
        ' dialog; they are persisted only when the form closes.
        frmLanguage.ShowDialog()

        If frmLanguage.optDeutsch.Checked = True Then
            My.Settings.reg_strLanguage = "Deutsch"
        Else
            My.Settings.reg_strLanguage = "English"
        End If

        My.Settings.Save()

        ' Captions are rebuilt so the new language shows without a restart.
        SetCaptions()

      End Sub
    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click

        Try
            ' Opens the help document for the stored language in WordPad. Chr(34) quotes the path
            ' so folders with spaces work, and a failure to launch shows a message instead of an
            ' exception.
            If My.Settings.reg_strLanguage = "English" Then
                Shell("write.exe " & Chr(34) & My.Application.Info.DirectoryPath & "\HelpEN.doc" & Chr(34), AppWinStyle.NormalFocus)
            Else
                Shell("write.exe " & Chr(34) & My.Application.Info.DirectoryPath & "\HelpDE.doc" & Chr(34), AppWinStyle.NormalFocus)
            End If
        Catch ex As Exception
            MsgBox(instTranslation.Lang(70), vbOKOnly)
        End Try

    End Sub
    ''' <summary>
    ''' Locks the working controls during a run or after licence expiry; cmdCancel and cmdExit are
    ''' not in the list, so a run can still be stopped.
    ''' </summary>
    Public Sub SetInvalid()

        cmdLoad.Enabled = False
        cmdSave.Enabled = False
        cmdAddPath.Enabled = False
        txtFilter.Enabled = False
        cmdOpenFoundChanges.Enabled = False
        cmdTemplatePath.Enabled = False
        optHigh.Enabled = False
        optNormal.Enabled = False
        optLow.Enabled = False
        cmdLanguage.Enabled = False
        chkCreateTempl.Enabled = False     
        chkCRC.Enabled = False
        cmdStart.Enabled = False
        txtPathes.Enabled = False
        txtResult.Enabled = False

    End Sub
    ''' <summary>
    ''' Exact reverse of SetInvalid; every control disabled there is re-enabled here, so the two
    ''' lists need to stay identical.
    ''' </summary>
    Public Sub SetValid()

        cmdLoad.Enabled = True
        cmdSave.Enabled = True
        cmdAddPath.Enabled = True
        txtFilter.Enabled = True
        cmdOpenFoundChanges.Enabled = True
        cmdTemplatePath.Enabled = True
        optHigh.Enabled = True
        optNormal.Enabled = True
        optLow.Enabled = True
        cmdLanguage.Enabled = True
        chkCreateTempl.Enabled = True     
        chkCRC.Enabled = True
        cmdStart.Enabled = True
        txtPathes.Enabled = True
        txtResult.Enabled = True
      
    End Sub

    ''' <summary>
    ''' Recursive Win32 walk of one folder tree. Each file whose name matches txtFilter and whose
    ''' full path contains no excluded fragment is appended to arrGLObChecksums as its path plus a
    ''' CRC-32 or its size. Each subfolder is scanned by a recursive call. Exclusions are tested on
    ''' files only, so excluded folders are still traversed. The walk stops early when bMOdCancel is
    ''' set or the array cannot grow.
    ''' </summary>
    Sub ScanDirectories(ByRef p_strStartPath As String, ByRef p_intArrNOTtoBeCheckedCounter As Short)

        Dim WFD As WIN32_FIND_DATA
        Dim hFile As Integer
        Dim strFileName As String
        Dim strDirName As String
        Dim j As Integer
        Dim lp As String
        Dim strCRC As String
        Dim bTemp As Boolean
        Dim strPath As String
        Dim lngFilesize As Long
        Dim objFileInfo As System.IO.FileInfo

        WFD.dwFileAttributes = 0
        strPath = p_strStartPath

        ' Strips one trailing backslash so the search pattern does not get a doubled separator.
        If Strings.Right(strPath, 1) = "\" Then
            strPath = Mid(strPath, 1, Len(strPath) - 1)
        End If

        ' FindFirstFile returns -1 (INVALID_HANDLE_VALUE) when the folder cannot be listed; the
        ' whole tree below it is then skipped.
        hFile = FindFirstFile(strPath & "\*.*" & vbNullChar, WFD)
        If hFile <> -1 Then
            strFileName = instTools.TrimNull(WFD.cFileName)
            Do
                ' DoEvents on every entry keeps the window responsive and lets Cancel clicks and
                ' Timer1 ticks be processed.
                Application.DoEvents()

                'Leave the Loop if Cancel has been clicked
                If bMOdCancel = True Then
                    FindClose(hFile)
                    Exit Sub
                End If

                strFileName = instTools.TrimNull(WFD.cFileName)

                ' With reg_chkThumbs set, thumbs.db is renamed to '.' so the test below skips it
                ' like the dot entries.
                If My.Settings.reg_chkThumbs Then
                    If strFileName.ToLower = "thumbs.db" Then
                        strFileName = "."
                    End If
                End If

                ' Skipping '.' and '..' prevents endless recursion into the same or the parent
                ' folder.
                If strFileName <> "." And strFileName <> ".." Then
                    If (WFD.dwFileAttributes And FILE_ATTRIBUTE_DIRECTORY) = 0 Then
                        ' Case-insensitive Like match of the name parts: filter '*.txt' and file
                        ' 'Report.TXT' give 'REPORT.TXT' Like '*.TXT', which matches.
                        If UCase(instTools.FileGetName(strFileName)) Like UCase(instTools.FileGetName(txtFilter.Text)) Then
                            strPath = p_strStartPath
                            If Strings.Right(strPath, 1) = "\" Then
                                strPath = Mid(strPath, 1, Len(strPath) - 1)
                            End If
                            lp = strPath & "\" & strFileName
                            ' Check if the path is not to be compared
                            bTemp = False
                            ' Substring test on the upper-cased path: the fragment '\Test'
                            ' excludes 'C:\Data\Test\a.txt' and also 'C:\Data\Testing\b.txt'.
                            For j = 1 To p_intArrNOTtoBeCheckedCounter
                                If InStr(UCase(lp), UCase(arrMOdPathNOTtoBeChecked(j))) Then
                                    bTemp = True
                                End If
                            Next
                            If bTemp = False Then
                                ' Preset to 0, so a file whose length cannot be read counts as 0
                                ' bytes.
                                lngFilesize = 0
                                On Error Resume Next
                                objFileInfo = New IO.FileInfo(lp)
                                lngFilesize = objFileInfo.Length
                                On Error GoTo 0
                                Application.DoEvents()
                                ' CheckState And the comparison is evaluated bitwise: Checked (1)
                                ' And True (-1) is non-zero. A CRC is therefore computed only with
                                ' the box checked and for files under 50,000,000 bytes. A
                                ' 60,000,000-byte file stores its size '60000000' instead, even
                                ' with CRC on.
                                If chkCRC.CheckState And lngFilesize < 50000000 Then
                                    'CRC Calculation for every file source anddestination - can be slow on remote systems
                                    Application.DoEvents()
                                    strCRC = instTools.HEX_CRC32(lp)
                                    nMOdFileNo = nMOdFileNo + 1
                                    If bMOdTimerTick Then
                                        txtStatus.Text = lp & " - " & Format(nMOdFileNo, "###,###,###,##0")
                                        bMOdTimerTick = False
                                    End If
                                    On Error Resume Next
                                    ' Growth scheme: cmdStart_Click creates columns 0 to 1000, and
                                    ' each time the count reaches a multiple of 1000, another 1000
                                    ' columns are added before the write. Count 1000 turns upper
                                    ' bound 1000 into 2000, so index 1000 is still in range. ReDim
                                    ' Preserve may only change the last dimension, which is why
                                    ' the entries run along it.
                                    lMOdArrayCount = lMOdArrayCount + 1
                                    If (lMOdArrayCount Mod 1000) = 0 Then
                                        ReDim Preserve arrGLObChecksums(3, UBound(arrGLObChecksums, 2) + 1000)
                                    End If
                                    ' Error 7 is the runtime's out-of-memory error; it aborts the
                                    ' scan through SwMsg.
                                    If Err.Number = 7 Then
                                        GoTo SwMsg
                                    End If
                                    On Error GoTo 0
                                    ' Row 1 holds the path and row 2 the CRC or size; row 3 stays
                                    ' empty until CompareArrays records the comparison result.
                                    arrGLObChecksums(1, lMOdArrayCount) = lp
                                    arrGLObChecksums(2, lMOdArrayCount) = strCRC
                                Else
                                    lMOdArrayCount = lMOdArrayCount + 1
                                    On Error Resume Next
                                    If (lMOdArrayCount Mod 1000) = 0 Then
                                        ReDim Preserve arrGLObChecksums(3, UBound(arrGLObChecksums, 2) + 1000)
                                    End If
                                    If Err.Number = 7 Then
                                        GoTo SwMsg
                                    End If
                                    On Error GoTo 0
                                    arrGLObChecksums(1, lMOdArrayCount) = lp
                                    arrGLObChecksums(2, lMOdArrayCount) = CStr(lngFilesize)
                                    nMOdFileNo = nMOdFileNo + 1
                                    If bMOdTimerTick Then
                                        txtStatus.Text = lp & " - " & Format(nMOdFileNo, "###,###,###,##0")
                                        bMOdTimerTick = False
                                    End If
                                End If
                            End If
                        End If
                    End If
                   
                    ' Directories are recursed into whether or not their name matches the filter.
                    If (WFD.dwFileAttributes And FILE_ATTRIBUTE_DIRECTORY) Then
                        strPath = p_strStartPath
                        If Strings.Right(strPath, 1) = "\" Then
                            strPath = Mid(strPath, 1, Len(strPath) - 1)
                        End If
                        strDirName = strPath & "\" & strFileName
                        Application.DoEvents()

                        ' Recursion depth equals folder depth; a cancel set inside the call is
                        ' seen again by this loop's next poll.
                        ScanDirectories(strDirName, p_intArrNOTtoBeCheckedCounter)

                    End If
                End If
            Loop While FindNextFile(hFile, WFD)
        End If
        FindClose(hFile)

        Exit Sub

' Out-of-memory exit: the search handle is closed and the user is told. bMOdCancel then makes
' every caller up the recursion, and cmdStart_Click, stop.
SwMsg:
        FindClose(hFile)
        MsgBox(instTranslation.Lang(59), vbOKOnly)
        bMOdCancel = True

    End Sub
    ''' <summary>
    ''' Marks row 3 of both arrays. For each scanned entry the baseline is binary-searched by path,
    ''' so both arrays must be sorted the same way: the scan by HeapSortL, the baseline by having
    ''' been written after that sort. A match with an equal value gets the baseline file name in row
    ''' 3, and a match with a different value gets the Lang(44) text. The matched baseline entry
    ''' always gets the file name. Entries still empty afterwards are new files on the scan side and
    ''' missing files on the baseline side.
    ''' </summary>
    Sub CompareArrays(ByRef strActualTemplate As String)

        Dim i As Integer
        Dim intLineIfound As Integer

        For i = 1 To lMOdArrayCount

            Application.DoEvents() 'To get Steuerung

            ' A return of 0 means not found, which leaves the scanned entry unmarked.
            intLineIfound = instTools.ImaBinarySearchINT(arrGLObChecksumsRead, arrGLObChecksums(1, i), 1, intMOdNoOfFileEntries, 2)

            'Comparing Entries without problems
            'File found in arrGLObChecksumsRead and arrGLObChecksums
            If intLineIfound <> 0 And (arrGLObChecksums(3, i) = "" Or arrGLObChecksums(3, i) = instTranslation.Lang(44)) Then
                arrGLObChecksumsRead(3, intLineIfound) = strActualTemplate
                If arrGLObChecksums(2, i) = arrGLObChecksumsRead(2, intLineIfound) Then
                    arrGLObChecksums(3, i) = strActualTemplate
                Else
                    arrGLObChecksums(3, i) = instTranslation.Lang(44)
                    arrGLObChecksumsRead(3, intLineIfound) = strActualTemplate
                End If
            End If

            ' Checked after each item, so a cancel ends the compare without finishing the marking.
            If bMOdCancel = True Then Exit Sub

      Next

    End Sub
    ''' <summary>
    ''' One complete run: validate the inputs, offer to save unsaved settings, set the process
    ''' priority, scan every listed folder and sort the result. It then either saves the scan as the
    ''' new baseline or compares it with the stored one, and finally shows, logs and optionally
    ''' mails the report. Each early exit after the controls are locked jumps to RunEnd so they are
    ''' unlocked again.
    ''' </summary>
    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim i As Integer
        Dim intFile As Integer
        Dim intNOTtoBeChecked As Short
        Dim intToBeChecked As Integer
        Dim strLine As String
        Dim strCRCsFile As String
        Dim strReport As String

        If bGLObLicenseExpired Then Exit Sub

        If Trim(Me.txtPathes.Text) = "" Then
            MsgBox(instTranslation.Lang(23), vbOKOnly)
            Exit Sub
        End If
        If Me.txtTemplatePath.Text = "" Then
            MsgBox(instTranslation.Lang(24), vbOKOnly)
            Exit Sub
        End If
        If Me.txtPathCheckingFile.Text = "" Then
            MsgBox(instTranslation.Lang(25), vbOKOnly)
            Exit Sub
        End If
        ' The checking file name is appended to the template folder, so a name with a folder part
        ' is rejected.
        If instTools.FileGetName(Me.txtPathCheckingFile.Text) <> Me.txtPathCheckingFile.Text Then
            MsgBox(instTranslation.Lang(60), vbOKOnly)
            Exit Sub
        End If

        'Unsaved changes of the path checking file
        If bMOdCommandLineExisting = False Then
            ' Each call compares a field with the snapshot taken at load and, if they differ, asks
            ' whether to save; the numbers select the question and the status hint in the
            ' translation table. Skipped in unattended runs, where no one could answer.
            AskForSaving(Me.txtPathes.Text <> strGLObTxtPathesCompare, 72, 22)
            AskForSaving(Me.txtFilter.Text <> strGLObFilterCompare, 73, 55)
            AskForSaving(CStr(Me.chkCRC.CheckState) <> strGLObChkCRCcompare, 74, 71)
            AskForSaving(Me.txtEmailAddr.Text <> strGLObtxtEmailAddrCompare, 82, 80)
            AskForSaving(Me.txtEmailSubject.Text <> strGLObtxtEmailSubjectCompare, 83, 81)
        End If

        ' Low maps to IDLE_PRIORITY_CLASS; the class applies to the whole process and stays in
        ' force after the run until changed.
        Select Case My.Settings.reg_strPriority
            Case "High"
                SetPriorityClass(GetCurrentProcess(), HIGH_PRIORITY_CLASS)
            Case "Normal"
                SetPriorityClass(GetCurrentProcess(), NORMAL_PRIORITY_CLASS)
            Case "Low"
                SetPriorityClass(GetCurrentProcess(), IDLE_PRIORITY_CLASS)
        End Select

        ' Per-run state reset. ReDim gives a fresh array of rows 0 to 3 and columns 0 to 1000,
        ' discarding any earlier scan.
        bMOdCancel = False
        bMOdResult = False
        nMOdFileNo = 0
        lMOdArrayCount = 0
        intMOdNoOfFileEntries = 0
        ReDim arrGLObChecksums(3, 1000)
        Me.txtResult.Text = ""
        cmdSaveAsTemplate.Enabled = False
        SetInvalid()
        ' Timer1 drives the hourglass animation and the throttled status updates during the scan.
        Timer1.Interval = 750
        Timer1.Enabled = True

        'Paths to be checked, and parts of paths not to be checked (e.g.: \Test)
        For Each strLine In Me.txtPathes.Lines
            ' A line starting with one backslash is an exclusion fragment, while '\\server\share'
            ' (two backslashes) is a UNC folder to scan; blank lines are ignored.
            strLine = Trim(strLine)
            If Strings.Left(strLine, 1) = "\" And Strings.Left(strLine, 2) <> "\\" Then
                intNOTtoBeChecked = intNOTtoBeChecked + 1
                arrMOdPathNOTtoBeChecked(intNOTtoBeChecked) = strLine
            ElseIf strLine <> "" Then
                intToBeChecked = intToBeChecked + 1
                arrMOdPathToBeChecked(intToBeChecked) = strLine
            End If
        Next
        If intToBeChecked = 0 Then
            MsgBox(instTranslation.Lang(61), vbOKOnly)
            GoTo RunEnd
        End If

        ' Folders are scanned in list order into one shared array; the first missing folder aborts
        ' the whole run.
        For i = 1 To intToBeChecked
            If Not IO.Directory.Exists(arrMOdPathToBeChecked(i)) Then
                MsgBox(instTranslation.Lang(56) & arrMOdPathToBeChecked(i) & instTranslation.Lang(57), vbOKOnly)
                GoTo RunEnd
            End If
            Me.txtStatus.Text = instTranslation.Lang(64) & arrMOdPathToBeChecked(i)
            ScanDirectories(arrMOdPathToBeChecked(i), intNOTtoBeChecked)
            If bMOdCancel Then GoTo RunCancelled
        Next
        Me.txtStatus.Text = instTranslation.Lang(67) & CStr(lMOdArrayCount)

        Me.txtStatus.Text = instTranslation.Lang(103)
        ' Sorting by path is required both for the binary search in CompareArrays and for writing
        ' the baseline in the same order.
        instTools.HeapSortL(1, lMOdArrayCount, arrGLObChecksums)

        ' Baseline mode: the current scan is written as the new -CRCs.txt and no comparison is
        ' done; cmdSaveAsTemplate_Click also releases the array.
        If chkCreateTempl.Checked Then
            cmdSaveAsTemplate_Click(cmdSaveAsTemplate, EventArgs.Empty)
            Me.txtStatus.Text = instTranslation.Lang(37)
            GoTo RunEnd
        End If

        strCRCsFile = Me.txtTemplatePath.Text & instTools.FileGetNameWithoutExtension(Me.txtPathCheckingFile.Text) & "-CRCs.txt"
        ' Without a baseline there is nothing to compare against, so the run ends here.
        If Not instTools.FileExist(strCRCsFile) Then
            MsgBox(instTranslation.Lang(30), vbOKOnly)
            GoTo RunEnd
        End If

        'Read the template: the date line, then path and value pairs
        Me.txtStatus.Text = instTranslation.Lang(68)
        ' The baseline is read into a fresh array with the same growth scheme as the scan. The
        ' first Input consumes the timestamp written by cmdSaveAsTemplate_Click; after that, two
        ' Input calls per entry read the path and its value. WriteLine quotes each string, so
        ' paths with commas come back whole.
        ReDim arrGLObChecksumsRead(3, 1000)
        intFile = FreeFile()
        FileOpen(intFile, strCRCsFile, OpenMode.Input)
        Input(intFile, strLine)
        Do Until EOF(intFile)
            intMOdNoOfFileEntries = intMOdNoOfFileEntries + 1
            If (intMOdNoOfFileEntries Mod 1000) = 0 Then
                ReDim Preserve arrGLObChecksumsRead(3, UBound(arrGLObChecksumsRead, 2) + 1000)
            End If
            Input(intFile, arrGLObChecksumsRead(1, intMOdNoOfFileEntries))
            Input(intFile, arrGLObChecksumsRead(2, intMOdNoOfFileEntries))
        Loop
        FileClose(intFile)

        Me.txtStatus.Text = instTranslation.Lang(31)
        Me.txtStatus.Text = instTranslation.Lang(69)
        ' The baseline file name doubles as the 'unchanged' marker stored in row 3.
        CompareArrays(strCRCsFile)
        If bMOdCancel Then GoTo RunCancelled

        Me.txtStatus.Text = instTranslation.Lang(104)
        strReport = ""
        ' Report lines: scanned entries with an empty row 3 were not in the baseline (Lang(32)),
        ' and entries marked Lang(44) changed value. Baseline entries left unmarked no longer
        ' exist (Lang(34)). A new file 'C:\Data\x.txt', for example, yields 'C:\Data\x.txt - '
        ' followed by the Lang(32) text.
        For i = 1 To lMOdArrayCount
            If arrGLObChecksums(3, i) = "" Then
                strReport = strReport & arrGLObChecksums(1, i) & " - " & instTranslation.Lang(32) & vbCrLf
            ElseIf arrGLObChecksums(3, i) = instTranslation.Lang(44) Then
                strReport = strReport & arrGLObChecksums(1, i) & " - " & instTranslation.Lang(44) & vbCrLf
            End If
        Next
        For i = 1 To intMOdNoOfFileEntries
            If arrGLObChecksumsRead(3, i) = "" Then
                strReport = strReport & arrGLObChecksumsRead(1, i) & instTranslation.Lang(34) & vbCrLf
            End If
        Next
        ' An empty report means no differences; the Lang(36) line then replaces it for display,
        ' log and mail.
        bMOdResult = strReport <> ""
        If bMOdResult = False Then
            strReport = instTranslation.Lang(36) & vbCrLf
        End If
        Me.txtResult.Text = strReport

        Me.txtStatus.Text = instTranslation.Lang(105)
        intFile = FreeFile()
        ' The log file is overwritten on every compare run and holds only the latest timestamp and
        ' report; cmdOpenFoundChanges opens this file.
        FileOpen(intFile, Me.txtTemplatePath.Text & instTools.FileGetNameWithoutExtension(Me.txtPathCheckingFile.Text) & "-LogFile.log", OpenMode.Output)
        PrintLine(intFile, Format(Now, "d. MMM. yyyy, HH:mm"))
        Print(intFile, strReport)
        FileClose(intFile)

        ' Addresses are split at ';' and empty parts are skipped, so a trailing semicolon is
        ' harmless. SendEmail itself still does nothing unless mail is activated.
        If bMOdResult Or frmLanguage.chkSendEMailAlways.Checked Then
            For Each strLine In Split(Me.txtEmailAddr.Text, ";")
                If strLine <> "" Then
                    SendEmail(strReport, strLine)
                End If
            Next
        End If

        ' After a completed compare the scan is still in arrGLObChecksums, so it may now be saved
        ' as the new baseline; any later edit disables this again.
        cmdSaveAsTemplate.Enabled = True
        Me.txtStatus.Text = instTranslation.Lang(35)
        GoTo RunEnd

RunCancelled:
        Me.txtStatus.Text = instTranslation.Lang(38)

RunEnd:
        ' Common end for success, cancel and abort: stop the animation, leave the first hourglass
        ' frame visible and unlock the controls.
        Timer1.Enabled = False
        picHourglass1.Visible = True
        SetValid()

    End Sub
    ''' <summary>
    ''' Asks once per changed field. On Yes the whole configuration is stored at the template folder
    ''' plus the checking file name; on No only a hint is shown. After saving, only the path
    ''' snapshot is refreshed.
    ''' </summary>
    Private Sub AskForSaving(ByVal bChanged As Boolean, ByVal intQuestion As Integer, ByVal intHint As Integer)

        If bChanged = False Then Exit Sub

        If MsgBox(instTranslation.Lang(intQuestion) & Me.txtPathCheckingFile.Text & "'", vbYesNo, instTranslation.Lang(46)) = vbYes Then
            If instTools.StoreFile(Me.txtTemplatePath.Text & Me.txtPathCheckingFile.Text, Me.txtPathes.Text, Me.txtTemplatePath.Text, Me.txtFilter.Text, Me.chkCRC.CheckState, Me.txtPathCheckingFile.Text, Me.txtTemplCreated.Text) = True Then
                strGLObTxtPathesCompare = Me.txtPathes.Text
            End If
        Else
            Me.txtStatus.Text = instTranslation.Lang(intHint)
        End If

    End Sub
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick

        ' Signals ScanDirectories that a status update is due, and swaps the two hourglass images
        ' to animate them.
        bMOdTimerTick = True

        If picHourglass1.Visible = True Then
            picHourglass2.Visible = True
            picHourglass1.Visible = False
        Else
            picHourglass1.Visible = True
            picHourglass2.Visible = False
        End If

    End Sub
    Private Sub cmdOpenFoundChanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenFoundChanges.Click

        instTools.OpenFileInNotepad(Me.txtTemplatePath.Text & instTools.FileGetNameWithoutExtension(Me.txtPathCheckingFile.Text) & "-LogFile.log")

    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        ' Only sets the flag; the scan and compare loops see it on their next DoEvents-driven
        ' poll.
        bMOdCancel = True

    End Sub
    Private Sub optNormal_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optNormal.CheckedChanged

        ' sender is typed Object, so .Checked is resolved at run time. Only the option being
        ' checked writes, so the one being cleared does not overwrite the setting.
        If sender.Checked Then My.Settings.reg_strPriority = "Normal"

    End Sub
    Private Sub optHigh_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optHigh.CheckedChanged

        If sender.Checked Then My.Settings.reg_strPriority = "High"

    End Sub
    Private Sub optLow_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optLow.CheckedChanged

        If sender.Checked Then My.Settings.reg_strPriority = "Low"

    End Sub
    ''' <summary>
    ''' Writes the scan as the baseline '-CRCs.txt': a timestamp first, then one line per entry with
    ''' its path and CRC or size, in the sorted order that CompareArrays relies on. The file is
    ''' replaced, and arrGLObChecksums is released afterwards, so another save needs a new run.
    ''' </summary>
    Private Sub cmdSaveAsTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveAsTemplate.Click

        Dim intFile As Integer
        Dim strCRCsFile As String
        Dim i As Integer

        Timer1.Interval = 750
        Timer1.Enabled = True

        SetInvalid()

        cmdSaveAsTemplate.Enabled = False
        intFile = FreeFile()
        Me.txtStatus.Text = instTranslation.Lang(29)

        'File with Checksums
        strCRCsFile = Me.txtTemplatePath.Text & instTools.FileGetNameWithoutExtension(Me.txtPathCheckingFile.Text) & "-CRCs.txt"

        FileOpen(intFile, strCRCsFile, OpenMode.Output)
        ' Same format as shown in txtTemplCreated, and read back as the first field by
        ' LoadPathCheckingFile and cmdStart_Click.
        WriteLine(intFile, Format(Now, "d. MMM. yyyy, HH:mm"))
        For i = 1 To lMOdArrayCount
            WriteLine(intFile, arrGLObChecksums(1, i), arrGLObChecksums(2, i))
            Application.DoEvents()
        Next
        FileClose(intFile) 'Checksums

        Me.txtTemplCreated.Text = Format(Now, "d. MMM. yyyy, HH:mm")

        Me.txtStatus.Text = instTranslation.Lang(77)

        Timer1.Enabled = False
        picHourglass1.Visible = True

        SetValid()

        arrGLObChecksums = Nothing

    End Sub
    ''' <summary>
    ''' Changes to the filter, the paths, the baseline option or the CRC option make the last scan
    ''' unsuitable as a baseline, so the button stays disabled until the next compare. Loading a
    ''' file sets txtPathes and so disables it too.
    ''' </summary>
    Private Sub txtFilter_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFilter.TextChanged
        cmdSaveAsTemplate.Enabled = False
    End Sub
    Private Sub txtPathes_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPathes.TextChanged
        cmdSaveAsTemplate.Enabled = False
    End Sub  
    Private Sub chkCreateTempl_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCreateTempl.CheckedChanged
        cmdSaveAsTemplate.Enabled = False
    End Sub
    Private Sub chkCRC_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCRC.CheckedChanged
        cmdSaveAsTemplate.Enabled = False
    End Sub
    ''' <summary>
    ''' Sends the report to one recipient over SMTP, using the settings on frmLanguage; it returns
    ''' at once when mail is not activated. Any failure is caught and shown in two message boxes,
    ''' including a non-numeric port in CInt or a server that does not answer within 7000 ms.
    ''' </summary>
    Private Sub SendEmail(ByVal p_strReport As String, ByVal p_strEMailAddr As String)

        Dim strMyUsername As String
        Dim strMyPassword As String
        Dim strMyFrom As String
        Dim strMySubject As String
        Dim strMyBody As String

        If Not frmLanguage.chkActivateEMail.Checked Then Exit Sub

        If frmLanguage.chkEncrypted.Checked Then
            ' With encryption enabled, the stored account and password are passed through
            ' Crypto.Decrypt before use.
            strMyUsername = Crypto.Decrypt(frmLanguage.txtEMailAccount.Text, "ENCRYPTION_KEY_PLACEHOLDER")
            strMyPassword = Crypto.Decrypt(frmLanguage.txtEMailPW.Text, "ENCRYPTION_KEY_PLACEHOLDER")
        Else
            strMyUsername = frmLanguage.txtEMailAccount.Text
            strMyPassword = frmLanguage.txtEMailPW.Text
        End If

        Try
            Dim objCredential As New System.Net.NetworkCredential(strMyUsername, strMyPassword, frmLanguage.txtEMailDomain.Text)
            strMySubject = txtEmailSubject.Text
            strMyFrom = frmLanguage.txtEMailSender.Text
            strMyBody = p_strReport
            Dim mMailMsg As New MailMessage(strMyFrom, p_strEMailAddr, strMySubject, strMyBody)
            Dim mSmtpObj As New SmtpClient(frmLanguage.txtEMailServer.Text)
            ' Default credentials are switched off so that the explicit credential built above is
            ' sent.
            mSmtpObj.UseDefaultCredentials = False
            mSmtpObj.Credentials = objCredential
            mSmtpObj.Port = CInt(frmLanguage.txtPort.Text)
            mSmtpObj.Timeout = 7000
            mSmtpObj.EnableSsl = frmLanguage.chkSSL.Checked
            mSmtpObj.Send(mMailMsg)
        Catch Expt As Exception
            MsgBox(instTranslation.Lang(92), vbOKOnly)
            MessageBox.Show(Expt.Message)
        End Try

    End Sub
End Class
