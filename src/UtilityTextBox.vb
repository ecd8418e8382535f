' Text box that filters what can be typed or pasted and reformats numbers when focus leaves.
' AvailableType sets the allowed-character list, alignment, IME mode and leave format together.
' WndProc routes character and paste messages to OnChar and OnPaste, which check each character
' against DeniedChars and that list. OnEnter strips the text back to allowed characters so that a
' value formatted by OnLeave can be edited. ReadOnly also swaps the context menu and sends
' EM_EMPTYUNDOBUFFER.
Imports System.ComponentModel
Public Partial Class UtilityTextBox
    Inherits System.Windows.Forms.TextBox

#Region " 定数 "

    Protected Const GW_CHILD As Integer = 5         ' 子ウィンドウ
    Protected Const EM_SETREADONLY As Integer = 207 ' 読み取り専用行うか
    Protected Const EM_EMPTYUNDOBUFFER As Integer = 205          ' Undo バッファーのクリア
#End Region

#Region " 変数 "

    ''' <summary>入力許可文字</summary>
    Protected _permitedChars As String = String.Empty

    ''' <summary>編集可能状態の時の、デフォルトのコンテキストメニュー</summary>
    Protected _contextMenu As ContextMenu = Nothing

    ''' <summary>使用可能 Type</summary>
    Protected _availableType As EnumAvailableType = EnumAvailableType.None

    ''' <summary>使用可能 文字</summary>
    Protected _defineChars As String = String.Empty

    '''<summary>入力禁止文字</summary>
    Protected _deniedChars As String = ";"

    ''' <summary>書式</summary>
    Protected _leaveFormat As String = String.Empty

#End Region

#Region " 列挙 "

    ''' <summary>
    ''' Besides IME mode and alignment, the members differ only in the allowed characters and leave
    ''' format that AvailableType assigns; Number keeps left alignment and gets no format.
    ''' </summary>
    Enum EnumAvailableType
        ''' <summary>制限なし</summary>
        None
        ''' <summary>数値[0 - 9]</summary>
        Number
        ''' <summary>数値(自然数のみ)[0 - 9]</summary>
        UInt
        ''' <summary>数値(整数のみ)[0, +, - 9]</summary>
        Int
        ''' <summary>数値(小数点込、自然数のみ)[0, . 9]</summary>
        UValue
        ''' <summary>数値(小数点込、整数のみ)[0, +, -, +, - 9]</summary>
        Value
    End Enum

#End Region

#Region " プロパティ "

    ''' <summary>
    ''' Setting this property overwrites LeaveFormat and the allowed characters, so a custom
    ''' LeaveFormat must be assigned after it.
    ''' </summary>
    <CategoryAttribute("入力補助")> _
    <DefaultValueAttribute(GetType(EnumAvailableType), "None")> _
    <DescriptionAttribute("コントロールの入力タイプを取得または設定します。")> _
    Public Property AvailableType() As EnumAvailableType
        Get
            Return _availableType
        End Get
        Set(ByVal value As EnumAvailableType)
            ' IME モードの調整
            Select Case value
                Case EnumAvailableType.None
                    Me.ImeMode = ImeMode.NoControl

                Case Else
                    Me.ImeMode = ImeMode.Disable
            End Select

            ' 右寄せへの強制
            Select Case value
                Case EnumAvailableType.UInt, _
                     EnumAvailableType.Int, _
                     EnumAvailableType.UValue, _
                     EnumAvailableType.Value
                    Me.TextAlign = HorizontalAlignment.Right

                Case Else
                    Me.TextAlign = HorizontalAlignment.Left
            End Select

            ' 書式の調整
            Select Case value
                Case EnumAvailableType.UInt, _
                     EnumAvailableType.Int
                    ' Example: with Int, 1234567 leaves as "1,234,567"; with UValue or Value,
                    ' 1234.5 leaves as "1,234.50".
                    Me.LeaveFormat = "#,##0"

                Case EnumAvailableType.UValue, _
                     EnumAvailableType.Value
                    Me.LeaveFormat = "#,##0.00"

                Case Else
                    Me.LeaveFormat = String.Empty
            End Select

            ' 入力許可文字の指定
            Select Case value
                ' An empty list, as for None, means OnChar and GetPermitedString skip the
                ' whitelist check entirely.
                Case EnumAvailableType.Number
                    Me._permitedChars = "0123456789"
                Case EnumAvailableType.UInt
                    Me._permitedChars = "0123456789"
                Case EnumAvailableType.Int
                    Me._permitedChars = "0123456789+-"
                Case EnumAvailableType.UValue
                    Me._permitedChars = "0123456789."
                Case EnumAvailableType.Value
                    Me._permitedChars = "0123456789.+-"
                Case Else
                    Me._permitedChars = String.Empty
            End Select

            Me._availableType = value
        End Set
    End Property

    <CategoryAttribute("入力補助")> _
    <DefaultValueAttribute("")> _
    <DescriptionAttribute("ユーザ定義の入力許可文字を取得または設定します。AvailableType が UserDefine に設定されている場合のみ有効です。")> _
    Public Property DefineChars() As String
        Get
            Return _defineChars
        End Get
        Set(ByVal value As String)
            _defineChars = value
        End Set
    End Property

    ''' <summary>
    ''' The default ";" is rejected for every type, including None.
    ''' </summary>
    <CategoryAttribute("入力補助")> _
    <DefaultValueAttribute(";")> _
    <DescriptionAttribute("常に禁止する入力文字を取得または設定します。")> _
    Public Property DeniedChars() As String
        Get
            Return _deniedChars
        End Get
        Set(ByVal value As String)
            _deniedChars = value
        End Set
    End Property

    <CategoryAttribute("入力補助")> _
    <DefaultValueAttribute("")> _
    <DescriptionAttribute("コントロールがフォーカスを失った際の再フォーマットの書式を取得または設定します。")> _
    Public Property LeaveFormat() As String
        Get
            Return _leaveFormat
        End Get
        Set(ByVal value As String)
            _leaveFormat = value
        End Set
    End Property

    <DescriptionAttribute("エディットコントロールの中の文字列を変更できるかどうかを設定します。")> _
    <CategoryAttribute("動作")> _
    <DefaultValueAttribute(False)> _
    Public Overloads Property [ReadOnly]() As Boolean
        Get
            Return MyBase.ReadOnly
        End Get
        Set(ByVal value As Boolean)
            ' Read-only mode swaps in an empty ContextMenu, and clearing it restores the menu
            ' captured in the constructor.
            If value Then
                ' 読み取り専用なら、コンテキストメニューは削除
                Me.ContextMenu = New ContextMenu
            Else
                ' 読み取り専用でないなら、コンテキストメニューはデフォルトのものを設定
                Me.ContextMenu = _contextMenu
            End If

            ' Undo バッファーのクリア
            SendMessage(MyBase.Handle, EM_EMPTYUNDOBUFFER, value, 0)

            ' 読み取り専用・不許可を設定する
            MyBase.ReadOnly = value
        End Set
    End Property

#End Region

#Region " Win32 API "


    Protected Declare Auto Function SendMessage Lib "user32.dll" Alias "SendMessage" ( _
                                                    ByVal hWnd As IntPtr, _
                                                    ByVal msg As Int32, _
                                                    ByVal wParam As Int32, _
                                                    ByVal lParam As Int32) As Int32

    Protected Declare Auto Function GetWindow Lib "user32.dll" Alias "GetWindow" ( _
                    ByVal hWnd As IntPtr, _
                    ByVal wCmd As Int32) As IntPtr

#End Region

#Region " コンストラクタ "

    ''' <summary>
    ''' The context menu is read after InitializeComponent, so it holds whatever the designer
    ''' assigned, possibly Nothing; ReadOnly restores exactly this value.
    ''' </summary>
    Public Sub New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加してください。

        Me._contextMenu = Me.ContextMenu
    End Sub

#End Region

#Region " オーバーライド "

    ''' <summary>フォーカスを受け取った時に呼び出されます</summary>
    Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)
        ' Example with Int: "1,234" becomes "1234" on entry because the comma is not allowed. Any
        ' failure is swallowed and the text is kept.
        Try
            ' 入力許可文字のみに変換
            Me.Text = Me.GetPermitedString(Me.Text)
        Catch ex As Exception
        End Try

        MyBase.OnEnter(e)
    End Sub

    ''' <summary>フォーカスを失った時に呼び出されます</summary>
    Protected Overrides Sub OnLeave(ByVal e As System.EventArgs)
        If Me.LeaveFormat <> String.Empty Then
            Try
                ' 書式の適用
                Select Case Me._availableType
                    ' Number is listed here, but AvailableType gives it no LeaveFormat, so its
                    ' text is formatted only if LeaveFormat is set afterwards.
                    Case EnumAvailableType.Number, _
                         EnumAvailableType.UInt, _
                         EnumAvailableType.Int, _
                         EnumAvailableType.UValue, _
                         EnumAvailableType.Value
                        ' Empty text is left empty. Text that does not parse, such as "1+2",
                        ' throws, is caught and stays as typed.
                        If Me.Text <> "" Then
                            Dim value As Decimal = Decimal.Parse(Me.Text)
                            Me.Text = value.ToString(Me.LeaveFormat)
                        End If
                End Select
            Catch ex As Exception
            End Try
        End If

        MyBase.OnLeave(e)
    End Sub

    ''' <summary>ウィンドウ メッセージを処理します</summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Dim args As KeyPressEventArgs

        Select Case m.Msg
            Case 258 ' WM_CHAR
                ' The character code in WParam becomes the KeyChar that OnChar inspects; setting
                ' Handled swallows the message, so the edit control never sees the character.
                args = New KeyPressEventArgs(ChrW(m.WParam.ToInt32()))
                Me.OnChar(args)
                If args.Handled Then
                    Return
                End If

            Case 770 ' WM_PASTE
                Me.OnPaste(New EventArgs())
                ' Paste messages never reach the base class, so OnPaste replaces the default paste
                ' entirely.
                Return
        End Select

        MyBase.WndProc(m)
    End Sub

    <DescriptionAttribute("文字列がクライアント領域に送信された時に呼び出されます")> _
    Protected Overridable Sub OnChar(ByVal e As KeyPressEventArgs)
        ' Exceptions are swallowed, and the character then goes through unless Handled was already
        ' set.
        Try
            ' 制御文字
            If Char.IsControl(e.KeyChar) Then
                Select Case e.KeyChar
                    Case ChrW(1), ChrW(3), ChrW(8), ChrW(9), ChrW(22), ChrW(24), ChrW(26)
                        ' Ctrl+A, Ctrl+C, BackSpace, Tab, Ctrl+V, Ctrl+X, Ctrl+Z は許可
                        Return
                    Case ChrW(10), ChrW(13)
                        ' 改行は許可
                        Return
                    ' Any other control character, such as Escape, is dropped.
                    Case Else
                        e.Handled = True
                        Return
                End Select
            End If

            ' 入力禁止文字
            If Me.DeniedChars <> String.Empty AndAlso Me.DeniedChars.IndexOf(e.KeyChar) >= 0 Then
                e.Handled = True
                Return
            End If

            ' 入力許可文字
            If Me._permitedChars <> String.Empty AndAlso Me._permitedChars.IndexOf(e.KeyChar) < 0 Then
                e.Handled = True
                Return
            End If
        Catch ex As Exception
        End Try
    End Sub

    <DescriptionAttribute("[貼り付け]した時に呼び出されます")> _
    Protected Overridable Sub OnPaste(ByVal e As EventArgs)
        Try
            ' If the clipboard holds no text, GetData returns Nothing and ToString throws, which
            ' the Catch turns into a no-op.
            Dim pasteText As String = Clipboard.GetDataObject().GetData(DataFormats.Text).ToString()

            If pasteText <> String.Empty Then
                ' The filtered text replaces the selection, and the MaxLength cut in
                ' GetPermitedString counts only the pasted string.
                Me.SelectedText = Me.GetPermitedString(pasteText)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>入力許可文字のみからなる文字列を取得します</summary>
    ''' <param name="src">元の文字列</param>
    Protected Overridable Function GetPermitedString(ByVal src As String) As String
        Dim result As String = String.Empty

        ' 入力許可文字の抽出
        If Me._permitedChars <> String.Empty Then
            ' Example with UValue: "12a.5;" keeps "12.5". With an empty allowed list the source is
            ' taken whole, and only denied characters are removed.
            For Each permitChar As Char In src
                If Me._permitedChars.IndexOf(permitChar) >= 0 Then
                    result &= CStr(permitChar)
                End If
            Next
        Else
            result = src
        End If

        ' 入力禁止文字の除去
        If Me.DeniedChars <> String.Empty Then
            ' Denied characters are removed after the whitelist pass, so they are dropped even
            ' from unrestricted None text.
            For Each deniedChar As Char In Me.DeniedChars
                result = result.Replace(CStr(deniedChar), String.Empty)
            Next
        End If

        ' 最大長での切り詰め
        If result.Length > Me.MaxLength AndAlso Me.MaxLength > 0 Then
            result = result.Substring(0, Me.MaxLength)
        End If

        Return result
    End Function

#End Region

End Class
