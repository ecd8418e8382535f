''' <summary>
''' Carries the selected MSI file's information between the wizard panels.
''' </summary>
Public Class UserInformation

    Public MsiInfomation As MsiInfo

End Class
