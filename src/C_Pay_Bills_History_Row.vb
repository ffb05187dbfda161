''' <summary>
''' One payee in the pay-bills history: what was paid to one bill, card, sinking fund, saving or
''' the allowance in each of the chosen pay-bills files.
''' </summary>
Public Class C_Pay_Bills_History_Row
    Private meProjGroup As M_Enums.ProjectionGroup = M_Enums.ProjectionGroup.BillPayments
    Private moColAmounts As New List(Of Decimal)
    Private mtObjectKey As String = String.Empty
    Private mtParentName As String = String.Empty
    Private mtParentOutgoCategory As String = String.Empty

    Public Sub New(ByVal ProjGroup As M_Enums.ProjectionGroup, ByVal ObjectKey As String, ByVal Columns As Integer)
        meProjGroup = ProjGroup
        mtObjectKey = ObjectKey
        For i As Integer = 1 To Columns
            moColAmounts.Add(0D)
        Next
    End Sub

    ''' <summary>
    ''' The total paid in each file, one entry per file in the order the files were given.
    ''' </summary>
    Public ReadOnly Property ColAmounts() As List(Of Decimal)
        Get
            Return moColAmounts
        End Get
    End Property
    Public ReadOnly Property ObjectKey() As String
        Get
            Return mtObjectKey
        End Get
    End Property
    Public Property ParentName() As String
        Get
            Return mtParentName
        End Get
        Set(ByVal value As String)
            mtParentName = value
        End Set
    End Property
    ''' <summary>
    ''' The outgo category name of a bill row; empty for the other groups.
    ''' </summary>
    Public Property ParentOutgoCategory() As String
        Get
            Return mtParentOutgoCategory
        End Get
        Set(ByVal value As String)
            mtParentOutgoCategory = value
        End Set
    End Property
    Public ReadOnly Property ProjGroup() As M_Enums.ProjectionGroup
        Get
            Return meProjGroup
        End Get
    End Property
End Class
