' Holds the e-mail notification settings and two display options, with every caption taken from
' the shared translation instance whenever the form loads or its visibility changes. The account
' and password boxes can be switched between plain and encrypted text with a fixed key. Each
' switch is guarded by an entry password, whose check value is created on first use and verified
' afterwards. Deleting clears the stored credentials and that check value, so the next switch asks
' for a new entry password. The test mail reads its recipients from frmFindPathChanges and takes
' server, port, domain and SSL from this form.
Imports System.Net.Mime
Imports System.Net

Imports System.IO.Ports

Public Class frmLanguage
    ''' <summary>
    ''' Obtained once per form instance through GetSingleton; Lang(n) returns the caption text for
    ''' number n.
    ''' </summary>
    Dim instTranslation As clsTranslation = clsTranslation.GetSingleton()

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Ending the dialog hides the form and keeps it and its control values alive so they can
        ' still be read after the dialog closes; Mono shows a form hidden by Hide() only once more.
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Runs on VisibleChanged as well as Load, so captions and the thumbnail box are set again each
    ''' time the dialog is shown or hidden.
    ''' </summary>
    Private Sub frmLanguage_Load(sender As Object, e As EventArgs) Handles MyBase.Load, MyBase.VisibleChanged

        lblEMailServer.Text = instTranslation.Lang(100)
        lblEMailAccount.Text = instTranslation.Lang(84)
        lblEMailPW.Text = instTranslation.Lang(85)
        lblEMailDomain.Text = instTranslation.Lang(86)
        lblEMailSender.Text = instTranslation.Lang(101)
        chkEncrypted.Text = instTranslation.Lang(87)
        cmdDeletePW.Text = instTranslation.Lang(88)
        chkActivateEMail.Text = instTranslation.Lang(90)
        cmdSendTestEMail.Text = instTranslation.Lang(99)
        chkSendEMailAlways.Text = instTranslation.Lang(102)
        chkThumbs.Text = instTranslation.Lang(106)
        chkHideResWind.Text = instTranslation.Lang(107)

        ' Setting Checked here raises chkThumbs_CheckedChanged, which saves the same value
        ' straight back to the settings.
        If My.Settings.reg_chkThumbs = True Then
            Me.chkThumbs.Checked = True
        Else
            Me.chkThumbs.Checked = False
        End If

    End Sub

    Private Sub chkEncrypted_CheckedChanged(sender As Object, e As EventArgs) Handles chkEncrypted.CheckedChanged

        Dim strInput As String

        ' Problem mit CheckChanged Event bei programmtechnischen Veränderungen
        If Me.Created = False Then
            Exit Sub
        End If

        ' An empty result, whether the box was left blank or cancelled, takes the branch below and
        ' undoes the click.
        strInput = InputBox(instTranslation.Lang(98), "Password")

        If strInput = "" Then
            ' The handler is detached while the state is flipped back, so the reversal does not
            ' prompt again. It is reattached afterwards.
            RemoveHandler Me.chkEncrypted.CheckedChanged, AddressOf Me.chkEncrypted_CheckedChanged
            If chkEncrypted.Checked = True Then
                chkEncrypted.CheckState = CheckState.Unchecked
            Else
                chkEncrypted.CheckState = CheckState.Checked
            End If
            AddHandler Me.chkEncrypted.CheckedChanged, AddressOf Me.chkEncrypted_CheckedChanged
            Exit Sub
        End If

        ' With no stored check value the typed text becomes the new entry password. The constant
        ' string is encrypted with it as the key and stored.
        If My.Settings.reg_strEMailEntryPW = "" Then
            My.Settings.reg_strEMailEntryPW = Crypto.Encrypt("E-Mail-Entry-Key-XKP197", strInput)
        Else
            ' A later entry is accepted only if decrypting the stored value with it returns that
            ' constant. Otherwise the click is undone as above.
            If Not Crypto.Decrypt(My.Settings.reg_strEMailEntryPW, strInput) = "E-Mail-Entry-Key-XKP197" Then
                MsgBox(instTranslation.Lang(97))
                RemoveHandler Me.chkEncrypted.CheckedChanged, AddressOf Me.chkEncrypted_CheckedChanged
                If chkEncrypted.Checked = True Then
                    chkEncrypted.CheckState = CheckState.Unchecked
                Else
                    chkEncrypted.CheckState = CheckState.Checked
                End If
                AddHandler Me.chkEncrypted.CheckedChanged, AddressOf Me.chkEncrypted_CheckedChanged
                Exit Sub
            End If
        End If

        My.Settings.Save()

        ' Checked means the boxes now hold ciphertext, so they are locked against editing until
        ' they are decrypted again.
        If chkEncrypted.Checked = True Then
            txtEMailAccount.Text = Crypto.Encrypt(txtEMailAccount.Text, "ENCRYPTION_KEY_PLACEHOLDER")
            txtEMailPW.Text = Crypto.Encrypt(txtEMailPW.Text, "ENCRYPTION_KEY_PLACEHOLDER")
            txtEMailAccount.BackColor = SystemColors.ScrollBar
            txtEMailAccount.Enabled = False
            txtEMailPW.BackColor = SystemColors.ScrollBar
            txtEMailPW.Enabled = False
        Else
            ' Decrypts whatever the boxes hold with the same fixed key that was used when they
            ' were encrypted.
            txtEMailAccount.Text = Crypto.Decrypt(txtEMailAccount.Text, "ENCRYPTION_KEY_PLACEHOLDER")
            txtEMailPW.Text = Crypto.Decrypt(txtEMailPW.Text, "ENCRYPTION_KEY_PLACEHOLDER")
            txtEMailAccount.BackColor = SystemColors.Window
            txtEMailAccount.Enabled = True
            txtEMailPW.BackColor = SystemColors.Window
            txtEMailPW.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Clearing reg_strEMailEntryPW makes the next encryption switch treat its input as a new entry
    ''' password.
    ''' </summary>
    Private Sub cmdDeletePW_Click(sender As Object, e As EventArgs) Handles cmdDeletePW.Click

        My.Settings.reg_strEMailAccount = ""
        My.Settings.reg_strEMailPW = ""
        My.Settings.reg_strEMailEntryPW = ""
        My.Settings.Save()
        txtEMailAccount.BackColor = SystemColors.Window
        txtEMailAccount.Enabled = True
        txtEMailPW.BackColor = SystemColors.Window
        txtEMailPW.Enabled = True

        txtEMailAccount.Text = ""
        txtEMailPW.Text = ""

        ' Unchecks without running the handler, so no password prompt appears and the now empty
        ' boxes are not decrypted.
        RemoveHandler Me.chkEncrypted.CheckedChanged, AddressOf Me.chkEncrypted_CheckedChanged
        chkEncrypted.CheckState = CheckState.Unchecked
        AddHandler Me.chkEncrypted.CheckedChanged, AddressOf Me.chkEncrypted_CheckedChanged

    End Sub


    Private Sub cmdSendTestEMail_Click(sender As Object, e As EventArgs) Handles cmdSendTestEMail.Click

        Dim strActUser As String
        Dim i As Integer
        Dim strEmailAddr() As String
        Dim strActSender As String
        Dim strActPW As String
        Dim strActSubj As String
        Dim strActBody As String

        ' The warning is shown but does not end the method, so the test mail is still sent.
        If chkActivateEMail.Checked = False Then
            MsgBox(instTranslation.Lang(91))
        End If

        ' Encrypted boxes are decrypted into locals only, and the boxes keep their ciphertext.
        If chkEncrypted.Checked = True Then
            strActUser = Crypto.Decrypt(txtEMailAccount.Text, "ENCRYPTION_KEY_PLACEHOLDER")
            strActPW = Crypto.Decrypt(txtEMailPW.Text, "ENCRYPTION_KEY_PLACEHOLDER")
        Else
            strActUser = txtEMailAccount.Text
            strActPW = txtEMailPW.Text
        End If

        ' "a;;b;" splits into "a", "", "b", "", so two test mails are sent and two empty-entry
        ' messages are shown.
        strEmailAddr = Split(frmFindPathChanges.txtEmailAddr.Text, ";")

        For i = 0 To strEmailAddr.Length - 1

            If Not strEmailAddr(i) = "" Then

                Try

                    Dim loginInfo As New NetworkCredential(strActUser, strActPW, txtEMailDomain.Text)

                    strActSubj = instTranslation.Lang(94)
                    strActSender = txtEMailSender.Text
                    strActBody = instTranslation.Lang(96)

                    Dim SmtpMail As New Mail.MailMessage(strActSender, strEmailAddr(i), strActSubj, strActBody)
                    Dim smtp As New Mail.SmtpClient(txtEMailServer.Text)

                    smtp.UseDefaultCredentials = False
                    smtp.Credentials = loginInfo
                    ' A non-numeric port makes CInt throw inside the Try. The error is then
                    ' reported for that address, and the loop goes on with the next one.
                    smtp.Port = CInt(txtPort.Text)
                    smtp.Timeout = 7000
                    smtp.EnableSsl = chkSSL.Checked

                    smtp.Send(SmtpMail)

                    MsgBox(instTranslation.Lang(93))

                Catch ex As Exception

                    ' Both the translated failure text and the exception message are shown, one
                    ' box after the other.
                    MsgBox(instTranslation.Lang(92))

                    MessageBox.Show(ex.Message)

                End Try

            Else
                MsgBox(instTranslation.Lang(108))
            End If

        Next


    End Sub

    ''' <summary>
    ''' Writes and saves the setting at once, so the option persists even if the dialog is
    ''' cancelled.
    ''' </summary>
    Private Sub chkThumbs_CheckedChanged(sender As Object, e As EventArgs) Handles chkThumbs.CheckedChanged
        If Me.chkThumbs.Checked = True Then
            My.Settings.reg_chkThumbs = True
        Else
            My.Settings.reg_chkThumbs = False
        End If
        My.Settings.Save()
    End Sub

    Private Sub chkHideResWind_CheckedChanged(sender As Object, e As EventArgs) Handles chkHideResWind.CheckedChanged

    End Sub
End Class
