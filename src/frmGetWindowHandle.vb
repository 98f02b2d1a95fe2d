Public Class frmGetWindowHandle
    Private lasthWnd As IntPtr 'die letzte Fensterhandle

    Public Function GetHwnd() As IntPtr
        ' For IntPtr, Nothing is IntPtr.Zero, so the caller gets Zero on Cancel or when the title
        ' bar closes the dialog.
        If Me.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Return Nothing
        Return lasthWnd
    End Function

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer.Tick
        ' Durch den Timer ersetzen wir die Mouse_Capture-Funktionalität.
        ' Wir prüfen alle 50 Millisekunden anhand der aktuellen Mausposition das Fenster,
        ' welches sich unter der Maus befindet.
        ' Der Einsprungpunkt ist das PictureBox-MouseDown-Event

        Dim X, Y As Integer
        Dim curhWnd As IntPtr
        GetMousePos(X, Y)        'Mausposition ermitteln
        curhWnd = WindowFromPoint(X, Y)

        'Wir bekommen hier ein Fenster, welches auch aus vielen Unterfenster bestehen kann.
        'Orientieren uns an dem verschachtelten Fenster und verfolgen das Elternfenster.
        curhWnd = GetParentHwnd(curhWnd)

        'Den größtmöglichen Rahmen um das Massiv der Fenster zeichnen.
        If Not curhWnd.Equals(lasthWnd) Then
            ' The dialog itself is never framed, so it needs no erasing; every other handle gets a
            ' second DrawFrame before the pointer moves on.
            If Not lasthWnd.Equals(Me.Handle) Then
                DrawFrame(lasthWnd)    'Alten Rahmen entfernen.
            End If
            If Not curhWnd.Equals(Me.Handle) Then
                DrawFrame(curhWnd)    'Neuen Rahmen zeichnen.
            End If
        End If
        lasthWnd = curhWnd         'Merken als das letzte Fenster.

        ' A result of 0 means the left button is up, which ends the drag.
        'Kontrolle, ob die Maustaste immer noch gedrückt ist.
        If GetAsyncKeyState(VK_LBUTTON) = 0 Then           'Maustaste ist nicht mehr gedrückt
            Timer.Enabled = False
            ' The bullseye cursor that MouseDown created is released once the default is back.
            Dim bullseyeCursor As Cursor = Me.Cursor
            Me.Cursor = Cursors.Default
            bullseyeCursor.Dispose()
            ' Released over this dialog: nothing is selected, polling stops and the dialog stays
            ' open.
            If lasthWnd.Equals(Me.Handle) Then
                'Auf diesem Formular ist man gelandet.
                lasthWnd = Nothing
            Else
                DrawFrame(lasthWnd)    'Zeichnet den alten Rahmen weg um das Fenster wieder freizugeben.
                Me.DialogResult = DialogResult.OK
                Me.Close()   'Formular schließen, es darf nicht wieder im Vordergrund sein.
            End If
        End If
    End Sub

    Private Sub frmGetWindowHandle_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Das Formular soll nun wieder in den Hintergrund rücken  
        modAPI.SetTopMost(Me.Handle, False)
    End Sub

    Private Sub frmGetWindowHandle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Dieses Formular soll sich final im Vordergrund befinden
        modAPI.SetTopMost(Me.Handle, True)
    End Sub

    Private Sub picBullseye_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picBullseye.MouseDown
        If e.Button = MouseButtons.Left Then
            Me.Cursor = New Cursor(Me.GetType(), "Bullseye.cur")
            ' Polls the pointer every 50 ms until the button is released.
            Timer.Enabled = True
        End If
    End Sub

End Class
