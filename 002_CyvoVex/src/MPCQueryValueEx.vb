' Reads a CR/LF-separated list of "code title" lines from a per-user registry value and turns it
' into a code-to-title lookup. REGQUERY opens the key, fetches the string through
' RegQueryValueAsString, and passes it to gettitles, which fills two parallel arrays and sets
' numberoftasknames. gettasktitle searches those arrays, so REGQUERY or gettitles must run before
' any lookup.
Imports System
Imports VB = Microsoft.VisualBasic
Module MPCQueryValueEx
    Public numberoftasknames As Integer
    Private Const HKEY_CURRENT_USER As Integer = &H80000001
    Private Const REG_SZ As Integer = 1
    Private Const ERROR_MORE_DATA = 234
    Private Const ERROR_SUCCESS = 0
    Private Const KEY_QUERY_VALUE As Integer = 1
    Private Const KEY_ENUMERATE_SUB_KEYS As Integer = 8
    Private Const KEY_NOTIFY As Integer = 16
    Private Const STANDARD_RIGHTS_READ As Integer = 131072
    Private Const SYNCHRONIZE As Integer = 1048576
    ''' <summary>
    ''' The ORed flags give 131097; the And Not clears a bit that none of them set, so the value
    ''' stays 131097.
    ''' </summary>
    Private Const KEY_READ As Integer = (STANDARD_RIGHTS_READ Or KEY_QUERY_VALUE Or KEY_ENUMERATE_SUB_KEYS Or KEY_NOTIFY) And (Not SYNCHRONIZE)
    Private Declare Function RegOpenKeyEx Lib "advapi32.dll" Alias "RegOpenKeyExA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer
    Private Declare Function RegQueryValueEx Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByVal lpData As String, ByRef lpcbData As Integer) As Integer
    Private Declare Function RegCloseKey Lib "advapi32.dll" (ByVal hKey As Integer) As Integer
    Private tasknamelist(300) As String
    Private tasknamecodelist(300) As String

    Sub REGQUERY()
        Dim phkResult As Integer
        Dim lpSubKey As String
        Dim lpValueName As String
        Dim tasklist As String
        lpSubKey = "Software\VB and VBA Program Settings\milestones\Cyvovex\"
        lpValueName = "DynamicCodeNames"

        ' When the key can't be opened the list is empty, and gettitles still runs.
        If RegOpenKeyEx(HKEY_CURRENT_USER, lpSubKey, 0, KEY_READ, phkResult) <> ERROR_SUCCESS Then
            tasklist = ""
        Else
            tasklist = RegQueryValueAsString(phkResult, lpValueName)
            RegCloseKey(phkResult)
        End If
        gettitles(tasklist)
    End Sub
    Sub gettitles(ByRef svalue As String)
        Dim i As Integer
        Dim namepairlist As String
        Dim namepairs() As String
        Dim tasknames() As String
        namepairlist = Chr$(13) & Chr$(10)
        namepairs = Split(svalue, namepairlist)
        i = UBound(namepairs)
        ' This is the highest index, not a count: "A1 Alpha" & vbCrLf & "B2 Beta" stores 1, and an
        ' empty string still splits into one blank line and stores 0.
        numberoftasknames = i
        For loopc = 0 To i
            ' The limit of 2 keeps later spaces in the title, so "A1 Alpha task" gives code "A1"
            ' and title "Alpha task". A line with no space gets a blank code and title.
            tasknames = Split(namepairs(loopc), " ", 2)
            If UBound(tasknames) < 1 Then
                tasknamecodelist(loopc) = ""
                tasknamelist(loopc) = ""
            Else
                tasknamecodelist(loopc) = tasknames(0)
                tasknamelist(loopc) = tasknames(1)
            End If

        Next
    End Sub
    Function RegQueryValueAsString(ByVal Subkey As Integer, ByVal ValueName As String) As String
        Dim buffer As String
        Dim length As Long

        Dim lResult As Integer
        buffer = ""
        length = 0
        ' The first call passes an empty buffer and zero length to learn the size. ERROR_MORE_DATA
        ' leaves the needed byte count in length for the second call. Any other result returns "".
        lResult = RegQueryValueEx(Subkey, ValueName, 0, 0, buffer, length)
        If (lResult = ERROR_MORE_DATA) Then
            buffer = Space(length)
            RegQueryValueEx(Subkey, ValueName, 0, 0, buffer, length)
        End If

        RegQueryValueAsString = buffer
    End Function

    Function gettasktitle(ByRef types As String) As String
        Dim titleofdetail As String
        Dim loopc As Integer
        titleofdetail = ""
        ' The comparison ignores case, the first match wins, and "" means no code matched.
        For loopc = 0 To numberoftasknames
            If LCase(types) = LCase(tasknamecodelist(loopc)) Then
                titleofdetail = tasknamelist(loopc)
                Exit For
            End If
        Next loopc
        gettasktitle = titleofdetail
    End Function
End Module
