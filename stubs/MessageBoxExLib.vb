' Stand-in for the MessageBoxEx library's manager, which no package registry serves. WheelTag
' creates one (modPublic.CustomMsgBox) and calls nothing on it.
Namespace Utils.MessageBoxExLib

    Public Class MessageBoxExManager
    End Class

End Namespace
