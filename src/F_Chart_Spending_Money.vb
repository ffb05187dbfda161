''' <summary>
''' Bar chart of the spending money set asides in each projection column.
''' </summary>
Public Class F_Chart_Spending_Money
    Inherits F_Chart_Bottom_Line

    Public Sub New()
        MyBase.New("Spending Money", "Spending money", "Set asides")
    End Sub

End Class
