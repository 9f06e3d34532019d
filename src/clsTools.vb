Imports Microsoft.VisualBasic.MsgBoxStyle
Imports Microsoft.VisualBasic.MsgBoxResult
''' <summary>
''' Collects helper routines for the rest of the program: path-string parsing, saving a path list
''' with its filter settings, a reversible octal character encoding, translated warning boxes, a
''' heap sort with a matching binary search over two-row string arrays, and a file CRC-32. The
''' extension and name helpers treat both "\" and "/" as separators and work only on the text, using
''' InStrRev positions without touching the disk. HeapSortL and ImaBinarySearchINT both compare row
''' 1 in upper case, so an array sorted by the first can be searched by the second. Translated
''' message texts come from the clsTranslation singleton taken in the constructor.
''' </summary>
Public Class clsTools

    ''' <summary>
    ''' Supplies, through Lang(n), the message and title texts for the warning boxes and the Notepad
    ''' error.
    ''' </summary>
    Private instTranslation As clsTranslation

    Public Sub New()
        instTranslation = clsTranslation.GetSingleton
    End Sub

    ''' <summary>
    ''' Dir returns an empty string when nothing matches, and it accepts wildcards, so a pattern
    ''' such as "*.txt" counts as existing if any file matches; any exception Dir raises is reported
    ''' as False.
    ''' </summary>
    Public Function FileExist(ByRef filename As String) As Boolean
        'Uses Dir
        Try
            FileExist = Dir(filename) <> ""
        Catch ex As Exception
            FileExist = False
        End Try
    End Function

    ''' <summary>
    ''' ext is appended verbatim, so it must carry its own dot; e.g. "C:\a\report" with ".txt" gives
    ''' "C:\a\report.txt", while "C:\a\report.csv" comes back unchanged.
    ''' </summary>
    Public Function FileAddExtensionIfNeeded(ByRef p_Filename As String, ByRef ext As String) As String
        If FileGetExtension(p_Filename) = "" Then
            Return p_Filename & ext
        Else
            Return p_Filename
        End If
    End Function

    Public Function FileGetExtension(ByRef s As String) As String
        ' Returns the extension of the path specified in the string s
        Dim intindex2 As Short
        Dim intindex1 As Short

        intindex2 = InStrRev(s, ".")
        intindex1 = Math.Max(InStrRev(s, "\"), InStrRev(s, "/"))
        ' A dot counts only when it lies after the last separator, so "C:\dir.x\file" yields ""
        ' while "C:\a\b.txt" yields ".txt", dot included.
        If intindex2 > intindex1 Then
            Return Mid(s, intindex2)
        Else
            Return ""
        End If
    End Function

    Public Function FileGetName(ByRef s As String) As String
        ' Returns the file name of the path specified in the string s
        If s = "" Then
            Return ""
        Else
            ' With no separator the Max is 0 and the whole string is returned; a path ending in a
            ' separator yields "".
            Return Mid(s, Math.Max(InStrRev(s, "\"), InStrRev(s, "/")) + 1)
        End If
    End Function


    Public Function FileGetNameWithoutExtension(ByRef s As String) As Object
        Dim intindex2 As Short
        Dim intindex1 As Short
        'Extract the name from a path string
        intindex2 = InStrRev(s, ".")
        intindex1 = Math.Max(InStrRev(s, "\"), InStrRev(s, "/"))
        ' "C:\a\b.tar.gz" has its last dot at 11 and its last separator at 5, so Mid(s, 6, 5)
        ' returns "b.tar"; only the final extension is removed.
        If intindex2 > intindex1 Then
            Return Mid(s, intindex1 + 1, intindex2 - intindex1 - 1)
        Else
            Return Mid(s, intindex1 + 1)
        End If

    End Function

    Public Function RemoveLastBackslash(ByRef s As String) As String
        Dim newstr As String
        If s = "" Then
            newstr = ""
        Else
            newstr = s
            On Error Resume Next
            ' Strips one trailing backslash except on a drive root, so "C:\data\" becomes
            ' "C:\data" but "C:\" is kept; a trailing forward slash is left alone.
            If Right(s, 2) <> ":\" And Right(s, 1) = "\" Then
                newstr = Left(s, Len(s) - 1)
            End If
            On Error GoTo 0
        End If
        Return newstr
    End Function

    ''' <summary>
    ''' The result only records whether the path list reached p_Filename; the later steps run under
    ''' On Error Resume Next and never change it, so a failed filter write or a missing CRC file
    ''' still returns True.
    ''' </summary>
    Public Function StoreFile(ByVal p_Filename As String, ByVal p_txtPaths As String, ByVal p_txtTemplatePath As String, ByVal p_txtFilter As String, ByVal p_chkCRC As CheckState, ByRef p_txtPathCheckingFile As String, ByRef p_txtTemplCreated As String) As Boolean
        ' Store to the file, performs all configuration stuff as well.
        Dim intFileID As Integer
        Dim strfilename As String
        Dim strTemplCreated As String

        Application.DoEvents()

        intFileID = FreeFile()
        On Error Resume Next
        FileOpen(intFileID, p_Filename, OpenMode.Output)
        PrintLine(intFileID, p_txtPaths)
        FileClose(intFileID)
        StoreFile = (Err.Number = 0)
        On Error GoTo 0

        If Not StoreFile Then Exit Function

        ' Only the file name, not the full path, goes into settings and back through
        ' p_txtPathCheckingFile, and the companion file names below are built from it.
        My.MySettings.Default.Item("reg_strPathCheckingFile") = FileGetName(p_Filename)
        p_txtPathCheckingFile = FileGetName(p_Filename)

        strTemplCreated = ""
        ' Create Filter file
        intFileID = FreeFile()
        ' p_txtTemplatePath is concatenated directly and needs its trailing separator; e.g.
        ' "D:\t\" with "D:\x\paths.txt" gives "D:\t\paths-Filter.txt".
        strfilename = p_txtTemplatePath & FileGetNameWithoutExtension(p_txtPathCheckingFile) & "-Filter.txt"
        On Error Resume Next

        ' Filter file lines in order: filter text, CRC flag "0" or "1", email address, email
        ' subject; each value is also copied into the matching strGLOb variable.
        FileOpen(intFileID, strfilename, OpenMode.Output)
        PrintLine(intFileID, p_txtFilter)

        If p_chkCRC = CheckState.Unchecked Then
            PrintLine(intFileID, "0")
            strGLObChkCRCcompare = "0"
        Else
            PrintLine(intFileID, "1")
            strGLObChkCRCcompare = "1"
        End If

        ' The email fields are read straight from the frmFindPathChanges default form instance
        ' rather than from parameters.
        PrintLine(intFileID, frmFindPathChanges.txtEmailAddr.Text)
        strGLObtxtEmailAddrCompare = frmFindPathChanges.txtEmailAddr.Text

        PrintLine(intFileID, frmFindPathChanges.txtEmailSubject.Text)
        strGLObtxtEmailSubjectCompare = frmFindPathChanges.txtEmailSubject.Text

        On Error GoTo 0
        FileClose(intFileID)
        strGLObFilterCompare = p_txtFilter

        ' Check existance of template file and read it back in to check
        strfilename = p_txtTemplatePath & FileGetNameWithoutExtension(p_txtPathCheckingFile) & "-CRCs.txt"

        intFileID = FreeFile()
        p_txtTemplCreated = ""
        On Error Resume Next
        ' Input reads only the first comma- or line-delimited field of the -CRCs.txt file; if that
        ' file is missing the error is swallowed and p_txtTemplCreated stays empty.
        FileOpen(intFileID, strfilename, OpenMode.Input)
        Input(intFileID, strTemplCreated)
        p_txtTemplCreated = strTemplCreated
        FileClose(intFileID)
        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Each character becomes three octal digits of its code plus 250; e.g. "A" is 65, and 315 in
    ''' octal is 473, so "A" encodes to "473". Codes 0 to 255 map to 372 through 771, so each
    ''' character always gives exactly three digits.
    ''' </summary>
    Public Function KraEc(ByRef NormalData As String) As String
        ' Encode data using a character shift.

        Dim StackOne As Integer
        Dim StackTwo As Integer
        Dim EncryptedData As String
        Dim Pointer As Integer

        EncryptedData = ""
        For Pointer = 1 To Len(NormalData)
            StackOne = Asc(Mid(NormalData, Pointer, 1))
            ' Oct returns the digit string, which is converted here to the integer 473 and then
            ' formatted back to three digits.
            StackTwo = Oct(StackOne + 250)
            EncryptedData = EncryptedData & Microsoft.VisualBasic.Strings.Format(StackTwo, "000")
        Next
        KraEc = EncryptedData

    End Function

    ''' <summary>
    ''' Reverses KraEc by reading three characters at a time as octal and subtracting 250: "473"
    ''' gives 315, then 65, then "A". The input length should be a multiple of three.
    ''' </summary>
    Public Function KraDc(ByRef EncryptedData As Object) As String
        Dim Pointer As Integer
        Dim StackOne As String
        Dim LengthPointer As Integer
        Dim StackTwo As Short
        KraDc = ""

        LengthPointer = Len(EncryptedData)

        For Pointer = 1 To LengthPointer Step 3
            StackOne = Mid(EncryptedData, Pointer, 3)
            StackTwo = Val("&O" & StackOne)
            StackTwo = StackTwo - 250
            KraDc = KraDc & Chr(StackTwo)
        Next

    End Function

    ''' <summary>
    ''' The remaining days are 30 minus p_Diff, so p_Diff 22 shows 8 between texts 50 and 51. The
    ''' message is put on the clipboard before the box, titled with text 53, is shown.
    ''' </summary>
    Public Sub Show20DaysWarning(ByRef p_Diff As Integer)
        Dim strMessage As String
        strMessage = instTranslation.Lang(50) & CStr(30 - p_Diff) & instTranslation.Lang(51)
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(strMessage)

        Beep()
        MsgBox(strMessage, MsgBoxStyle.OkOnly, instTranslation.Lang(53))
        Exit Sub
    End Sub

    ''' <summary>
    ''' Follows the same flow as Show20DaysWarning, using the fixed text 52.
    ''' </summary>
    Public Sub Show30DaysWarning()
        Dim strMessage As String
        strMessage = instTranslation.Lang(52)
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(strMessage)

        Beep()
        MsgBox(strMessage, MsgBoxStyle.OkOnly, instTranslation.Lang(53))
        Exit Sub
    End Sub

    Public Sub HeapSortL(ByRef L As Integer, ByRef R As Integer, ByRef A(,) As String)
        'The code below sorts the elements of array A into
        'ascending order.
        'Description and pseudocode for this sort is given
        'on pages 148-150 of Computer Algorithms.

        Dim I As Integer, Temp As String, Temp2 As String

        Application.DoEvents()
        For I = (R + L) \ 2 To L Step -1
            HeapL(I, L, R, A)
        Next I

        For I = R To L + 1 Step -1
            Temp2 = A(1, L)
            Temp = A(2, L)
            A(1, L) = A(1, I)
            A(2, L) = A(2, I)
            A(1, I) = Temp2
            A(2, I) = Temp
            HeapL(L, L, I - 1, A)
        Next I

    End Sub

    ''' <summary>
    ''' Sifts the entry at Node down within L..R. The first child of Node is 2*Node-L+1, so with L=1
    ''' node 1 has children 2 and 3. The larger child is chosen, and the loop stops only when the
    ''' parent is strictly greater, so equal keys are still swapped.
    ''' </summary>
    Public Sub HeapL(ByVal Node As Integer, ByRef L As Integer, ByRef R As Integer, ByRef A(,) As String)
        'This is a subroutine that is used by the "HeapSort"
        'subroutines.
        Dim I As Integer, Temp As String, Temp2 As String

        Do
            Application.DoEvents()
            I = Node + Node - (L - 1)
            If I > R Then Exit Do
            If I < R Then
                If UCase(A(1, I + 1)) > UCase(A(1, I)) Then
                    I = I + 1
                End If
            End If
            If UCase(A(1, Node)) > UCase(A(1, I)) Then
                Exit Do
            End If
            Temp2 = A(1, Node)
            Temp = A(2, Node)
            A(1, Node) = A(1, I)
            A(2, Node) = A(2, I)
            A(1, I) = Temp2
            A(2, I) = Temp
            Node = I
        Loop
    End Sub

    ''' <summary>
    ''' Requires row 1 to be sorted ascending by upper-case value over min..max, as HeapSortL leaves
    ''' it, because the same UCase comparison decides which half is dropped; e.g. min 1 and max 10
    ''' probe 5 first.
    ''' </summary>
    Public Function ImaBinarySearchINT(ByRef list(,) As String, ByVal target As String, ByVal min As Integer, ByVal max As Integer, ByVal intNoOfDimensions As Short) As Integer
        'This is a subroutine that searches an array using
        'binary search. Only the first dimension is used for comparison (LIST(1,I)).
        'The subroutine returns the key for the element if
        'found or 0 otherwise.
        'Description and pseudocode for this search is given
        'on page 47 of Computer Algorithms.
        Dim mid As Integer

        While min <= max
            mid = (min + max) \ 2
            If UCase(target) = UCase(list(1, mid)) Then
                Return mid
            ElseIf UCase(target) < UCase(list(1, mid)) Then
                max = mid - 1
            Else
                min = mid + 1
            End If
        End While

        Return 0
    End Function

    Public Sub OpenFileInNotepad(ByRef p_Filename As String)
        'Open file in Notepad.
        Dim strSTART_NOTEPAD As String
        ' Quoting the path keeps a name with spaces as one argument; an error from Shell jumps to
        ' the label that shows text 45.
        strSTART_NOTEPAD = "Notepad " & Chr(34) & p_Filename & Chr(34)
        On Error GoTo file_not_found
        Shell(strSTART_NOTEPAD, AppWinStyle.NormalFocus)
        Exit Sub
file_not_found:
        MsgBox(instTranslation.Lang(45))
    End Sub

    Public Function TrimNull(ByRef startstr As String) As String
        ' Trim the string up to the first null character.
        Dim intpos As Short
        TrimNull = startstr
        ' InStr gives 0 when there is no null, which leaves the string whole; "abc" & vbNullChar &
        ' "x" returns "abc".
        intpos = InStr(startstr, vbNullChar)
        If intpos Then TrimNull = Left(startstr, intpos - 1)
    End Function

    ''' <summary>
    ''' Computes the table-driven reflected CRC-32 of a file, reading 4096 bytes per pass, and
    ''' returns it in hex, or "" if opening or reading throws.
    ''' </summary>
    Public Function HEX_CRC32(ByVal sFileName As String) As String
        Dim cSlice() As Integer ' Work area buffer
        Dim RPoly As Integer
        Dim DATAbuf() As Byte
        Dim Length As Integer
        Dim BitCounter As Integer
        Dim ActuralBytes As Integer
        Dim BitsInEachByte As Integer
        Dim TEMPvalue As Integer
        Dim ACCUMvalue  As Integer
        Dim FS As System.IO.FileStream = Nothing

        Try
            FS = New System.IO.FileStream(sFileName, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read, 8192)


            ' Starting from all ones here and inverting with Not at the end are the standard
            ' CRC-32 pre- and post-conditioning.
            ACCUMvalue = -1                     ' Init ACCUMulated result
            ReDim DATAbuf(4096)                 ' Init buffer where the disk input/output (I/O) will be placed
            Length = 4096
            ActuralBytes = FS.Read(DATAbuf, 0, Length)          ' Read buffer

            ReDim cSlice(256)
            RPoly = &HEDB88320                  ' Call the RPoly value
            ' construct CRC table
            Application.DoEvents()
            For BitsInEachByte = 0 To 255
                TEMPvalue = BitsInEachByte
                For BitCounter = 8 To 1 Step -1
                    If TEMPvalue And &H1 Then
                        ' Clearing bit 0, dividing by 2 and masking off the sign bit gives a
                        ' logical right shift by one on a signed Integer, since \ alone would keep
                        ' negative values negative.
                        TEMPvalue = ((TEMPvalue And &HFFFFFFFE) \ &H2) And &H7FFFFFFF
                        TEMPvalue = TEMPvalue Xor RPoly
                    Else
                        TEMPvalue = ((TEMPvalue And &HFFFFFFFE) \ &H2) And &H7FFFFFFF
                    End If
                Next
                cSlice(BitsInEachByte) = TEMPvalue
            Next

            Do While ActuralBytes > 0           ' Loop until finished
                Application.DoEvents()
                For BitsInEachByte = 0 To ActuralBytes - 1
                    TEMPvalue = (ACCUMvalue And &HFF) Xor DATAbuf(BitsInEachByte)
                    ' Same trick for eight bits: for -1, And &HFFFFFF00 gives -256, \ &H100 gives
                    ' -1, and masking leaves &HFFFFFF.
                    ACCUMvalue = ((ACCUMvalue And &HFFFFFF00) \ &H100) And &HFFFFFF  ' forces shift right
                    ACCUMvalue = ACCUMvalue Xor cSlice(TEMPvalue)
                Next
                ActuralBytes = FS.Read(DATAbuf, 0, Length)
            Loop
            FS.Close()
            ' Hex drops leading zeros, so the result can be shorter than eight characters.
            HEX_CRC32 = Hex(Not (ACCUMvalue))         ' Return CRC
        Catch ex As Exception
            If FS IsNot Nothing Then FS.Close()
            HEX_CRC32 = ""
        End Try

    End Function

End Class
