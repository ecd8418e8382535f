' Base class for the wizard's step panels. It holds the UserInformation that is passed from step
' to step, and it forwards the Next, Back and End button switches to the frmWizard that hosts it.
' Derived panels override the empty step hooks and HasValue. The button properties work only once
' the panel sits directly inside a frmWizard.
Public Partial Class BasePanel

    ''' <summary>ユーザー情報</summary>
    Protected _userInfo As UserInformation

    ''' <summary>インスタンス生成チェック用フラグ</summary>
    Protected _hasValue As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "プロパティ"

    ''' <summary>親フォームを取得する</summary>
    Private ReadOnly Property MyParent() As frmWizard
        Get
            ' DirectCast throws InvalidCastException when the parent is another kind of control.
            ' With no parent it yields Nothing, and the button properties below then throw
            ' NullReferenceException.
            Return DirectCast(Me.Parent, frmWizard)
        End Get
    End Property

    ''' <summary>
    ''' ボタン[次へ]
    ''' </summary>
    Protected Property Parent_AllowNext() As Boolean
        Get
            Return Me.MyParent.AllowNext
        End Get
        Set(ByVal value As Boolean)
            ' Each button property reads and writes straight through to the wizard, so the panel
            ' keeps no copy of the button state.
            Me.MyParent.AllowNext = value
        End Set
    End Property

    ''' <summary>
    ''' ボタン[戻る]
    ''' </summary>
    Protected Property Parent_AllowBack() As Boolean
        Get
            Return Me.MyParent.AllowBack
        End Get
        Set(ByVal value As Boolean)
            Me.MyParent.AllowBack = value
        End Set
    End Property

    ''' <summary>
    ''' ボタン[終了]
    ''' </summary>
    Protected Property Parent_AllowEnd() As Boolean
        Get
            Return Me.MyParent.AllowEnd
        End Get
        Set(ByVal value As Boolean)
            Me.MyParent.AllowEnd = value
        End Set
    End Property

    ''' <summary>ユーザー情報を取得または設定する</summary>
    Public Property UserInfo() As UserInformation
        Get
            Return Me._userInfo
        End Get
        Set(ByVal value As UserInformation)
            Me._userInfo = value
        End Set
    End Property

    ''' <summary>インスタンスが生成されているかどうかを取得する</summary>
    Public Overridable ReadOnly Property HasValue() As Boolean
        Get
            ' The base answer is the field, which stays False unless it is set; MsiPanel and
            ' StartPanel replace it with their own checks.
            Return Me._hasValue
        End Get
    End Property

#End Region


#Region "イベント"


    ''' <summary>パネル開始時に実行される</summary>
    Public Overridable Sub CurrentPanelAction()

    End Sub

    ''' <summary>パネル終了時(次へ選択時)に実行される</summary>
    Public Overridable Sub NextPanelAction()

    End Sub

    ''' <summary>パネル終了時(戻る選択時)に実行される</summary>
    Public Overridable Sub ReturnPanelAction()

    End Sub

    ''' <summary>
    ''' This method is bound to the Disposed event here, and because it is overridable, derived
    ''' overrides run in its place and call back into it.
    ''' </summary>
    Protected Overridable Sub BasePanel_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
    End Sub

    ''' <summary>パラメータのリセット</summary>
    Protected Overridable Sub ResetParam()
    End Sub

#End Region

End Class
