''' <summary>
''' The name box of F_Outgo_Categories. It is the program's text input box (F_TextInputBox) under
''' the name that form uses.
''' </summary>
Public Class F_Outgo_Categories_New
    Inherits F_TextInputBox

End Class
