''' <summary>
''' First wizard step. A button opens a file dialog for an .msi file, stores the information read
''' from that file in the shared UserInformation, and then enables Next. HasValue is always False
''' here.
''' </summary>
Public Class StartPanel

    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Protected Overrides Sub BasePanel_Disposed(ByVal sender As Object, ByVal e As System.EventArgs)

        MyBase.BasePanel_Disposed(sender, e)

    End Sub

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)

        MyBase.OnLoad(e)

    End Sub

    ''' <summary>インスタンス作成OK</summary>
    Public Overrides ReadOnly Property HasValue() As Boolean
        Get
            ' 次へ is turned on by the 選択 handler, not through this property.
            Return False
        End Get
    End Property

    ''' <summary>パネル開始時に実行される</summary>
    Public Overrides Sub CurrentPanelAction()

    End Sub

    ''' <summary>
    ''' ボタン[選択]クリック時イベント
    ''' </summary>
    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click

        ' The path stays empty when the dialog is cancelled, which leaves UserInfo and the Next
        ' button untouched.
        Dim filePath As String = String.Empty

        ' ファイルの選択
        Using fileDialog As OpenFileDialog = New OpenFileDialog()

            With fileDialog

                .Title = "ファイルの選択"
                ' ファイル存在確認
                .CheckFileExists = True
                ' パスの存在確認
                .CheckPathExists = True
                ' フィルター
                .Filter = "msiファイル(*.msi)|*.msi"
                ' デフォルトのセット
                .FileName = ""
                ' 複数選択
                .Multiselect = True

                ' ファイル選択
                If fileDialog.ShowDialog() = DialogResult.OK Then
                    ' With Multiselect on, FileName gives only the first of the chosen files.
                    filePath = .FileName
                End If

            End With

        End Using

        ' msiInfoインスタンス作成
        If Not filePath = String.Empty Then
            ' A later selection replaces the earlier MsiInfomation, and Next stays enabled from
            ' the first success.
            Me.UserInfo.MsiInfomation = MsiControl.GetMsiInfomation(filePath)

            Me.Parent_AllowNext = True

        End If

    End Sub

End Class
