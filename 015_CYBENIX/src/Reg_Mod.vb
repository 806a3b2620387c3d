' Wraps the ANSI Win32 registry functions in advapi32 so callers can create and delete keys, and
' write or read string and DWORD values, under a predefined root. Each public function opens a
' handle, does one operation directly or through a private helper, closes the handle and returns
' the raw status code as regError. REGCLASS separately keeps grid layout settings in an in-memory
' DataSet of three Name/Value tables: column widths, column visibility flags and a row height. Its
' GET and SET methods copy these values to and from WidthArr and ItemsArr. CreateKey must run
' first, because it builds the columns and fixes the table order that the other methods reach by
' index.
Option Compare Text
Namespace CYBENIX
Module Reg_Mod
    'A. Declarations
    Private Const KEY_ALL_ACCESS As Long = &H3F
    Private Const REG_OPTION_NON_VOLATILE = 0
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
    ''' <summary>
    ''' Values are the Win32 predefined root handles and are passed straight through as the hKey
    ''' argument, so the root itself never needs an open call.
    ''' </summary>
    Public Enum regPredefinedKey
        HKEY_CLASSES_ROOT = &H80000000
        HKEY_CURRENT_USER = &H80000001
        HKEY_LOCAL_MACHINE = &H80000002
        HKEY_USERS = &H80000003
    End Enum

    'B. API calls
    Private Declare Function RegCloseKey Lib "advapi32.dll" (ByVal hKey As Long) As Long
    Private Declare Function RegCreateKeyEx Lib "advapi32.dll" Alias "RegCreateKeyExA" (ByVal hKey As Long, ByVal lpSubKey As String, ByVal Reserved As Integer, ByVal lpClass As String, ByVal dwOptions As Integer, ByVal samDesired As Integer, ByVal lpSecurityAttributes As Long, ByRef phkResult As Long, ByRef lpdwDisposition As Integer) As Integer
    Private Declare Function RegOpenKeyEx Lib "advapi32.dll" Alias "RegOpenKeyExA" (ByVal hKey As Long, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Long) As Integer
    Private Declare Function RegQueryValueExString Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Long, ByVal lpValueName As String, ByVal lpReserved As Long, ByRef lpType As Integer, ByVal lpData As String, ByRef lpcbData As Integer) As Integer
    Private Declare Function RegQueryValueExLong Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Long, ByVal lpValueName As String, ByVal lpReserved As Long, ByRef lpType As Integer, ByRef lpData As Integer, ByRef lpcbData As Integer) As Integer
    Private Declare Function RegQueryValueExNULL Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Long, ByVal lpValueName As String, ByVal lpReserved As Long, ByRef lpType As Integer, ByVal lpData As Long, ByRef lpcbData As Integer) As Integer
    Private Declare Function RegSetValueExString Lib "advapi32.dll" Alias "RegSetValueExA" (ByVal hKey As Long, ByVal lpValueName As String, ByVal Reserved As Long, ByVal dwType As Long, ByVal lpValue As String, ByVal cbData As Long) As Long
    Private Declare Function RegSetValueExLong Lib "advapi32.dll" Alias "RegSetValueExA" (ByVal hKey As Long, ByVal lpValueName As String, ByVal Reserved As Long, ByVal dwType As Long, ByRef lpValue As Long, ByVal cbData As Long) As Long
    Private Declare Function RegDeleteKey Lib "advapi32.dll" Alias "RegDeleteKeyA" (ByVal hKey As Long, ByVal lpSubKey As String) As Long
    Private Declare Function RegDeleteValue Lib "advapi32.dll" Alias "RegDeleteValueA" (ByVal hKey As Long, ByVal lpValueName As String) As Long

    'C. Functions to access to Window Registry
    Public Function DeleteKey(ByVal Location As regPredefinedKey, ByVal KeyName As String) As regError
        ' Deletes the subkey directly under the root with no open or close step; the API status
        ' number becomes the regError result, where 0 means success.
        DeleteKey = RegDeleteKey(Location, KeyName)
    End Function
    Public Function DeleteValue(ByVal Location As regPredefinedKey, ByVal KeyName As String, ByVal ValueName As String) As regError
        Dim hKey As Long, lResult As Long
        ' A handle exists only when the open returns 0, so the delete and the close both sit
        ' inside that branch.
        lResult = RegOpenKeyEx(Location, KeyName, REG_OPTION_NON_VOLATILE, KEY_ALL_ACCESS, hKey)
        If lResult = 0 Then
            lResult = RegDeleteValue(hKey, ValueName)
            RegCloseKey(hKey)
        End If
        DeleteValue = lResult
    End Function
    Public Function CreateNewKey(ByVal Location As regPredefinedKey, ByVal NewKeyName As String) As regError
        Dim hKey As Long
        Dim lResult As Long
        'RegCreateKeyEx() opens the named key, or creates it if it does not exist
        lResult = RegCreateKeyEx(Location, NewKeyName, 0, _
            vbNullString, REG_OPTION_NON_VOLATILE, KEY_ALL_ACCESS, 0, hKey, lResult)
        ' The handle is needed only to make the key exist, so it is released at once; values are
        ' written later by SetKeyValue, which reopens the key.
        If lResult = 0 Then RegCloseKey(hKey)
        CreateNewKey = lResult
    End Function
    Public Function SetKeyValue(ByVal Location As regPredefinedKey, ByVal KeyName As String, ByVal ValueName As String, ByVal ValueSetting As Object, ByVal ValueType As regValueType) As regError
        Dim hKey As Long
        Dim lResult As Long
        ' The key must already exist, because SetKeyValue never creates it; for a missing key the
        ' open's failure code is returned unchanged, so new keys need CreateNewKey first.
        lResult = RegOpenKeyEx(Location, KeyName, 0, KEY_ALL_ACCESS, hKey)
        If lResult = 0 Then
            lResult = SetValueEx(hKey, ValueName, ValueType, ValueSetting)
            RegCloseKey(hKey)
        End If
        SetKeyValue = lResult
    End Function
    ''' <summary>
    ''' Only the value text is returned; a failed open or read leaves vData as Nothing, and
    ''' cleanProperty passes that through as Nothing.
    ''' </summary>
    Public Function QueryValue(ByVal Location As regPredefinedKey, ByVal KeyName As String, ByVal ValueName As String) As String
        Dim hKey As Long
        Dim lResult As Long
        Dim vData As Object
        lResult = RegOpenKeyEx(Location, KeyName, 0, KEY_ALL_ACCESS, hKey)
        lResult = QueryValueEx(hKey, ValueName, vData)
        QueryValue = cleanProperty(vData)
        RegCloseKey(hKey)
    End Function
    ''' <summary>
    ''' XORs each character code with EncryptKey, so running the result through again with the same
    ''' key restores the text: 'A' (65) with key 3 gives 66 ('B'), and 'B' with key 3 gives 'A'
    ''' again. An empty Text returns Nothing, because the loop never assigns.
    ''' </summary>
    Public Function LightWeightEncrypt(ByVal Text As String, ByVal EncryptKey As Integer) As String
        Dim EncryptChar As String
        For i As Integer = 1 To Len(Text)
            EncryptChar = EncryptChar & Chr(Asc(Mid(Text, i, 1)) Xor EncryptKey)
        Next i
        LightWeightEncrypt = EncryptChar
    End Function
    'D. API Codes
    Private Function SetValueEx(ByVal hKey As Long, ByVal ValueName As String, ByVal lType As Long, ByVal vValue As Object) As Long
        'set the value of a key
        Dim lValue As Long
        Dim sValue As String
        ' Dispatches on the registry type code: 1 is REG_SZ and 4 is REG_DWORD, the two members of
        ' regValueType; any other type writes nothing.
        Select Case lType
        Case 1
            sValue = vValue
            ' The byte count is the length plus one, so the terminating null of the marshalled
            ' ANSI string is stored too; "abc" is written as 4 bytes.
            SetValueEx = RegSetValueExString(hKey, ValueName, 0, lType, sValue, Len(sValue) + 1)
        Case 4
            lValue = vValue
            ' A DWORD is 4 bytes and is passed by reference, so the API reads the number from
            ' memory.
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
        ' The first pass sends a null data pointer, so the API reports only the value's type and
        ' its size in bytes; that size sets the buffer for the second pass.
        lResult = RegQueryValueExNULL(lhKey, szValueName, 0&, lValueType, 0&, lBuffer)
        If lResult <> 0 Then
            ' Any nonzero status, such as a missing value, raises run-time error 5 and jumps to
            ' the handler, so that status is returned and vValue is left untouched.
            Error 5
        End If
        Select Case lValueType
        Case 1 ' String registry key data type
            ' The buffer is filled with spaces up to the reported size so the API has room to
            ' write; for "abc" the size is 4, counting the null.
            sBuffer = Space(CInt(lBuffer))
            lResult = RegQueryValueExString(lhKey, szValueName, 0&, lValueType, sBuffer, lBuffer)
            If lResult = 0 Then
                ' Keeps lBuffer characters, which still include the trailing null; cleanProperty
                ' removes it afterwards.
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
            ' -1 marks a value whose type is neither string nor DWORD, and vValue stays unset.
            lResult = -1
        End Select
QueryValueExExit:
        QueryValueEx = lResult
        Exit Function
QueryValueExError:
        ' Resume clears the error state before returning, so the caller sees only the status code.
        Resume QueryValueExExit
    End Function
    Private Function cleanProperty(ByVal Property1 As String) As String
        'Left(Property1, Len(Property1) - 1) is to remove the Chr(0) hidden at the end of the string considered as a Null
        If Property1 = "" Then
            cleanProperty = Nothing
        Else
            ' Drops the last character, which is the null kept by QueryValueEx, so "abc" plus its
            ' null becomes "abc". An empty or Nothing input returns Nothing, because Nothing
            ' compares equal to an empty string.
            cleanProperty = Left(Property1, Len(Property1) - 1)
        End If
    End Function
End Module

Public Class REGCLASS
    Public OrionKey As Microsoft.Win32.RegistryKey
    ''' <summary>
    ''' Holds the three settings tables by position: CreateKey adds them as Rows (0), Items (1) and
    ''' RowHeight (2), and later methods use those indexes.
    ''' </summary>
    Public X As New DataSet("SettingsDs")
    Private ItemsDT As New DataTable("Items")
    Private RowHeightDT As New DataTable("RowHeight")
    Private RowsDT As New DataTable("Rows")
    Public ORK As Microsoft.Win32.RegistryKey
    ''' <summary>
    ''' Builds the Name/Value columns and the table order, then fills 19 width rows named H0 to H18
    ''' and one ROW_HEIGHT row of 15. Call it once per instance, because a second call adds an
    ''' existing column name again and the DataTable rejects it with an exception.
    ''' </summary>
    Public Function CreateKey() As Boolean
        ItemsDT.Columns.Add("Name")
        ItemsDT.Columns.Add("Value")
        RowHeightDT.Columns.Add("Name")
        RowHeightDT.Columns.Add("Value")
        RowsDT.Columns.Add("Name")
        RowsDT.Columns.Add("Value")
        X.Tables.Add(RowsDT)
        X.Tables.Add(ItemsDT)
        X.Tables.Add(RowHeightDT)
        ' Each row is added before it is indexed, so row i always exists when its name and width
        ' are set.
        For i As Integer = 0 To 18
            RowsDT.Rows.Add()
            RowsDT.Rows(i)(0) = "H" & i
        Next
        RowsDT.Rows(0)(1) = 60 'Close 'Bid 'Ask - Offer 'Trades
        RowsDT.Rows(1)(1) = 60 'H
        RowsDT.Rows(2)(1) = 15 'L
        RowsDT.Rows(3)(1) = 130   'Instrument Name
        RowsDT.Rows(4)(1) = 50   'Bid Volume
        RowsDT.Rows(5)(1) = 50   'Bid
        RowsDT.Rows(6)(1) = 50   'Ask
        RowsDT.Rows(7)(1) = 50   'Ask Volume
        RowsDT.Rows(8)(1) = 50   'Trades
        RowsDT.Rows(9)(1) = 50   '% Change
        RowsDT.Rows(10)(1) = 50   'Mass Volume
        RowsDT.Rows(11)(1) = 50   'Value Change
        RowsDT.Rows(12)(1) = 50  'Mass Value
        RowsDT.Rows(13)(1) = 50  'WAP
        RowsDT.Rows(14)(1) = 50 'Day Buy Position
        RowsDT.Rows(15)(1) = 50 'Day Sell Position
        RowsDT.Rows(16)(1) = 50 'Float
        RowsDT.Rows(17)(1) = 50 'Total
        RowsDT.Rows(18)(1) = 50 'Total
        RowHeightDT.Rows.Add()
        RowHeightDT.Rows(0)(0) = "ROW_HEIGHT"
        RowHeightDT.Rows(0)(1) = 15
        Return True
    End Function
    ''' <summary>
    ''' Returns True when SysSet.xml is in the current working directory, which can differ from the
    ''' program's folder. If the check throws, the message is shown and the function returns False
    ''' by default.
    ''' </summary>
    Public Function FIRST_TIME() As Boolean
        Try
            If System.IO.File.Exists(Environment.CurrentDirectory & "\SysSet.xml") = True Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    Public Sub GETWIDTHS()
        For i As Integer = 0 To 18
            ' Reads widths from table 0 by index, so it needs the 19 rows that CreateKey adds;
            ' with fewer rows the indexer throws an uncaught IndexOutOfRangeException.
            WidthArr(i) = X.Tables.Item(0).Rows(i)(1)
        Next
    End Sub
    Public Sub SETWIDTHS()
        For i As Integer = 0 To 18
            X.Tables.Item(0).Rows(i)(1) = WidthArr(i)
        Next
    End Sub
    ''' <summary>
    ''' Adds 19 visibility rows, Column0 to Column18, all set to "T". It relies on CreateKey having
    ''' added ItemsDT's columns; any exception is shown and reported as False.
    ''' </summary>
    Public Function CreateListKeys() As Boolean
        Try
            For i As Integer = 0 To 18
                ItemsDT.Rows.Add()
                ItemsDT.Rows(i)(0) = "Column" & i
                ItemsDT.Rows(i)(1) = "T"
            Next
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function
    Public Sub GETITEMS()
        For i As Integer = 0 To 18
            ' Table 1 is ItemsDT, so ItemsArr receives the "T" or "F" flag for each column.
            ItemsArr(i) = X.Tables.Item(1).Rows(i)(1)
        Next
    End Sub
    Public Sub SETITEMS()
        Try
            For i As Integer = 0 To 18
                X.Tables.Item(1).Rows(i)(1) = ItemsArr(i)
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Public Sub SETROWHEIGHT(ByVal RH As Double)
        ' The name cell is rewritten along with the value so the single row stays labelled
        ' ROW_HEIGHT.
        X.Tables.Item(2).Rows(0)(0) = "ROW_HEIGHT"
        X.Tables.Item(2).Rows(0)(1) = RH
    End Sub
    Public Function GETROWHEIGHT() As String
        Try
            ' The stored cell is converted to String on return, so a height of 15 comes back as
            ' "15"; on failure the message is shown and Nothing is returned.
            Return X.Tables.Item(2).Rows(0)(1)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    Public Function SetVisibleTrue(ByVal No As Integer) As Double
        ' Scans every row but changes only row No, so a No outside 0 to Count-1 leaves every flag
        ' unchanged.
        For i As Integer = 0 To ItemsDT.Rows.Count - 1
            If No = i Then
                ItemsDT.Rows(i)(1) = "T"
            End If
        Next
    End Function
    ''' <summary>
    ''' Does the same as SetVisibleTrue but writes "F" into row No.
    ''' </summary>
    Public Function SetVisibleFalse(ByVal No As Integer) As Double
        For i As Integer = 0 To ItemsDT.Rows.Count - 1
            If No = i Then
                ItemsDT.Rows(i)(1) = "F"
            End If
        Next
    End Function
End Class
End Namespace
