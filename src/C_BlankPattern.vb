''' <summary>
''' The pattern of an item with no schedule of its own (unpredictable incomes, unscheduled
''' payments). It holds nothing.
''' </summary>
Public Class C_BlankPattern

End Class
