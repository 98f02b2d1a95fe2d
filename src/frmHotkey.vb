''' <summary>
''' Modal dialog that lets the user choose a hotkey, either by pressing it or by picking a key name
''' and ticking modifier boxes, and returns it as a StrucKeyResult. GetHotKey fills the key list,
''' applies a default and shows the form. From then on the checkbox and combo handlers copy every
''' change into the shared CurrentResult. KeyDown captures a pressed key and drives those same
''' controls. StrucKeyResult also turns a hotkey into a compact string and back, and into readable
''' text.
''' </summary>
Public Class frmHotkey

    ''' <summary>
    ''' True between a Win key's KeyDown and KeyUp; KeyEventArgs reports Control, Alt and Shift but
    ''' not Win, so this field supplies the Win state when another key is pressed.
    ''' </summary>
    Private WindowsTasteUnten As Boolean

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Single result shared by all handlers; GetHotKey returns this same instance on OK.
    ''' </summary>
    Private CurrentResult As New StrucKeyResult

    Private Sub frmHotkey_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown


        Select Case e.KeyCode
            ' A modifier pressed alone toggles its box, so pressing it again clears it; the box's
            ' CheckedChanged handler updates CurrentResult.
            Case Keys.LWin, Keys.RWin
                WindowsTasteUnten = True
                chkWindows.Checked = Not chkWindows.Checked
            Case Keys.ShiftKey
                chkShift.Checked = Not chkShift.Checked
            Case Keys.ControlKey
                chkStrg.Checked = Not chkStrg.Checked
            Case Keys.Menu
                chkAlt.Checked = Not chkAlt.Checked
                e.Handled = True
            Case Else
                'Ok
                If e.KeyCode = Keys.Enter AndAlso CurrentResult.KeyCode <> Keys.None Then
                    Me.OK_Button.PerformClick()
                    e.Handled = True
                    Exit Sub
                End If

                CurrentResult.KeyCode = e.KeyCode
                ' The modifier boxes are overwritten with the state held during this key press,
                ' replacing any earlier toggles.
                chkStrg.Checked = e.Control
                chkAlt.Checked = e.Alt
                chkShift.Checked = e.Shift
                chkWindows.Checked = WindowsTasteUnten
                ' Named keys are selected in the list, which runs SelectedIndexChanged; a code
                ' without a name, e.g. 300, is shown as "KeyCode 300" in item 0 with the prompt
                ' suppressed.
                If System.Enum.IsDefined(GetType(Keys), e.KeyCode) Then
                    CurrentResult.KeyDescription = System.Enum.GetName(GetType(Keys), e.KeyCode)
                    cboKeys.SelectedItem = CurrentResult.KeyDescription
                Else
                    SuppressKeyCodePrompt = True
                    CurrentResult.KeyDescription = "KeyCode " & CStr(e.KeyCode)
                    cboKeys.Items(0) = CurrentResult.KeyDescription
                    SuppressKeyCodePrompt = False
                End If
                e.Handled = True
        End Select
    End Sub

    Private Sub frmHotkey_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Swallows the character so a typed key does not also reach the focused control.
        e.Handled = True
    End Sub

    Private Sub frmHotkey_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Clearing here means Win only counts for keys pressed while it is still held.
        If e.KeyCode = Windows.Forms.Keys.LWin Or e.KeyCode = Windows.Forms.Keys.RWin Then
            WindowsTasteUnten = False
        End If
    End Sub
    ''' <summary>
    ''' Returns Nothing on Cancel or close; mDefault may be Nothing, leaving every box clear and no
    ''' key chosen.
    ''' </summary>
    Public Function GetHotKey(ByVal mDefault As StrucKeyResult) As StrucKeyResult
        cboKeys.Items.AddRange(System.Enum.GetNames(GetType(Keys)))
        If Not mDefault Is Nothing Then
            ' The CheckedChanged and SelectedIndexChanged handlers copy these values into
            ' CurrentResult. If the key code has no enum name, no item gets selected, so the key
            ' is copied here.
            cboKeys.SelectedItem = System.Enum.GetName(GetType(Keys), mDefault.KeyCode)
            If cboKeys.SelectedIndex < 0 Then
                CurrentResult.KeyCode = mDefault.KeyCode
                CurrentResult.KeyDescription = "KeyCode " & CStr(mDefault.KeyCode)
            End If
            chkStrg.Checked = mDefault.Strg
            chkAlt.Checked = mDefault.Alt
            chkShift.Checked = mDefault.Shift
            chkWindows.Checked = mDefault.Win
        End If
        If Me.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Return CurrentResult
        Else
            Return Nothing
        End If

    End Function
    ''' <summary>
    ''' Set while item 0 is being rewritten or while the input box is open, so a re-entered
    ''' SelectedIndexChanged leaves without prompting again.
    ''' </summary>
    Private SuppressKeyCodePrompt As Boolean

    Private Sub cboKeys_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKeys.SelectedIndexChanged
        Select Case cboKeys.SelectedIndex
            ' Item 0 asks for a raw decimal code; non-numeric or empty input leaves CurrentResult
            ' unchanged. Input 300 gives KeyCode 300 and the item text "KeyCode 300".
            Case 0
                If Not SuppressKeyCodePrompt Then
                    SuppressKeyCodePrompt = True
                    Dim mResult As String
                    mResult = InputBox("Bitte geben Sie den KeyCode in dezimaler Schreibweise ein.", "Keycodeeingabe (dezimal)")

                    If Not IsNumeric(mResult) Then
                        SuppressKeyCodePrompt = False
                        Exit Sub
                    End If
                    CurrentResult.KeyCode = CInt(mResult)
                    CurrentResult.KeyDescription = "KeyCode " & CStr(CurrentResult.KeyCode)
                    ' Rewriting the selected item re-enters this handler, which exits at once
                    ' because the flag is still set.
                    cboKeys.Items(0) = CurrentResult.KeyDescription
                Else
                    Exit Sub
                End If

                SuppressKeyCodePrompt = False
                Exit Sub

            ' Items 1 to 7 map to fixed keys by their position rather than by parsing their text.
            Case 1
                CurrentResult.KeyCode = Keys.Enter
            Case 2
                CurrentResult.KeyCode = Keys.Space
            Case 3
                CurrentResult.KeyCode = Keys.Tab
            Case 4
                CurrentResult.KeyCode = Keys.Left
            Case 5
                CurrentResult.KeyCode = Keys.Right
            Case 6
                CurrentResult.KeyCode = Keys.Up
            Case 7
                CurrentResult.KeyCode = Keys.Down

            Case Else
                ' Later items are Keys names added by GetHotKey and are parsed back to their
                ' value.
                CurrentResult.KeyCode = System.Enum.Parse(GetType(Keys), CStr(cboKeys.SelectedItem))
        End Select
        ' The description is the item text, e.g. "F5".
        CurrentResult.KeyDescription = CStr(cboKeys.SelectedItem)
    End Sub

    Private Sub chkStrg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStrg.CheckedChanged
        CurrentResult.Strg = chkStrg.Checked
    End Sub

    Private Sub chkAlt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAlt.CheckedChanged
        CurrentResult.Alt = chkAlt.Checked
    End Sub

    Private Sub chkShift_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShift.CheckedChanged
        CurrentResult.Shift = chkShift.Checked
    End Sub

    Private Sub chkWindows_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWindows.CheckedChanged
        CurrentResult.Win = chkWindows.Checked
    End Sub

    ''' <summary>
    ''' Holds one hotkey; Strg is the Control modifier.
    ''' </summary>
    Public Class StrucKeyResult
        Public KeyCode As Keys
        Public KeyDescription As String
        Public Strg As Boolean
        Public Alt As Boolean
        Public Win As Boolean
        Public Shift As Boolean

        Public Function GetTheShortString() As String
            ' CInt(True) is -1 in Visual Basic, so Math.Abs turns each flag into 1 or 0.
            ' Strg+Shift+F5 gives "1010" & "116" = "1010116"; FromString reads this layout back.
            Return Math.Abs(CInt(Me.Strg)) & Math.Abs(CInt(Me.Alt)) & Math.Abs(CInt(Me.Shift)) & Math.Abs(CInt(Me.Win)) & CStr(Me.KeyCode)
        End Function

        Public Function GetKeyDescription() As String
            ' Strg+Shift+F5 yields "Strg+Shift+F5"; the prefixes always appear in this order.
            Return IIf(Strg, "Strg+", "") & IIf(Alt, "Alt+", "") & IIf(Shift, "Shift+", "") & IIf(Win, "Win+", "") & Me.KeyDescription
        End Function

        Public Shared Function FromString(ByVal xString As String) As StrucKeyResult
            Try
                Dim mNew As New StrucKeyResult
                ' The first four characters are the flags in the order Strg, Alt, Shift, Win; the
                ' rest is the decimal key code.
                mNew.Strg = CBool(xString.Substring(0, 1))
                mNew.Alt = CBool(xString.Substring(1, 1))
                mNew.Shift = CBool(xString.Substring(2, 1))
                mNew.Win = CBool(xString.Substring(3, 1))
                mNew.KeyCode = CInt(xString.Substring(4))
                ' The description is rebuilt the same way KeyDown builds it, because the short
                ' string stores no text.
                If System.Enum.IsDefined(GetType(Keys), mNew.KeyCode) Then
                    mNew.KeyDescription = System.Enum.GetName(GetType(Keys), mNew.KeyCode)
                Else
                    mNew.KeyDescription = "KeyCode " & CStr(mNew.KeyCode)
                End If
                Return mNew
            Catch

            End Try
            ' Reached only when a conversion fails, such as a string shorter than five characters
            ' or non-numeric flags, since the Try returns on success.
            Return Nothing
        End Function

    End Class

End Class
