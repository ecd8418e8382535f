Imports OptoutMSI

Public Class ControlTests

    ''' <summary>
    ''' Win32 message numbers sent straight to WndProc: character input and paste.
    ''' </summary>
    Private Const WM_CHAR As Integer = 258
    Private Const WM_PASTE As Integer = 770

    ''' <summary>Hands the test the text box's own message handling and focus events.</summary>
    Private Class TestTextBox
        Inherits UtilityTextBox

        ''' <summary>
        ''' Builds a message addressed to the box's own handle and feeds it to the protected
        ''' WndProc, skipping the message queue.
        ''' </summary>
        Public Sub Send(ByVal msg As Integer, Optional ByVal wParam As Integer = 0)
            Dim m As Message = Message.Create(Me.Handle, msg, New IntPtr(wParam), IntPtr.Zero)
            Me.WndProc(m)
        End Sub

        ''' <summary>
        ''' Sends one WM_CHAR per character, with its UTF-16 code as wParam, as if each key were
        ''' typed.
        ''' </summary>
        Public Sub Type(ByVal text As String)
            For Each c As Char In text
                Me.Send(WM_CHAR, AscW(c))
            Next
        End Sub

        Public Sub FocusEntered()
            Me.OnEnter(EventArgs.Empty)
        End Sub

        Public Sub FocusLeft()
            Me.OnLeave(EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>Runs the check on a text box that sits in a shown form.</summary>
    Private Shared Sub WithTextBox(ByVal check As Action(Of TestTextBox))
        ' The box sits on a shown form so it has a window handle before messages reach it; Using
        ' disposes both.
        Using form As New Form(), box As New TestTextBox()
            form.Controls.Add(box)
            form.Show()
            check(box)
        End Using
    End Sub

    <Fact>
    Public Sub Typing_KeepsPermittedCharacters_DropsDeniedOnes_AndLetControlKeysPass()
        WithTextBox(Sub(box)
                        box.AvailableType = UtilityTextBox.EnumAvailableType.Value
                        ' 'a' and ';' are dropped and the BEL control character leaves no trace,
                        ' giving "12-3.4"; the backspace then deletes the last character.
                        box.Type("1a2;-3.4" & ChrW(7))
                        Assert.Equal("12-3.4", box.Text)
                        box.Type(ChrW(8))
                        Assert.Equal("12-3.", box.Text)

                        ' With no type restriction, only DeniedChars are refused: 'x' drops, while
                        ' 'a', ';' and 'b' append.
                        box.AvailableType = UtilityTextBox.EnumAvailableType.None
                        box.DeniedChars = "x"
                        box.Type("ax;b")
                        Assert.Equal("12-3.a;b", box.Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub Paste_IsFilteredAndCutAtMaxLength()
        WithTextBox(Sub(box)
                        box.AvailableType = UtilityTextBox.EnumAvailableType.UInt
                        box.MaxLength = 4
                        ' Only unsigned-integer characters survive, and MaxLength 4 cuts the rest,
                        ' leaving "1234".
                        Clipboard.SetText("1,234.5;6")
                        box.Send(WM_PASTE)
                        Assert.Equal("1234", box.Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub Leave_FormatsTheText_AndEnterStripsItBack()
        WithTextBox(Sub(box)
                        box.AvailableType = UtilityTextBox.EnumAvailableType.Value
                        box.Text = "-1234.5"
                        box.FocusLeft()
                        ' Leaving formats with "#,##0.00"; entering removes the grouping again so
                        ' "-1234.50" can be edited.
                        Assert.Equal((-1234.5D).ToString("#,##0.00"), box.Text)
                        box.FocusEntered()
                        Assert.Equal("-1234.50", box.Text)

                        ' Text that is not a number stays as typed on leave.
                        box.Text = "1-2"
                        box.FocusLeft()
                        Assert.Equal("1-2", box.Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub ReadOnly_RemovesTheEditMenu_AndOffRestoresIt()
        WithTextBox(Sub(box)
                        ' Read-only gets an empty context menu, so no edit menu appears; turning
                        ' it off sets ContextMenu back to Nothing.
                        box.ReadOnly = True
                        Assert.True(box.ReadOnly)
                        Assert.Equal(0, box.ContextMenu.MenuItems.Count)
                        box.ReadOnly = False
                        Assert.False(box.ReadOnly)
                        Assert.Null(box.ContextMenu)
                    End Sub)
    End Sub

    ''' <summary>Hands the test the combo box's own key handling.</summary>
    Private Class TestComboBox
        Inherits CustomComboBox

        ''' <summary>
        ''' Calls the protected OnKeyDown directly, so only the combo's own key handling runs.
        ''' </summary>
        Public Sub Press(ByVal key As Keys)
            Me.OnKeyDown(New KeyEventArgs(key))
        End Sub
    End Class

    <Fact>
    Public Sub CustomComboBox_IsADropDownList_ThatDownOpens()
        Using form As New Form(), combo As New TestComboBox()
            combo.Items.AddRange(New Object() {"a", "b"})
            form.Controls.Add(combo)
            form.Show()
            ' The style is DropDownList from construction; the test never sets it.
            Assert.Equal(ComboBoxStyle.DropDownList, combo.DropDownStyle)
            combo.Press(Keys.Up)
            Assert.False(combo.DroppedDown)
            combo.Press(Keys.Down)
            Assert.True(combo.DroppedDown)
        End Using
    End Sub

End Class
