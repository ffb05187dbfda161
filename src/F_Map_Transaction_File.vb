''' <summary>
''' The column map of a downloaded transaction file (CSV): which row the data starts on and which
''' column holds each field. A checking account map is kept on the current budget space, a credit
''' card map on the card whose key is CreditCardKey. Balance Checking, Credit Card Activity and
''' Reconcile read the map when they open a downloaded file.
''' </summary>
Public Class F_Map_Transaction_File

    Private meMapType As M_Enums.MapType = M_Enums.MapType.CheckingAccount
    Private mtCreditCardKey As String = String.Empty

    Private Sub F_Map_Transaction_File_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Select Case meMapType
            Case M_Enums.MapType.CreditCard
                Dim loCard As C_Credit_Card = New C_Credit_Cards(gtApp_Credit_Card_Path).ItemByKey(mtCreditCardKey)
                ShowMap(loCard.HasMap, loCard.FirstRowOfData, loCard.DateColumn, loCard.CheckNumberColumn, loCard.DescriptionColumn, _
                        loCard.CategoryColumn, loCard.DebitColumn, loCard.CreditColumn, loCard.StatusColumn)
            Case Else
                Dim loDataSet As C_DataSet = New C_DataSets(gtApp_Data_Set_Path).ItemByKey(GlobalINIValues.CurrentDataSetKey)
                ShowMap(loDataSet.HasMap, loDataSet.FirstRowOfData, loDataSet.DateColumn, loDataSet.CheckNumberColumn, loDataSet.DescriptionColumn, _
                        loDataSet.CategoryColumn, loDataSet.DebitColumn, loDataSet.CreditColumn, loDataSet.StatusColumn)
        End Select
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Not MapIsValid() Then Exit Sub

        Select Case meMapType
            Case M_Enums.MapType.CreditCard
                Dim loCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
                Dim loCard As C_Credit_Card = loCards.ItemByKey(mtCreditCardKey)
                loCard.HasMap = True
                loCard.FirstRowOfData = nudFirstRowOfData.Value
                loCard.DateColumn = nudDateColumn.Value
                loCard.CheckNumberColumn = nudCheckNumberColumn.Value
                loCard.DescriptionColumn = nudDescriptionColumn.Value
                loCard.CategoryColumn = nudCategoryColumn.Value
                loCard.DebitColumn = nudDebitColumn.Value
                loCard.CreditColumn = nudCreditColumn.Value
                loCard.StatusColumn = nudStatusColumn.Value
                loCards.Save()
            Case Else
                Dim loDataSets As New C_DataSets(gtApp_Data_Set_Path)
                Dim loDataSet As C_DataSet = loDataSets.ItemByKey(GlobalINIValues.CurrentDataSetKey)
                loDataSet.HasMap = True
                loDataSet.FirstRowOfData = nudFirstRowOfData.Value
                loDataSet.DateColumn = nudDateColumn.Value
                loDataSet.CheckNumberColumn = nudCheckNumberColumn.Value
                loDataSet.DescriptionColumn = nudDescriptionColumn.Value
                loDataSet.CategoryColumn = nudCategoryColumn.Value
                loDataSet.DebitColumn = nudDebitColumn.Value
                loDataSet.CreditColumn = nudCreditColumn.Value
                loDataSet.StatusColumn = nudStatusColumn.Value
                loDataSets.Save()
        End Select

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads a downloaded file with the map as it stands and lists what it gives.
    ''' </summary>
    Private Sub btnTry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTry.Click
        Dim lsFilePath As String = String.Empty

        If Not MapIsValid() Then Exit Sub
        If New C_Folders_And_Files().BrowseForFile(".csv", "Delimited File (CSV)|*.csv", "Transaction File", lsFilePath) Then
            TurnOnHourglass()
            lvwSample.Items.Clear()
            lvwSample.Columns.Clear()
            Dim loPopulate As New C_Populate_Transaction_Listview
            loPopulate.FilePath = lsFilePath
            loPopulate.FirstRowOfData = nudFirstRowOfData.Value
            loPopulate.DateColumn = nudDateColumn.Value
            loPopulate.CheckNumberColumn = nudCheckNumberColumn.Value
            loPopulate.DescriptionColumn = nudDescriptionColumn.Value
            loPopulate.CategoryColumn = nudCategoryColumn.Value
            loPopulate.DebitColumn = nudDebitColumn.Value
            loPopulate.CreditColumn = nudCreditColumn.Value
            loPopulate.StatusColumn = nudStatusColumn.Value
            loPopulate.PopulateListview(lvwSample)
            TurnOnArrow()
            If loPopulate.AnError Then DisplayError(loPopulate.ErrorMsg, "Error", False)
        End If
        lvwSample.Focus()
    End Sub

    ''' <summary>
    ''' A map needs a first row, a date column and at least one amount column. The typed numbers
    ''' are put into Value first: Mono's NumericUpDown leaves a typed number out of Value when it
    ''' is the first change after the control set its own text.
    ''' </summary>
    Private Function MapIsValid() As Boolean
        Dim lcTyped As Decimal
        For Each loNud As NumericUpDown In New NumericUpDown() {nudFirstRowOfData, nudDateColumn, nudCheckNumberColumn, nudDescriptionColumn, _
                                                                nudCategoryColumn, nudDebitColumn, nudCreditColumn, nudStatusColumn}
            If Decimal.TryParse(loNud.Text, lcTyped) Then loNud.Value = Math.Min(Math.Max(lcTyped, loNud.Minimum), loNud.Maximum)
        Next
        If nudFirstRowOfData.Value < 1 Then
            DisplayError("The first row of data must be 1 or more", "Error", False)
            nudFirstRowOfData.Focus()
            Return False
        End If
        If nudDateColumn.Value < 1 Then
            DisplayError("Enter the date column", "Error", False)
            nudDateColumn.Focus()
            Return False
        End If
        If nudDebitColumn.Value < 1 AndAlso nudCreditColumn.Value < 1 Then
            DisplayError("Enter the debit (amount) column", "Error", False)
            nudDebitColumn.Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub ShowMap(ByVal HasMap As Boolean, ByVal FirstRowOfData As Decimal, ByVal DateColumn As Decimal, ByVal CheckNumberColumn As Decimal, _
                        ByVal DescriptionColumn As Decimal, ByVal CategoryColumn As Decimal, ByVal DebitColumn As Decimal, _
                        ByVal CreditColumn As Decimal, ByVal StatusColumn As Decimal)
        ' A new map starts on row 1 with no columns chosen.
        If Not HasMap Then FirstRowOfData = 1
        nudFirstRowOfData.Value = FirstRowOfData
        nudDateColumn.Value = DateColumn
        nudCheckNumberColumn.Value = CheckNumberColumn
        nudDescriptionColumn.Value = DescriptionColumn
        nudCategoryColumn.Value = CategoryColumn
        nudDebitColumn.Value = DebitColumn
        nudCreditColumn.Value = CreditColumn
        nudStatusColumn.Value = StatusColumn
    End Sub

    Public WriteOnly Property CreditCardKey() As String
        Set(ByVal value As String)
            mtCreditCardKey = value
        End Set
    End Property
    ''' <summary>
    ''' Set before the form loads.
    ''' </summary>
    Public WriteOnly Property MapType() As M_Enums.MapType
        Set(ByVal value As M_Enums.MapType)
            meMapType = value
        End Set
    End Property

End Class
