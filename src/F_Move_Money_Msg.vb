''' <summary>
''' Shows a money move (date, from, to, amount and memo) for the user to confirm with OK.
''' </summary>
Public Class F_Move_Money_Msg

End Class
