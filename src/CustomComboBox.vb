' Combo box that only allows picking from its list and opens the list when the Down arrow is
' pressed. It also stores a ComboBoxType category chosen in the designer. The shown code only
' keeps that value and does not act on it.
Imports System.ComponentModel
Partial Public Class CustomComboBox

#Region " 列挙 "

    Enum EnumComboBoxType
        ''' <summary>未指定</summary>
        None = 0
        ''' <summary>時刻</summary>
        Hour = 1
        ''' <summary>分</summary>
        Minute = 2
        ''' <summary>性別</summary>
        Sex = 3
        ''' <summary>年齢</summary>
        Age = 4
        ''' <summary>月</summary>
        Month = 5
        ''' <summary>世代</summary>
        Generation = 6
        ''' <summary>日</summary>
        Day = 7
    End Enum

#End Region

#Region " 変数 "

    ''' <summary>コンボボックスの種類</summary>
    Protected _comboboxType As EnumComboBoxType

#End Region

#Region " プロパティ "

    <CategoryAttribute("ComboBoxの種類")> _
    <DefaultValueAttribute(GetType(EnumComboBoxType), "None")> _
    <DescriptionAttribute("ComboBoxのタイプを取得または設定します。")> _
    Public Property ComboBoxType() As EnumComboBoxType
        Get
            Return _comboboxType
        End Get
        Set(ByVal value As EnumComboBoxType)
            _comboboxType = value
        End Set
    End Property

#End Region

#Region " コンストラクタ "

    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.DropDownStyle = Windows.Forms.ComboBoxStyle.DropDownList
    End Sub

#End Region

#Region " オーバーライド "

    ''' <summary>キーが押された時に呼び出されます</summary>
    ''' <param name="e">キー イベント引数</param>
    ''' <remarks>下矢印で展開</remarks>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If (e.KeyCode = System.Windows.Forms.Keys.Down) Then
            ' The list opens first, and the key is still passed on to the base handler afterwards,
            ' so the normal Down handling also runs.
            Me.DroppedDown = True
        End If

        MyBase.OnKeyDown(e)
    End Sub

#End Region
End Class
