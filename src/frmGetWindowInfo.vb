''' <summary>
''' A modal dialog for choosing a window: either by title and/or class, or by the "Standardfenster"
''' or "Aktives" mode. For title and class, the user can drag a bullseye cursor over the screen to
''' capture a window's values. GetWindowInfo preloads the controls from a default and shows the
''' dialog. Pressing the left button on picBullseye starts Timer, and each tick reads the window
''' under the pointer and frames it until the button is released. cmdOK_Click validates the input
''' into the shared Result, which GetWindowInfo returns; Cancel returns Nothing.
''' </summary>
Public Class frmGetWindowInfo

    ''' <summary>
    ''' Created once per form instance and overwritten field by field on each OK.
    ''' </summary>
    Private Result As New StrucWindowInformation
    ''' <summary>
    ''' Window framed at the previous tick, compared with the new one so DrawFrame runs only on
    ''' change; IntPtr.Zero when no drag is active.
    ''' </summary>
    Private mhCurWin As IntPtr

    Private Sub frmGetWindowInfo_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SetTopMost(Me.Handle, False)
    End Sub

    Private Sub frmGetWindowInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SetTopMost(Me.Handle, True)
    End Sub

    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick

        Dim wx As Integer
        Dim wy As Integer
        Dim lButtonDown As Boolean
        Dim nCurWin As IntPtr

        Call GetMousePos(wx, wy)

        nCurWin = WindowFromPoint(wx, wy)

        Dim nParentWin As IntPtr = GetParentHwnd(nCurWin)

        ' A direct child control of this dialog collapses to the form's own handle, which blanks
        ' both text boxes and suppresses framing.
        If chkOnlyParents.Checked Or nParentWin = Me.Handle Then
            nCurWin = nParentWin
        End If

        ' IIf evaluates both branches, so EnumClassName and EnumWindowText still run for this
        ' form; their results are discarded.
        txtClass.Text = IIf(nCurWin = Me.Handle, "", EnumClassName(nCurWin))
        txtTitle.Text = IIf(nCurWin = Me.Handle, "", EnumWindowText(nCurWin))

        ' Moving from window A to B calls DrawFrame(A) then DrawFrame(B); staying over B draws
        ' nothing.
        If Not nCurWin.Equals(mhCurWin) Then
            If mhCurWin <> Me.Handle Then DrawFrame(mhCurWin)
            If nCurWin <> Me.Handle Then DrawFrame(nCurWin)
        End If

        mhCurWin = nCurWin

        ' Any nonzero return counts as the button still being down.
        lButtonDown = GetAsyncKeyState(VK_LBUTTON) <> 0

        If Not lButtonDown Then
            Timer.Enabled = False
            ' The bullseye cursor that MouseDown created is released once the default is back.
            Dim bullseyeCursor As Cursor = Me.Cursor
            Me.Cursor = Cursors.Default
            bullseyeCursor.Dispose()

            ' The last framed window gets one more DrawFrame, and resetting to Zero makes the next
            ' drag start with no previous window.
            If mhCurWin <> Me.Handle Then DrawFrame(mhCurWin)
            mhCurWin = IntPtr.Zero

        End If

    End Sub

    Private Sub picBullseye_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picBullseye.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' The cursor is loaded as a resource named relative to this form's type, and
            ' Timer_Tick disposes it on release.
            Me.Cursor = New Cursor(Me.GetType, "Bullseye.cur")
            Timer.Enabled = True
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        ' Cleared first so that non-TitleClass modes, or an unchecked criterion, return empty
        ' strings rather than values from an earlier OK.
        Result.mTitle = ""
        Result.mClass = ""

        If optTitleClass.Checked Then

            ' Each Exit Sub leaves the dialog open with DialogResult unset, so the user can
            ' correct the input.
            If (Not chkClass.Checked) AndAlso (Not chkTitle.Checked) Then
                MessageBox.Show("Bitte identifizieren Sie das Fenster mindestens über Titel oder Klasse!")
                Exit Sub
            End If

            If chkClass.Checked Then
                If txtClass.Text = "" Then
                    MessageBox.Show("Bitte eine Klasse angeben!")
                    Exit Sub
                End If
                Result.mClass = txtClass.Text
            End If

            If chkTitle.Checked Then
                If txtTitle.Text = "" Then
                    MessageBox.Show("Bitte einen Titel angeben!")
                    Exit Sub
                End If
                Result.mTitle = txtTitle.Text
            End If
            Result.mMode = StrucWindowInformation.WindowMode.TitleClass
        ElseIf optStandardfenster.Checked Then
            Result.mMode = StrucWindowInformation.WindowMode.Standardfenster
        Else
            Result.mMode = StrucWindowInformation.WindowMode.Aktives
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub


    ''' <summary>
    ''' A Nothing DefaultInfo keeps the designer defaults. An empty class or title unchecks its box,
    ''' and the CheckedChanged handlers then disable and clear the text box.
    ''' </summary>
    Public Function GetWindowInfo(ByVal DefaultInfo As StrucWindowInformation) As StrucWindowInformation

        If Not DefaultInfo Is Nothing Then

            If DefaultInfo.mMode = StrucWindowInformation.WindowMode.Aktives Then
                optAktiv.Checked = True
            ElseIf DefaultInfo.mMode = StrucWindowInformation.WindowMode.Standardfenster Then
                optStandardfenster.Checked = True
            Else
                optTitleClass.Checked = True

                If DefaultInfo.mClass <> "" Then
                    chkClass.Checked = True
                    txtClass.Text = DefaultInfo.mClass
                Else
                    chkClass.Checked = False
                End If

                If DefaultInfo.mTitle <> "" Then
                    chkTitle.Checked = True
                    txtTitle.Text = DefaultInfo.mTitle
                Else
                    chkTitle.Checked = False
                End If

            End If

        End If

        ' Closing through the window's close box also yields Cancel, so only cmdOK_Click leads to
        ' Result being returned.
        If ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Return Nothing

        Else

            Return Result

        End If


    End Function

    Private Sub optTitleClass_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optTitleClass.CheckedChanged
        ' The title/class criteria can be edited only in TitleClass mode.
        fraTitleClass.Enabled = optTitleClass.Checked
    End Sub

    Private Sub chkTitle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTitle.CheckedChanged
        txtTitle.Enabled = chkTitle.Checked
        ' Re-checking therefore starts empty, and cmdOK_Click rejects it until a value is typed or
        ' dragged in.
        If Not chkTitle.Checked Then txtTitle.Text = ""
    End Sub

    Private Sub chkClass_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkClass.CheckedChanged
        txtClass.Enabled = chkClass.Checked
        If Not chkClass.Checked Then txtClass.Text = ""
    End Sub

End Class
