''' <summary>
''' Final wizard step. On load it writes the two installer policy registry settings for the chosen
''' product, then reports success or failure in a label; the End button is disabled while the writes
''' run.
''' </summary>
Public Class EndPanel

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>パネル読み込み時に実行される</summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        ' 「終了」ボタン使用不可
        Me.Parent_AllowEnd = False

        ' VB's And evaluates both sides, so the whitelist write runs even when the policy write
        ' failed, and result ends True only if both succeed. UserInfo.MsiInfomation must already
        ' be set.
        Dim result As Boolean = False

        ' レジストリControl
        result = RegControl.AddReg_RepairPolicy()


        ' レジストリControl
        result = RegControl.AddReg_RepairWhitelist(Me.UserInfo.MsiInfomation.ProductCode) And result


        ' 「終了」ボタン使用可
        Me.Parent_AllowEnd = True

        ' メッセージの表示
        Me.ShowMessage(result)

    End Sub


    Protected Overrides Sub BasePanel_Disposed(ByVal sender As Object, ByVal e As System.EventArgs)

        MyBase.BasePanel_Disposed(sender, e)

    End Sub

    ''' <summary>結果メッセージの表示を行う</summary>
    Private Sub ShowMessage(ByVal isSuccess As Boolean)

        If isSuccess Then
            Me.lblMessage.Text = "以上で作業は終了になります。" & vbNewLine & vbNewLine & _
            "「終了」ボタンをクリックしてください。" & vbNewLine & vbNewLine & "お疲れ様でした。"
        Else
            Me.lblMessage.Text = "正常に作業が完了しませんでした。" & vbNewLine & vbNewLine & _
            "再度、作業を行ってください。"
        End If

    End Sub

End Class
