''' <summary>
''' An amount change of an income: the same record as C_Amount_Change. For an hourly income the
''' Amount is the new hourly rate.
''' </summary>
Public Class C_Income_Amount_Change
    Inherits C_Amount_Change

End Class
