''' <summary>
''' Shows every holiday from the holiday events file in a listview, together with how many incomes,
''' bills and credit cards use each one, and lets the user add, edit, reorder, print, delete one or
''' delete all. Moving a row with the arrow keys or the up/down pictures changes only the on-screen
''' order and sets mbListChanged. UpdateListorder writes row positions back as ListOrder values and
''' saves the file, and it runs before add, edit, print and delete, and when closing after any
''' change. Deleting removes the holiday key from incomes, bills and credit cards and saves them
''' before the holiday itself goes. mbChangesMade records any change and is read through
''' ChangesMade.
''' </summary>
Public Class F_Holidays
    '
#Region "Enumerations"


#End Region ' Enumerations

#Region "Constants"


#End Region ' Constants

#Region "Structures"


#End Region ' Structures

#Region "Class Attributes"

    ''' <summary>
    ''' Set True by a confirmed add or edit, a move that succeeded, a single delete and a completed
    ''' clear; never reset in this form, and read by ChangesMade and FormClosing.
    ''' </summary>
    Private mbChangesMade As Boolean = False
    ''' <summary>
    ''' When True, the next KeyPress is swallowed and the flag is cleared; only KeyPress reads or
    ''' clears it here.
    ''' </summary>
    Private mbKeyHandled As Boolean
    ''' <summary>
    ''' True while the listview order may differ from the stored ListOrder values; only
    ''' UpdateListorder clears it, after saving.
    ''' </summary>
    Private mbListChanged As Boolean = False

#End Region ' Class Attributes

#Region "Form Events"

    '+------------------------------------------------------------------------------+
    '¦ FormClosing Event: Do some cleaning before the forms closes.                ¦
    '+------------------------------------------------------------------------------+
    Private Sub F_Holidays_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Writes the on-screen order back before the form goes away; mbChangesMade alone also
        ' triggers it, so closing after an edit resaves the order too.
        If mbChangesMade OrElse mbListChanged Then
            UpdateListorder()
        End If
    End Sub
    '
    Private Sub F_Holidays_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        '
        Select Case e.KeyCode
            ' SuppressKeyPress keeps the key from also getting its default handling, so one press
            ' moves the selected row exactly once.
            Case Keys.Up
                e.SuppressKeyPress = True
                MoveUp()
            Case Keys.Down
                e.SuppressKeyPress = True
                MoveDown()
            ' Close raises FormClosing, which flushes any pending reorder.
            Case Keys.Escape
                e.SuppressKeyPress = True
                Close()
        End Select
        '
    End Sub
    '
    Private Sub F_Holidays_Keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        '
        If mbKeyHandled Then
            ' Marking the event handled discards the character.
            e.Handled = True
            mbKeyHandled = False
        End If
        '
    End Sub
    '
    Private Sub F_Holidays_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        ResizeColumns()
        ' Columns are sized before rows are added; ConfigureButtons runs last so the row buttons
        ' start disabled, since nothing is selected after the list is filled.
        PopulateListview()
        ConfigureButtons()
        '
    End Sub


#End Region ' Form Events

#Region "lvwHolidays Events"


    ''' <summary>
    ''' Double-clicking a row edits it, by the same path as the edit picture.
    ''' </summary>
    Private Sub lvwHolidays_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwHolidays.DoubleClick
        ' +----------------------------------------------------------------------------+
        ' ¦ Handle the event on the listview                                          ¦
        ' +----------------------------------------------------------------------------+
        '
        EditStart()
        '
    End Sub
    '
    Private Sub lvwHolidays_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwHolidays.SelectedIndexChanged
        '
        ConfigureButtons()
        '
    End Sub
    '
    Private Sub lvwHolidays_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwHolidays.SizeChanged
        ' +----------------------------------------------------------------------------+
        ' ¦ Handle the event on the listview                                          ¦
        ' +----------------------------------------------------------------------------+
        '
        ResizeColumns()
        '
    End Sub

#End Region ' lvwHolidays Events

#Region "PictureBox Events"


    ''' <summary>
    ''' Deletes every listed holiday after the user confirms.
    ''' </summary>
    Private Sub picClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picClear.Click
        ' +----------------------------------------------------------------------------+
        ' ¦ Delete all listed items                                                   ¦
        ' +----------------------------------------------------------------------------+
        '
        ClearIt()
        '
    End Sub
    '
    Private Sub picDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picDown.Click
        '
        MoveDown()
        '
    End Sub
    '
    Private Sub picEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picEdit.Click
        ' +----------------------------------------------------------------------------+
        ' ¦ Edit the currently selected item                                          ¦
        ' +----------------------------------------------------------------------------+
        '
        EditStart()
        '
    End Sub
    '
    Private Sub picNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picNew.Click
        ' +----------------------------------------------------------------------------+
        ' ¦ Add a new black record                                                    ¦
        ' +----------------------------------------------------------------------------+
        '
        AddNew()
        '
    End Sub
    '
    Private Sub picPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPrint.Click
        ' +----------------------------------------------------------------------------+
        ' ¦ Print the listed items to the printer                                     ¦
        ' +----------------------------------------------------------------------------+
        '
        PrintIt()
        '
    End Sub
    '
    Private Sub picTrash_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picTrash.Click
        '
        TrashIt()
        '
    End Sub
    '
    Private Sub picUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picUp.Click
        ' +----------------------------------------------------------------------------+
        ' ¦ Move the selected item up one click                                       ¦
        ' +----------------------------------------------------------------------------+
        '
        MoveUp()
        '
    End Sub

#End Region ' PictureBox Events

#Region "Properties"

    ''' <summary>
    ''' True once any holiday was added, edited, reordered or deleted while this form was open.
    ''' </summary>
    Public ReadOnly Property ChangesMade() As Boolean
        '+----------------------------------------------------------------------------+
        '¦ Returns an indication of holidays have been changed.                      ¦
        '+----------------------------------------------------------------------------+
        '
        Get
            '
            Return mbChangesMade
            '
        End Get
        '
    End Property

#End Region ' Properties

#Region "Private Methods"


    ''' <summary>
    ''' Pending row moves are saved first because PopulateListview rebuilds the list from the file,
    ''' and unsaved moves would be lost. The list is reloaded only when the dialog returns OK.
    ''' </summary>
    Private Sub AddNew()
        '+----------------------------------------------------------------------------+
        '¦ Create a new holiday and add it to the class                              ¦
        '+----------------------------------------------------------------------------+
        '
        ' Get the holiday information
        If mbListChanged Then UpdateListorder()
        '
        Dim lF_Holiday As New F_Holiday
        ' NewEvent mode makes F_Holiday create a holiday rather than edit one.
        lF_Holiday.Mode = M_Enums.EventMode.NewEvent
        '
        If lF_Holiday.ShowDialog = DialogResult.OK Then
            mbChangesMade = True
            ' mbListChanged is set so the order shown after reloading is written back as ListOrder
            ' values on the next flush.
            mbListChanged = True
            PopulateListview()
        End If
        ' Dispose is needed because a form shown with ShowDialog is not disposed when it closes.
        lF_Holiday.Dispose()
        '
        ConfigureButtons()
        lvwHolidays.Focus()
        '
        Try
            ' FocusedItem is Nothing when the list is empty; the exception is ignored so an empty
            ' list needs no separate test. Clearing it leaves no row focused.
            lvwHolidays.FocusedItem.Focused = False
        Catch ex As Exception
            '
        End Try
        '
    End Sub
    '
    Private Sub ClearIt()
        '+----------------------------------------------------------------------------+
        '¦ Delete all holidays                                                       ¦
        '+----------------------------------------------------------------------------+
        '
        Dim lSB As New C_StringBuilder
        ' Warning text for the confirmation, joined with line breaks.
        lSB.AppendString("All listed holidays will be permanently deleted")
        lSB.AppendString(vbCrLf)
        lSB.AppendString("and removed whereever assigned to an Income, a Bill,")
        lSB.AppendString(vbCrLf)
        lSB.AppendString("and a Credit Card")
        ' Declining returns before anything is loaded or changed.
        If Not UserIsSerious(Me, lSB.FullText, "Serious?", True, True) Then
            lvwHolidays.Focus()
            Exit Sub
        End If
        lSB = Nothing
        '
        TurnOnHourglass()

        ' Instantiate the classes
        Dim lobjIncomes As New C_Incomes(gtApp_Incomes_Path)
        Dim lobjBills As New C_Bills(gtApp_Bills_Path)
        Dim lobjCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        '
        ' Remove the holidays from each class
        Dim llIncomeCount As Integer = 0
        Dim llBillCount As Integer = 0
        Dim llCardCount As Integer = 0
        Dim lbIncomeChanged As Boolean = False
        Dim lbBillChanged As Boolean = False
        Dim lbCardChanged As Boolean = False
        Dim lsHolidayKey As String = String.Empty
        '
        For Each lItem As ListViewItem In lvwHolidays.Items
            '
            If lItem.SubItems(2).Text.Trim.Length <= 0 Then
                llIncomeCount = 0
            Else
                llIncomeCount = Convert.ToInt32(lItem.SubItems(2).Text)
            End If
            '
            If lItem.SubItems(3).Text.Trim.Length <= 0 Then
                llBillCount = 0
            Else
                llBillCount = Convert.ToInt32(lItem.SubItems(3).Text)
            End If
            '
            If lItem.SubItems(4).Text.Trim.Length <= 0 Then
                llCardCount = 0
            Else
                llCardCount = Convert.ToInt32(lItem.SubItems(4).Text)
            End If
            '
            lsHolidayKey = lItem.Tag.ToString
            '
            If llIncomeCount > 0 Then
                lobjIncomes.DeleteHoliday(lsHolidayKey)
                lbIncomeChanged = True
            End If
            '
            If llBillCount > 0 Then
                lobjBills.DeleteHoliday(lsHolidayKey)
                lbBillChanged = True
            End If
            '
            If llCardCount > 0 Then
                lobjCards.DeleteHoliday(lsHolidayKey)
                lbCardChanged = True
            End If
            '
        Next
        '
        If lbIncomeChanged Then lobjIncomes.Save()
        If lbBillChanged Then lobjBills.Save()
        If lbCardChanged Then lobjCards.Save()
        '
        ' And kill the instantiations
        lobjIncomes = Nothing
        lobjBills = Nothing
        lobjCards = Nothing
        '
        ' Delete the holidays file
        Try
            ' The whole holiday file is removed rather than each entry, so the list rebuilt below
            ' reads from that path after the file is gone.
            System.IO.File.Delete(gtApp_Holiday_Events_Path)
        Catch ex As Exception
            ' The removals from incomes, bills and credit cards have already been saved at this
            ' point; the list is not rebuilt and the flags are not set.
            TurnOnArrow()
            DisplayError("Unable to delete the holidays file" & vbCrLf & vbCrLf & ex.Message, "Error", False)
            lvwHolidays.Focus()
            Exit Sub
        End Try
        '
        ' Get the list refreshed
        PopulateListview()
        ' Both flags are set, so closing runs UpdateListorder over whatever rows the rebuilt list
        ' holds.
        mbChangesMade = True
        mbListChanged = True
        lvwHolidays.Focus()
        '
        ' Turn off the hourglass cusor
        TurnOnArrow()
        '
    End Sub
    '
    Private Sub ConfigureButtons()
        '+----------------------------------------------------------------------------+
        '¦ Sets the up/down/edit/trash buttons to enable/disable based upon which    ¦
        '¦ item or items have been selected.                                         ¦
        '+----------------------------------------------------------------------------+
        '
        If lvwHolidays.SelectedIndices.Count <= 0 Then
            ' With no selection the up, down, edit and trash pictures are disabled. Any selection
            ' enables all four, even with several rows selected, and edit and trash act on
            ' SelectedItems(0) only.
            picUp.Enabled = False
            picDown.Enabled = False
            picEdit.Enabled = False
            picTrash.Enabled = False
        Else
            picUp.Enabled = True
            picDown.Enabled = True
            picEdit.Enabled = True
            picTrash.Enabled = True
        End If
        '
    End Sub
    '
    Private Sub EditStart()
        '+----------------------------------------------------------------------------+
        '¦ Start te process of changing a record.                                    ¦
        '+----------------------------------------------------------------------------+
        '
        If mbListChanged Then UpdateListorder()
        '
        EditItem()
        '
    End Sub
    '
    Private Sub EditItem()
        '+----------------------------------------------------------------------------+
        '¦ Do the work of editing a black record                                     ¦
        '+----------------------------------------------------------------------------+
        '
        ' Get the holiday information
        Dim lF_Holiday As New F_Holiday
        ' EditEvent mode with EditKey tells F_Holiday which stored holiday to load; the key is the
        ' Tag of the first selected row.
        lF_Holiday.Mode = M_Enums.EventMode.EditEvent
        lF_Holiday.EditKey = lvwHolidays.SelectedItems(0).Tag

        '
        If lF_Holiday.ShowDialog = DialogResult.OK Then
            ' mbListChanged is left alone because editing does not move rows, although the list is
            ' rebuilt from the file.
            mbChangesMade = True
            PopulateListview()
        End If
        lF_Holiday.Dispose()


        ' Reloading clears the selection, so the row buttons are disabled again here.
        ConfigureButtons()
        lvwHolidays.Focus()
        '
    End Sub
    '
    Private Function HolidayCount(ByVal Count As Integer) As String
        ' +----------------------------------------------------------------------------+
        ' ¦ Returns the number of entries in a row.                                   ¦
        ' +----------------------------------------------------------------------------+
        '
        If Count > 0 Then
            ' Zero or negative counts become a single space so unused cells look empty; 2 gives
            ' "2", 0 gives " ". ClearIt and TrashIt read these cells back as numbers.
            Return Count.ToString
        Else
            Return " "
        End If
        '
    End Function
    '
    Private Sub MoveDown()
        ' +----------------------------------------------------------------------------+
        ' ¦ Move the selected item down one row in the list view.                     ¦
        ' +----------------------------------------------------------------------------+
        '
        Dim lC_Listview As New C_Listview
        ' MoveItemDown returns True only when a row actually moved, so the flags are set only
        ' then; the file is written later by UpdateListorder.
        If lC_Listview.MoveItemDown(lvwHolidays) Then
            mbChangesMade = True
            mbListChanged = True
        End If
        '
        lvwHolidays.Focus()
        ' Focus is returned to the list before ClearListviewFocus is called on it.
        ClearListviewFocus(lvwHolidays)
        '
    End Sub
    '
    Private Sub MoveUp()
        ' +----------------------------------------------------------------------------+
        ' ¦ Move the selected item up one row in the list view.                       ¦
        ' +----------------------------------------------------------------------------+
        '
        Dim lC_Listview As New C_Listview
        ' Same as MoveDown, but upward; the flags change only when MoveItemUp reports a move.
        If lC_Listview.MoveItemUp(lvwHolidays) Then
            mbChangesMade = True
            mbListChanged = True
        End If
        '
        lvwHolidays.Focus()
        ClearListviewFocus(lvwHolidays)
        '
    End Sub
    '
    Private Sub PopulateListview()
        ' +----------------------------------------------------------------------------+
        ' ¦ Populate lvwHolidays.                                                     ¦
        ' +----------------------------------------------------------------------------+
        '
        lvwHolidays.BeginUpdate()
        ' BeginUpdate and EndUpdate stop redrawing while every row is cleared and added again.
        lvwHolidays.Items.Clear()
        '
        ' Get the holidays, incomes, bills and credit cards
        Dim lobjBlackHoles As New C_Holidays(gtApp_Holiday_Events_Path)
        Dim lobjIncomes As New C_Incomes(gtApp_Incomes_Path)
        Dim lobjBills As New C_Bills(gtApp_Bills_Path)
        Dim lobjCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        '
        Dim lC_Holiday As New C_Holiday

        ' Instantiate the pattern interpreter
        Dim lC_Pattern_Interpreter As New C_Pattern_Interpreter
        '
        For llLoop As Integer = 0 To lobjBlackHoles.Count - 1
            '
            lC_Holiday = lobjBlackHoles.Item(llLoop)
            ' The holiday's yearly pattern and settings are passed to the interpreter, whose
            ' HappensOn text fills column 1.
            lC_Pattern_Interpreter.InterpretYearly(lC_Holiday.Pattern, True, lC_Holiday.NumberDays, lC_Holiday.ObserveOnWeekend, lC_Holiday.NextObservance, 0)
            '
            Dim litem As New ListViewItem
            With litem
                ' Columns are 0 name, 1 happens-on text, 2 incomes count, 3 bills count, 4 credit
                ' cards count; the incomes count comes from the default property of C_Incomes, the
                ' others from CountOfHoliday.
                .SubItems(0).Text = lC_Holiday.Name
                .SubItems.Add(lC_Pattern_Interpreter.HappensOn)
                .SubItems.Add(HolidayCount(lobjIncomes(lC_Holiday.Key)))
                .SubItems.Add(HolidayCount(lobjBills.CountOfHoliday(lC_Holiday.Key)))
                .SubItems.Add(HolidayCount(lobjCards.CountOfHoliday(lC_Holiday.Key)))
                ' The key in Tag links the row to its stored holiday for edit, delete, clear and
                ' reorder.
                .Tag = lC_Holiday.Key
            End With
            '
            lvwHolidays.Items.Add(litem)
            ' A new ListViewItem is created on each pass, so rows never share an item.
            litem = Nothing
            '
        Next
        '
        lvwHolidays.EndUpdate()
        '
    End Sub
    '
    Private Sub PrintIt()
        '+----------------------------------------------------------------------------+
        '¦ Print the holidays to the printer                                         ¦
        '+----------------------------------------------------------------------------+
        '
        If mbListChanged Then UpdateListorder()
        '
        Dim lTempListView As New ListView
        Dim lsHeader As String = String.Empty
        '
        ' See if the user wants the count columns printed
        Select Case MessageBox.Show("Include the Incomes, Bills and Charges columns?", "Print/Save", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            Case DialogResult.Cancel
                lvwHolidays.Focus()
                Exit Sub
            Case DialogResult.Yes
                For llLoop As Integer = 0 To 4
                    lTempListView.Columns.Add(lvwHolidays.Columns(llLoop).Clone)
                    lTempListView.Columns(llLoop).Width = lvwHolidays.Columns(llLoop).Width
                Next
                For Each lts As ListViewItem In lvwHolidays.Items
                    lTempListView.Items.Add(lts.Clone)
                Next
            Case DialogResult.No
                For llLoop As Integer = 0 To 1
                    lTempListView.Columns.Add(lvwHolidays.Columns(llLoop).Clone)
                    lTempListView.Columns(llLoop).Width = lvwHolidays.Columns(llLoop).Width
                Next
                For Each lts As ListViewItem In lvwHolidays.Items
                    Dim lC_Item As New ListViewItem
                    With lC_Item
                        .SubItems(0).Text = lts.SubItems(0).Text
                        .SubItems.Add(lts.SubItems(1).Text)
                    End With
                    '
                    lTempListView.Items.Add(lC_Item)
                Next
        End Select
        '
        Dim lC_StringBuilder As New C_StringBuilder
        ' Three-line header: form caption, checking account data set name, today's short date.
        lC_StringBuilder.AppendString(Me.Text)
        lC_StringBuilder.AppendString(vbCrLf)
        lC_StringBuilder.AppendString("Checking Account: ")
        lC_StringBuilder.AppendString(gtCurrentDataSetName)
        lC_StringBuilder.AppendString(vbCrLf)
        lC_StringBuilder.AppendString(Now.ToShortDateString)
        lsHeader = lC_StringBuilder.FullText
        '
        ' Get the print parameters
        '
        If Not GetPrintParameters(Me, lsHeader, True) Then
            lvwHolidays.Focus()
            Exit Sub
        End If
        '
        ' Create the print string from the listbox
        Dim lC_ConvertListviewToListbox As New C_ConvertListviewToListbox(lTempListView, LocalINIValues.PrintColumnSpacing, LocalINIValues.PrintFontSize, True)
        Dim lC_Print_Source As New C_Print_Source(lC_ConvertListviewToListbox(False))
        lC_ConvertListviewToListbox = Nothing
        '
        ' Send it to the printer
        lC_Print_Source.HeaderText = lsHeader
        ' Header centering comes from the INI settings, and the footer is the shared prepared-with
        ' text.
        lC_Print_Source.CenterHeaderText = LocalINIValues.PrintCenterHeading
        lC_Print_Source.FooterText = gtPreparedWith
        Dim lF_Print_Window As New F_Print_Window
        lF_Print_Window.DocumentName = lsHeader
        ' Go hands the print source to the print window with this form as owner; the header also
        ' serves as document name.
        lF_Print_Window.Go(lC_Print_Source, Me)
        lvwHolidays.Focus()
        '
    End Sub
    '
    Private Sub ResizeColumns()
        '+----------------------------------------------------------------------------+
        '¦ Let the name column grow/shrink based upon width of the listview.         ¦
        '+----------------------------------------------------------------------------+
        '
        Dim lobjResize As New C_Listview
        ' Index 1 is passed to ResizeColumn so that column grows or shrinks with the listview
        ' width.
        lobjResize.ResizeColumn(lvwHolidays, 1)
        '
    End Sub
    '
    Private Sub TrashIt()
        ' +----------------------------------------------------------------------------+
        ' ¦ Delete the item from the list.                                            ¦
        ' +----------------------------------------------------------------------------+
        '
        ' Perform any last minute updates
        If mbListChanged Then UpdateListorder()
        '
        ' See if this holiday is used in anything
        Dim lC_ListViewItem As ListViewItem = lvwHolidays.SelectedItems(0)
        Dim llUsage As Integer = 0
        For llLoop As Integer = 2 To 4
            ' Usage is the sum of the three count cells; counts " ", "2" and "1" give 3 and pick
            ' the longer warning below.
            llUsage += Convert.ToInt32(DecimalFromText(lC_ListViewItem.SubItems(llLoop).Text))
        Next
        '
        If llUsage <= 0 Then
            ' Check with the user before we continue
            If Not UserIsSerious(Me, "The " & lC_ListViewItem.SubItems(0).Text & " holiday will be permanently deleted", "Serious?", True, True) Then
                lvwHolidays.Focus()
                Exit Sub
            End If
        Else
            Dim lC_StringBuilder As New C_StringBuilder
            lC_StringBuilder.AppendString("The ")
            lC_StringBuilder.AppendString(lC_ListViewItem.SubItems(0).Text)
            lC_StringBuilder.AppendString(" holiday will be permanently deleted")
            lC_StringBuilder.AppendString(vbCrLf)
            lC_StringBuilder.AppendString("and removed whereever assigned to an Income, a Bill,")
            lC_StringBuilder.AppendString(vbCrLf)
            lC_StringBuilder.AppendString("and a Credit Card")
            If Not UserIsSerious(Me, lC_StringBuilder.FullText, "Serious?", True, True) Then
                lvwHolidays.Focus()
                Exit Sub
            End If
            lC_StringBuilder = Nothing
        End If
        '
        TurnOnHourglass()
        '
        Dim lsHolidayKey As String = lC_ListViewItem.Tag
        '
        Dim lC_Incomes As New C_Incomes(gtApp_Incomes_Path)
        lC_Incomes.DeleteHoliday(lsHolidayKey)
        lC_Incomes.Save()
        '
        Dim lC_Bills As New C_Bills(gtApp_Bills_Path)
        lC_Bills.DeleteHoliday(lsHolidayKey)
        lC_Bills.Save()
        '
        Dim lC_Credit_Cards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        lC_Credit_Cards.DeleteHoliday(lsHolidayKey)
        lC_Credit_Cards.Save()
        '
        Dim lC_Holidays As New C_Holidays(gtApp_Holiday_Events_Path)
        ' The holiday is removed only after every reference to its key has been removed and saved.
        lC_Holidays.RemoveByKey(lsHolidayKey)
        lC_Holidays.Save()
        '
        mbChangesMade = True
        mbListChanged = True
        '
        PopulateListview()
        ConfigureButtons()
        lvwHolidays.Focus()
        '
        ' Turn off the hourglass cursor
        TurnOnArrow()
        '
    End Sub
    '
    Private Sub UpdateListorder()
        ' +----------------------------------------------------------------------------+
        ' ¦ Theres been a change in the items listed in the listview, update the     ¦
        ' ¦ the ListOrder values in the class data structure.                         ¦
        ' +----------------------------------------------------------------------------+
        '
        TurnOnHourglass()

        ' Instantiate all of the classes
        Dim lC_Holidays As New C_Holidays(gtApp_Holiday_Events_Path)
        Dim lC_Holiday As New C_Holiday
        '
        ' Handle the listview control
        For Each lItem As ListViewItem In lvwHolidays.Items
            ' The default property turns the row's Tag key into a position in the collection,
            ' despite the variable name.
            Dim llKey As Integer = lC_Holidays(lItem.Tag)
            lC_Holiday = lC_Holidays.Item(llKey)
            ' ListOrder becomes the zero-based row index; the third row gets 2.
            lC_Holiday.ListOrder = lItem.Index
            ' The updated holiday is assigned back to the same position before sorting.
            lC_Holidays.Item(llKey) = lC_Holiday
        Next
        '
        lC_Holidays.SortByListOrder()
        lC_Holidays.Save()
        ' Cleared only after the save, so a later flush is skipped until rows move again or
        ' another change sets it.
        mbListChanged = False
        '
        TurnOnArrow()
        '
    End Sub

#End Region ' Private Methods


End Class
