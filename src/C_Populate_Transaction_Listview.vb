' Loads a CSV file into a ListView according to a column map set through write-only properties.
' Each map value is a one-based CSV column number, and zero leaves that field out.
' PopulateListview builds headings from the mapped fields in a fixed order, copies rows from
' FirstRowOfData onward, calls C_Listview.PadAllColumns, and sorts by date when a date column is
' mapped. Failures show only through AnError and ErrorMsg, so callers set FilePath and the map,
' call PopulateListview, then check AnError.
Option Strict On
Option Explicit On
Option Infer Off

Public Class C_Populate_Transaction_Listview

#Region " Local Members "
   ''' <summary>
   ''' Map fields hold one-based positions: a row for mcFirstRowOfData and a column for the rest. A
   ''' column value of 0, the default, means the field is not mapped.
   ''' </summary>
   Private mcFirstRowOfData As Decimal
   Private mcDateColumn As Decimal
   Private mcCheckNumberColumn As Decimal
   Private mcDescriptionColumn As Decimal
   Private mcCategoryColumn As Decimal
   Private mcDebitColumn As Decimal
   Private mcCreditColumn As Decimal
   Private mcStatusColumn As Decimal
   ''' <summary>
   ''' Pairs of CSV column number and heading, rebuilt on each PopulateListview call. List order is
   ''' the ListView column order, and a heading ending in ".R" marks a right-aligned column.
   ''' </summary>
   Private mcAllColumns As New List(Of KeyValuePair(Of Decimal, String))
   Private mtErrorMsg As String = String.Empty
   Private mtFilePath As String = String.Empty
#End Region ' Local Members

#Region " Public Methods "
   Public Sub PopulateListview(ByRef LV As ListView)
      With mcAllColumns
         ' Cleared first so repeated calls do not duplicate headings and pick up map changes made
         ' since the last call.
         .Clear()
         .Add(New KeyValuePair(Of Decimal, String)(mcDateColumn, "Date"))
         .Add(New KeyValuePair(Of Decimal, String)(mcCheckNumberColumn, "Check Number"))
         .Add(New KeyValuePair(Of Decimal, String)(mcDescriptionColumn, "Description"))
         .Add(New KeyValuePair(Of Decimal, String)(mcCategoryColumn, "Outgo Category"))
         .Add(New KeyValuePair(Of Decimal, String)(mcDebitColumn, "Debit.R"))
         .Add(New KeyValuePair(Of Decimal, String)(mcCreditColumn, "Credit.R"))
         .Add(New KeyValuePair(Of Decimal, String)(mcStatusColumn, "Status/Type"))
      End With

      ' Built from mtFilePath, so FilePath must be set before this call.
      Dim cReadCSV As New C_Read_CSV(mtFilePath)

      LV.BeginUpdate()
      LV.Items.Clear()
      LV.Columns.Clear()

      Dim bRightJustify As Boolean
      Dim tColumnHeading As String

      For Each aryItem As KeyValuePair(Of Decimal, String) In mcAllColumns
         If aryItem.Key > 0 Then
            tColumnHeading = aryItem.Value
            ' For example "Debit.R" becomes heading "Debit" with right alignment.
            If tColumnHeading.EndsWith(".R") Then
               tColumnHeading = tColumnHeading.Substring(0, tColumnHeading.Length - 2)
               bRightJustify = True
            Else
               bRightJustify = False
            End If
            LV.Columns.Add(tColumnHeading)
            If bRightJustify Then
               LV.Columns(LV.Columns.Count - 1).TextAlign = HorizontalAlignment.Right
            End If
         End If
      Next aryItem

      Dim c As Integer = 0

      Try
         ' Converts the one-based first row to a zero-based index, so FirstRowOfData = 2 starts at
         ' row 1 and skips row 0.
         For i As Integer = Convert.ToInt32(mcFirstRowOfData - 1) To cReadCSV.Count - 1
            Dim LVI As New ListViewItem
            Dim LVIEmpty As Boolean = True

            For Each aryItem As KeyValuePair(Of Decimal, String) In mcAllColumns
               If aryItem.Key > 0 Then
                  ' A map value of 3 reads CSV field index 2.
                  c = Convert.ToInt32(aryItem.Key - 1)
                  ' The first mapped field fills the item's own text (SubItems(0)), and later
                  ' fields are appended as subitems, matching the heading order.
                  If LVIEmpty Then
                     LVI.SubItems(0).Text = cReadCSV.Rows(i)(c)
                     LVIEmpty = False
                  Else
                     LVI.SubItems.Add(cReadCSV.Rows(i)(c))
                  End If

               End If
            Next aryItem
            ' An item stays empty only when no field is mapped, which is reported as an invalid
            ' map. EndUpdate is called on this path and the exception path so the ListView is not
            ' left with drawing suspended.
            If Not LVIEmpty Then
               LV.Items.Add(LVI)
            Else
               mtErrorMsg = "The map is invalid"
               LV.EndUpdate()
               Exit Sub
            End If
         Next i
      Catch ex As Exception
         ' Any exception while reading rows gets the same message and stops, leaving rows already
         ' added in the list.
         mtErrorMsg = "The map is invalid"
         LV.EndUpdate()
         Exit Sub
      End Try

      Dim crtListview As New C_Listview
      crtListview.PadAllColumns(LV)
      LV.EndUpdate()
      ' Date is first in mcAllColumns and unmapped fields get no column, so a mapped date is
      ' always ListView column 0, which is the column the sort targets.
      If mcDateColumn > 0 Then
         Dim crtLVSort As New C_Listview
         crtLVSort.Sort(LV, 0, True, False, C_Listview.ListviewColType.DateCol)
      End If

   End Sub
#End Region ' Public Methods

#Region " Public Properties "
   Public ReadOnly Property AnError() As Boolean
      Get
         Return mtErrorMsg.Length > 0 'since the only error message is invalid map!
      End Get
   End Property

   Public WriteOnly Property CategoryColumn() As Decimal
      Set(ByVal Value As Decimal)
         mcCategoryColumn = Value
      End Set
   End Property

   Public WriteOnly Property CheckNumberColumn() As Decimal
      Set(ByVal Value As Decimal)
         mcCheckNumberColumn = Value
      End Set
   End Property

   Public WriteOnly Property CreditColumn() As Decimal
      Set(ByVal Value As Decimal)
         mcCreditColumn = Value
      End Set
   End Property

   Public WriteOnly Property DateColumn() As Decimal
      Set(ByVal Value As Decimal)
         mcDateColumn = Value
      End Set
   End Property

   Public WriteOnly Property DebitColumn() As Decimal
      Set(ByVal Value As Decimal)
         mcDebitColumn = Value
      End Set
   End Property

   Public WriteOnly Property DescriptionColumn() As Decimal
      Set(ByVal Value As Decimal)
         mcDescriptionColumn = Value
      End Set
   End Property

   Public ReadOnly Property ErrorMsg() As String
      Get
         Return mtErrorMsg
      End Get
   End Property

   Public WriteOnly Property FilePath() As String
      Set(ByVal Value As String)
         mtFilePath = Value
      End Set
   End Property

   Public WriteOnly Property FirstRowOfData() As Decimal
      Set(ByVal Value As Decimal)
         mcFirstRowOfData = Value
      End Set
   End Property

   Public WriteOnly Property StatusColumn() As Decimal
      Set(ByVal Value As Decimal)
         mcStatusColumn = Value
      End Set
   End Property
#End Region ' Public Properties

End Class
