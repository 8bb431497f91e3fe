Option Explicit On

''' <summary>
''' String values under HKEY_LOCAL_MACHINE. A value name of vbNullString means the key's unnamed
''' default value.
''' </summary>
Friend Class CRegSettings

    Public Function GetMachineStringValue(ByVal strSubKey As String, ByVal strValueName As String, ByVal strDefault As String) As String

        Dim iKey As RegistryKey = Registry.LocalMachine.OpenSubKey(strSubKey)

        If iKey Is Nothing Then
            Return strDefault
        End If

        GetMachineStringValue = iKey.GetValue(strValueName, strDefault)
        iKey.Close()

    End Function

    Public Sub SaveMachineStringValue(ByVal strSubKey As String, ByVal strValueName As String, ByVal strValue As String)

        Dim iKey As RegistryKey = Registry.LocalMachine.CreateSubKey(strSubKey)

        iKey.SetValue(strValueName, strValue)
        iKey.Close()

    End Sub

End Class
