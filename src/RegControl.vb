' Writes Windows Installer policy values under HKLM: a SecureRepairPolicy DWORD, and a per-product
' entry in the SecureRepairWhitelist subkey. Each function shows the exception message and returns
' False when the write fails. The Finally block closes the key on both the success and failure
' paths.
Imports Microsoft.Win32
Public Class RegControl

    ''' <summary>
    ''' レジストリ「SecureRepairPolicy」の設定を行う
    ''' </summary>
    Public Shared Function AddReg_RepairPolicy() As Boolean

        ' CreateSubKey opens the key and creates any missing levels; writing under HKLM needs
        ' administrator rights.
        Dim key As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\Policies\Microsoft\Windows\Installer")

        Try
            key.SetValue("SecureRepairPolicy", 2, RegistryValueKind.DWord)
            Return True

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return False
        Finally
            key.Close()
        End Try

    End Function

    ''' <summary>
    ''' レジストリにSecureRepairWhitelistへの登録を行う
    ''' </summary>
    Public Shared Function AddReg_RepairWhitelist(ByVal product_code As String) As Boolean

        Dim key As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\Policies\Microsoft\Windows\Installer\SecureRepairWhitelist")

        Try
            ' The product code is the value name and the data is an empty string, so writing the
            ' same code again just overwrites the entry.
            key.SetValue(product_code, "", RegistryValueKind.String)
            Return True

        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return False
        Finally
            key.Close()
        End Try

    End Function

End Class
