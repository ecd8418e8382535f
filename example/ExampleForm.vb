''' <summary>UtilityTextBox and CustomComboBox on one form.</summary>
Public Class ExampleForm
    Inherits Form

    ''' <summary>
    ''' Entry point: Application.Run shows a new ExampleForm and pumps messages until it closes.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New ExampleForm())
    End Sub

    Public Sub New()
        Me.Text = "UtilityTextBox / CustomComboBox"
        Me.ClientSize = New Size(320, 150)

        Dim valueBox As New UtilityTextBox()
        ' Value mode keeps typed digits, minus signs and points and drops other characters.
        valueBox.AvailableType = UtilityTextBox.EnumAvailableType.Value
        valueBox.SetBounds(20, 20, 280, 24)

        Dim readOnlyBox As New UtilityTextBox()
        readOnlyBox.Text = "読み取り専用"
        readOnlyBox.SetBounds(20, 60, 280, 24)
        ' Read-only mode also swaps in an empty context menu.
        readOnlyBox.ReadOnly = True

        Dim combo As New CustomComboBox()
        combo.Items.AddRange(New Object() {"09:00", "10:00", "11:00"})
        combo.SetBounds(20, 100, 280, 24)

        Me.Controls.AddRange(New Control() {valueBox, readOnlyBox, combo})
    End Sub

End Class
