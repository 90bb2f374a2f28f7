' Reads and writes per-user settings as named values under one fixed key in the current user's
' registry hive. Booleans are stored as DWORD 0 or 1, integers as DWORD and strings as REG_SZ.
' Each call opens the key, creating it if absent, and disposes it before returning, so no state is
' kept between calls. The getters write the default back whenever a value is missing or cannot be
' read, so the first read seeds the registry. Errors from opening or writing are rethrown as a new
' Exception naming the operation and value, with the original error as the inner exception.
Imports Microsoft.Win32

Module Registry
    ''' <summary>
    ''' Every value read or written by this module lives under this subkey of HKEY_CURRENT_USER.
    ''' </summary>
    Private Const BaseKey As String = "Software\NorveTec\ReRemind"

    Public Function GetRegValueBool(ByVal ValueName As String, ByVal DefaultValue As Boolean) As Boolean
        Try
            ' CreateSubKey opens the key if it exists and creates it otherwise, so even a read
            ' creates the key on first use.
            Using RegKey As RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(BaseKey)

                If Not RegKey.GetValue(ValueName) Is Nothing Then
                    Try
                        ' The value is read as text and parsed, so a DWORD 1 and a string "1" are
                        ' both accepted. For example, "0" returns False, "5" is rewritten as 1 and
                        ' returns True, and "yes" fails to parse and falls through to the default
                        ' below.
                        Dim RegValue As Integer = Int32.Parse(RegKey.GetValue(ValueName).ToString)
                        If RegValue = 0 Then
                            Return False
                        ElseIf RegValue <> 1 Then
                            ' Any nonzero number is normalised to 1 in the registry before True is
                            ' returned.
                            RegKey.SetValue(ValueName, 1, RegistryValueKind.DWord)
                        End If
                        Return True
                    Catch
                    End Try
                End If

                'No value set, create one using the default value and return default
                If DefaultValue = True Then
                    ' This also runs when a value exists but could not be parsed, so that value is
                    ' overwritten with the default.
                    RegKey.SetValue(ValueName, 1, RegistryValueKind.DWord)
                Else
                    RegKey.SetValue(ValueName, 0, RegistryValueKind.DWord)
                End If
            End Using

        Catch Ex As Exception
            Throw New Exception("Unable to open registry [GET " & ValueName & "].  Error: " & Ex.Message, Ex)
        End Try

        ' This is reached only after the default has been written back.
        Return DefaultValue
    End Function

    Public Sub SetRegValueBool(ByVal ValueName As String, ByVal Value As Boolean)
        Try
            ' SetValue replaces any existing value of that name, including its kind.
            Using RegKey As RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(BaseKey)
                If Value = True Then
                    RegKey.SetValue(ValueName, 1, RegistryValueKind.DWord)
                Else
                    RegKey.SetValue(ValueName, 0, RegistryValueKind.DWord)
                End If
            End Using
        Catch Ex As Exception
            Throw New Exception("Unable to open registry [SET " & ValueName & "].  Error: " & Ex.Message, Ex)
        End Try
    End Sub

    Public Function GetRegValueInt(ByVal ValueName As String, ByVal DefaultValue As Integer) As Integer
        Try
            Using RegKey As RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(BaseKey)

                If Not RegKey.GetValue(ValueName) Is Nothing Then
                    Try
                        ' A value that does not parse as Int32, such as "abc" or a number above
                        ' 2147483647, throws here. The exception is swallowed and the default is
                        ' written over it.
                        Return Int32.Parse(RegKey.GetValue(ValueName).ToString)
                    Catch
                    End Try
                End If

                'No value set, create one using the default value and return default
                RegKey.SetValue(ValueName, DefaultValue, RegistryValueKind.DWord)
            End Using

        Catch Ex As Exception
            Throw New Exception("Unable to open registry [GET " & ValueName & "].  Error: " & Ex.Message, Ex)
        End Try

        Return DefaultValue
    End Function

    Public Sub SetRegValueInt(ByVal ValueName As String, ByVal Value As Integer)
        Try
            Using RegKey As RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(BaseKey)
                RegKey.SetValue(ValueName, Value, RegistryValueKind.DWord)
            End Using
        Catch Ex As Exception
            Throw New Exception("Unable to open registry [SET " & ValueName & "].  Error: " & Ex.Message, Ex)
        End Try
    End Sub

    Public Function GetRegValueString(ByVal ValueName As String, ByVal DefaultValue As String) As String
        Try
            Using RegKey As RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(BaseKey)

                If Not RegKey.GetValue(ValueName) Is Nothing Then
                    Try
                        ' Any stored kind is converted with ToString, so a DWORD 5 comes back as
                        ' "5".
                        Return RegKey.GetValue(ValueName).ToString
                    Catch
                    End Try
                End If

                'No value set, create one using the default value and return default
                RegKey.SetValue(ValueName, DefaultValue, RegistryValueKind.String)
            End Using

        Catch Ex As Exception
            Throw New Exception("Unable to open registry [GET " & ValueName & "].  Error: " & Ex.Message, Ex)
        End Try

        Return DefaultValue
    End Function

    Public Sub SetRegValueString(ByVal ValueName As String, ByVal Value As String)
        Try
            Using RegKey As RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(BaseKey)
                RegKey.SetValue(ValueName, Value, RegistryValueKind.String)
            End Using
        Catch Ex As Exception
            Throw New Exception("Unable to open registry [SET " & ValueName & "].  Error: " & Ex.Message, Ex)
        End Try
    End Sub

End Module
