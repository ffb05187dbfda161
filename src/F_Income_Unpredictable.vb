' Edits an income whose pattern is unpredictable: its name, a shown flag and a list of expected
' receipts, all read from and written to the incomes file at M_Common.gtApp_Incomes_Path. The
' caller sets Mode, IncomeKey and CallingForm before showing the form, and in edit mode Load fills
' both the header and the list from the stored income. Receipts are added, duplicated and edited
' through F_Income_Unpredictable_Expected_Receipt dialogs, and the list is then reloaded from the
' file; deletion writes to the file directly. The header is written by SavedOK, which for a new
' income first stores it and switches the form to edit mode so receipts have a key to attach to.
' mbDataChanged drives saving on OK and on close and is cleared by SavedOK, while mbChangesMade is
' cleared only when the form is shown and is reported through ChangesMade.
Option Explicit On

Imports System.Collections.Generic

Public Class F_Income_Unpredictable
    Private mbChangesMade As Boolean = False
    Private mbDataChanged As Boolean = False

    ''' <summary>
    ''' Set by KeyDown when Escape closes the form, so that the KeyPress that follows is swallowed
    ''' once and the flag is reset.
    ''' </summary>
    Private mbKeyHandled As Boolean
    Private meMode As M_Enums.EventMode = M_Enums.EventMode.NewEvent

    Private moCF As F_MDIMain
    Private moIndexes As List(Of String)

    ''' <summary>
    ''' Stays empty for a new income until SavedOK stores it and records the generated key.
    ''' </summary>
    Private mtIncomeKey As String = String.Empty

#Region " Form Handling & arrangement "

    Private Sub F_Unpredictable_Income_Load(ByVal Sender As Object, _
                                            ByVal e As System.EventArgs) Handles MyBase.Load

        Select Case meMode
            Case M_Enums.EventMode.NewEvent
                Me.Text = "New " & Me.Text
            Case M_Enums.EventMode.EditEvent
                Me.Text = "Edit " & Me.Text
        End Select

        If meMode = M_Enums.EventMode.EditEvent Then
            ' Passing False for ListviewOnly also fills txtName and chkShown, which fires the
            ' change handlers; Shown clears the flags afterwards.
            PopulateListview(True, False)
        End If

        ConfigureButtons()

    End Sub

    Private Sub F_Unpredictable_Income_KeyDown(ByVal Sender As Object, _
                                               ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            mbKeyHandled = True
            e.SuppressKeyPress = True
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        End If

    End Sub

    Private Sub F_Income_Unpredictable_KeyPress(ByVal Sender As Object, _
                                                ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        If mbKeyHandled Then
            e.Handled = True
            mbKeyHandled = False
        End If

    End Sub

    Private Sub F_Income_Unpredictable_Shown(ByVal sender As Object, _
                                             ByVal e As System.EventArgs) Handles Me.Shown
        ' Resets the flags raised while Load filled the controls, so an unedited form starts out
        ' unchanged.
        mbDataChanged = False
        mbChangesMade = False
    End Sub

    Private Sub btnOK_Click(ByVal Sender As Object, _
                            ByVal e As System.EventArgs) Handles btnOK.Click
        ' If saving fails, for instance because the name is blank, the method exits and the form
        ' stays open.
        If mbDataChanged Then
            If SavedOK() = False Then
                Exit Sub
            End If
        End If

        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    Private Sub F_Income_Unpredictable_FormClosing(ByVal Sender As Object, _
                                      ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Result 0 saves and cancels the close if that fails, 1 closes without saving, and 2 keeps
        ' the form open with focus on the name.
        Select Case M_Common.KeepChangedData(Me, mbDataChanged, "")

            Case 0
                If Not SavedOK() Then
                    e.Cancel = True
                End If

            Case 1
                ' Data is checked before everything else is done so 
                ' default current settings are OK

            Case 2
                txtName.Focus()
                e.Cancel = True
        End Select
    End Sub

    Private Sub TextboxGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.GotFocus
        CType(sender, TextBox).SelectAll()
    End Sub

    Private Sub chkShown_CheckedChanged(ByVal Sender As System.Object, _
                                        ByVal e As System.EventArgs) Handles chkShown.CheckedChanged
        mbDataChanged = True
        mbChangesMade = True
    End Sub

    Private Sub ControlChanged(ByVal Sender As System.Object, _
                               ByVal e As System.EventArgs) Handles txtName.TextChanged
        mbChangesMade = True
        mbDataChanged = True
    End Sub

    Private Sub lvwIncomes_DoubleClick(ByVal sender As Object, _
                                       ByVal e As System.EventArgs) Handles lvwIncomes.DoubleClick
        EditItem()
    End Sub

    Private Sub lvwIncomes_SelectedIndexChanged(ByVal sender As Object, _
                                                ByVal e As System.EventArgs) Handles lvwIncomes.SelectedIndexChanged
        ConfigureButtons()
    End Sub

    Private Sub picDupe_Click(ByVal sender As Object, _
                              ByVal e As System.EventArgs) Handles picDupe.Click
        DupeIt()
    End Sub

    Private Sub picEdit_Click(ByVal sender As Object, _
                              ByVal e As System.EventArgs) Handles picEdit.Click
        EditItem()
    End Sub

    Private Sub picNew_Click(ByVal sender As Object, _
                             ByVal e As System.EventArgs) Handles picNew.Click
        AddNew()
    End Sub

    Private Sub picTrash_Click(ByVal sender As Object, _
                               ByVal e As System.EventArgs) Handles picTrash.Click
        DeleteIt()
    End Sub

#End Region

#Region "Read Only Properties"

    Public ReadOnly Property ChangesMade() As Boolean
        Get
            Return mbChangesMade
        End Get
    End Property

#End Region

#Region "Write Only Properties"

    Public WriteOnly Property CallingForm() As F_MDIMain
        Set(ByVal value As F_MDIMain)
            moCF = value
        End Set
    End Property

    Public WriteOnly Property IncomeKey() As String
        Set(ByVal value As String)
            mtIncomeKey = value
        End Set
    End Property

    Public WriteOnly Property Mode() As M_Enums.EventMode
        Set(ByVal value As M_Enums.EventMode)
            meMode = value
        End Set
    End Property

#End Region

    Private Sub AddNew()
        Dim tDescription As String = String.Empty

        If lvwIncomes.SelectedItems.Count > 0 Then
            ' Column 2 holds the description, so a new receipt starts with the selected row's
            ' description.
            tDescription = lvwIncomes.SelectedItems(0).SubItems(2).Text
        End If

        NewItem(tDescription)

    End Sub

    ''' <summary>
    ''' Duplicate, edit and delete all read SelectedItems(0), so they are enabled only while a row
    ''' is selected.
    ''' </summary>
    Private Sub ConfigureButtons()
        Dim bExist As Boolean = lvwIncomes.SelectedIndices.Count > 0

        If Not bExist Then
            picDupe.Enabled = False
            picEdit.Enabled = False
            picTrash.Enabled = False
            picDupe.Enabled = False
        Else
            picDupe.Enabled = True
            picEdit.Enabled = True
            picTrash.Enabled = True
            picDupe.Enabled = True
        End If

    End Sub

    Private Sub DeleteIt()
        If M_Common.UserIsSerious(Me, "The selected expected deposit will be permanently deleted", "Serious?", True, True) = False Then
            lvwIncomes.Focus()
            Exit Sub
        End If

        ' Opens a fresh copy from the file, so the removal is based on the stored data rather than
        ' on the list view.
        Dim ocTIncomes As New C_Incomes(M_Common.gtApp_Incomes_Path)

        ' The row tag is the receipt's position in the income's list at the last reload; with
        ' three receipts, removing index 1 shifts the old index 2 to 1, which is why the list is
        ' rebuilt right after.
        ocTIncomes.ItemByKey(mtIncomeKey).RemoveAtUnpredictableIncome(Convert.ToInt32(lvwIncomes.SelectedItems(0).Tag))
        ocTIncomes.Save()

        mbChangesMade = True
        mbDataChanged = True

        PopulateListview()
        ConfigureButtons()

        lvwIncomes.Focus()

    End Sub

    Private Sub DupeIt()
        Dim tIndex As String = lvwIncomes.SelectedItems(0).Tag.ToString()

        ' Passes the description, date and amount texts from columns 2, 1 and 3; the date was
        ' written with ToShortDateString and NewItem parses it back with Convert.ToDateTime.
        NewItem(lvwIncomes.SelectedItems(0).SubItems(2).Text, _
                lvwIncomes.SelectedItems(0).SubItems(1).Text, _
                lvwIncomes.SelectedItems(0).SubItems(3).Text)

        Dim ocListview As New C_Listview

        ' After the dialog closes, selects the row that carries the source row's saved tag.
        ocListview.SelectItemByTag(lvwIncomes, _
                                   tIndex, True)

    End Sub

    Private Sub EditItem()
        ' The dialog gets edit mode, the income key and the receipt's index, and does its own
        ' saving.
        Dim [oF] As New F_Income_Unpredictable_Expected_Receipt
        Dim tIndex As String

        [oF].Mode = M_Enums.EventMode.EditEvent
        [oF].IncomeKey = mtIncomeKey

        tIndex = lvwIncomes.SelectedItems(0).Tag.ToString()
        [oF].Index = Convert.ToInt32(tIndex)

        If [oF].ShowDialog() = Windows.Forms.DialogResult.OK Then
            mbChangesMade = True
            mbDataChanged = True
            ' Reloads only the list, because the header fields were not changed by the dialog.
            PopulateListview(False, True)
            Dim ocListview As New C_Listview

            ' Ensure edited item is selected
            ocListview.SelectItemByTag(lvwIncomes, _
                                       tIndex, True)

        End If

        ConfigureButtons()

        lvwIncomes.Focus()

    End Sub

    Private Sub NewItem(ByVal Description As String,
                        Optional ByVal EventDate As String = "",
                        Optional ByVal Amount As String = "")
        ' A new income has no stored key yet, so it is saved first; SavedOK(True) shows the
        ' message that asks for a name before adding.
        If meMode = M_Enums.EventMode.NewEvent Then
            If Not SavedOK(True) Then
                Exit Sub
            Else
                moCF.ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
            End If
        End If

        ' Snapshots the current tags so the row added by the dialog can be found after the reload.
        moIndexes = New List(Of String)
        For Each oListItem As ListViewItem In lvwIncomes.Items
            moIndexes.Add(oListItem.Tag.ToString)
        Next

        Dim [oF] As New F_Income_Unpredictable_Expected_Receipt
        [oF].Mode = M_Enums.EventMode.NewEvent
        [oF].IncomeKey = mtIncomeKey
        [oF].txtDescription.Text = Description
        ' Only DupeIt supplies a date, so a date switches the dialog to duplicate mode.
        If EventDate.Length > 0 Then
            [oF].dtpStart.Value = Convert.ToDateTime(EventDate)
            [oF].Mode = M_Enums.EventMode.DupeEvent
        End If
        If Amount.Length > 0 Then
            [oF].txtAmount.Text = Amount
        End If

        If [oF].ShowDialog() = Windows.Forms.DialogResult.OK Then
            mbChangesMade = True
            mbDataChanged = True
            PopulateListview(False, True)
            For Each oListItem As ListViewItem In lvwIncomes.Items
                ' Selects the first row whose tag was not there before; with tags 0 and 1 before,
                ' the reloaded row tagged 2 is selected.
                If Not moIndexes.Contains(oListItem.Tag.ToString) Then
                    oListItem.Selected = True
                    Exit For
                End If
            Next
        End If

        ConfigureButtons()

        lvwIncomes.Focus()

    End Sub

    Private Sub PopulateListview(Optional ByVal SelectFirst As Boolean = True, _
                                 Optional ByVal ListviewOnly As Boolean = True)

        ' Reads the income again from the file each time, so the list always reflects what has
        ' been saved.
        Dim ocIncomes As New C_Incomes(M_Common.gtApp_Incomes_Path)
        Dim ocTIncome As C_Income = ocIncomes.ItemByKey(mtIncomeKey)

        ' ListviewOnly False also loads the name and shown flag, which Load uses in edit mode.
        If ListviewOnly = False Then
            txtName.Text = ocTIncome.Name
            chkShown.Checked = ocTIncome.Shown
        End If

        With lvwIncomes
            .BeginUpdate()

            .Items.Clear()

            Dim oItem As ListViewItem

            For Each oIncome As C_Unpredictable_Income In ocTIncome.UnpredictableIncomes
                oItem = New ListViewItem
                With oItem
                    ' Column 0 is a blank cell; columns 1 to 3 hold the due date, the description
                    ' and the amount formatted to two decimals, the order that AddNew and DupeIt
                    ' rely on.
                    .SubItems(0).Text = " "
                    .SubItems.Add(oIncome.DueDate.ToShortDateString)
                    .SubItems.Add(oIncome.Description)
                    .SubItems.Add(M_Common.MoneyFormat(oIncome.Amount, False, 2, False))
                    ' The tag stores the receipt's index within UnpredictableIncomes as a string;
                    ' edit, delete and duplicate convert it back to pick the receipt.
                    .Tag = ocTIncome.IndexOfUnpredictableIncome(oIncome).ToString
                End With
                lvwIncomes.Items.Add(oItem)
            Next

            .EndUpdate()
        End With
    End Sub

    Private Function SavedOK(Optional ByVal NewClicked As Boolean = False) As Boolean
        SavedOK = True

        ' Returns before anything is written when the name is blank or only spaces, and puts focus
        ' on the name.
        If txtName.Text.Trim.Length <= 0 Then
            If NewClicked = True Then
                M_Common.DisplayError("Enter a Name before adding an expected income", "Error", False)
            Else
                M_Common.DisplayError("A Name is required", "Error", False)
            End If
            txtName.Focus()
            Return False
        End If

        ' Data is good so Save changes without asking
        Dim ocIncomes As New C_Incomes(M_Common.gtApp_Incomes_Path)
        ' A new income starts as a fresh object; in edit mode it is replaced by the stored one, so
        ' its receipts are kept.
        Dim ocIncome As New C_Income

        If meMode = M_Enums.EventMode.EditEvent Then
            ocIncome = ocIncomes.ItemByKey(mtIncomeKey)
        End If

        With ocIncome
            .Name = txtName.Text
            ' Every save resets the pattern and lifespan to blank objects and marks the type as
            ' unpredictable.
            .TypeOfPattern = M_Enums.PatternType.Unpredictable
            .Pattern = New C_BlankPattern
            .LifeSpan = New C_Lifespan
            .Shown = chkShown.Checked

        End With

        Select Case meMode
            Case M_Enums.EventMode.NewEvent
                ' Switching to edit mode and keeping the key makes later saves replace this income
                ' instead of adding another copy.
                meMode = M_Enums.EventMode.EditEvent
                mtIncomeKey = ocIncome.Key
                ocIncomes.Add(ocIncome)
            Case M_Enums.EventMode.EditEvent
                ocIncomes.Item(ocIncomes.IndexOf(mtIncomeKey)) = ocIncome
        End Select

        ocIncomes.Save()


        ' Only mbDataChanged is cleared; mbChangesMade stays set so the caller can learn that data
        ' was written.
        mbDataChanged = False
        Return True
    End Function

End Class
