''' <summary>
''' A host's part: opens the dialog that the first argument names and prints what the user chose.
''' </summary>
Module Program
    ''' <summary>
    ''' This attribute puts the entry thread, where the dialogs run, in a single-threaded apartment.
    ''' </summary>
    <STAThread()> _
    Sub Main(ByVal args() As String)
        ' With no argument the empty string matches no case, and the usage line is printed.
        Select Case If(args.Length > 0, args(0), "")
            Case "handle"
                Console.WriteLine(New frmGetWindowHandle().GetHwnd())
            Case "info"
                ' Nothing is passed as the preset, and a Nothing result means the user cancelled.
                Dim info As StrucWindowInformation = New frmGetWindowInfo().GetWindowInfo(Nothing)
                If info Is Nothing Then
                    Console.WriteLine("cancelled")
                Else
                    Console.WriteLine("mode: " & info.mMode.ToString() & ", title: " & info.mTitle & ", class: " & info.mClass)
                End If
            Case "hotkey"
                ' The optional second argument is a short string such as 1010116; FromString gives
                ' Nothing when it is missing or malformed.
                Dim key As frmHotkey.StrucKeyResult = New frmHotkey().GetHotKey(frmHotkey.StrucKeyResult.FromString(If(args.Length > 1, args(1), Nothing)))
                If key Is Nothing Then
                    Console.WriteLine("cancelled")
                Else
                    Console.WriteLine(key.GetKeyDescription() & " " & key.GetTheShortString())
                End If
            Case Else
                Console.WriteLine("usage: handle | info | hotkey [short string]")
        End Select
    End Sub
End Module
