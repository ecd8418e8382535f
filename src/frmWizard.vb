''' <summary>
''' Steps a user through three panels shown one at a time in a fixed order: start, package and end.
''' ShowPanel swaps the visible panel, hands it the shared _userInfo, runs its CurrentPanelAction
''' and sets the buttons. The Next and Back handlers then call the panel's NextPanelAction or
''' ReturnPanelAction. Navigation never checks its index, so the enabled buttons are what keep
''' _panelIndex inside _panels.
''' </summary>
Public Class frmWizard

    ''' <summary>ユーザー情報</summary>
    Private _userInfo As UserInformation = New UserInformation()

    ''' <summary>パネル(表示順)</summary>
    Private _panels As BasePanel() = {New StartPanel(), New MsiPanel(), New EndPanel()}

    ''' <summary>表示中のパネルの位置</summary>
    Private _panelIndex As Integer = 0

#Region "プロパティ"

    ''' <summary>ボタン[戻る]の使用可否</summary>
    Public Property AllowBack() As Boolean
        Get
            Return Me.btnBack.Enabled
        End Get
        Set(ByVal value As Boolean)
            Me.btnBack.Enabled = value
        End Set
    End Property

    ''' <summary>ボタン[次へ]の使用可否</summary>
    Public Property AllowNext() As Boolean
        Get
            Return Me.btnNext.Enabled
        End Get
        Set(ByVal value As Boolean)
            Me.btnNext.Enabled = value
        End Set
    End Property

    ''' <summary>ボタン[終了]の使用可否</summary>
    Public Property AllowEnd() As Boolean
        Get
            Return Me.btnEnd.Enabled
        End Get
        Set(ByVal value As Boolean)
            Me.btnEnd.Enabled = value
        End Set
    End Property

#End Region

#Region "イベント"

    Private Sub frmWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.ShowPanel(0)

    End Sub

    ''' <summary>ボタン[戻る]クリック時イベント</summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click

        ' ShowPanel runs first, so ReturnPanelAction acts on the panel now shown, after its
        ' CurrentPanelAction and button states.
        Me.ShowPanel(Me._panelIndex - 1).ReturnPanelAction()

    End Sub

    ''' <summary>ボタン[次へ]クリック時イベント</summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        Me.ShowPanel(Me._panelIndex + 1).NextPanelAction()

    End Sub

    ''' <summary>ボタン[終了]クリック時イベント</summary>
    Private Sub btnEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnd.Click

        Me.Close()

    End Sub

#End Region

    ''' <summary>パネルを切り替えて表示する</summary>
    Private Function ShowPanel(ByVal index As Integer) As BasePanel

        ' Takes the old panel off the form before _panelIndex moves on.
        Me.Controls.Remove(Me._panels(Me._panelIndex))
        Me._panelIndex = index

        Dim panel As BasePanel = Me._panels(index)
        panel.UserInfo = Me._userInfo
        Me.Controls.Add(panel)

        panel.CurrentPanelAction()
        Me.AllowNext = panel.HasValue
        ' Back is enabled only for panels strictly between the first and last: with three panels
        ' that is index 1, while 0 and 2 give False.
        Me.AllowBack = index > 0 AndAlso index < Me._panels.Length - 1

        Return panel

    End Function

End Class
