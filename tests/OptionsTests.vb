Imports System.IO
Imports FindPathChanges

''' <summary>
''' Tests of the options dialog (frmLanguage). Each drives the dialog through Answers: an action
''' queued before the click that opens the dialog runs while the dialog is modal. The click returns
''' only after that action presses OK, so the asserts that follow see the closed dialog's results.
''' </summary>
Public Class OptionsTests

    ''' <summary>
    ''' Lang, LangDE and LangEN are indexed by the same text numbers, so expected captions and
    ''' messages are looked up rather than typed, and each test holds whichever language it expects.
    ''' </summary>
    Private Shared ReadOnly lang As clsTranslation = clsTranslation.GetSingleton()

    ''' <summary>Types the mail settings into the open options dialog.</summary>
    Friend Shared Sub TypeMailSettings(ByVal server As MailServer)
        ' The address and port are those of the MailServer on loopback. Account and password equal
        ' the "checker" and "secret" that every test here starts its server with, so a send can
        ' log in.
        Options.txtEMailServer.Text = "127.0.0.1"
        Options.txtPort.Text = CStr(server.Port)
        Options.txtEMailSender.Text = "checker@example.com"
        Options.txtEMailAccount.Text = "checker"
        Options.txtEMailPW.Text = "secret"
        Options.chkActivateEMail.Checked = True
    End Sub

    ''' <summary>Turns on "encrypted" in the open options dialog, with a new password.</summary>
    Friend Shared Sub Encrypt()
        ' Checking the box opens an input box for the password at once, and the harness takes the
        ' next queued answer when a dialog shows. So the answer must be queued before the box is
        ' checked.
        Answers.Enqueue(TypeIn("pass"))
        Options.chkEncrypted.Checked = True
    End Sub

    <Fact>
    Public Sub LanguageChangesTheCaptionsAndLasts()
        OnUi(Sub()
                 ' UseTemplateFolder resets all settings, so the language starts from the default
                 ' and the first caption change comes from this test.
                 UseTemplateFolder()
                 Dim f As frmFindPathChanges = Restart()
                 Dim shown As String = Nothing
                 Answers.Enqueue(Sub(d)
                                     Options.optDeutsch.Checked = True
                                     Options.cmdOK.PerformClick()
                                 End Sub)
                 f.cmdLanguage.PerformClick()
                 ' Text 1 is the main window's caption and text 2 the label above the paths, both
                 ' taken from the German set after OK.
                 Assert.Equal(lang.LangDE(1), f.Text)
                 Assert.Equal(lang.LangDE(2), f.lblPathesToBeChecked.Text)
                 Answers.Enqueue(Sub(d)
                                     ' The label is read while the dialog is still open, into the
                                     ' captured variable, to see that the dialog itself shows
                                     ' German text 84 on its second opening.
                                     shown = Options.lblEMailAccount.Text
                                     Options.cmdOK.PerformClick()
                                 End Sub)
                 f.cmdLanguage.PerformClick()
                 Assert.Equal(lang.LangDE(84), shown)

                 ' Exit and Restart reload the settings from their file, so a German caption after
                 ' the restart shows the choice was saved and not only held in memory.
                 f.cmdExit.PerformClick()
                 f = Restart()
                 Assert.Equal(lang.LangDE(1), f.Text)
                 Answers.Enqueue(Sub(d)
                                     Options.optEnglish.Checked = True
                                     Options.cmdOK.PerformClick()
                                 End Sub)
                 f.cmdLanguage.PerformClick()
                 Assert.Equal(lang.LangEN(1), f.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub MailSettingsLastEncryptedAndLocked()
        OnUi(Sub()
                 UseTemplateFolder()
                 Dim f As frmFindPathChanges = Restart()
                 Answers.Enqueue(Sub(d)
                                     Options.txtEMailServer.Text = "mail.example.com"
                                     Options.txtPort.Text = "587"
                                     Options.txtEMailSender.Text = "checker@example.com"
                                     Options.txtEMailDomain.Text = "example"
                                     ' A non-ASCII account checks that the encrypt and decrypt
                                     ' round trip keeps such characters.
                                     Options.txtEMailAccount.Text = "prüfer"
                                     Options.txtEMailPW.Text = "secret"
                                     Options.chkActivateEMail.Checked = True
                                     Options.chkSSL.Checked = True
                                     Options.chkSendEMailAlways.Checked = True
                                     Options.chkHideResWind.Checked = True
                                     ' Called inside the answer, so the password input box it
                                     ' queues for opens on top of the options dialog.
                                     Encrypt()
                                     Options.cmdOK.PerformClick()
                                 End Sub)
                 f.cmdLanguage.PerformClick()
                 ' After OK with encryption on, the account box holds cipher text. It is kept so
                 ' the next start can be shown to read back this same text.
                 Dim account As String = Options.txtEMailAccount.Text
                 Assert.Equal("prüfer", Crypto.Decrypt(account, "ENCRYPTION_KEY_PLACEHOLDER"))
                 f.cmdExit.PerformClick()

                 Restart()
                 ' The account compares with the kept cipher text, so the restart reads the stored
                 ' value without encrypting it again.
                 Assert.Equal({"mail.example.com", "587", "checker@example.com", "example", account},
                              {Options.txtEMailServer.Text, Options.txtPort.Text, Options.txtEMailSender.Text, Options.txtEMailDomain.Text, Options.txtEMailAccount.Text})
                 Assert.Equal("secret", Crypto.Decrypt(Options.txtEMailPW.Text, "ENCRYPTION_KEY_PLACEHOLDER"))
                 Assert.True(Options.chkEncrypted.Checked AndAlso Options.chkActivateEMail.Checked AndAlso Options.chkSSL.Checked AndAlso
                             Options.chkSendEMailAlways.Checked AndAlso Options.chkHideResWind.Checked)
                 ' While encrypted, the account and password boxes are disabled.
                 Assert.False(Options.txtEMailAccount.Enabled OrElse Options.txtEMailPW.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub EncryptionHoldsItsKeyOnEachThread()
        Dim failures As Integer = 0
        ' Four threads, keys "key1" to "key4", each run 2000 encrypt and decrypt round trips at
        ' the same time. The count stays 0 only if every round trip on every thread returns its
        ' own text under its own key.
        Dim workers As Threading.Thread() = Enumerable.Range(1, 4).Select(
            Function(n) New Threading.Thread(Sub()
                                                 For i As Integer = 1 To 2000
                                                     If Crypto.Decrypt(Crypto.Encrypt("text " & i, "key" & n), "key" & n) <> "text " & i Then
                                                         ' Interlocked is needed because all four threads add
                                                         ' to the one counter.
                                                         Threading.Interlocked.Increment(failures)
                                                     End If
                                                 Next
                                             End Sub)).ToArray()
        Array.ForEach(workers, Sub(w) w.Start())
        Array.ForEach(workers, Sub(w) w.Join())
        Assert.Equal(0, failures)
    End Sub

    <Fact>
    Public Sub AWrongPasswordIsRefused()
        OnUi(Sub()
                 UseTemplateFolder()
                 Dim f As frmFindPathChanges = Restart()
                 Answers.Enqueue(Sub(d)
                                     Options.txtEMailAccount.Text = "checker"
                                     Encrypt()
                                     ' Encrypt consumes "pass", and "wrong" is queued only after
                                     ' that box has closed. It is the answer for the box that
                                     ' unchecking opens. With no answer left, the message box that
                                     ' follows gets its first button pressed.
                                     Answers.Enqueue(TypeIn("wrong"))
                                     Options.chkEncrypted.Checked = False
                                     Options.cmdOK.PerformClick()
                                 End Sub)
                 f.cmdLanguage.PerformClick()
                 ' Exactly one message box appears in the whole test, text 97.
                 Assert.Equal({lang.Lang(97)}, Messages)
                 ' After the refusal the box stays checked and the account still decrypts to
                 ' "checker" under the same key.
                 Assert.True(Options.chkEncrypted.Checked)
                 Assert.Equal("checker", Crypto.Decrypt(Options.txtEMailAccount.Text, "ENCRYPTION_KEY_PLACEHOLDER"))
             End Sub)
    End Sub

    <Fact>
    Public Sub TestMailReachesEachAddress()
        OnUi(Sub()
                 Using server As New MailServer("checker", "secret")
                     UseTemplateFolder()
                     Dim f As frmFindPathChanges = Restart()
                     ' The double semicolon leaves an empty entry between the two addresses.
                     f.txtEmailAddr.Text = "one@example.com;;two@example.com"
                     Answers.Enqueue(Sub(d)
                                         TypeMailSettings(server)
                                         Options.cmdSendTestEMail.PerformClick()
                                         Options.cmdOK.PerformClick()
                                     End Sub)
                     f.cmdLanguage.PerformClick()
                     ' Three message boxes in this order. The server receives two mails for the
                     ' three entries, and each carries text 96.
                     Assert.Equal({lang.Lang(93), lang.Lang(108), lang.Lang(93)}, Messages)
                     Dim mails() As String = server.Received()
                     Assert.Equal(2, mails.Length)
                     Assert.All(mails, Sub(m) Assert.Contains(lang.Lang(96), m))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub TheReportMailArrivesWithAnEncryptedAccount()
        OnUi(Sub()
                 Using server As New MailServer("checker", "secret")
                     UseTemplateFolder()
                     Dim f As frmFindPathChanges = Restart()
                     f.txtEmailAddr.Text = "admin@example.com"
                     Dim one As String = Nothing
                     ' Only the first folder's path is needed, so the second ByRef argument is
                     ' given Nothing.
                     StartTests.CheckedFolders(f, one, Nothing)
                     Answers.Enqueue(Sub(d)
                                         TypeMailSettings(server)
                                         Encrypt()
                                         Options.cmdOK.PerformClick()
                                     End Sub)
                     f.cmdLanguage.PerformClick()
                     ' The first run builds the template. After new.txt is added, the second run
                     ' compares and mails its report through the encrypted account.
                     StartTests.Start(f, True)
                     File.WriteAllText(Path.Combine(one, "new.txt"), "november")
                     StartTests.Start(f, False)
                     Assert.Empty(Messages)
                     ' Single fails unless exactly one mail arrived, so the template run sends
                     ' none and the compare run one.
                     Assert.Contains(one & "\new.txt - " & lang.Lang(32), server.Received().Single())
                 End Using
             End Sub)
    End Sub

End Class
