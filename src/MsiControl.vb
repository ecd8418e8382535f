''' <summary>
''' Reads a Windows Installer package's identity. GetMsiInfomation late-binds to the
''' "WindowsInstaller.Installer" automation object, opens the file at filePath as a session and
''' copies six entries of its Property table into a new MsiInfo.
''' </summary>
Public Class MsiControl

    ''' <summary>msiファイル オープン時にマシンの状態を無視する</summary>
    Private Const msiOpenPackageFlagsIgnoreMachineState As Integer = 1

    ''' <summary>
    ''' msiファイルの情報を取得する
    ''' </summary>
    Public Shared Function GetMsiInfomation(ByVal filePath As String) As MsiInfo

        Dim installer As Object = CreateObject("WindowsInstaller.Installer")
        ' Flag 1 opens the package without consulting what is installed on this machine.
        Dim session As Object = installer.OpenPackage(filePath, msiOpenPackageFlagsIgnoreMachineState)

        Dim info As MsiInfo = New MsiInfo()

        info.ProductCode = session.Property("ProductCode")
        info.ProductName = session.Property("ProductName")
        info.ProductLanguage = session.Property("ProductLanguage")
        info.ProductVersion = session.Property("ProductVersion")
        info.Manufacturer = session.Property("Manufacturer")
        info.UpgradeCode = session.Property("UpgradeCode")

        Return info

    End Function

End Class
