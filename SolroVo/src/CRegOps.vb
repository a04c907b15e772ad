Imports Microsoft.Win32

''' <summary>
''' Reads and writes the program's settings under HKEY_CURRENT_USER. A value that is absent reads
''' as -1 (Integer), "" (String) or Nothing (Byte array), so the callers can write their default.
''' </summary>
Public Class CRegOps

    Private Const cRegistryKeyString_Program As String = "Software\Polar\CITS GALROREN Pro"

    Private Function ReadValue(ByVal pstrKeyPath As String, ByVal pstrValueName As String) As Object
        Using regKey As RegistryKey = Registry.CurrentUser.OpenSubKey(pstrKeyPath)
            If regKey Is Nothing Then Return Nothing
            Return regKey.GetValue(pstrValueName)
        End Using
    End Function

    Public Function ReadRegistrySettingsValue_Integer(ByVal pstrKeyPath As String, ByVal pstrValueName As String) As Integer
        Dim objValue As Object = ReadValue(pstrKeyPath, pstrValueName)
        If objValue Is Nothing Then Return -1
        Return Convert.ToInt32(objValue)
    End Function

    Public Function ReadRegistrySettingsValue_String(ByVal pstrKeyPath As String, ByVal pstrValueName As String) As String
        Dim objValue As Object = ReadValue(pstrKeyPath, pstrValueName)
        If objValue Is Nothing Then Return ""
        Return objValue.ToString()
    End Function

    Public Function ReadRegistrySettingsValue_ByteArray(ByVal pstrKeyPath As String, ByVal pstrValueName As String) As Byte()
        Return TryCast(ReadValue(pstrKeyPath, pstrValueName), Byte())
    End Function

    ''' <summary>
    ''' A DWord is stored as Convert.ToInt32 of the value, so True is 1 (not -1) and an enum is its
    ''' number.
    ''' </summary>
    Public Sub WriteRegistrySettingsValue(ByVal pstrKeyPath As String, ByVal pstrValueName As String, ByVal pobjValue As Object, ByVal pValueKind As RegistryValueKind)
        If pValueKind = RegistryValueKind.DWord Then pobjValue = Convert.ToInt32(pobjValue)
        Using regKey As RegistryKey = Registry.CurrentUser.CreateSubKey(pstrKeyPath)
            regKey.SetValue(pstrValueName, pobjValue, pValueKind)
        End Using
    End Sub

    ''' <summary>
    ''' Gives the field IDs stored under the key, in the order they were written; an empty list when
    ''' the key is absent.
    ''' </summary>
    Public Function ReadRegistrySettings_Recursive_Values_From_Key(ByVal pstrKeyPath As String) As ArrayList
        Dim fieldIDs As New ArrayList
        Using regKey As RegistryKey = Registry.CurrentUser.OpenSubKey(pstrKeyPath)
            If regKey Is Nothing Then Return fieldIDs
            Dim intIndex As Integer = 0
            While regKey.GetValue(intIndex.ToString()) IsNot Nothing
                fieldIDs.Add(Convert.ToInt32(regKey.GetValue(intIndex.ToString())))
                intIndex += 1
            End While
        End Using
        Return fieldIDs
    End Function

    ''' <summary>
    ''' Replaces what the key holds with the field ID of each CCITS_DataFieldHeader, one value a
    ''' field named by its position.
    ''' </summary>
    Public Sub WriteRegistrySettings_Recursive_Values_To_Key(ByVal pstrKeyPath As String, ByVal pFields As ArrayList)
        Registry.CurrentUser.DeleteSubKeyTree(pstrKeyPath, False)
        Using regKey As RegistryKey = Registry.CurrentUser.CreateSubKey(pstrKeyPath)
            For intIndex As Integer = 0 To pFields.Count - 1
                regKey.SetValue(intIndex.ToString(), CType(pFields(intIndex), CITS_Proc.CCITS_DataFieldHeader).FieldID, RegistryValueKind.DWord)
            Next
        End Using
    End Sub

    Public Sub DeleteAllRegistryKeysAndValues()
        Registry.CurrentUser.DeleteSubKeyTree(cRegistryKeyString_Program, False)
    End Sub

End Class
