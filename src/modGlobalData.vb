Module modGlobalData
    ''' <summary>
    ''' The two halves form one 64-bit count of 100-nanosecond intervals since 1601, computed as
    ''' high * 2^32 + low with low read as unsigned.
    ''' </summary>
    Public Structure FILETIME
        Dim dwLowDateTime As Int32
        Dim dwHighDateTime As Int32
    End Structure
    ''' <summary>
    ''' Sequential layout with Ansi charset matches the FindFirstFileA and FindNextFileA entry
    ''' points, so each Char in the name arrays marshals as one byte; the field order and sizes must
    ''' stay exactly as the native struct.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential, CharSet:=Runtime.InteropServices.CharSet.Ansi)> _
    Structure WIN32_FIND_DATA
        Dim dwFileAttributes As System.Int32
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.Struct)> _
        Dim ftCreationTime As FILETIME
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.Struct)> _
        Dim ftLastAccessTime As FILETIME
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.Struct)> _
        Dim ftLastWriteTime As FILETIME
        ''' <summary>
        ''' Full size is nFileSizeHigh * 2^32 + nFileSizeLow, e.g. high 1 and low 0 give 4294967296
        ''' bytes; treat the low part as unsigned first, since Int32 shows values of 2^31 and above
        ''' as negative.
        ''' </summary>
        Dim nFileSizeHigh As System.Int32
        Dim nFileSizeLow As System.Int32
        Dim dwReserved0 As System.Int32
        Dim dwReserved1 As System.Int32
        ''' <summary>
        ''' SizeConst fixes the buffer at MAX_PATH chars so the marshalled struct has the native
        ''' size; a found name is null-terminated inside it, so trim at the first null before use.
        ''' </summary>
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=MAX_PATH), _
        VBFixedString(MAX_PATH)> _
        Dim cFileName() As Char
        ''' <summary>
        ''' Holds the short 8.3 form of the name; the native layout needs exactly 14 chars here.
        ''' </summary>
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=14), _
        VBFixedString(14)> _
        Dim cAlternate() As Char
    End Structure
    Declare Function SetThreadPriority Lib "kernel32" Alias "SetThreadPriority" (ByVal hThread As Int32, ByVal nPriority As Int32) As Int32
    Declare Function SetPriorityClass Lib "kernel32" Alias "SetPriorityClass" (ByVal hProcess As Int32, ByVal dwPriorityClass As Int32) As Int32
    Declare Function GetThreadPriority Lib "kernel32" Alias "GetThreadPriority" (ByVal hThread As Int32) As Int32
    Declare Function GetPriorityClass Lib "kernel32" Alias "GetPriorityClass" (ByVal hProcess As Int32) As Int32
    ''' <summary>
    ''' Returns a pseudo-handle that is valid only in the calling thread and is not closed.
    ''' </summary>
    Declare Function GetCurrentThread Lib "kernel32" Alias "GetCurrentThread" () As Int32
    Declare Function GetCurrentProcess Lib "kernel32" Alias "GetCurrentProcess" () As Int32
    ''' <summary>
    ''' Thread priorities are offsets from the process class base; -15 and 15 are special values
    ''' that pin the thread to the lowest or highest level of its class.
    ''' </summary>
    Public Const THREAD_BASE_PRIORITY_IDLE As Int16 = -15
    Public Const THREAD_BASE_PRIORITY_LOWRT As Int16 = 15
    Public Const THREAD_BASE_PRIORITY_MIN As Int16 = -2
    Public Const THREAD_BASE_PRIORITY_MAX As Int16 = 2
    Public Const THREAD_PRIORITY_LOWEST As Int16 = -2
    Public Const THREAD_PRIORITY_HIGHEST As Int16 = 2
    Public Const THREAD_PRIORITY_BELOW_NORMAL As Int32 = -1
    Public Const THREAD_PRIORITY_ABOVE_NORMAL As Int16 = 1
    Public Const THREAD_PRIORITY_IDLE As Int16 = -15
    Public Const THREAD_PRIORITY_NORMAL As Int16 = 0
    Public Const THREAD_PRIORITY_TIME_CRITICAL As Int16 = 15
    Public Const HIGH_PRIORITY_CLASS As Int16 = &H80
    Public Const IDLE_PRIORITY_CLASS As Int16 = &H40
    Public Const NORMAL_PRIORITY_CLASS As Int16 = &H20
    Public Const REALTIME_PRIORITY_CLASS As Int16 = &H100
    Public Const FILE_ATTRIBUTE_DIRECTORY As Int32 = &H10
    ''' <summary>
    ''' Used as SizeConst above, so changing it changes the marshalled struct size and breaks the
    ''' find calls.
    ''' </summary>
    Public Const MAX_PATH As Int32 = 260


    ''' <summary>
    ''' VB bounds are inclusive, so each array has 4 rows of 1001 entries, indices 0 to 1000; the
    ''' count is fixed and does not grow.
    ''' </summary>
    Public arrGLObChecksums(3, 1000) As String
    Public arrGLObChecksumsRead(3, 1000) As String
    Public strGLObTxtPathesCompare, strGLObFilterCompare, strGLObChkCRCcompare As String
    Public strGLObtxtEmailAddrCompare, strGLObtxtEmailSubjectCompare As String
    ''' <summary>
    ''' As a Const, a change takes effect only after a rebuild.
    ''' </summary>
    Public Const conGLObMakeReleaseVersion As Boolean = False
    Public bGLObLicenseExpired As Boolean

    ' Available THREAD_PRIORITY_XXX values
    '         THREAD_PRIORITY_TIME_CRITICAL    'Extreme priority
    '         THREAD_PRIORITY_HIGHEST    'Highest thread priority above normal
    '         THREAD_PRIORITY_ABOVE_NORMAL    'Above-normal priority
    '         THREAD_PRIORITY_NORMAL    'Normal thread priority
    '         THREAD_PRIORITY_BELOW_NORMAL    'Below-normal priority 
    '         THREAD_PRIORITY_LOWEST    'Lowest thread priority below normal
    '         THREAD_PRIORITY_IDLE    'Lowest thread priority possible

    'Available PRIORITY_CLASS_XXX values
    '           NORMAL_PRIORITY_CLASS    'Indicates a normal process with no specific scheduling needs
    '           IDLE_PRIORITY_CLASS    'Specifies a process whose threads run only when the system is idle. 
    '           HIGH_PRIORITY_CLASS    'Specifies a high-priority process that performs time-critical tasks that should be executed immediately. 
    '           REALTIME_PRIORITY_CLASS    'Specifies a real-time process with the highest possible priority.

    '         hFindFile – Specifies the search handle. This handle must have been previously opened by the FindFirstFile function.
    '         Return value – If the function succeeds, the return value is nonzero. If the function fails, the return value is zero.
    '                        To get extended error information, call Marshal.GetLastWin32Error.

    'Syntax
    'C++
    'BOOL WINAPI FindClose(__in  HANDLE hFindFile);
    Declare Function FindClose Lib "kernel32" Alias "FindClose" (ByVal hFindFile As Int32) As Int32
    '  lpFileName – An directory and/or file name, which can include wildcard characters, for example, and asterisk (*) or a question mark (?).
    '              This parameter should not be NULL, an invalid string (for example, an empty string)o.
    '  lpFindFileData – Pointer to the WIN32_FIND_DATA structure that receives information about a found file or directory. 

    'Return value
    '         - If the function succeeds, the return value is a search handle used in a subsequent call to FindNextFile or FindClose. 
    '         - If the function fails, the return value is INVALID_HANDLE_VALUE and the contents of lpFindFileData are indeterminate. To get extended error information, 
    '           call GetLastError.
    'Syntax
    'C++
    'HANDLE WINAPI FindFirstFileA(__in   LPCSTR lpFileName,__out  LPWIN32_FIND_DATA lpFindFileData);
    Declare Function FindFirstFile Lib "kernel32" Alias "FindFirstFileA" (ByVal lpFileName As String, ByRef lpFindFileData As WIN32_FIND_DATA) As Int32


    '  hFindFile – The search handle returned by a previous call to the FindFirstFile or FindFirstFileEx function.
    '  lpFindFileData – Pointer to the WIN32_FIND_DATA structure that receives information about the found file or subdirectory.
    '                   The structure can be used in subsequent calls to FindNextFile to indicate from which file to continue the search. 

    'Return value 
    '         - If the function succeeds, the return value is nonzero and the lpFindFileData parameter contains information about the next file or directory found. 
    '         - If the function fails, the return value is zero and the contents of lpFindFileData are indeterminate. 
    '           To get extended error information, use the GetLastError function. 
    '           If no matching files can be found, the GetLastError function returns the ERROR_NO_MORE_FILES error code. 

    'Syntax
    'C++
    'BOOL WINAPI FindNextFile( __in   HANDLE hFindFile,__out  LPWIN32_FIND_DATA lpFindFileData);
    Declare Function FindNextFile Lib "kernel32" Alias "FindNextFileA" (ByVal hFindFile As Int32, ByRef lpFindFileData As WIN32_FIND_DATA) As Int32
End Module
