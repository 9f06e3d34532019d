''' <summary>
''' Holds the program's user-interface texts in three parallel string tables indexed 1 to 1000: an
''' English table, a German table and the active table that the rest of the program reads.
''' GetSingleton lazily creates and then reuses one shared instance, because the private constructor
''' blocks any other way to make one. Creating the instance fills nothing, so every entry stays
''' Nothing until MyTranslation has run. MyTranslation first writes the fixed English and German
''' texts. It then copies one language into Lang, based on the language value in the application
''' settings at that moment. If that setting changes later, MyTranslation must be called again
''' before Lang shows the new language.
''' </summary>
Class clsTranslation

    '##################################################################################################################
    '## this class defines the current language settings for all translation text
    '## using a singleton pattern
    '## initialization is done automatically in singleton

    Public Lang(1000) As String 'actual used language text
    ''' <summary>
    ''' English source table. MyTranslation assigns indices 1 to 108 except 89, so every other slot
    ''' stays Nothing and is copied into Lang as Nothing.
    ''' </summary>
    Public LangEN(1000) As String 'English language text
    ''' <summary>
    ''' German source table. It uses the same index for the same message as LangEN, so the copy loop
    ''' can pick either table without changing any caller's index.
    ''' </summary>
    Public LangDE(1000) As String 'German language text

    ''' <summary>
    ''' Counter for the copy loop in MyTranslation. It is an instance field, so after the loop it
    ''' stays on the object with the value 1001.
    ''' </summary>
    Private i As Integer


    '##################################################################################################################
    Private Sub New()
        'has to be private because of singleton pattern
    End Sub
    '##################################################################################################################
    'singleton usage: automatic initialization

    Private Shared singleInstance As clsTranslation

    ''' <summary>
    ''' Returns the one shared instance. The first call constructs it and every later call returns
    ''' that same object. The texts are not loaded here, so MyTranslation still has to be called.
    ''' </summary>
    Public Shared Function GetSingleton() As clsTranslation
        ' The Shared field starts as Nothing, so only the first call reaches the constructor.
        If singleInstance Is Nothing Then
            ' The private constructor can be called here because this code is inside the class.
            singleInstance = New clsTranslation
        End If

        ' Every caller gets the same reference, so any call to MyTranslation updates the texts
        ' seen by all holders.
        Return singleInstance
    End Function


    '##################################################################################################################
    Public Sub MyTranslation()
        'reset language parameters
        LangEN(1) = "Find Path Changes " & " V2.4"
        ' Index 1 is the title text, and both languages carry the version text inside the string
        ' itself.
        LangDE(1) = "Finde Pfad Aenderungen V2.4"
        LangEN(2) = "Paths to be checked"
        LangDE(2) = "Zu prüfende Pfade"
        LangEN(3) = "Path Checking File"
        LangDE(3) = "Pfad-Prüf-Datei"
        LangEN(4) = "Load"
        LangDE(4) = "Laden"
        LangEN(5) = "Save"
        LangDE(5) = "Speichern"
        LangEN(6) = "Add Path"
        LangDE(6) = "Pfad hinzuf."
        LangEN(7) = "Changes found"
        LangDE(7) = "Gefundene Aenderungen"
        LangEN(8) = "Open found changes"
        LangDE(8) = "Oeffne gefundene Aenderungen"
        LangEN(9) = "File Path"
        LangDE(9) = "Datei Pfad"
        LangEN(10) = "Status"
        LangDE(10) = "Status"
        LangEN(11) = "Process Priority"
        LangDE(11) = "Prozess Priorität"
        LangEN(12) = "High"
        LangDE(12) = "Hoch"
        LangEN(13) = "Normal"
        LangDE(13) = "Normal"
        LangEN(14) = "Low"
        LangDE(14) = "Tief"
        LangEN(15) = "Create new Template"
        LangDE(15) = "Template erzeugen"
        LangEN(16) = "Using CRC ( slower )"
        LangDE(16) = "CRC ( langsamer )"
        LangEN(17) = "C 2010 - 2015, GalneDor Corp."
        LangDE(17) = "C 2010 - 2015, GalneDor Corp."
        LangEN(18) = "Start"
        LangDE(18) = "Start"
        LangEN(19) = "Stop"
        LangDE(19) = "Stop"
        LangEN(20) = "Exit"
        LangDE(20) = "Beenden"


        ' Indices 21 and 22 onward are full messages. Index 21 begins with a space because it is a
        ' sentence ending: a caller prepends a file name, for example a name followed by the text
        ' at 21 forms one sentence.
        LangEN(21) = " could not be opened. Remember to start program first without Command Line and set the correct paths."
        LangDE(21) = " konnte nicht geöffnet werden. Nicht vergessen das Programm erst ohne 'Command Line' zu starten und den korrekten Pfad zu setzen."
        LangEN(22) = "Attention: 'Paths to be checked' window has been changed. Don't forget to save!"
        LangDE(22) = "Achtung: 'Zu prüfende Pfade' wurde geändert. Nicht vergessen zu speichern!"
        LangEN(23) = "Please define (or load) paths which shall be tested first."
        LangDE(23) = "Bitte erst die Pfade definieren (oder laden), welche geprüft werden sollen."
        LangEN(24) = "Please define a template path first."
        LangDE(24) = "Bitte erst einen Template Pfad definieren."

        LangEN(25) = "Path checking file is not existing or is empty."
        LangDE(25) = "Pfad-Prüf-Datei fehlt oder ist leer."
        LangEN(26) = "Please define one or more 'Paths to be checked' first."
        LangDE(26) = "Bitte erst einen oder mehrere 'Zu prüfende Pfade' definieren."
        ' Index 27 ends with an opening single quote, so the caller must append a directory name
        ' and the closing quote after it.
        LangEN(27) = "Directory: '"
        LangDE(27) = "Verzeichnis: '"
        ' Index 28 is set to an empty string in both languages, so Lang(28) is empty rather than
        ' Nothing.
        LangEN(28) = ""
        LangDE(28) = ""
        LangEN(29) = "Saving new Template.."
        LangDE(29) = "Neues Template wird abgespeichert.."
        LangEN(30) = "Please create a template first."
        LangDE(30) = "Bitte erst ein Template erstellen."
        LangEN(31) = "Looking for 'New Files' / 'Changed Files' / 'Lost Files'"
        LangDE(31) = "Suchen nach 'Neue Dateien' / 'Geänderte Dateien' / 'Verlorenen Dateien'"
        LangEN(32) = "New File"
        LangDE(32) = "Neue Datei"
        ' Index 33 is empty in both tables, just like 28.
        LangEN(33) = ""
        LangDE(33) = ""
        ' Index 34 starts with " - " so it can be appended directly after a file name in a result
        ' line.
        LangEN(34) = " - Lost File"
        LangDE(34) = " - Verlorene Datei"
        LangEN(35) = "End"
        LangDE(35) = "Ende"
        LangEN(36) = "No Changes have been found."
        LangDE(36) = "Es wurden keine Aenderungen gefunden."
        LangEN(37) = "Template has been created."
        LangDE(37) = "Template wurde erstellt."
        LangEN(38) = "Search was cancelled."
        LangDE(38) = "Suche wurde abgebrochen."
        LangEN(39) = "CRC-DLL is missing. Do you want to cancel ?"
        LangDE(39) = "CRC-DLL fehlt. Soll abgebrochen werden ?"
        LangEN(40) = "Save Path List as..."
        LangDE(40) = "Pfad Liste speichern unter..."
        LangEN(41) = "Filename already exists. Do you want to overwrite ?"
        LangDE(41) = "Dateiname existiert bereits. Soll die Datei überschrieben werden ?"
        LangEN(42) = "Open Path-List"
        LangDE(42) = "Pfad-Liste öffnen"
        LangEN(43) = "Attention: 'Paths to be checked' window has been changed. Changes will be lost!"
        LangDE(43) = "Achtung: 'Zu prüfende Pfade' wurde geändert. Aenderungen gehen verloren!"
        LangEN(44) = "Changed file"
        LangDE(44) = "Veränderte Datei"
        LangEN(45) = "Your PC does not contain 'Notepad.exe'. The Log-File can not be shown."
        LangDE(45) = "Der PC enthält kein 'Notepad.exe'. Die Log-Datei kann nicht angezeigt werden."
        LangEN(46) = "Question"
        LangDE(46) = "Frage"
        LangEN(47) = "To select double click directory"
        LangDE(47) = "Zum Selektionieren Verzeichnis doppelklicken"
        LangEN(48) = "Choose Path"
        LangDE(48) = "Pfad wählen"
        LangEN(49) = "Cancel"
        LangDE(49) = "Abbrechen"
        ' Indices 50 and 51 are two halves placed around a number of days. The text at 50 ends
        ' just before the number, and 51 starts with " days", so a caller builds the text at 50,
        ' then the number, then the text at 51.
        LangEN(50) = "Important:" & vbCrLf & "You should buy a licensed 'Find Path Changes'" & vbCrLf & "version within "
        ' The German halves split the sentence at a different word than the English ones, but the
        ' number still goes between the two halves.
        LangDE(50) = "Wichtig:" & vbCrLf & "Eine lizenzierte 'Finde Pfad Aenderungen' Version sollte innert "
        LangEN(51) = " days." & vbCrLf & "A licensed version can be obtained at: " & vbCrLf & "http://www.galnedor.example/tools/" & vbCrLf & vbCrLf & "Hint: The above text is also copied to the Clipboard."
        ' Here + and & are mixed for concatenation. Because every operand is a string, both
        ' operators produce the same joined text.
        LangDE(51) = " Tagen erworben werden. " & vbCrLf & "Die Bestellung kann über folgende Internet Adresse erfolgen: " & vbCrLf & "http://www.galnedor.example/tools-de/" + vbCrLf + vbCrLf + "Hinweis: Dieser Text wurde auch in die Zwischenablage kopiert."
        LangEN(52) = "The Test-License for 'Find Path Changes' has expired." & vbCrLf & "A licensed version can be obtained at: " & vbCrLf & "http://www.galnedor.example/tools/" & vbCrLf & vbCrLf & "Hint: The above text is also copied to the Clipboard."
        ' Index 52 is a complete message with embedded line breaks, so it needs no number or name
        ' to be inserted.
        LangDE(52) = "Die Test-Lizenz für 'Finde Pfad Aenderungen' ist abgelaufen" & vbCrLf & "Eine lizenzierte Version erhält man bei folgender Internet Adresse: " + vbCrLf & "http://www.galnedor.example/tools-de/" + vbCrLf + vbCrLf + "Hinweis: Dieser Text wurde auch in die Zwischenablage kopiert."
        LangEN(53) = "Hint"
        LangDE(53) = "Hinweis"
        LangEN(54) = "'Find Path Changes' is starting..."
        LangDE(54) = "'Finde Pfad Aenderungen' startet..."
        LangEN(55) = "Attention: Filter text has been changed. Don't forget to save!"
        LangDE(55) = "Achtung: Filter wurde geändert. Nicht vergessen zu speichern!"
        ' Indices 56 and 57 wrap a path: 56 ends with an opening quote and 57 starts with the
        ' closing quote, so the caller puts the path between them.
        LangEN(56) = "The path: '"
        LangDE(56) = "Der Pfad: '"
        LangEN(57) = "' is invalid. Please use a correct path."
        LangDE(57) = "' ist ungültig. Bitte korrekten Pfad verwenden"
        LangEN(58) = "Template created"
        LangDE(58) = "Template erstellt"

        LangEN(59) = "Out of Memory error. You need to choose a directory with less files, or a computer with more RAM."
        LangDE(59) = "Zu-wenig-Speicher Fehler. Bitte ein Verzeichnis mit weniger Dateien wählen (oder einen PC mit mehr RAM)."
        LangEN(60) = "Path Checking File must not contain a path, just the file name."
        LangDE(60) = "Die Pfad-Prüf-Datei darf keinen Pfad enthalten, nur den Dateinamen."
        LangEN(61) = "No path to test found"
        LangDE(61) = "Keinen Pfad zum Testen gefunden"
        LangEN(62) = "Please select a directory for templates, log-files, etc."
        LangDE(62) = "Bitte Verzeichnis wählen für Templates, Log-Dateien, etc."
        LangEN(63) = "Please select a directory to be checked."
        LangDE(63) = "Bitte zu prüfendes Verzeichnis wählen."
        LangEN(64) = "Scanning directory: "
        LangDE(64) = "Durchsuchen des Verzeichnis: "
        LangEN(65) = "A directory or file is locked within directory-tree: "
        LangDE(65) = "Ein Verzeichnis oder eine Datei ist blockiert innerhalb des Verzeichnisbaums: "
        ' The registry location appears only as display text here. This class reads or writes no
        ' registry value.
        LangEN(66) = "The data file at Registry location: HKEY_CURRENT_USER\Software\VB and VBA Program Settings\FindPathChanges\Startup\DateFile'  is invalid: "
        LangDE(66) = "Die Datei am Registry Ort: HKEY_CURRENT_USER\Software\VB and VBA Program Settings\FindPathChanges\Startup\DateFile'  ist ungültig: "
        LangEN(67) = "Number of Files: "
        LangDE(67) = "Anzahl Dateien: "

        ' Indices 68 and 69 are short progress messages, each ending with dots.
        LangEN(68) = "Reading template..."
        LangDE(68) = "Template wird gelesen..."
        LangEN(69) = "Finding differences..."
        LangDE(69) = "Unterschiede werden gesucht..."

        LangEN(70) = "The Help document (or the program 'Write') can not be found."
        LangDE(70) = "Das Hilfe-Dokument (oder das Programm 'Write') wird nicht gefunden."

        LangEN(71) = "Attention: 'Using CRC' has been changed. Don't forget to save!"
        LangDE(71) = "Achtung: Einstellung 'CRC' hat geändert. Nicht vergessen zu speichern!"

        ' Indices 72 to 74, and 82 and 83 below, end with an opening quote, so the caller appends
        ' the current file name and the rest of the question.
        LangEN(72) = "Attention: 'Pathes to be checked' has been changed. Do you want to save the changes to the actual file: '"
        LangDE(72) = "Achtung: 'Zu prüfende Pfade' wurde geändert. Soll die Aenderung gespeichert werden in die aktuelle Datei: '"
        LangEN(73) = "Attention: Filter text has been changed. " & " Do you want to save the changes to the actual file: '"
        LangDE(73) = "Achtung: Filter wurde geändert. Soll die Aenderung gespeichert werden in die aktuelle Datei: '"
        LangEN(74) = "Attention: 'Using CRC' has been changed. Do you want to save the changes to the actual file: '"
        LangDE(74) = "Achtung: Einstellung 'CRC' hat geändert. Soll die Aenderung gespeichert werden in die aktuelle Datei: '"

        LangEN(75) = "The file could not be loaded. Possible reason: File is locked by a second FindPathChanges instance."
        LangDE(75) = "Die Datei konnte nicht geladen werden. Möglicher Grund: Datei ist blockiert von einer zweiten FindePfadAenderungen - Instanz."

        LangEN(76) = "Save as Template"
        LangDE(76) = "Als Template speichern"
        LangEN(77) = "Saving Template finished."
        LangDE(77) = "Abspeichern des Templates ist beendet."

        LangEN(78) = "E-Mail Addr."
        LangDE(78) = "E-Mail Adr."
        LangEN(79) = "E-Mail Subject"
        LangDE(79) = "E-Mail Betreff"
        LangEN(80) = "Attention: 'E-Mail Addr.' text has been changed. Don't forget to save!"
        LangDE(80) = "Achtung: 'E-Mail Adr.' wurde geändert. Nicht vergessen zu speichern!"
        LangEN(81) = "Attention: 'E-Mail Subject' text has been changed. Don't forget to save!"
        LangDE(81) = "Achtung: 'E-Mail Betreff' wurde geändert. Nicht vergessen zu speichern!"

        LangEN(82) = "Attention: 'E-Mail Addr.' text has been changed. " & " Do you want to save the changes to the actual file: '"
        LangDE(82) = "Achtung: 'E-Mail Adr.' wurde geändert. Soll die Aenderung gespeichert werden in die aktuelle Datei: '"
        LangEN(83) = "Attention: 'E-Mail Subject' text has been changed. " & " Do you want to save the changes to the actual file: '"
        LangDE(83) = "Achtung: 'E-Mail Betreff' wurde geändert. Soll die Aenderung gespeichert werden in die aktuelle Datei: '"

        LangEN(84) = "E-Mail Account"
        LangDE(84) = "E-Mail Konto"
        LangEN(85) = "E-Mail Password"
        LangDE(85) = "E-Mail Kennwort"
        LangEN(86) = "E-Mail Domain"
        LangDE(86) = "E-Mail Domain"

        LangEN(87) = "E-Mail settings encrypted"
        LangDE(87) = "E-Mail Einstellungen verschlüsselt"
        LangEN(88) = "Delete E-Mail Password and Account Name"
        LangDE(88) = "E-Mail Passwort und Konto Name löschen"

        ' Index 89 is skipped, so LangEN(89), LangDE(89) and therefore Lang(89) stay Nothing.
        LangEN(90) = "Activate E-Mail"
        LangDE(90) = "E-Mail aktivieren"

        LangEN(91) = "Hint: E-Mail sending is not yet activated. Test message is sent anyway."
        LangDE(91) = "Hinweis: Das Senden von E-Mails ist noch nicht aktiviert. Die Test-Mail wird trotzdem verschickt."
        LangEN(92) = "E-Mail could not be sent. Data missing or wrong (e.g. E-Mail Address) or connection problem (e.g. Port)."
        LangDE(92) = "E-Mail konnte nicht verschickt werden. Es fehlen Daten oder Einträge sind falsch (z.B. E-Mail Adresse) oder Verbindungsproblem (z.B. Port)."
        LangEN(93) = "Test-Mail has been sent."
        LangDE(93) = "Test E-Mail wurde verschickt."
        LangEN(94) = "Test Mail from 'Find Path Changes'"
        LangDE(94) = "Test E-Mail von 'Test Pfad Aenderungen'"
        ' Index 95 is empty in both languages, so Lang(95) is an empty string.
        LangEN(95) = ""
        LangDE(95) = ""
        LangEN(96) = "'Find Path Changes' has sent a test e-mail."
        LangDE(96) = "'Finde Pfad Aenderungen' hat eine Test E-Mail geschickt."
        LangEN(97) = "Password is wrong. Please use the correct password or delete password and E-Mail data"
        LangDE(97) = "Das Passwort ist falsch. Bitte das richtige Passwort verwenden oder Passwort und E-Mail Angaben löschen."

        LangEN(98) = "Please enter Password for Encrypting / Decrypting E-Mail data"
        LangDE(98) = "Bitte Passwort für das Verschlüsseln / Entschlüsseln der E-Mail Angaben eingeben."
        LangEN(99) = "Send Test E-Mail"
        LangDE(99) = "Test E-Mail senden"

        LangEN(100) = "E-Mail Server"
        LangDE(100) = "E-Mail Server"
        LangEN(101) = "E-Mail Sender"
        LangDE(101) = "E-Mail Absender"

        ' Indices 102 to 108 are the last ones assigned. Any new text must use an index that
        ' neither table uses yet, and must be set in both tables.
        LangEN(102) = "Sending E-Mail always (also without changes)"
        LangDE(102) = "E-Mail immer senden (auch ohne Aenderungen)"

        LangEN(103) = "Sorting found Files..."
        LangDE(103) = "Gefundene Dateien werden sortiert..."
        LangEN(104) = "Filling Result Window..."
        LangDE(104) = "Resultat Fenster wird gefüllt..."
        LangEN(105) = "Storing Results to File..."
        LangDE(105) = "Resultate werden in Datei abgespeichert..."

        LangEN(106) = "Not considering 'thumbs.db'"
        LangDE(106) = "'thumbs.db' nicht berücksichtigen"
        LangEN(107) = "No result window with e-mail and command line"
        LangDE(107) = "Kein Resultat Fenster mit E-Mail und Befehlszeile"
        LangEN(108) = "E-Mail could not be sent. Data missing: E-Mail Address."
        LangDE(108) = "E-Mail konnte nicht verschickt werden. Es fehlen Daten: E-Mail Adresse."


        ' Copies all 1000 slots, not only the 108 that are filled, so unset slots overwrite Lang
        ' with Nothing each time this runs.
        For i = 1 To 1000
            ' The setting is read on every pass and compared with the exact literal "English". Any
            ' other value, including an empty one, sends that slot to the German branch. For
            ' example, with the setting "English", Lang(20) becomes "Exit"; with any other value
            ' it becomes "Beenden".
            If My.Settings.reg_strLanguage = "English" Then
                ' Lang receives a reference to the same string object as the English table entry.
                Lang(i) = LangEN(i)
            Else
                ' The fallback branch: every setting value other than "English" produces the
                ' German texts.
                Lang(i) = LangDE(i)
            End If
        Next
    End Sub

End Class
