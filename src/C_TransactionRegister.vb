''' <summary>
''' Fills the transaction register window's list from the register file.
''' </summary>
Public Class C_TransactionRegister

    ''' <summary>
    ''' Lists the entries dated on or after StartDate (every entry when IncludeAll), oldest first.
    ''' Sub-items: 0 blank, 1 date, 2 check number, 3 description, 4 memo, 5 "X" when cleared, 6
    ''' withdraw and 7 add; the unused cells hold a space. Each row's Tag is the entry Key. The
    ''' last row is scrolled into view.
    ''' </summary>
    Public Sub DisplayRegister(ByVal LView As ListView, ByVal StartDate As C_Date, ByVal IncludeAll As Boolean)
        Dim oEntries As New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path)
        Dim oListview As New C_Listview

        LView.BeginUpdate()
        LView.Items.Clear()

        For Each oEntry As C_Transaction_Register_Entry In oEntries.Items
            If IncludeAll OrElse oEntry.EntryDate.Date >= StartDate.BaseDate.Date Then
                Dim oItem As New ListViewItem
                With oItem.SubItems
                    .Item(0).Text = " "
                    .Add(oEntry.EntryDate.ToShortDateString)
                    .Add(oEntry.CheckNumber)
                    .Add(oEntry.Description)
                    .Add(oEntry.Memo)
                    If oEntry.DateClearedSortDate.Length > 0 Then
                        .Add("X")
                    Else
                        .Add(" ")
                    End If
                    If oEntry.TransType = M_Enums.LedgerTransType.Add Then
                        .Add(" ")
                        .Add(MoneyFormat(oEntry.Amount, False, 2, False))
                    Else
                        .Add(MoneyFormat(oEntry.Amount, False, 2, False))
                        .Add(" ")
                    End If
                End With
                oItem.Tag = oEntry.Key
                LView.Items.Add(oItem)
            End If
        Next

        oListview.SetListviewAltLines(LView, False, 2)
        LView.EndUpdate()

        If LView.Items.Count > 0 Then
            LView.Items(LView.Items.Count - 1).EnsureVisible()
        End If
    End Sub

End Class
