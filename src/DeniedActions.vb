''' <summary>
''' What the program does when a permission is denied; the text kept with a permission is the
''' message, or the key shown in the key box.
''' </summary>
Public Enum DeniedActions
    DisplayMessageBox = 0
    DisplayKeyBox
    StatusBarText
    DoNothing
End Enum
