''' <summary>
''' Wizard step that shows the properties of the selected MSI file held in the shared
''' UserInformation. It reports HasValue once MsiInfomation is set, and it fills its label only from
''' NextPanelAction.
''' </summary>
Public Class MsiPanel

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>インスタンス作成OK</summary>
    Public Overrides ReadOnly Property HasValue() As Boolean
        Get
            ' UserInfo itself must be set, or reading MsiInfomation throws NullReferenceException.
            If Not Me.UserInfo.MsiInfomation Is Nothing Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

    End Sub

    ''' <summary>MSIファイル情報を表示する</summary>
    Private Sub ShowMsiInfomation()
        ' Each property goes on its own line with a blank line between, and a property that is
        ' Nothing concatenates as an empty string.
        Me.lblMsiInfo.Text = "ProductCode : " & Me.UserInfo.MsiInfomation.ProductCode & _
                                        vbNewLine & vbNewLine & "ProductName : " & Me.UserInfo.MsiInfomation.ProductName & _
                                       vbNewLine & vbNewLine & "ProductLanguage : " & Me.UserInfo.MsiInfomation.ProductLanguage & _
                                       vbNewLine & vbNewLine & "ProductVersion : " & Me.UserInfo.MsiInfomation.ProductVersion & _
                                       vbNewLine & vbNewLine & "Manufacturer : " & Me.UserInfo.MsiInfomation.Manufacturer & _
                                       vbNewLine & vbNewLine & "UpgradeCode : " & Me.UserInfo.MsiInfomation.UpgradeCode

    End Sub

    Protected Overrides Sub BasePanel_Disposed(ByVal sender As Object, ByVal e As System.EventArgs)

        MyBase.BasePanel_Disposed(sender, e)

    End Sub

    Public Overrides Sub CurrentPanelAction()

    End Sub

    ''' <summary>
    ''' The label is filled here rather than in OnLoad, so it shows data from whichever file is
    ''' current when this hook runs.
    ''' </summary>
    Public Overrides Sub NextPanelAction()

        ' 情報の表示
        Me.ShowMsiInfomation()

    End Sub

    Public Overrides Sub ReturnPanelAction()

    End Sub
End Class
