''' <summary>
''' msiファイルの情報
''' </summary>
Public Class MsiInfo

    ''' <summary>
    ''' Each field holds the Property table value of the same name.
    ''' </summary>
    Public ProductCode As String

    Public ProductName As String

    Public ProductLanguage As String

    Public ProductVersion As String

    Public Manufacturer As String

    Public UpgradeCode As String

End Class
