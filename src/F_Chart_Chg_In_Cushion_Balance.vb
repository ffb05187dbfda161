''' <summary>
''' Bar chart of the change in unallocated balance row of the projection, one bar per column.
''' </summary>
Public Class F_Chart_Chg_In_Cushion_Balance
    Inherits F_Chart_Bottom_Line

    Public Sub New()
        MyBase.New("Change In Unallocated Balance", "Change", "Change in unallocated balance")
    End Sub

End Class
