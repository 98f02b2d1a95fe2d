''' <summary>
''' The Windows API calls of both window dialogs (user32).
''' </summary>
Module modAPI
    ''' <summary>
    ''' Virtual-key code of the left mouse button for GetAsyncKeyState, whose Short result is
    ''' negative while the key is down.
    ''' </summary>
    Public Const VK_LBUTTON As Integer = &H1

    ''' <summary>
    ''' Field order and 32-bit sizes match the Win32 POINT that GetCursorPos fills and
    ''' WindowFromPoint takes by value.
    ''' </summary>
    Private Structure POINTAPI
        Public X As Integer
        Public Y As Integer
    End Structure

    ''' <summary>
    ''' Matches the Win32 RECT field order; GetWindowRect fills it in screen coordinates.
    ''' </summary>
    Private Structure RECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

    ''' <summary>
    ''' Special insert-after handles for SetWindowPos: -1 puts the window in the topmost group, and
    ''' -2 takes it out again.
    ''' </summary>
    Private ReadOnly HWND_TOPMOST As New IntPtr(-1)
    Private ReadOnly HWND_NOTOPMOST As New IntPtr(-2)
    ''' <summary>
    ''' Together these make SetWindowPos ignore the zero position and size passed by SetTopMost, so
    ''' only the z-order changes.
    ''' </summary>
    Private Const SWP_NOSIZE As Integer = &H1
    Private Const SWP_NOMOVE As Integer = &H2

    Private Declare Function GetCursorPos Lib "user32" (ByRef lpPoint As POINTAPI) As Integer
    ''' <summary>
    ''' Aliased so the public wrapper below can use the name WindowFromPoint with plain X and Y.
    ''' </summary>
    Private Declare Function WindowFromPointAPI Lib "user32" Alias "WindowFromPoint" (ByVal Point As POINTAPI) As IntPtr
    Private Declare Function GetParent Lib "user32" (ByVal hwnd As IntPtr) As IntPtr
    Public Declare Function GetAsyncKeyState Lib "user32" (ByVal vKey As Integer) As Short
    Private Declare Function GetClassName Lib "user32" (ByVal hwnd As IntPtr, ByVal lpClassName As System.Text.StringBuilder, ByVal nMaxCount As Integer) As Integer
    Private Declare Function GetWindowText Lib "user32" (ByVal hwnd As IntPtr, ByVal lpString As System.Text.StringBuilder, ByVal cch As Integer) As Integer
    Private Declare Function GetWindowRect Lib "user32" (ByVal hwnd As IntPtr, ByRef lpRect As RECT) As Integer
    Private Declare Function SetWindowPos Lib "user32" (ByVal hwnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer

    Public Sub SetTopMost(ByVal hwnd As IntPtr, ByVal TopMost As Boolean)
        SetWindowPos(hwnd, IIf(TopMost, HWND_TOPMOST, HWND_NOTOPMOST), 0, 0, 0, 0, SWP_NOMOVE Or SWP_NOSIZE)
    End Sub

    ''' <summary>Die Mausposition in Bildschirmkoordinaten.</summary>
    Public Sub GetMousePos(ByRef X As Integer, ByRef Y As Integer)
        Dim pt As POINTAPI
        GetCursorPos(pt)
        X = pt.X
        Y = pt.Y
    End Sub

    Public Function WindowFromPoint(ByVal X As Integer, ByVal Y As Integer) As IntPtr
        Dim pt As POINTAPI
        pt.X = X
        pt.Y = Y
        Return WindowFromPointAPI(pt)
    End Function

    ''' <summary>Folgt GetParent bis zum obersten Elternfenster.</summary>
    Public Function GetParentHwnd(ByVal hwnd As IntPtr) As IntPtr
        ' Climbs until GetParent returns zero and returns the last non-zero handle; a button on a
        ' form gives the form, and a top-level handle comes back unchanged.
        Dim parent As IntPtr = GetParent(hwnd)
        Do While parent <> IntPtr.Zero
            hwnd = parent
            parent = GetParent(hwnd)
        Loop
        Return hwnd
    End Function

    ''' <summary>
    ''' Zeichnet einen invertierten Rahmen um das Fenster; der zweite Aufruf entfernt ihn wieder.
    ''' </summary>
    Public Sub DrawFrame(ByVal hwnd As IntPtr)
        Dim r As RECT
        ' A failed GetWindowRect, such as for a closed window, draws nothing; the erasing call
        ' only matches while the window keeps the same rectangle.
        If GetWindowRect(hwnd, r) = 0 Then Exit Sub
        ControlPaint.DrawReversibleFrame(Rectangle.FromLTRB(r.Left, r.Top, r.Right, r.Bottom), Color.Black, FrameStyle.Thick)
    End Sub

    Public Function EnumClassName(ByVal hwnd As IntPtr) As String
        ' The capacity is passed as the maximum count, so names longer than 255 characters come
        ' back cut short to leave room for the terminator.
        Dim sb As New System.Text.StringBuilder(256)
        GetClassName(hwnd, sb, sb.Capacity)
        Return sb.ToString()
    End Function

    Public Function EnumWindowText(ByVal hwnd As IntPtr) As String
        ' Same limit as for class names: longer titles are cut to 255 characters.
        Dim sb As New System.Text.StringBuilder(256)
        GetWindowText(hwnd, sb, sb.Capacity)
        Return sb.ToString()
    End Function
End Module
