''' <summary>
''' Whether an item dialog adds a new item or edits the one handed to it.
''' </summary>
Public Enum FormMode
    NewItem
    EditItem
End Enum
