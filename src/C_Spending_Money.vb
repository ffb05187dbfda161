' Holds the allowance settings and a list of dated amount changes, which XmlSerializer writes as
' AmtChg elements. AddAmountChange re-sorts that list by start sort string after each add.
' CurrentAmount depends on that order, since it keeps the last change in list order that has
' started. AmountChangeItems and AmountChanges hand out the same list object, and assigning
' AmountChanges swaps in a new list without sorting it.
Imports System.Xml.Serialization

''' <summary>
''' The spending money (allowance): a get every Weeks weeks on PayWeekday, set aside on the 1st,
''' the 15th or both. Its amount comes from the amount changes, kept sorted by start date.
''' </summary>
Public Class C_Spending_Money

    Private mbShown As Boolean = True
    Private meFundedOn As M_Enums.FundedOn = M_Enums.FundedOn.First
    Private mePayWeekday As DayOfWeek = DayOfWeek.Sunday
    Private miWeeks As Integer = 1
    Private moAmountChanges As New List(Of C_Spending_Moneys_Change)

    Public Sub AddAmountChange(ByVal AmountChange As C_Spending_Moneys_Change)
        moAmountChanges.Add(AmountChange)
        SortAmountChanges()
    End Sub

    Public Sub RemoveAmountChange(ByVal AmountChange As C_Spending_Moneys_Change)
        ' Removing a change leaves the others in sorted order, so no sort follows.
        moAmountChanges.Remove(AmountChange)
    End Sub

    Public ReadOnly Property AmountChangeCount() As Integer
        Get
            Return moAmountChanges.Count
        End Get
    End Property

    Public ReadOnly Property AmountChangeItem(ByVal Index As Integer) As C_Spending_Moneys_Change
        Get
            ' An index out of range throws, unlike the projection payment list.
            Return moAmountChanges.Item(Index)
        End Get
    End Property

    ''' <summary>
    ''' XmlSerializer skips this property so the same list is not written twice.
    ''' </summary>
    <XmlIgnore()> _
    Public ReadOnly Property AmountChangeItems() As List(Of C_Spending_Moneys_Change)
        Get
            Return moAmountChanges
        End Get
    End Property

    <XmlElement(ElementName:="AmtChg")> _
    Public Property AmountChanges() As List(Of C_Spending_Moneys_Change)
        Get
            Return moAmountChanges
        End Get
        Set(ByVal Value As List(Of C_Spending_Moneys_Change))
            moAmountChanges = Value
        End Set
    End Property

    ''' <summary>
    ''' The amount of the latest change that has started by today (goCurrentDate); 0 when none has.
    ''' </summary>
    Public ReadOnly Property CurrentAmount() As Decimal
        Get
            Dim oDateMethods As New C_DateMethods
            ' Today goes through the same C_DateMethods conversion that the StartDate setter uses,
            ' so the string comparison below matches the stored start strings.
            Dim tToday As String = oDateMethods(goCurrentDate.BaseDate)
            Dim cAmount As Decimal = 0D
            For Each oChange As C_Spending_Moneys_Change In moAmountChanges
                ' With changes of 10 and then 15, where only the first has started, the loop ends
                ' holding 10. A change with an empty start string sorts first and counts as
                ' started.
                If oChange.StartDateSortString <= tToday Then
                    cAmount = oChange.NewAmount
                End If
            Next
            Return cAmount
        End Get
    End Property

    Public Property FundedOn() As M_Enums.FundedOn
        Get
            Return meFundedOn
        End Get
        Set(ByVal Value As M_Enums.FundedOn)
            meFundedOn = Value
        End Set
    End Property

    Public ReadOnly Property FundedOnText() As String
        Get
            ' Any value other than Fifteenth or Both shows the first-of-month text.
            Select Case meFundedOn
                Case M_Enums.FundedOn.Fifteenth
                    Return M_Common.strFIFTEENTH
                Case M_Enums.FundedOn.Both
                    Return M_Common.strBOTH
                Case Else
                    Return M_Common.strFIRST
            End Select
        End Get
    End Property

    Public Property PayWeekday() As DayOfWeek
        Get
            Return mePayWeekday
        End Get
        Set(ByVal Value As DayOfWeek)
            mePayWeekday = Value
        End Set
    End Property

    Public Property Shown() As Boolean
        Get
            Return mbShown
        End Get
        Set(ByVal Value As Boolean)
            mbShown = Value
        End Set
    End Property

    Public Property Weeks() As Integer
        Get
            Return miWeeks
        End Get
        Set(ByVal Value As Integer)
            miWeeks = Value
        End Set
    End Property

    Private Sub SortAmountChanges()
        ' OrderBy is stable, so changes starting on the same date keep the order they were added.
        Dim oSorted As List(Of C_Spending_Moneys_Change) = moAmountChanges.OrderBy(Function(x) x.StartDateSortString).ToList()
        ' The list is refilled rather than replaced by the sorted copy, which keeps the one list
        ' object that AmountChangeItems and AmountChanges hand out.
        moAmountChanges.Clear()
        moAmountChanges.AddRange(oSorted)
    End Sub

End Class
