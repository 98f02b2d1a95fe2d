''' <summary>
''' Carries the window-info dialog's answer: a mode, plus the title and class to match.
''' </summary>
Public Class StrucWindowInformation
    Public Enum WindowMode
        Aktives
        Standardfenster
        TitleClass
    End Enum

    Public mMode As WindowMode
    Public mTitle As String
    Public mClass As String
End Class
