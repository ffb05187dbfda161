' Event handlers for the main form's side panels: bills, credit cards, special focus items,
' savings, the debt-to-income (DTI) ratio page and the balance sheet. Each list view keeps the
' record key in each row's Tag, and handlers use that key to reload the matching collection from
' its file path, change the record, save it, or pass the key to an edit routine. Add and edit
' dialogs open modally between a C_GreyOutForm created before ShowDialog and a C_ClearForm created
' after it. After a change, ShowCurrentPanel(ShownMainPanel.Allowance) runs first and the affected
' panel is reshown after it, and most handlers then return focus to lvwProjection_Projection.
Option Explicit On
Option Infer Off
Imports A_Real_Budget.M_Delegates
Imports A_Real_Budget.M_Enums
Imports ExtendedRichTextBox
Imports System.Windows.Forms.DataVisualization.Charting


Partial Public Class F_MDIMain
    Inherits Form



#Region " Bills "

    ''' <summary>
    ''' A double-click toggles a bill's shown flag. The fourth column (SubItems(3)) holds "Yes" or a
    ''' single space. The handler flips that text, then writes the new state to the bill file. For
    ''' example, a row showing "Yes" becomes " ", and the saved bill gets Active = False.
    ''' </summary>
    Private Sub lvwBills_Bills_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwBills_Bills.MouseDoubleClick
        Dim tloActiveItem As ListViewItem
        Dim tloShowing As String
        Dim tloItem As C_Bill
        Dim tloBills As C_Bills
        Dim tlnRecordIndex As Integer
        Dim tlsActiveItem As String

        ' Get current category:
        Dim tloCategory As New C_ComboboxItemWithTag
        ' The category is read before anything is refreshed, so the bills panel can be reshown
        ' with the same category filter at the end.
        tloCategory = DirectCast(Me.cmbBills_OutgoCategory.SelectedItem, C_ComboboxItemWithTag)

        If lvwBills_Bills.SelectedItems.Count > 0 Then
            tloActiveItem = DirectCast(lvwBills_Bills.SelectedItems(0), ListViewItem)

            ' Only the exact text "Yes" counts as shown. Any other text, including the single
            ' space written below, is treated as hidden and flips to "Yes".
            tloShowing = tloActiveItem.SubItems(3).Text

            ' Show/hide bill, depending on current value:
            If tloShowing = "Yes" Then
                tloActiveItem.SubItems(3).Text = " "

            Else
                tloActiveItem.SubItems(3).Text = "Yes"
            End If

            ' The collection is reloaded from disk rather than taken from the list view. The row's
            ' Tag key finds the record's index, and that index is used both to read the record and
            ' to write it back.
            tloBills = New C_Bills(gtApp_Bills_Path)
            tlnRecordIndex = tloBills.IndexOf(tloActiveItem.Tag.ToString)
            tloItem = tloBills.Items(tlnRecordIndex)

            ' Check this carefully; it's important not to reverse it:
            tlsActiveItem = tloActiveItem.SubItems(3).Text
            ' Active is set from the cell text after the flip, not before it. Reading the old
            ' value here would save the opposite of what the row now shows.
            If tlsActiveItem = "Yes" Then
                tloItem.Active = True
            Else
                tloItem.Active = False
            End If
            ' The changed record goes back into the same slot before Save, so the file gets the
            ' new Active value and every other bill keeps its position.
            tloBills.Item(tlnRecordIndex) = tloItem
            tloBills.Save()

            ' Repopulate as needed:
            ShowCurrentPanel(ShownMainPanel.Allowance)
            ' The allowance view is rebuilt first, and the bills panel is redrawn after it.
            ' Passing the saved category's ItemTag keeps the list filtered as it was before the
            ' toggle.
            ShowCurrentPanel(ShownMainPanel.Bills, tloCategory.ItemTag)
        End If
    End Sub
    ''' <summary>
    ''' A right mouse release on a selected bill opens it for editing through EditBill. The row's
    ''' Tag key identifies the bill, and both panels are refreshed afterwards in the same order as
    ''' the double-click handler.
    ''' </summary>
    Private Sub lvwBills_Bills_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwBills_Bills.MouseUp
        Dim tlsKeyField As String
        Dim tloActiveItem As ListViewItem

        ' Get the right mouse click.
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso lvwBills_Bills.SelectedItems.Count > 0 Then
            ' Get current category:
            Dim tloCategory As New C_ComboboxItemWithTag
            ' The category is captured before EditBill runs, so the refresh can restore the same
            ' filter whatever the edit changed.
            tloCategory = DirectCast(Me.cmbBills_OutgoCategory.SelectedItem, C_ComboboxItemWithTag)

            ' Get the key field of the item clicked by the mouse.
            tloActiveItem = DirectCast(lvwBills_Bills.SelectedItems(0), ListViewItem)
            ' The Tag holds the bill's key string, and EditBill receives that key, not the row's
            ' display text.
            tlsKeyField = tloActiveItem.Tag.ToString

            ' Edit this bill:
            EditBill(tlsKeyField)

            ' Repopulate as needed:
            ShowCurrentPanel(ShownMainPanel.Allowance)
            ' The refresh runs whether or not the edit saved anything, because EditBill returns no
            ' result here.
            ShowCurrentPanel(ShownMainPanel.Bills, tloCategory.ItemTag)
        End If
    End Sub
    ''' <summary>
    ''' Clone and Delete are usable only while a row is selected. Handlers that read
    ''' SelectedItems(0) without checking the count depend on this rule.
    ''' </summary>
    Private Sub lvwBills_Bills_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwBills_Bills.SelectedIndexChanged
        If lvwBills_Bills.SelectedItems.Count > 0 Then
            ' Something is selected; enable buttons:
            btnBills_Clone.Enabled = True
            btnBills_Delete.Enabled = True

        Else
            ' Nothing is selected; disable buttons:
            btnBills_Clone.Enabled = False
            btnBills_Delete.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Closing the bills panel goes back to the allowance view.
    ''' </summary>
    Private Sub picBills_Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBills_Cancel.Click
        ShowCurrentPanel(ShownMainPanel.Allowance)
    End Sub

    ''' <summary>
    ''' Opens the outgo category editor. If anything changed, the handler reloads the category combo
    ''' box and restores the category that was selected before the dialog opened.
    ''' </summary>
    Private Sub picEditCategory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picEditCategory.Click
        Dim tolCurrentCategory As C_ComboboxItemWithTag
        Dim tfrmEdit As F_Outgo_Categories


        ' Get current category:
        tolCurrentCategory = DirectCast(Me.cmbBills_OutgoCategory.SelectedItem, C_ComboboxItemWithTag)

        ' Edit categories:
        tfrmEdit = New F_Outgo_Categories
        tfrmEdit.ShowDialog()

        ' The combo box is rebuilt only when the dialog reports changes, so a cancelled dialog
        ' leaves the current list and selection alone.
        If tfrmEdit.ChangesMade Then
            ' Repopulate as needed:
            PopulateCategories(cmbBills_OutgoCategory, False)
            ' Repopulating the combo clears its selection, so the earlier category is found again
            ' by its tag. This reads tolCurrentCategory, which was captured before the dialog
            ' opened.
            SelectComboboxItemByTag(cmbBills_OutgoCategory, tolCurrentCategory.ItemTag)
        End If

        ' Whether cancelled or saved, finish here:
        Me.cmbBills_OutgoCategory.Focus()
    End Sub

#End Region


#Region " Credit Cards "

    ''' <summary>
    ''' Opens the credit card form in new-card mode. The dialog result is not checked, so the
    ''' allowance and credit card panels are refreshed whether the user saved or cancelled.
    ''' </summary>
    Private Sub btnCreditCards_Add_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCreditCards_Add.Click
        Dim tlfrmAdd As F_Credit_Card
        Dim tlfrmMainBackup As Form
        Dim tloGreyOutMainScreenBackup As C_GreyOutForm
        Dim tloClearMainScreen As C_ClearForm


        tlfrmAdd = New F_Credit_Card
        tlfrmAdd.Mode = EventMode.NewEvent

        ' Grey out main form, but not any other forms or message boxes:
        tlfrmMainBackup = Me
        ' The grey-out object is created before ShowDialog and the clear object after it. Other
        ' dialogs in this file follow the same pairing, and new dialogs should keep this order.
        tloGreyOutMainScreenBackup = New C_GreyOutForm(tlfrmMainBackup)

        ' Activate the form modally:
        tlfrmAdd.ShowDialog(Me)

        ' Clear before redraw:
        tlfrmMainBackup = Me
        ' Creating a C_ClearForm after the dialog closes comes before the repaint below, as the
        ' existing comment describes.
        tloClearMainScreen = New C_ClearForm(tlfrmMainBackup)

        ' Repopulate as needed:
        ShowCurrentPanel(ShownMainPanel.Allowance)
        ' The credit card panel is shown through ShowCurrentPanel here, while the delete, reorder
        ' and toggle handlers use OpenSlider for the same panel.
        ShowCurrentPanel(ShownMainPanel.CreditCards)
        Me.lvwProjection_Projection.Focus()
    End Sub

    ''' <summary>
    ''' Deletes the first selected card by its Tag key through DeleteCreditCard, then refreshes the
    ''' allowance view and reopens the credit card slider.
    ''' </summary>
    Private Sub btnCreditCards_Delete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCreditCards_Delete.Click
        Dim tlsKeyField As String
        Dim tloItem As ListViewItem


        ' Delete selected card, and reset:
        tloItem = Me.lvwCreditCards_Cards.SelectedItems(0)
        ' SelectedItems(0) is read without a count check. The Delete button is enabled only while
        ' a row is selected, in lvwCreditCards_Cards_SelectedIndexChanged.
        tlsKeyField = tloItem.Tag.ToString
        DeleteCreditCard(tlsKeyField)

        ' Repopulate as needed:
        ShowCurrentPanel(ShownMainPanel.Allowance)
        ' The allowance refresh comes first so that totals reflect the removed card before the
        ' card list is shown again.
        OpenSlider(ShownMainPanel.CreditCards)
    End Sub

    ''' <summary>
    ''' Reordering is done in ReorderCreditCards. This handler only refreshes the allowance view and
    ''' reopens the credit card slider so the new order appears.
    ''' </summary>
    Private Sub btnCreditCards_Reorder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCreditCards_Reorder.Click
        ' Replace the listview with a delimitted file on disk:
        ReorderCreditCards()

        ' Repopulate as needed:
        ShowCurrentPanel(ShownMainPanel.Allowance)
        OpenSlider(ShownMainPanel.CreditCards)
    End Sub

    ''' <summary>
    ''' True is passed to ListCreditCardPayments, which builds the card payments listing.
    ''' </summary>
    Private Sub lnkCreditCards_Payments_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCreditCards_Payments.LinkClicked
        ' Make credit card payments listing:
        ListCreditCardPayments(True)
    End Sub

    ''' <summary>
    ''' Toggles whether a credit card is shown. Here the flag is in the second column (SubItems(1)),
    ''' unlike bills, which use the fourth. The new state is saved to the card's Active property in
    ''' the credit card file.
    ''' </summary>
    Private Sub lvwCreditCards_Cards_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwCreditCards_Cards.MouseDoubleClick
        Dim tloItem As ListViewItem
        Dim tloShowing As String
        Dim tloItemRead As C_Credit_Card
        Dim tloItems As C_Credit_Cards
        Dim tlnRecordIndex As Integer


        ' Toggle the "Show" value
        ' Turn off the "do not show projected value" for an item
        If lvwCreditCards_Cards.SelectedItems.Count > 0 Then
            tloItem = lvwCreditCards_Cards.SelectedItems(0)

            ' Only the exact text "Yes" is treated as shown. A blank or any other text flips to
            ' "Yes".
            tloShowing = tloItem.SubItems(1).Text

            ' Show/hide card, depending on current value:
            If tloShowing = "Yes" Then
                tloItem.SubItems(1).Text = " "

            Else
                tloItem.SubItems(1).Text = "Yes"
            End If

            ' Get current item:
            tloItems = New C_Credit_Cards(gtApp_Credit_Card_Path)
            ' The row's Tag key is looked up in a fresh copy of the collection loaded from
            ' gtApp_Credit_Card_Path. The index returned is used for both the read and the
            ' write-back.
            tlnRecordIndex = tloItems.IndexOf(tloItem.Tag.ToString)
            tloItemRead = tloItems.Items(tlnRecordIndex)

            ' Save:
            Select Case tloItem.SubItems(1).Text
                ' The Select Case reads the cell after the flip. For example, " " before the
                ' double-click becomes "Yes", and Active is saved as True.
                Case "Yes"
                    tloItemRead.Active = True

                Case Else
                    tloItemRead.Active = False

            End Select
            ' Writing the record back into its slot before Save is what puts the change into the
            ' file, because the collection is what gets saved.
            tloItems.Item(tlnRecordIndex) = tloItemRead
            tloItems.Save()

            ' Repopulate as needed:
            ShowCurrentPanel(ShownMainPanel.Allowance)
            OpenSlider(ShownMainPanel.CreditCards)
        End If
    End Sub
    ''' <summary>
    ''' A right mouse release on a selected card opens F_Credit_Card in edit mode for that card. The
    ''' panels are refreshed only when the dialog returns OK, but the main screen is cleared on both
    ''' outcomes.
    ''' </summary>
    Private Sub lvwCreditCards_Cards_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwCreditCards_Cards.MouseUp
        Dim tlsKeyField As String
        Dim tloActiveItem As ListViewItem
        Dim tloItemRead As C_Credit_Card
        Dim tlfrmEdit As F_Credit_Card
        Dim tlfrmMainBackup As Form
        Dim tloGreyOutMainScreenBackup As C_GreyOutForm
        Dim tloClearMainScreen As C_ClearForm


        ' Get the right mouse click.
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso lvwCreditCards_Cards.SelectedItems.Count > 0 Then
            ' Get the key field of the item clicked by the mouse.
            tloActiveItem = DirectCast(lvwCreditCards_Cards.SelectedItems(0), ListViewItem)
            ' The Tag key is used to fetch the card record, and the record's own Key, not the Tag
            ' text, is then handed to the edit form.
            tlsKeyField = tloActiveItem.Tag.ToString

            ' Get the item:
            tloItemRead = New C_Credit_Cards(gtApp_Credit_Card_Path).ItemByKey(tlsKeyField)

            ' Edit the record:
            tlfrmEdit = New F_Credit_Card
            tlfrmEdit.Mode = EventMode.EditEvent
            ' CreditCardKey tells the edit form which record to load. It is set before ShowDialog,
            ' while Mode is already EditEvent.
            tlfrmEdit.CreditCardKey = tloItemRead.Key

            ' Grey out main form, but not any other forms or message boxes:
            tlfrmMainBackup = Me
            tloGreyOutMainScreenBackup = New C_GreyOutForm(tlfrmMainBackup)

            ' Activate the form modally:
            If tlfrmEdit.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                ' On OK, the clear comes before the refresh, matching the add handler's order of
                ' clear first, then repaint.
                tlfrmMainBackup = Me
                tloClearMainScreen = New C_ClearForm(tlfrmMainBackup)

                ' Repopulate as needed:
                ShowCurrentPanel(ShownMainPanel.Allowance)
                OpenSlider(ShownMainPanel.CreditCards)

            Else
                ' Clear before redraw:
                tlfrmMainBackup = Me
                ' On cancel nothing was saved, so only the clear is done and the panels are left
                ' as they were.
                tloClearMainScreen = New C_ClearForm(tlfrmMainBackup)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Delete is enabled only while a card is selected, which btnCreditCards_Delete_Click relies on
    ''' when it reads SelectedItems(0).
    ''' </summary>
    Private Sub lvwCreditCards_Cards_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lvwCreditCards_Cards.SelectedIndexChanged
        If lvwCreditCards_Cards.SelectedItems.Count > 0 Then
            ' Something is selected; enable buttons:
            Me.btnCreditCards_Delete.Enabled = True

        Else
            ' Nothing is selected; disable buttons:
            Me.btnCreditCards_Delete.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Closing the credit card panel goes back to the allowance view.
    ''' </summary>
    Private Sub picCreditCards_Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picCreditCards_Cancel.Click
        ShowCurrentPanel(ShownMainPanel.Allowance)
    End Sub

#End Region

#Region " Special Focus "

    ''' <summary>
    ''' Opens the sinking fund form to add a special focus item. The panels are refreshed only on
    ''' OK, but the main screen is cleared and focus goes back to the projection list on every
    ''' outcome.
    ''' </summary>
    Private Sub btnSF_Add_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSF_Add.Click
        Dim tlfrmAdd As F_Sinking_Fund
        Dim tlfrmMainBackup As Form
        Dim tloGreyOutMainScreenBackup As C_GreyOutForm
        Dim tloClearMainScreen As C_ClearForm


        tlfrmAdd = New F_Sinking_Fund
        tlfrmAdd.Mode = EventMode.NewEvent
        ' The new item's form receives the projection's PaymentsStartDate from moProjectionDates,
        ' so it works from the same start date the projection uses.
        tlfrmAdd.PaymentsStartDate = Me.moProjectionDates.PaymentsStartDate

        ' Grey out main form, but not any other forms or message boxes:
        tlfrmMainBackup = Me
        tloGreyOutMainScreenBackup = New C_GreyOutForm(tlfrmMainBackup)

        ' Activate the form modally:
        If tlfrmAdd.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' Repopulate as needed:
            ShowCurrentPanel(ShownMainPanel.Allowance)
            ShowCurrentPanel(ShownMainPanel.SpecialFocus)
        End If
        ' The clear runs after the If, so it covers both the OK and the cancel paths.
        tlfrmMainBackup = Me
        tloClearMainScreen = New C_ClearForm(tlfrmMainBackup)
        Me.lvwProjection_Projection.Focus()
    End Sub
    ''' <summary>
    ''' Deletes the selected special focus item by its Tag key, then refreshes the allowance view
    ''' and reopens the special focus slider.
    ''' </summary>
    Private Sub btnSF_Delete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSF_Delete.Click
        Dim tlsKeyField As String
        Dim tloItem As ListViewItem


        ' Delete selected item:
        tloItem = Me.lvwSF_Items.SelectedItems(0)
        ' No count check is made here, because btnSF_Delete is enabled only while lvwSF_Items has
        ' a selection.
        tlsKeyField = tloItem.Tag.ToString
        DeleteSinkingFund(tlsKeyField)

        ' Repopulate as needed:
        ShowCurrentPanel(ShownMainPanel.Allowance)
        OpenSlider(ShownMainPanel.SpecialFocus)
    End Sub

    ''' <summary>
    ''' ReorderSpecialFocus does the reordering. This handler only refreshes the allowance view and
    ''' reopens the slider so the new order shows.
    ''' </summary>
    Private Sub btnSF_Reorder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSF_Reorder.Click
        ' Replace the listview with a delimitted file on disk:
        ReorderSpecialFocus()

        ' Repopulate as needed:
        ShowCurrentPanel(ShownMainPanel.Allowance)
        OpenSlider(ShownMainPanel.SpecialFocus)
    End Sub

    ''' <summary>
    ''' Toggles the "Yes" text in the second column and saves it to the item's Shown property, not
    ''' Active, in the special focus file.
    ''' </summary>
    Private Sub lvwSF_Items_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwSF_Items.MouseDoubleClick
        Dim tloItem As ListViewItem
        Dim tloShowing As String
        Dim tloEvents As C_Special_Focuses
        Dim tloEvent As C_Special_Focus
        Dim tlnRecordIndex As Integer

        ' Toggle the "Show" value
        ' Turn off the "do not show projected value" for an item
        If lvwSF_Items.SelectedItems.Count > 0 Then
            tloItem = lvwSF_Items.SelectedItems(0)

            ' Only the exact text "Yes" reads as shown. Anything else is flipped to "Yes".
            tloShowing = tloItem.SubItems(1).Text

            ' Show/hide item, depending on current value:
            If tloShowing = "Yes" Then
                tloItem.SubItems(1).Text = " "

            Else
                tloItem.SubItems(1).Text = "Yes"
            End If

            ' Get current item:
            tloEvents = New C_Special_Focuses(gtApp_Special_Focus_Path)
            ' The record is found by the row's Tag key in a collection freshly loaded from
            ' gtApp_Special_Focus_Path.
            tlnRecordIndex = tloEvents.IndexOf(tloItem.Tag.ToString)
            tloEvent = tloEvents.Items(tlnRecordIndex)

            ' Save:
            Select Case tloItem.SubItems(1).Text
                Case "Yes"
                    ' Shown follows the cell text after the flip. For example, "Yes" becomes " ",
                    ' and Shown is saved as False.
                    tloEvent.Shown = True

                Case Else
                    tloEvent.Shown = False

            End Select
            tloEvents.Item(tlnRecordIndex) = tloEvent
            tloEvents.Save()

            ' Repopulate as needed:
            ShowCurrentPanel(ShownMainPanel.Allowance)
            OpenSlider(ShownMainPanel.SpecialFocus)
        End If
    End Sub
    ''' <summary>
    ''' A right mouse release on a selected item passes its Tag key to EditSinkingFund with True as
    ''' the second argument. No refresh is done in this handler.
    ''' </summary>
    Private Sub lvwSF_Items_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwSF_Items.MouseUp
        Dim tlsKeyField As String
        Dim tloActiveItem As ListViewItem


        ' Get the right mouse click.
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso lvwSF_Items.SelectedItems.Count > 0 Then
            ' Get the key field of the item clicked by the mouse.
            tloActiveItem = DirectCast(lvwSF_Items.SelectedItems(0), ListViewItem)
            ' The Tag holds the record key, which is what EditSinkingFund needs to find the item.
            tlsKeyField = tloActiveItem.Tag.ToString

            ' Edit this item:
            EditSinkingFund(tlsKeyField, True)
        End If
    End Sub
    ''' <summary>
    ''' Delete is enabled only while an item is selected, which is the precondition for
    ''' btnSF_Delete_Click.
    ''' </summary>
    Private Sub lvwSF_Items_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lvwSF_Items.SelectedIndexChanged
        If lvwSF_Items.SelectedItems.Count > 0 Then
            ' Something is selected; enable buttons:
            Me.btnSF_Delete.Enabled = True

        Else
            ' Nothing is selected; disable buttons:
            Me.btnSF_Delete.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Closing the sinking funds panel goes back to the allowance view.
    ''' </summary>
    Private Sub picSinkingFunds_Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picSinkingFunds_Cancel.Click
        ShowCurrentPanel(ShownMainPanel.Allowance)
    End Sub

#End Region


#Region " Savings "

    ''' <summary>
    ''' Opens F_Savings to add a savings item, starting from the projection's PaymentsStartDate. The
    ''' allowance and savings panels are refreshed only on OK, while the clear and the focus reset
    ''' always run.
    ''' </summary>
    Private Sub btnSavings_Add_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSavings_Add.Click
        Dim tlfrmAdd As F_Savings
        Dim tlfrmBackup As Form
        Dim tloGreyOutMainScreenBackup As C_GreyOutForm
        Dim tloClearMainScreen As C_ClearForm


        tlfrmAdd = New F_Savings
        tlfrmAdd.Mode = EventMode.NewEvent
        ' The start date comes from moProjectionDates, so new savings begin from the same point as
        ' the projection.
        tlfrmAdd.PaymentsStartDate = Me.moProjectionDates.PaymentsStartDate

        ' Grey out main form, but not any other forms or message boxes:
        tlfrmBackup = Me
        tloGreyOutMainScreenBackup = New C_GreyOutForm(tlfrmBackup)

        ' Activate the form modally:
        If tlfrmAdd.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' Repopulate as needed:
            ShowCurrentPanel(ShownMainPanel.Allowance)
            ShowCurrentPanel(ShownMainPanel.Saving)
        End If
        ' The clear runs on both the OK and the cancel paths, after the dialog has closed.
        tlfrmBackup = Me
        tloClearMainScreen = New C_ClearForm(tlfrmBackup)
        Me.lvwProjection_Projection.Focus()
    End Sub

    ''' <summary>
    ''' Deletes the selected savings item by its Tag key and reopens the savings slider after the
    ''' allowance refresh.
    ''' </summary>
    Private Sub btnSavings_Delete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSavings_Delete.Click
        Dim tlsKeyField As String
        Dim tloItem As ListViewItem


        ' Delete selected item:
        tloItem = Me.lvwSavings_Savings.SelectedItems(0)
        tlsKeyField = tloItem.Tag.ToString
        DeleteSaving(tlsKeyField)

        ' Repopulate as needed:
        ShowCurrentPanel(ShownMainPanel.Allowance)
        OpenSlider(ShownMainPanel.Saving)
    End Sub

    ''' <summary>
    ''' ReorderSavings does the work, and the two refresh calls show the new order.
    ''' </summary>
    Private Sub btnSavings_Reorder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSavings_Reorder.Click
        ' Replace the listview with a delimitted file on disk:
        ReorderSavings()

        ' Repopulate as needed:
        ShowCurrentPanel(ShownMainPanel.Allowance)
        OpenSlider(ShownMainPanel.Saving)
    End Sub

    ''' <summary>
    ''' Handles DoubleClick, not MouseDoubleClick, so any button's double-click toggles the
    ''' second-column flag. The new state is saved to the record's Shown property in the savings
    ''' file.
    ''' </summary>
    Private Sub lvwSavings_Savings_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwSavings_Savings.DoubleClick
        Dim tloItem As ListViewItem
        Dim tloShowing As String
        Dim tloSavings As C_Savings
        Dim tloSaving As C_Saving
        Dim tlnRecordIndex As Integer


        ' Toggle the "Show" value
        ' Turn off the "do not show projected value" for an item
        If Me.lvwSavings_Savings.SelectedItems.Count > 0 Then
            tloItem = Me.lvwSavings_Savings.SelectedItems(0)

            ' Only the exact text "Yes" is treated as shown. A blank flips to "Yes".
            tloShowing = tloItem.SubItems(1).Text

            ' Show/hide account, depending on current value:
            If tloShowing = "Yes" Then
                tloItem.SubItems(1).Text = " "

            Else
                tloItem.SubItems(1).Text = "Yes"
            End If

            ' Get current item:
            tloSavings = New C_Savings(gtApp_Savings_Path)
            ' The Tag key finds the record's index in a copy of the collection reloaded from
            ' gtApp_Savings_Path, and the same index is used for the write-back.
            tlnRecordIndex = tloSavings.IndexOf(tloItem.Tag.ToString)
            tloSaving = tloSavings.Items(tlnRecordIndex)

            ' Save:
            Select Case tloItem.SubItems(1).Text
                Case "Yes"
                    tloSaving.Shown = True

                Case Else
                    tloSaving.Shown = False

            End Select
            tloSavings.Item(tlnRecordIndex) = tloSaving
            tloSavings.Save()

            ' Repopulate as needed:
            ShowCurrentPanel(ShownMainPanel.Allowance)
            OpenSlider(ShownMainPanel.Saving)
        End If
    End Sub
    ''' <summary>
    ''' A right mouse release on a selected row calls EditSaving with the row's Tag key and True.
    ''' Any refreshing is left to EditSaving.
    ''' </summary>
    Private Sub lvwSavings_Savings_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwSavings_Savings.MouseUp
        Dim tlsKeyField As String
        Dim tloActiveItem As ListViewItem


        ' Get the right mouse click.
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso lvwSavings_Savings.SelectedItems.Count > 0 Then
            ' Get the key field of the item clicked by the mouse.
            tloActiveItem = DirectCast(lvwSavings_Savings.SelectedItems(0), ListViewItem)
            tlsKeyField = tloActiveItem.Tag.ToString

            ' Edit this saving:
            EditSaving(tlsKeyField, True)
        End If
    End Sub
    ''' <summary>
    ''' Delete is enabled only while a savings row is selected, which btnSavings_Delete_Click relies
    ''' on.
    ''' </summary>
    Private Sub lvwSavings_Savings_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lvwSavings_Savings.SelectedIndexChanged
        If lvwSavings_Savings.SelectedItems.Count > 0 Then
            ' Something is selected; enable buttons:
            Me.btnSavings_Delete.Enabled = True

        Else
            ' Nothing is selected; disable buttons:
            Me.btnSavings_Delete.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Closing the savings panel goes back to the allowance view.
    ''' </summary>
    Private Sub picSavings_Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picSavings_Cancel.Click
        ShowCurrentPanel(ShownMainPanel.Allowance)
    End Sub
#End Region

#Region " DTI Ratio "

    ''' <summary>
    ''' Adds a DTI bill row. Side is not set here, so F_DTI_Row uses whatever side it defaults to,
    ''' while the income handler sets DTISide.Income explicitly.
    ''' </summary>
    Private Sub btnGTI_AddBill_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDTI_AddBill.Click
        Dim tlfrmAdd As F_DTI_Row
        Dim tlfrmMainBackup As Form
        Dim tloGreyOutMainScreenBackup As C_GreyOutForm
        Dim tloClearMainScreen As C_ClearForm


        ' Only the allowance view is refreshed on OK. The DTI lists are not reshown by this
        ' handler.
        tlfrmAdd = New F_DTI_Row

        ' Grey out main form, but not any other forms or message boxes:
        tlfrmMainBackup = Me
        tloGreyOutMainScreenBackup = New C_GreyOutForm(tlfrmMainBackup)

        ' Activate the form modally:
        If tlfrmAdd.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' Repopulate as needed:
            ShowCurrentPanel(ShownMainPanel.Allowance)
        End If
        tlfrmMainBackup = Me
        tloClearMainScreen = New C_ClearForm(tlfrmMainBackup)
        Me.lvwProjection_Projection.Focus()
    End Sub
    ''' <summary>
    ''' Adds a gross income row. The handler matches the bill one, except that the form's Side is
    ''' set to Income before it opens.
    ''' </summary>
    Private Sub btnGTI_AddIncome_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDTI_AddIncome.Click
        Dim tlfrmAdd As F_DTI_Row
        Dim tlfrmMainBackup As Form
        Dim tloGreyOutMainScreenBackup As C_GreyOutForm
        Dim tloClearMainScreen As C_ClearForm


        tlfrmAdd = New F_DTI_Row
        ' Side must be set before ShowDialog so the form saves the row on the income side.
        tlfrmAdd.Side = DTISide.Income

        ' Grey out main form, but not any other forms or message boxes:
        tlfrmMainBackup = Me
        tloGreyOutMainScreenBackup = New C_GreyOutForm(tlfrmMainBackup)

        ' Activate the form modally:
        If tlfrmAdd.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' Repopulate as needed:
            ShowCurrentPanel(ShownMainPanel.Allowance)
        End If
        tlfrmMainBackup = Me
        tloClearMainScreen = New C_ClearForm(tlfrmMainBackup)
        Me.lvwProjection_Projection.Focus()
    End Sub
    ''' <summary>
    ''' Builds a C_CopyPanel from the whole DTI panel, then returns focus to the projection list.
    ''' </summary>
    Private Sub btnGTI_CopyPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDTI_CopyPage.Click
        ' Copy the panel:
        Dim tloCopy As C_CopyPanel


        ' The constructor receives pnlDTIRatio, and nothing else is called on the object
        ' afterwards.
        tloCopy = New C_CopyPanel(Me.pnlDTIRatio)
        Me.lvwProjection_Projection.Focus()
    End Sub
    ''' <summary>
    ''' Prints the DTI page. It builds a temporary four-column list view with a title row, the rows
    ''' of each source list and the ratio line, converts it to list box lines, adds spacing, and
    ''' sends the result to F_Print_Window with a header and footer.
    ''' </summary>
    Private Sub btnDTI_Print_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDTI_Print.Click
        Dim tlsTitle As String
        Dim tlsHeader As String
        Dim tloWorking As C_StringBuilder
        Dim tloWork As ListView
        Dim tlfrmPrint As F_Print_Window
        Dim tloSource As C_Print_Source
        Dim tloListview As C_ConvertListviewToListbox
        Dim tloDestination As ListBox
        Dim tlsItemRead As String
        Dim tlsBlankItem As String


        ' The title is used both in the header text and as the print document name.
        tlsTitle = "Debt-to-income Ratio"
        tloWorking = New C_StringBuilder
        tloWorking.AppendString(gtCurrentDataSetName)
        tloWorking.AppendString(vbCrLf)
        tloWorking.AppendString(tlsTitle)
        tloWorking.AppendString(vbCrLf)
        tloWorking.AppendString(Now.ToShortDateString)
        ' The header is three lines joined by vbCrLf: the data set name, the title and today's
        ' short date.
        tlsHeader = tloWorking.FullText

        ' Get the values to preview/print:
        If Not GetPrintParameters(Me, tlsHeader, True) Then Return

        ' Load up a temporary listview with titles, blank rows and the total:
        tloWork = New ListView
        ' HeaderStyle None keeps column captions out of the output. The four 80-wide columns are
        ' the layout that every row below must fill.
        With tloWork
            .View = View.Details
            .HeaderStyle = ColumnHeaderStyle.None
            .Columns.Add("0", 80, HorizontalAlignment.Left)
            .Columns.Add("1", 80, HorizontalAlignment.Right)
            .Columns.Add("2", 80, HorizontalAlignment.Right)
            .Columns.Add("3", 80, HorizontalAlignment.Right)
        End With

        ' Monthly bills
        Dim tloTitle As New ListViewItem
        ' Every hand-built row fills all four cells, so each row has the same number of cells when
        ' converted.
        With tloTitle
            .SubItems(0).Text = "*** Monthly Bills ***"
            .SubItems.Add(" ")
            .SubItems.Add(" ")
            .SubItems.Add(" ")
        End With
        tloWork.Items.Add(tloTitle)
        ' Each source row is cloned so that the edits below never change the on-screen list. Two
        ' blank cells are appended to pad it out to the four printed columns.
        For tlnCounter As Integer = 0 To Me.lvwDTI_MonthlyBills.Items.Count - 1
            Dim tloItem As New ListViewItem
            tloItem = DirectCast(Me.lvwDTI_MonthlyBills.Items(tlnCounter).Clone, ListViewItem)
            tloItem.SubItems.Add(" ")
            tloItem.SubItems.Add(" ")

            ' If it's the total line, make adjustments:
            If tloItem.SubItems(0).Text.StartsWith(mtTotalLine) Then
                tloItem.SubItems(0).Text = " "
                tloItem.SubItems(2).Text = tloItem.SubItems(1).Text
                tloItem.SubItems(1).Text = " "
            End If

            tloWork.Items.Add(tloItem)
        Next tlnCounter

        ' Skip a line:
        Dim tloSkippedLine As New ListViewItem
        With tloSkippedLine
            .SubItems(0).Text = " "
            .SubItems.Add(" ")
            .SubItems.Add(" ")
            .SubItems.Add(" ")
        End With
        tloWork.Items.Add(tloSkippedLine)

        ' Gross monthly income
        Dim tloTitle2 As New ListViewItem
        With tloTitle2
            .SubItems(0).Text = "*** Gross Monthly Income ***"
            .SubItems.Add(" ")
            .SubItems.Add(" ")
            .SubItems.Add(" ")
        End With
        tloWork.Items.Add(tloTitle2)
        ' The income list goes through the same clone, padding and total-line shift as the bills
        ' list above.
        For tlnCounter As Integer = 0 To Me.lvwDTI_GrossMonthlyIncome.Items.Count - 1
            Dim tloItem As New ListViewItem
            tloItem = DirectCast(Me.lvwDTI_GrossMonthlyIncome.Items(tlnCounter).Clone, ListViewItem)
            tloItem.SubItems.Add(" ")
            tloItem.SubItems.Add(" ")

            ' If it's the total line, make adjustments:
            If tloItem.SubItems(0).Text.StartsWith(mtTotalLine) Then
                tloItem.SubItems(0).Text = " "
                tloItem.SubItems(2).Text = tloItem.SubItems(1).Text
                tloItem.SubItems(1).Text = " "
            End If

            tloWork.Items.Add(tloItem)
        Next tlnCounter

        ' Skip a line:
        Dim tloSkippedLine2 As New ListViewItem
        With tloSkippedLine2
            .SubItems(0).Text = " "
            .SubItems.Add(" ")
            .SubItems.Add(" ")
            .SubItems.Add(" ")
        End With
        tloWork.Items.Add(tloSkippedLine2)

        ' Total
        Dim tloTotal As New ListViewItem
        ' The last row carries the ratio's title, prefixed with ">>> ", in the first column and
        ' its value in the fourth, so it lines up right of both section totals.
        With tloTotal
            .SubItems(0).Text = ">>> " + Me.lblDTI_Title.Text
            .SubItems.Add(" ")
            .SubItems.Add(" ")
            .SubItems.Add(Me.lblDTI_Value.Text)
        End With
        tloWork.Items.Add(tloTotal)

        ' Convert the work listview into a listbox:
        tloListview = New C_ConvertListviewToListbox(tloWork, LocalINIValues.PrintColumnSpacing, 8, True)
        ' The converter takes the column spacing from LocalINIValues, along with 8 and True. Its
        ' FontSize comes from the same settings, so the printed columns line up with the print
        ' font.
        tloListview.FontSize = LocalINIValues.PrintFontSize
        tloDestination = tloListview.Convert(True)

        ' Insert a blank line before each title and before the total:
        tlsBlankItem = " "
        ' The loop walks backward so that each Insert shifts only lines already visited. It stops
        ' at index 1, so the first "***" title at the top gets no blank line above it.
        For tlnCounter As Integer = tloDestination.Items.Count - 1 To 1 Step -1
            tlsItemRead = CStr(tloDestination.Items(tlnCounter))
            ' Select Case True picks the first Case whose test is True. Lines starting with ">>>"
            ' (the ratio line) or "***" (section titles) each get one blank line inserted above
            ' them.
            Select Case True
                Case tlsItemRead.StartsWith(">>>")
                    tloDestination.Items.Insert(tlnCounter, tlsBlankItem)
                Case tlsItemRead.StartsWith("***")
                    tloDestination.Items.Insert(tlnCounter, tlsBlankItem)
            End Select
        Next tlnCounter

        ' Send to the printer:
        tloSource = New C_Print_Source(tloDestination)
        ' The header is the same three-line text given to GetPrintParameters, and the footer is
        ' gtPreparedWith.
        With tloSource
            .HeaderText = tlsHeader
            .CenterHeaderText = LocalINIValues.PrintCenterHeading
            .FooterText = gtPreparedWith
        End With
        tlfrmPrint = New F_Print_Window
        tlfrmPrint.DocumentName = tlsTitle
        ' Go receives the print source and this form, and the document name set above.
        tlfrmPrint.Go(tloSource, Me)

        ' Finish here:
        Me.lvwProjection_Projection.Focus()
    End Sub
    ''' <summary>
    ''' Opens F_DTI_Row in edit mode for the selected DTI row. Income is checked first, so if both
    ''' lists had a selection the income row would be edited. The right-click handlers prevent that
    ''' by clearing the other list.
    ''' </summary>
    Private Sub cmnuDTIRatio_Edit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuDTIRatio_Edit.Click
        Dim tloItem As ListViewItem
        Dim tloSide As DTISide
        Dim tlfrmEdit As F_DTI_Row
        Dim tlfrmMainBackup As Form
        Dim tloGreyOutMainScreenBackup As C_GreyOutForm
        Dim tloClearMainScreen As C_ClearForm


        ' The side comes from which list has the selection, and it tells the form which part of
        ' the DTI data the key belongs to.
        If lvwDTI_GrossMonthlyIncome.SelectedItems.Count > 0 Then
            tloItem = lvwDTI_GrossMonthlyIncome.SelectedItems(0)
            tloSide = DTISide.Income

        ElseIf lvwDTI_MonthlyBills.SelectedItems.Count > 0 Then
            tloItem = lvwDTI_MonthlyBills.SelectedItems(0)
            tloSide = DTISide.Bill

        Else
            ' Without a selection in either list there is nothing to edit, and the handler leaves
            ' before creating the form.
            Exit Sub
        End If


        ' Mode, Side and ItemKey are all set before ShowDialog. ItemKey is the row's Tag string.
        tlfrmEdit = New F_DTI_Row
        tlfrmEdit.Mode = FormMode.EditItem
        tlfrmEdit.Side = tloSide
        tlfrmEdit.ItemKey = tloItem.Tag.ToString
        ' The window caption is set to "Edit " before the form opens.
        tlfrmEdit.Text = "Edit "

        ' Grey out main form, but not any other forms or message boxes:
        tlfrmMainBackup = Me
        tloGreyOutMainScreenBackup = New C_GreyOutForm(tlfrmMainBackup)

        ' Activate the form modally:
        If tlfrmEdit.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' Repopulate as needed:
            ShowCurrentPanel(ShownMainPanel.Allowance)
        End If
        ' The clear and the focus reset run whether or not the edit was saved.
        tlfrmMainBackup = Me
        tloClearMainScreen = New C_ClearForm(tlfrmMainBackup)
        Me.lvwProjection_Projection.Focus()
    End Sub
    ''' <summary>
    ''' Deletes the selected DTI row after a confirmation that names the row and its list. The list
    ''' is chosen by which list view has focus, not by which has a selection.
    ''' </summary>
    Private Sub cmnuDTIRatio_Delete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuDTIRatio_Delete.Click
        Dim tloIncomeTypes As C_DTIRatios
        Dim tlsTableName As String
        Dim tlsName As String
        Dim tloItem As ListViewItem
        Dim tloMessage As C_StringBuilder


        ' Both strings start empty, and only a branch that found a selected row fills them in.
        tlsTableName = String.Empty
        tlsName = String.Empty
        ' If neither DTI list has focus, or the focused one has no selection, the handler exits
        ' without asking anything.
        If Me.lvwDTI_GrossMonthlyIncome.Focused Then
            If lvwDTI_GrossMonthlyIncome.SelectedItems.Count > 0 Then
                tloItem = lvwDTI_GrossMonthlyIncome.SelectedItems(0)
                tlsTableName = "gross monthly incomes"
                tlsName = tloItem.SubItems(0).Text
            Else
                Exit Sub
            End If

        ElseIf Me.lvwDTI_MonthlyBills.Focused Then
            ' The first cell's text is shown to the user as the row's name in the confirmation.
            If lvwDTI_MonthlyBills.SelectedItems.Count > 0 Then
                tloItem = lvwDTI_MonthlyBills.SelectedItems(0)
                tlsTableName = "monthly bills"
                tlsName = tloItem.SubItems(0).Text
            Else
                Exit Sub
            End If

        Else
            Exit Sub
        End If

        ' Make sure:
        tloMessage = New C_StringBuilder
        ' The prompt reads "Delete <name> from <list>?", for example "Delete Rent from monthly
        ' bills?".
        tloMessage.Clear()
        tloMessage.AppendString("Delete ")
        tloMessage.AppendString(tlsName)
        tloMessage.AppendString(" from ")
        tloMessage.AppendString(tlsTableName)
        tloMessage.AppendString("?")
        ' Declining returns focus to the projection list and deletes nothing.
        If Not UserIsSerious(tloMessage.FullText, "Serious?", False, False) Then
            Me.lvwProjection_Projection.Focus()
            Exit Sub
        End If

        ' Delete the item:
        tloIncomeTypes = New C_DTIRatios(gtApp_DTIRatio_Path)
        ' The row is removed from a freshly loaded copy of the DTI file by its Tag key, and the
        ' file is saved right away.
        tloIncomeTypes.RemoveByKey(tloItem.Tag.ToString)
        tloIncomeTypes.Save()
        ' Only the allowance view is refreshed after the delete.
        ShowCurrentPanel(ShownMainPanel.Allowance)
        Me.lvwProjection_Projection.Focus()
    End Sub
    ''' <summary>
    ''' Returns from the DTI page to the budget projection.
    ''' </summary>
    Private Sub lblDTI_BackToBudget_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDTI_BackToBudget.Click
        ' Nothing happens when the current panel is already Projection. Otherwise moCurrentPanel
        ' is set to Projection before the allowance refresh and the focus change.
        If moCurrentPanel <> ShownMainPanel.Projection Then moCurrentPanel = ShownMainPanel.Projection : ShowCurrentPanel(ShownMainPanel.Allowance) : Me.lvwProjection_Projection.Focus()
    End Sub
#End Region

    ''' <summary>
    ''' A right mouse release on a selected income row clears any selection in the bills list first.
    ''' This leaves only one DTI list with a selection, which cmnuDTIRatio_Edit_Click depends on.
    ''' </summary>
    Private Sub lvwDTI_GrossMonthlyIncome_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwDTI_GrossMonthlyIncome.MouseUp
        ' Only a right-button release with a selection goes on to HandleRightClickOnDTIRatio. Left
        ' clicks do nothing here.
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso lvwDTI_GrossMonthlyIncome.SelectedItems.Count > 0 Then
            Dim tloListView As New C_Listview
            Dim tloItem As ListViewItem

            ' Unselect the other listview:
            tloListView.UnselectAllItems(Me.lvwDTI_MonthlyBills)

            ' Let us assume there is only one item selected:
            tloItem = Me.lvwDTI_GrossMonthlyIncome.SelectedItems(0)

            ' Handle the rest here:
            HandleRightClickOnDTIRatio(tloItem)
        End If
    End Sub
    ''' <summary>
    ''' Mirror of the income handler. Clearing the income list's selection makes the edit menu pick
    ''' the bills side.
    ''' </summary>
    Private Sub lvwDTI_MonthlyBills_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwDTI_MonthlyBills.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso lvwDTI_MonthlyBills.SelectedItems.Count > 0 Then
            Dim tloListView As New C_Listview
            Dim tloItem As ListViewItem

            ' Unselect the other listview:
            tloListView.UnselectAllItems(Me.lvwDTI_GrossMonthlyIncome)

            ' Let us assume there is only one item selected:
            tloItem = Me.lvwDTI_MonthlyBills.SelectedItems(0)

            ' Handle the rest here:
            HandleRightClickOnDTIRatio(tloItem)
        End If
    End Sub

#Region " Balance Sheet "

    ''' <summary>
    ''' Opens F_Balance_Sheet_Row to add a balance sheet row. The allowance view is refreshed only
    ''' on OK, while the clear and the focus reset always run.
    ''' </summary>
    Private Sub btnBalSht_Add_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBalSht_Add.Click
        Dim tlfrmAdd As F_Balance_Sheet_Row
        Dim tlfrmMainBackup As Form
        Dim tloGreyOutMainScreenBackup As C_GreyOutForm
        Dim tloClearMainScreen As C_ClearForm


        tlfrmAdd = New F_Balance_Sheet_Row
        ' EventMode.NewEvent makes the form add a row, not edit one.
        tlfrmAdd.Mode = EventMode.NewEvent

        ' Grey out main form, but not any other forms or message boxes:
        tlfrmMainBackup = Me
        tloGreyOutMainScreenBackup = New C_GreyOutForm(tlfrmMainBackup)

        ' Activate the form modally:
        If tlfrmAdd.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' Repopulate as needed:
            ShowCurrentPanel(ShownMainPanel.Allowance)
        End If

        ' The clear follows the If, so it runs on both the OK and the cancel paths.
        tlfrmMainBackup = Me
        tloClearMainScreen = New C_ClearForm(tlfrmMainBackup)
        Me.lvwProjection_Projection.Focus()
    End Sub

    ''' <summary>
    ''' Focus goes to the projection list first, and NetWorth runs after that.
    ''' </summary>
    Private Sub btnBalSht_ChartNetWorth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBalSht_ChartNetWorth.Click
        Me.lvwProjection_Projection.Focus()
        ' NetWorth takes no arguments.
        NetWorth()
    End Sub

    ''' <summary>
    ''' Builds a C_CopyPanel from the balance sheet panel, the same way the DTI page's copy button
    ''' does with its own panel.
    ''' </summary>
    Private Sub btnBalSht_CopyPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBalSht_CopyPage.Click
        ' Copy the panel:
        Dim tloCopy As C_CopyPanel


        ' Only the constructor call is made on the copy object, and focus then returns to the
        ' projection list.
        tloCopy = New C_CopyPanel(Me.pnlBalanceSheet)
        Me.lvwProjection_Projection.Focus()
    End Sub

#End Region


End Class
