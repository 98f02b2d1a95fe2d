''' <summary>
''' Tests the hotkey dialog and the seven-character short string of StrucKeyResult: four 0/1 flags
''' for Strg, Alt, Shift and Win, followed by a three-digit key code. Each dialog test acts from
''' Shown, so the simulated input runs while GetHotKey waits for an answer.
''' </summary>
Public Class HotkeyTests
    <Fact>
    Public Sub GetHotKey_TakesTheKeyWithTheModifiersHeld_KeepsAnUnnamedDefault_AndCancelGivesNothing()
        Dim dlg As New frmHotkey
        AddHandler dlg.Shown, Sub()
                                  ' The lone Win press is expected to stick as a modifier, since
                                  ' the F5 event itself carries only Control and Shift.
                                  Raise(dlg, "OnKeyDown", New KeyEventArgs(Keys.LWin))
                                  Raise(dlg, "OnKeyDown", New KeyEventArgs(Keys.F5 Or Keys.Control Or Keys.Shift))
                                  Raise(dlg, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                              End Sub
        ' The preset 0101065 (Alt, Win, key 65) is overwritten: Alt ends false even though the
        ' preset had it.
        Dim key = dlg.GetHotKey(frmHotkey.StrucKeyResult.FromString("0101065"))
        Assert.Equal(Keys.F5, key.KeyCode)
        Assert.Equal({True, False, True, True}, {key.Strg, key.Alt, key.Shift, key.Win})

        Dim unnamed As New frmHotkey
        AddHandler unnamed.Shown, Sub() unnamed.OK_Button.PerformClick()
        Dim kept = unnamed.GetHotKey(frmHotkey.StrucKeyResult.FromString("1000255"))
        ' Closing with OK untouched keeps the preset; key code 255 has no name, so the description
        ' falls back to its number.
        Assert.Equal("Strg+KeyCode 255 1000255", kept.GetKeyDescription() & " " & kept.GetTheShortString())

        Dim cancelled As New frmHotkey
        AddHandler cancelled.Shown, Sub() cancelled.Cancel_Button.PerformClick()
        Assert.Null(cancelled.GetHotKey(Nothing))
    End Sub

    <Fact>
    Public Sub KeycodePrompt_KeepsTheKeyOnANonNumericAnswer()
        Dim dlg As New frmHotkey
        Dim prompted As Boolean
        AddHandler dlg.Shown, Sub()
                                  ' Picking the first list entry is expected to open a key-code
                                  ' prompt; closing it unanswered must leave key 65, Keys.A.
                                  prompted = ShowsMessage(dlg, Sub() dlg.cboKeys.SelectedIndex = 0)
                                  dlg.OK_Button.PerformClick()
                              End Sub
        Assert.Equal(Keys.A, dlg.GetHotKey(frmHotkey.StrucKeyResult.FromString("0000065")).KeyCode)
        Assert.True(prompted)
    End Sub

    <Fact>
    Public Sub FromString_RestoresTheShortString_AndRefusesBadInput()
        Dim key As New frmHotkey.StrucKeyResult With {.KeyCode = Keys.F5, .Strg = True, .Shift = True}
        Dim restored = frmHotkey.StrucKeyResult.FromString(key.GetTheShortString())
        ' F5 is key code 116, so Strg and Shift give the flags 1010 followed by 116.
        Assert.Equal("1010116", restored.GetTheShortString())
        Assert.Equal({True, False, True, False}, {restored.Strg, restored.Alt, restored.Shift, restored.Win})
        Assert.Equal(Keys.F5, restored.KeyCode)
        Assert.Null(frmHotkey.StrucKeyResult.FromString(Nothing))
        ' A string that is too short and a key code that is not digits both give Nothing.
        Assert.Null(frmHotkey.StrucKeyResult.FromString("101"))
        Assert.Null(frmHotkey.StrucKeyResult.FromString("1010abc"))
    End Sub

    <Fact>
    Public Sub GetKeyDescription_NamesModifiersAndKey()
        Assert.Equal("Strg+Shift+F5", frmHotkey.StrucKeyResult.FromString("1010116").GetKeyDescription())
    End Sub
End Class
