<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' These tests move the real cursor and open real windows, so they need a desktop session; the
''' assembly attribute runs them one at a time because they share the pointer.
''' </summary>
Public Class WindowDialogTests
    ''' <summary>
    ''' A single left click at (5, 5) in the receiving control's coordinates, raised on picBullseye
    ''' to start picking a window.
    ''' </summary>
    Private Shared ReadOnly LeftDown As New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)

    <Fact>
    Public Sub GetHwnd_ReturnsTheWindowReleasedOver_NotTheDialogItself()
        ' The form sits at the screen origin and the button fills it, so the pointer at (100, 75)
        ' lies over the button; the form's handle is expected all the same.
        Using target As New Form With {.StartPosition = FormStartPosition.Manual, .Location = New Point(0, 0), .Size = New Size(200, 150)}
            target.Controls.Add(New Button With {.Dock = DockStyle.Fill})
            target.Show()
            ' Lets the form create and show its window before the pointer moves there.
            Application.DoEvents()
            Cursor.Position = New Point(100, 75)
            Dim dlg As New frmGetWindowHandle
            AddHandler dlg.Shown, Sub() Raise(dlg.picBullseye, "OnMouseDown", LeftDown)
            Assert.Equal(target.Handle, dlg.GetHwnd())
        End Using

        Dim self As New frmGetWindowHandle
        Dim stayedOpen As Boolean
        AddHandler self.Shown, Sub()
                                   Cursor.Position = self.picBullseye.PointToScreen(New Point(16, 16))
                                   Raise(self.picBullseye, "OnMouseDown", LeftDown)
                                   Later(500, Sub()
                                                  ' With the pointer over the dialog's own bullseye,
                                                  ' the pick is expected to end with the timer stopped
                                                  ' and the dialog still open, so Cancel then yields
                                                  ' IntPtr.Zero.
                                                  stayedOpen = self.Visible AndAlso Not self.Timer.Enabled
                                                  self.Cancel_Button.PerformClick()
                                              End Sub)
                               End Sub
        Assert.Equal(IntPtr.Zero, self.GetHwnd())
        Assert.True(stayedOpen)
    End Sub

    <Fact>
    Public Sub GetWindowInfo_ReturnsTheDefaultsModeTitleAndClass()
        Dim dlg As New frmGetWindowInfo
        AddHandler dlg.Shown, Sub() dlg.cmdOK.PerformClick()
        ' Clicking OK at once must give the preset back field by field.
        Dim info = dlg.GetWindowInfo(New StrucWindowInformation With {.mMode = StrucWindowInformation.WindowMode.TitleClass, .mTitle = "Editor*", .mClass = "Notepad"})
        Assert.Equal(StrucWindowInformation.WindowMode.TitleClass, info.mMode)
        Assert.Equal("Editor*", info.mTitle)
        Assert.Equal("Notepad", info.mClass)
    End Sub

    <Fact>
    Public Sub Crosshair_FillsTitleAndClassOfTheWindowUnderThePointer()
        ' xmessage is an X11 program, so this test needs an X display; the geometry puts its
        ' window at the screen origin, under the pointer at (20, 20).
        Using target = Process.Start("xmessage", "-geometry +0+0 Ziel")
            Threading.Thread.Sleep(1000)
            Cursor.Position = New Point(20, 20)
            Dim dlg As New frmGetWindowInfo
            AddHandler dlg.Shown, Sub()
                                      dlg.optTitleClass.Checked = True
                                      Raise(dlg.picBullseye, "OnMouseDown", LeftDown)
                                      ' The delay gives the pick time to fill in the title and
                                      ' class before OK is clicked.
                                      Later(500, AddressOf dlg.cmdOK.PerformClick)
                                  End Sub
            Dim info = dlg.GetWindowInfo(Nothing)
            target.Kill()
            Assert.Equal("xmessage", info.mTitle)
            Assert.Equal("Xmessage", info.mClass)
        End Using
    End Sub

    <Fact>
    Public Sub OK_RefusesWithoutTitleAndClass_OrWithACheckedEmptyField()
        Dim dlg As New frmGetWindowInfo
        Dim refused As New List(Of Boolean)
        AddHandler dlg.Shown, Sub()
                                  ' With title and class both empty, OK is expected to show a
                                  ' message and stay open, and again once the class box is checked
                                  ' but still empty.
                                  refused.Add(ShowsMessage(dlg, AddressOf dlg.cmdOK.PerformClick))
                                  dlg.chkClass.Checked = True
                                  refused.Add(ShowsMessage(dlg, AddressOf dlg.cmdOK.PerformClick))
                                  dlg.cmdCancel.PerformClick()
                              End Sub
        Assert.Null(dlg.GetWindowInfo(New StrucWindowInformation With {.mMode = StrucWindowInformation.WindowMode.TitleClass, .mTitle = "", .mClass = ""}))
        Assert.Equal({True, True}, refused)
    End Sub
End Class
