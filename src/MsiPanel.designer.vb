<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MsiPanel
    Inherits OptoutMSI.BasePanel

    'BasePanel はコンポーネント一覧に後処理を実行するために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'コンポーネント デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャはコンポーネント デザイナーで必要です。
    'コンポーネント デザイナーを使って変更できます。
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblMsiInfo = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(45, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(484, 151)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "手順２．msiファイル情報の登録" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "１．前の画面で選択したmsiファイルの情報を、ご使用のPC" & _
            "に登録します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "２．よろしければ、「次へ」ボタンをクリックしてください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※注　msiファイルを変更する場合は、「戻" & _
            "る」ボタンをクリックし前の画面で再度、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　　　" & _
            "msiファイルを選択してください。"
        '
        'lblMsiInfo
        '
        Me.lblMsiInfo.AutoSize = True
        Me.lblMsiInfo.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMsiInfo.Location = New System.Drawing.Point(45, 206)
        Me.lblMsiInfo.Name = "lblMsiInfo"
        Me.lblMsiInfo.Size = New System.Drawing.Size(55, 18)
        Me.lblMsiInfo.TabIndex = 0
        Me.lblMsiInfo.Text = "msi情報"
        '
        'MsiPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblMsiInfo)
        Me.Name = "MsiPanel"
        Me.Size = New System.Drawing.Size(550, 570)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMsiInfo As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
