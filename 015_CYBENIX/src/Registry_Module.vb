Namespace CYBENIX
''' <summary>
''' Thin wrappers over the advapi32 registry calls. Each public routine except QueryValue returns
''' the raw Win32 status, where 0 means success.
''' </summary>
Module Registry_Module
    'A. Declarations
    '8------------------
    Private Const KEY_ALL_ACCESS As Long = &H3F
    Private Const REG_OPTION_NON_VOLATILE = 0
    ''' <summary>
    ''' The numbers 1 and 4 are the registry type codes for REG_SZ and REG_DWORD. SetValueEx and
    ''' QueryValueEx test these literals directly, so the values must not change.
    ''' </summary>
    Public Enum regValueType
        REG_SZ = 1
        REG_DWORD = 4
    End Enum
    Public Enum regError
        ERROR_NONE = 0
        ERROR_BADDB = 1
        ERROR_BADKEY = 2
        ERROR_CANTOPEN = 3
        ERROR_CANTREAD = 4
        ERROR_CANTWRITE = 5
        ERROR_OUTOFMEMORY = 6
        ERROR_INVALID_PARAMETER = 7
        ERROR_ACCESS_DENIED = 5
        ERROR_INVALID_PARAMETERS = 87
        ERROR_NO_MORE_ITEMS = 259
    End Enum
    Public Enum regPredefinedKey
        HKEY_CLASSES_ROOT = &H80000000
        HKEY_CURRENT_USER = &H80000001
        HKEY_LOCAL_MACHINE = &H80000002
        HKEY_USERS = &H80000003
    End Enum

    'B. API calls
    '10------------------
    Private Declare Function RegCloseKey Lib "advapi32.dll" (ByVal hKey As Long) As Long
    Private Declare Function RegCreateKeyEx Lib "advapi32.dll" Alias "RegCreateKeyExA" (ByVal hKey As Long, ByVal lpSubKey As String, ByVal Reserved As Long, ByVal lpClass As String, ByVal dwOptions As Long, ByVal samDesired As Long, ByVal lpSecurityAttributes As Long, ByRef phkResult As Long, ByVal lpdwDisposition As Long) As Long
    Private Declare Function RegOpenKeyEx Lib "advapi32.dll" Alias "RegOpenKeyExA" (ByVal hKey As Long, ByVal lpSubKey As String, ByVal ulOptions As Long, ByVal samDesired As Long, ByRef phkResult As Long) As Long
    ''' <summary>
    ''' These three declarations all alias RegQueryValueExA and differ only in lpData. That lets the
    ''' same call take a string buffer, a number, or no buffer at all.
    ''' </summary>
    Private Declare Function RegQueryValueExString Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Long, ByVal lpValueName As String, ByVal lpReserved As Long, ByRef lpType As Long, ByVal lpData As String, ByRef lpcbData As Long) As Long
    Private Declare Function RegQueryValueExLong Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Long, ByVal lpValueName As String, ByVal lpReserved As Long, ByRef lpType As Long, ByRef lpData As Long, ByRef lpcbData As Long) As Long
    Private Declare Function RegQueryValueExNULL Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Long, ByVal lpValueName As String, ByVal lpReserved As Long, ByRef lpType As Long, ByVal lpData As Long, ByRef lpcbData As Long) As Long
    Private Declare Function RegSetValueExString Lib "advapi32.dll" Alias "RegSetValueExA" (ByVal hKey As Long, ByVal lpValueName As String, ByVal Reserved As Long, ByVal dwType As Long, ByVal lpValue As String, ByVal cbData As Long) As Long
    Private Declare Function RegSetValueExLong Lib "advapi32.dll" Alias "RegSetValueExA" (ByVal hKey As Long, ByVal lpValueName As String, ByVal Reserved As Long, ByVal dwType As Long, ByRef lpValue As Long, ByVal cbData As Long) As Long
    Private Declare Function RegDeleteKey Lib "advapi32.dll" Alias "RegDeleteKeyA" (ByVal hKey As Long, ByVal lpSubKey As String) As Long
    Private Declare Function RegDeleteValue Lib "advapi32.dll" Alias "RegDeleteValueA" (ByVal hKey As Long, ByVal lpValueName As String) As Long

    'C. Functions to access to Window Registry
    '64------------------
    Public Function DeleteKey(ByVal Location As regPredefinedKey, ByVal KeyName As String) As regError
        ' No handle is opened here, so there is nothing to close, and the status goes straight
        ' back to the caller.
        DeleteKey = RegDeleteKey(Location, KeyName)
    End Function
    Public Function DeleteValue(ByVal Location As regPredefinedKey, ByVal KeyName As String, ByVal ValueName As String) As regError
        Dim hKey As Long, lResult As Long
        'No matter what the requested access rights are, the ones that are approved are based on the user's privileges and the level of access granted to the key's ACL
        lResult = RegOpenKeyEx(Location, KeyName, REG_OPTION_NON_VOLATILE, KEY_ALL_ACCESS, hKey)
        ' The key is closed only when the open succeeded. On failure the open status is returned
        ' and no delete is attempted.
        If lResult = 0 Then
            lResult = RegDeleteValue(hKey, ValueName)
            RegCloseKey(hKey)
        End If
        DeleteValue = lResult
    End Function
    Public Function CreateNewKey(ByVal Location As regPredefinedKey, ByVal NewKeyName As String) As regError
        Dim hKey As Long
        Dim lResult As Long
        'RegCreateKeyEx() opens the named key.  If it does not exist it creates a new one.
        'If it already exist, the function opens it, It will not overwrite or delete existing key that is why it is called Create Or Open Key!
        'So to this function, either create a new key or open an existing key, but will never delete any existing key
        lResult = RegCreateKeyEx(Location, NewKeyName, 0, _
            vbNullString, REG_OPTION_NON_VOLATILE, KEY_ALL_ACCESS, 0, hKey, lResult)
        ' The key is closed straight away, so this only makes sure the key exists and leaves no
        ' handle open.
        If lResult = 0 Then RegCloseKey(hKey)
        CreateNewKey = lResult
    End Function
    Public Function SetKeyValue(ByVal Location As regPredefinedKey, ByVal KeyName As String, ByVal ValueName As String, ByVal ValueSetting As Object, ByVal ValueType As regValueType) As regError
        Dim hKey As Long
        Dim lResult As Long
        ' This opens the key but never creates it. Call CreateNewKey first for a new key, or the
        ' open status comes back and nothing is written.
        lResult = RegOpenKeyEx(Location, KeyName, 0, KEY_ALL_ACCESS, hKey)
        If lResult = 0 Then
            lResult = SetValueEx(hKey, ValueName, ValueType, ValueSetting)
            RegCloseKey(hKey)
        End If
        SetKeyValue = lResult
    End Function
    Public Function QueryValue(ByVal Location As regPredefinedKey, ByVal KeyName As String, ByVal ValueName As String) As String
        Dim hKey As Long
        Dim lResult As Long
        Dim vData As Object
        ' Neither status code is passed back. Callers get only the string from cleanProperty,
        ' which is Nothing when the data is empty.
        lResult = RegOpenKeyEx(Location, KeyName, 0, KEY_ALL_ACCESS, hKey)
        lResult = QueryValueEx(hKey, ValueName, vData)
        QueryValue = cleanProperty(vData)
        RegCloseKey(hKey)
    End Function
    ''' <summary>
    ''' XOR is its own inverse, so calling this again with the same key restores the text. For
    ''' example, "A" (65) with key 1 gives "@" (64), and "@" with key 1 gives "A" again.
    ''' </summary>
    Public Function LightWeightEncrypt(ByVal Text As String, ByVal EncryptKey As Integer) As String
        Dim EncryptChar As String
        ' Empty Text skips the loop, so the result is Nothing rather than "".
        For i As Integer = 1 To Len(Text)
            EncryptChar = EncryptChar & Chr(Asc(Mid(Text, i, 1)) Xor EncryptKey)
        Next i
        LightWeightEncrypt = EncryptChar
    End Function
    'D. API Codes
    '103------------------
    Private Function SetValueEx(ByVal hKey As Long, ByVal ValueName As String, ByVal lType As Long, ByVal vValue As Object) As Long
        'set the value of a key
        Dim lValue As Long
        Dim sValue As String
        ' Only types 1 and 4 reach the API. Any other lType writes nothing and the function
        ' returns 0.
        Select Case lType
        Case 1
            sValue = vValue
            SetValueEx = RegSetValueExString(hKey, ValueName, 0, lType, sValue, Len(sValue) + 1)
        Case 4
            lValue = vValue
            ' A DWORD is always 4 bytes, which is why the size is fixed here.
            SetValueEx = RegSetValueExLong(hKey, ValueName, 0, lType, lValue, 4)
        End Select
    End Function
    Private Function QueryValueEx(ByVal lhKey As Long, ByVal szValueName As String, ByRef vValue As Object) As Long
        'Query value of key
        On Error GoTo QueryValueExError
        ' Determine the size and type of data to be read
        Dim lResult As Long
        Dim lValueType As Long
        Dim lBuffer As Long
        Dim sBuffer As String
        ' This first call passes no data buffer, so it only reports the value's type and byte
        ' size. Any nonzero status jumps through Error 5 to the exit label, keeping that status as
        ' the result.
        lResult = RegQueryValueExNULL(lhKey, szValueName, 0&, lValueType, 0&, lBuffer)
        If lResult <> 0 Then
            Error 5
        End If
        Select Case lValueType
        Case 1 ' String registry key data type
            sBuffer = Space(CInt(lBuffer))
            lResult = RegQueryValueExString(lhKey, szValueName, 0&, lValueType, sBuffer, lBuffer)
            If lResult = 0 Then
                ' lBuffer is the size the API reported, and for strings it includes the
                ' terminating Chr(0). cleanProperty strips that Chr(0) afterwards.
                vValue = Left(sBuffer, CInt(lBuffer))
            Else
                vValue = Nothing
            End If
        Case 4 ' Number
            Dim tempValue As Long
            lResult = RegQueryValueExLong(lhKey, szValueName, 0&, lValueType, tempValue, lBuffer)
            If lResult = 0 Then
                vValue = tempValue
            End If
        Case Else
            ' Value types other than string and number are reported as -1.
            lResult = -1
        End Select
QueryValueExExit:
        QueryValueEx = lResult
        Exit Function
' Errors are swallowed and the current lResult is returned, so this function does not raise to its
' caller.
QueryValueExError:
        Resume QueryValueExExit
    End Function
    Private Function cleanProperty(ByVal Property1 As String) As String
        'Left(Property1, Len(Property1) - 1) is to remove the Chr(0) hidden at the end of the string considered as a Null
        If String.IsNullOrEmpty(Property1) Then
            cleanProperty = Nothing
        Else
            cleanProperty = Left(Property1, Len(Property1) - 1)
        End If
    End Function
End Module
End Namespace
