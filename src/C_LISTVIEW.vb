''' <summary>
''' HOLDS NO LIST VIEW OF ITS OWN. EVERY MEMBER TAKES THE CONTROL, SO ONE INSTANCE CAN SERVE MANY
''' LIST VIEWS, BUT THEY SHARE ONE ERROR MESSAGE AND ONE ITEMFOUND FLAG.
''' </summary>
Public Class C_Listview
  Private mbItemFound As Boolean = False
  Private mtErrorMsg As String = String.Empty

  Private Const strSPACE As String = " "

  Public Enum ListviewColType As Integer
    DateCol = 0
    IntegerCol = 1
    SingleCol = 2
    StringCol = 3
    DecimalCol = 4
  End Enum

  '******************************************************************************************************************
  '
  '    PUBLIC SUBS & FUNCTIONS
  '
  '******************************************************************************************************************
  Public Sub Add(ByRef ListViewCtrl As ListView, ByVal ListViewItem As ListViewItem)
    ClearErrorMsg()
    Try
      ListViewCtrl.Items.Add(ListViewItem)
    Catch ex As Exception
      mtErrorMsg = ex.Message
    End Try
  End Sub

  Public Sub Add(ByRef ListViewCtrl As ListView, ByVal ListViewSubitems() As String)
    Dim NumberCols As Integer
    Dim NumberItems As Integer

    NumberCols = ListViewCtrl.Columns.Count - 1
    NumberItems = ListViewSubitems.GetUpperBound(0)
    ' NEEDS AT LEAST ONE STRING AND ONE COLUMN. OTHERWISE NOTHING IS ADDED AND NO ERROR IS
    ' RECORDED.
    If NumberItems >= 0 And NumberCols >= 0 Then
      Call AddArray(ListViewCtrl, ListViewSubitems, NumberItems, NumberCols)
    End If

  End Sub

  Public Sub Add(ByRef ListViewCtrl As ListView, ByVal ListViewSubitems() As String, ByVal ListViewItemTag As String)
    Dim NumberCols As Integer
    Dim NumberItems As Integer

    NumberCols = ListViewCtrl.Columns.Count - 1
    NumberItems = ListViewSubitems.GetUpperBound(0)
    ' THE TAG OVERLOAD ACCEPTS AN EMPTY STRING ARRAY WHEN A TAG IS GIVEN. ADDARRAY THEN PADS THE
    ' ROW, SO 3 COLUMNS GIVE A ROW OF THREE SPACES CARRYING ONLY THE TAG.
    If NumberItems >= 0 Or ListViewItemTag.Length > 0 Then
      If NumberCols >= 0 Then
        Call AddArray(ListViewCtrl, ListViewSubitems, NumberItems, NumberCols, ListViewItemTag)
      End If
    End If

  End Sub

  Public Sub CheckAll(ByRef ListViewCtrl As ListView)
    Call SetChecking(ListViewCtrl, True)
  End Sub

  Public Sub UncheckAll(ByRef ListViewCtrl As ListView)
    Call SetChecking(ListViewCtrl, False)
  End Sub

  Public Function Find(ByRef ListViewCtrl As ListView, ByVal FindString As String, Optional ByVal CaseSensitive As Boolean = True) As Integer
    Return DoFind(ListViewCtrl, FindString, CaseSensitive, False, False)
  End Function

  Public Function FindIncludingTag(ByRef ListViewCtrl As ListView, ByVal FindString As String, Optional ByVal CaseSensitive As Boolean = True) As Integer
    Return DoFind(ListViewCtrl, FindString, CaseSensitive, True, False)
  End Function

  Public Function FindInTag(ByRef ListViewCtrl As ListView, ByVal FindString As String, Optional ByVal CaseSensitive As Boolean = True) As Integer
    Return DoFind(ListViewCtrl, FindString, CaseSensitive, True, True)
  End Function

  Public Function FindNext(ByRef ListViewCtrl As ListView, ByVal FindString As String, ByVal LastFindIndex As Integer, Optional ByVal CaseSensitive As Boolean = True) As Integer
    Return DoFindNext(ListViewCtrl, FindString, LastFindIndex, CaseSensitive, False, False)
  End Function

  Public Function FindNextIncludingTag(ByRef ListViewCtrl As ListView, ByVal FindString As String, ByVal LastFindIndex As Integer, Optional ByVal CaseSensitive As Boolean = True) As Integer
    Return DoFindNext(ListViewCtrl, FindString, LastFindIndex, CaseSensitive, True, False)
  End Function

  Public Function FindNextInTag(ByRef ListViewCtrl As ListView, ByVal FindString As String, ByVal LastFindIndex As Integer, Optional ByVal CaseSensitive As Boolean = True) As Integer
    Return DoFindNext(ListViewCtrl, FindString, LastFindIndex, CaseSensitive, True, True)
  End Function

  Public Function GetColumnIndex(ByVal ListViewCtrl As ListView, ByVal e As System.Windows.Forms.MouseEventArgs, ByRef ColumnIndex As Integer) As Boolean
    Dim LVItem As ListViewItem
    Dim ColFound As Boolean = False

    ColumnIndex = -1

    LVItem = Nothing
    Try
      ' THE ROW USED IS THE FIRST SELECTED ROW, NOT THE ROW UNDER THE MOUSE. WITH NO SELECTION,
      ' SELECTEDINDICES(0) THROWS AND THIS RETURNS FALSE WITHOUT TOUCHING THE ERROR MESSAGE.
      LVItem = Me.Item(ListViewCtrl, ListViewCtrl.SelectedIndices(0))
    Catch ex As Exception
      Return ColFound
    End Try

    If LVItem Is Nothing Then
      'THE WANTED SELECTED ITEM DOES NOT EXIST, SO EXIT
      Return False
    Else
      Call ClearErrorMsg()
      Try
        Dim myListViewHitTestInfo As ListViewHitTestInfo = ListViewCtrl.HitTest(e.Location)
        ' IF THE CLICK LANDS ON ANOTHER ROW, ITS SUBITEM IS NOT IN LVITEM. INDEXOF THEN GIVES -1
        ' WHILE THE FUNCTION STILL RETURNS TRUE.
        ColumnIndex = LVItem.SubItems.IndexOf(myListViewHitTestInfo.SubItem)
        ColFound = True
      Catch ex As Exception
        mtErrorMsg = ex.Message
      End Try

      Return ColFound
    End If
  End Function

  Public Function MoveItemUp(ByRef ListViewCtrl As ListView) As Boolean
    Return Me.MoveItem(ListViewCtrl, True)
  End Function

  Public Function MoveItemDown(ByRef ListViewCtrl As ListView) As Boolean
    Return Me.MoveItem(ListViewCtrl, False)
  End Function

  Public Sub PadAllColumns(ByRef ListViewCtrl As ListView)
    Dim HeadingWidth As Integer
    Dim MaxItemWidth As Integer
    Dim ItemWidth As Integer
    Dim tItemText As String
    Dim tNewItemText As String
    Dim x As Integer
    Dim CurrentFont As Font

    CurrentFont = ListViewCtrl.Font
    For x = 0 To ListViewCtrl.Columns.Count - 1
      HeadingWidth = Me.TextWidth(ListViewCtrl.Columns(x).Text.ToUpper, CurrentFont)
      'IF THE NUMBER IS LONGER THAN THE HEADING WIDTH, SET MAXITEMWIDTH
      'TO THAT HEADING WIDTH, ELSE MAXITEMWIDTH = HEADINGWIDTH
      MaxItemWidth = HeadingWidth

      'CHECK TO SEE IF THE ITEM WIDTH IS LARGER THAN THE HEADING WIDTH
      For y As Integer = 0 To ListViewCtrl.Items.Count - 1
        'GET ITEM WIDTH FOR THIS COLUMN
        tItemText = ListViewCtrl.Items(y).SubItems(x).Text.ToUpper
        tNewItemText = String.Empty

        'REPLACE EACH DIGIT WITH UPPER CASE X SINCE
        'X IS A LARGER CHARACTER
        For z As Integer = 0 To tItemText.Length - 1
          If IsNumeric(tItemText.Chars(z)) Then
            ' DIGITS ARE MEASURED AS "X", AND THE TEXT IS UPPERCASED, SO THE WIDTH IS THE WORST
            ' CASE FOR ANY VALUE OF THAT LENGTH. "12.50" IS MEASURED AS "XX.XX".
            tNewItemText = tNewItemText + "X"
          Else
            tNewItemText = tNewItemText + tItemText.Chars(z)
          End If
        Next z
        tItemText = tNewItemText

        'GET "UPPER CASE" WIDTH OF ITEM TEXT
        ItemWidth = Me.TextWidth(tItemText, CurrentFont)

        If ItemWidth > HeadingWidth Then
          HeadingWidth = ItemWidth
        End If
      Next y

      'COMPARE THE SIZES & SET TO THE MAXWIDTH
      If MaxItemWidth < HeadingWidth Then
        'COMPARE THE SIZES & SET TO THE MAXWIDTH
        ListViewCtrl.Columns(x).Width = HeadingWidth
      Else
        ' THE WIDTH IS THE LARGER OF THE HEADING AND THE WIDEST CELL. IF "AMT" MEASURES 30 AND
        ' "XX.XX" MEASURES 40, THE COLUMN BECOMES 40.
        ListViewCtrl.Columns(x).Width = MaxItemWidth
      End If
    Next
  End Sub

  Public Sub RemoveItem(ByRef ListViewCtrl As ListView, ByVal ListViewItem As ListViewItem)
    Call ClearErrorMsg()
    Try
      ListViewCtrl.Items.Remove(ListViewItem)
    Catch ex As Exception
      mtErrorMsg = ex.Message
    End Try
  End Sub

  Public Sub RemoveAt(ByRef ListViewCtrl As ListView, ByVal ItemIndex As Integer)
    ' AN OUT-OF-RANGE INDEX IS IGNORED, AND THE EARLIER ERROR MESSAGE IS LEFT AS IT WAS.
    If Me.IndexInRange(ItemIndex, ListViewCtrl.Items.Count - 1, False) Then
      Call ClearErrorMsg()
      Try
        ListViewCtrl.Items.RemoveAt(ItemIndex)
      Catch ex As Exception
        mtErrorMsg = ex.Message
      End Try
    End If
  End Sub

  Public Sub RemoveAll(ByRef ListViewCtrl As ListView)
    With ListViewCtrl
      .BeginUpdate()

      .Items.Clear()

      .EndUpdate()
    End With
  End Sub

  Public Sub ClearAll(ByRef ListViewCtrl As ListView)
    With ListViewCtrl
      .BeginUpdate()

      .Items.Clear()
      .Columns.Clear()

      .EndUpdate()
    End With
  End Sub

  Public Sub ResizeColumn(ByRef ListViewCtrl As ListView, ByVal ResizedColumnIndex As Integer)
    Dim ColSum As Integer
    Dim NewWidth As Integer

    'IF THE COLUMN INDEX IS NOT IN RANGE THEN EXIT
    If Not IndexInRange(ResizedColumnIndex, ListViewCtrl.Columns.Count - 1, False) Then Exit Sub
    ColSum = 0

    Call ListViewCtrl.BeginUpdate()
    With ListViewCtrl
      For x As Integer = 0 To .Columns.Count - 1
        If x <> ResizedColumnIndex Then ColSum = ColSum + .Columns(x).Width
      Next x

      'CALCULATE POSSIBLE NEW WIDTH FOR DESIRED COLUMN

      'IF NEW WIDTH WOULD BE LESS THAN ZERO, SET TO 0.
      NewWidth = .Width - ColSum - 22
      If NewWidth < 0 Then NewWidth = 0
      .Columns(ResizedColumnIndex).Width = NewWidth
    End With

    Call ListViewCtrl.EndUpdate()
  End Sub

  Public Sub SelectAll(ByRef ListViewCtrl As ListView)
    Call Me.SetSelection(ListViewCtrl, True)
  End Sub

  Public Sub UnselectAllItems(ByRef ListViewCtrl As ListView)
    Call Me.SetSelection(ListViewCtrl, False)
  End Sub

  Public Sub SelectItemByTag(ByRef ListViewCtrl As ListView, ByVal TagString As String, Optional ByVal CaseSensitive As Boolean = True)
    Dim CurrentItem As ListViewItem
    Dim ItemTagString As String
    Dim IsCaseSensitive As Boolean

    IsCaseSensitive = True

    Call Me.SetSelection(ListViewCtrl, False)
    If Not CaseSensitive Then
      TagString = TagString.ToLower
    End If
    ItemTagString = ""

    'LOOP THROUGH ALL THE LVItems
    For Each CurrentItem In ListViewCtrl.Items
      'GET THE SEARCH STRING FOR THE I'th CurrentItem
      Select Case CaseSensitive
        ' ISCASESENSITIVE IS ALWAYS TRUE, SO THIS BRANCH RUNS WHEN CASESENSITIVE IS TRUE. THE
        ' OTHER BRANCH LOWERS THE ITEM TEXT TO MATCH THE SEARCH STRING, WHICH WAS LOWERED ABOVE.
        Case IsCaseSensitive
          ItemTagString = Convert.ToString(CurrentItem.Tag)
        Case Else
          ItemTagString = Convert.ToString(CurrentItem.Tag).ToLower
      End Select

      'COMPARE SEARCH STRING TO FINDSTRING
      If ItemTagString.IndexOf(TagString) >= 0 Then
        CurrentItem.Selected = True
        ' NOTHING IN THIS CLASS SETS MBITEMFOUND BACK TO FALSE. ITEMFOUND SHOWS WHETHER ANY CALL
        ' HAS MATCHED SINCE THE INSTANCE WAS CREATED.
        mbItemFound = True
        Exit Sub
      End If
    Next
  End Sub

  Public Sub SetBackcolor(ByVal LVItem As ListViewItem, ByVal BackColor As Color)
    ' WITHOUT THIS, THE ITEM'S OWN STYLE OVERRIDES THE SUBITEM COLOURS AND THE LOOP BELOW HAS NO
    ' VISIBLE EFFECT.
    LVItem.UseItemStyleForSubItems = False
    For x As Integer = 0 To LVItem.SubItems.Count - 1
      LVItem.SubItems(x).BackColor = BackColor
    Next
  End Sub

  Public Sub SetForecolor(ByVal LVItem As ListViewItem, ByVal ForeColor As Color)
    LVItem.UseItemStyleForSubItems = False
    For x As Integer = 0 To LVItem.SubItems.Count - 1
      LVItem.SubItems(x).ForeColor = ForeColor
    Next x
  End Sub

  Public Sub SetListviewAltLines(ByRef Lview As System.Windows.Forms.ListView, Optional ByVal DoLastColumns As Boolean = False, Optional ByVal LastCols As Integer = 2)
    Dim LVItem As ListViewItem
    Dim XLeoch As Integer

    With Lview
      For x As Integer = 0 To .Items.Count - 1
        'BE AFRAID, BE VERY AFRAID
        LVItem = .Items(x)
        ' ROWS COUNT FROM 0, SO THE FIRST ROW IS SHADED.
        If x Mod 2 = 0 Then
          'EVEN
          SetBackcolor(LVItem, M_Common.grAltLedgerLines)
          If DoLastColumns Then
            ' WITH 6 SUBITEMS AND LASTCOLS = 2, SUBITEMS 4 AND 5 ARE COLOURED.
            XLeoch = LVItem.SubItems.Count - LastCols
            For y As Integer = XLeoch To LVItem.SubItems.Count - 1
              LVItem.SubItems(y).BackColor = Color.AntiqueWhite
            Next
          End If
        Else
          'ODD
          SetBackcolor(LVItem, Color.White)
        End If
      Next x
    End With
  End Sub

  Public Sub Sort(ByRef ListViewCtrl As ListView, Optional ByVal ColumnIndex As Integer = -1, _
                  Optional ByVal SortAscending As Boolean = True, _
                  Optional ByVal CaseSensitive As Boolean = True, _
                  Optional ByVal ColumnType As C_Listview.ListviewColType = ListviewColType.StringCol)
    Dim IndexArray() As String
    Dim ColTypes As C_Listview.ListviewColType
    Dim SortedListViewItemList As List(Of ListViewItem)

    'IF THE LISTVIEW HAS ONE OR FEWER ITEMS, OR IF THE COLUMNINDEX IS OUT OF RANGE, THEN EXIT
    If ListViewCtrl.Items.Count <= 1 Then Exit Sub
    '11/2/2011 REMOVED COLUMN OUT-OF-RANGE 'PROTECTION' SINCE LV COULD CONTAIN ONLY ONE COLUMN
    ' OR ELSE GET SORTED IN REVERSE ORDER UPON ITEM CLICK!
    If ColumnIndex < 0 Then
      'THIS IS TYPICAL OF LISTVIEWS WHERE STRINGS ARE IN THE TAGS
      ColumnType = ListviewColType.StringCol
    End If

    Call M_Common.TurnOnHourglass()

    'SORT THE LVITEMS
    ReDim IndexArray(-1)
    ColTypes = ColumnType
    Select Case ColTypes
      Case ListviewColType.DateCol
        Call SortDate(ListViewCtrl, ColumnIndex, SortAscending, IndexArray)
      Case ListviewColType.IntegerCol
        Call SortInteger(ListViewCtrl, ColumnIndex, SortAscending, IndexArray)
      Case ListviewColType.SingleCol
        Call SortSingle(ListViewCtrl, ColumnIndex, SortAscending, IndexArray)
      Case ListviewColType.DecimalCol
        Call SortDecimal(ListViewCtrl, ColumnIndex, SortAscending, IndexArray)
      Case Else
        SortString(ListViewCtrl, ColumnIndex, SortAscending, CaseSensitive, IndexArray)
    End Select

    'PLACE THE LISTITEMS IN THE LISTVIEW AS PER IndexArray
    SortedListViewItemList = New List(Of ListViewItem)
    ' INDEXARRAY HOLDS THE ORIGINAL ROW INDEXES AS STRINGS, SUCH AS "0","1","2". AFTER THE TYPED
    ' SORT IT IS READ AS THE NEW ROW ORDER, SO {"2","0","1"} MAKES THE OLD ROW 2 THE FIRST ROW.
    For x As Integer = 0 To IndexArray.GetUpperBound(0)
      SortedListViewItemList.Add(ListViewCtrl.Items(Convert.ToInt32(IndexArray(x))))
    Next

    Try
      With ListViewCtrl
        'THIS MUST BE DONE IN ORDER TO MOVE THE ACTUAL ListViewItem ENTRIES
        .BeginUpdate()
        ' CLEAR FIRST FOR THE SAME REASON: EACH ITEM IS RE-ADDED AS THE SAME OBJECT, SO TAGS,
        ' COLOURS AND CHECK STATE STAY WITH THE ROW. SortedListViewItemList HOLDS THE REFERENCES,
        ' SO CLEARING DOES NOT LOSE THEM.
        .Items.Clear()
        For Each SortedItem As ListViewItem In SortedListViewItemList
          .Items.Add(SortedItem)
        Next
      End With
    Catch ex As Exception
      mtErrorMsg = ex.Message
    Finally
      ListViewCtrl.EndUpdate()
    End Try

    'TURN OFF HOURGLASS
    Call M_Common.TurnOnArrow()
  End Sub

  Public Function TextWidth(ByVal theText As String, ByVal theFont As Font) As Integer
    Return TextRenderer.MeasureText(theText, theFont).Width
  End Function

  Public Sub Update(ByRef ListViewCtrl As ListView, ByVal ListViewItem As ListViewItem, ByVal ItemIndex As Integer)
    If IndexInRange(ItemIndex, ListViewCtrl.Items.Count - 1) Then
      Call UpdateItem(ListViewCtrl, ListViewItem, ItemIndex)
    End If
  End Sub

  Public Sub Update(ByRef ListViewCtrl As ListView, ByVal ListViewSubitems() As String, ByVal ItemIndex As Integer)
    Dim NumberCols As Integer
    Dim NumberItems As Integer

    NumberCols = ListViewCtrl.Columns.Count - 1
    NumberItems = ListViewSubitems.GetUpperBound(0)
    If NumberItems >= 0 And NumberCols >= 0 Then
      Call UpdateArray(ListViewCtrl, ListViewSubitems, ItemIndex, NumberItems, NumberCols)
    End If

  End Sub

  Public Sub Update(ByRef ListViewCtrl As ListView, ByVal ListViewSubitems() As String, ByVal ListViewItemTag As String, ByVal ItemIndex As Integer)
    Dim NumberCols As Integer
    Dim NumberItems As Integer

    NumberCols = ListViewCtrl.Columns.Count - 1
    NumberItems = ListViewSubitems.GetUpperBound(0)
    If NumberItems >= 0 Or ListViewItemTag.Length > 0 Then
      If NumberCols >= 0 Then
        Call UpdateArray(ListViewCtrl, ListViewSubitems, ItemIndex, NumberItems, NumberCols, ListViewItemTag)
      End If
    End If
  End Sub


  '******************************************************************************************************************
  '
  '    PUBLIC PROPERTIES
  '
  '******************************************************************************************************************
  Public ReadOnly Property AnError() As Boolean
    Get
      Return mtErrorMsg.Length > 0
    End Get
  End Property
  Public ReadOnly Property ErrorMsg() As String
    Get
      Return mtErrorMsg
    End Get
  End Property

  Default Public ReadOnly Property IndexOf(ByVal ListViewCtrl As ListView, ByVal SearchColumnIndex As Integer, ByVal SearchText As String, Optional ByVal CaseSensitive As Boolean = True, Optional ByVal WholeText As Boolean = False) As Integer
    Get
      Dim IsCaseSensitive As Boolean
      Dim ItemText As String
      Dim CurrentIndex As Integer

      IsCaseSensitive = True
      CurrentIndex = -1

      ' RETURNS -1 FOR AN EMPTY LIST OR A COLUMN OUTSIDE 0..COLUMNS.COUNT-1.
      If ListViewCtrl.Items.Count <= 0 Then Return CurrentIndex
      If IndexInRange(SearchColumnIndex, ListViewCtrl.Columns.Count - 1, False) = False Then Return CurrentIndex

      If CaseSensitive = False Then SearchText = SearchText.ToLower
      ItemText = ""

      'LOOP THROUGH ALL THE LVItems
      For Each CurrentItem As ListViewItem In ListViewCtrl.Items
        'GET THE SEARCH STRING FOR THE I'th CurrentItem
        Select Case CaseSensitive
          Case IsCaseSensitive
            ItemText = CurrentItem.SubItems(SearchColumnIndex).Text
          Case Else
            ItemText = CurrentItem.SubItems(SearchColumnIndex).Text.ToLower
        End Select

        Select Case WholeText
          Case True
            ' WHOLETEXT NEEDS AN EXACT MATCH. OTHERWISE ANY SUBSTRING MATCHES, AND THE FIRST
            ' MATCHING ROW WINS.
            If ItemText = SearchText Then
              CurrentIndex = CurrentItem.Index
              Exit For
            End If
          Case Else
            'COMPARE SEARCH STRING TO FINDSTRING
            If ItemText.IndexOf(SearchText) >= 0 Then
              CurrentIndex = CurrentItem.Index
              Exit For
            End If
        End Select
      Next
      Return CurrentIndex
    End Get
  End Property

  Public ReadOnly Property Item(ByVal ListViewCtrl As ListView, ByVal ItemIndex As Integer) As ListViewItem
    Get
      ' ANY CALL THAT GOES THROUGH ITEM RESETS THE ERROR MESSAGE, SO ANERROR ONLY DESCRIBES THE
      ' MOST RECENT GUARDED STEP.
      Call ClearErrorMsg()
      Try
        Item = ListViewCtrl.Items(ItemIndex)
      Catch ex As Exception
        mtErrorMsg = ex.Message
        Item = Nothing
      End Try
    End Get
  End Property

  Public ReadOnly Property ItemArray(ByVal ListViewCtrl As ListView, ByVal ItemIndex As Integer) As String()
    Get
      Dim LVItem As ListViewItem
      Dim NbrSubitems As Integer
      Dim tSubitems() As String

      ReDim tSubitems(-1)
      LVItem = Me.Item(ListViewCtrl, ItemIndex)
      If LVItem IsNot Nothing Then
        NbrSubitems = LVItem.SubItems.Count - 1
        Dim Subitems(NbrSubitems) As String
        Dim tSubitem As String = ""
        For x As Integer = 0 To NbrSubitems
          tSubitem = LVItem.SubItems(x).Text
          ' A LONE SPACE IS THE BLANK PLACEHOLDER WRITTEN BY ADDARRAY.
          If tSubitem = strSPACE Then
            Subitems(x) = String.Empty
          Else
            Subitems(x) = tSubitem
          End If
        Next x

        tSubitems = Subitems
      End If
      ' RETURNS AN EMPTY ARRAY, NOT NOTHING, WHEN THE ROW DOES NOT EXIST.
      Return tSubitems
    End Get
  End Property

  Public ReadOnly Property ItemFound() As Boolean
    Get
      Return mbItemFound
    End Get
  End Property

  Public ReadOnly Property TextIsUnique(ByVal ListViewCtrl As ListView, ByVal SearchColumnIndex As Integer, ByVal SearchText As String, Optional ByVal CaseSensitive As Boolean = True, Optional ByVal WholeText As Boolean = False) As Boolean
    Get
      ' WITH WHOLETEXT FALSE, A SUBSTRING COUNTS AS TAKEN. "GAS" IS NOT UNIQUE IF "GAS BILL"
      ' EXISTS.
      If Me.IndexOf(ListViewCtrl, SearchColumnIndex, SearchText, CaseSensitive, WholeText) < 0 Then
        Return True
      Else
        Return False
      End If
    End Get
  End Property

  '******************************************************************************************************************
  '
  '    PRIVATE SUB & FUNCTIONS
  '
  '******************************************************************************************************************
  Private Sub AddArray(ByRef ListViewCtrl As ListView, ByRef ListViewSubitems() As String, _
                       ByRef NbrItems As Integer, ByRef NbrColumns As Integer, Optional ByVal ListViewItemTag As String = Nothing)
    Dim LVItem As New ListViewItem

    'IF NBRITEMS = NBRCOLUMNS - 1 THEN NO CHANGE
    'ELSE
    '   NBRCOLUMNS > NBRITMS - REDIM ARRAY TO SIZE = LASTCOLINDEX + NBRITEMS
    '   COPY ITEMLIST TO CORRECTLY SIZED ARRAY
    '   NBRITEMS = NBRCOLUMNS

    'THIS IS FOR COMPATLABILITY FOR VERSION 6.0 WHICH ALLOWED
    'CALLER TO CREATE THE ARRAY THE SAME SIZE AS OTHER OBJECTS 
    'WHERE UPPER BOUND = LENGTH-1
    'OTHER VB OBJECTS ARRAYS ARE DIMENSIONED AS STRING*(n) WHERE
    'THE ARRAY ELEMENT CONTAINS NO DATA, IT CONTAIN l SPACE SO
    'THAT TRAILING BLANK TEXTBOX LINE WILL PRINT IN PROCEDURES 
    'WRITELINES
    If NbrItems <> NbrColumns Then
      ' PADS OR TRUNCATES THE STRINGS TO ONE PER COLUMN. WITH 3 COLUMNS (NBRCOLUMNS = 2), 5
      ' STRINGS ARE CUT TO 3. 2 STRINGS GROW TO 3, AND THE NEW SLOT IS NOTHING. ONLY THIS CLASS'S
      ' OWN ARRAY REFERENCE IS RESIZED, BECAUSE THE PUBLIC ADD RECEIVES THE ARRAY BYVAL.
      ReDim Preserve ListViewSubitems(NbrColumns)
      NbrItems = NbrColumns
    End If

    Dim tSubitemText2 As String = String.Empty
    For x As Integer = 0 To NbrItems
      ' NOTHING OR EMPTY TEXT IS STORED AS A SINGLE SPACE. ITEMARRAY TURNS A LONE SPACE BACK INTO
      ' AN EMPTY STRING, SO "" SURVIVES A ROUND TRIP.
      If ListViewSubitems(x) Is Nothing OrElse ListViewSubitems(x).Length <= 0 Then
        tSubitemText2 = strSPACE
      Else
        tSubitemText2 = ListViewSubitems(x)
      End If
      If x = 0 Then
        LVItem.SubItems(0).Text = tSubitemText2
      Else
        LVItem.SubItems.Add(tSubitemText2)
      End If

    Next

    If ListViewItemTag IsNot Nothing Then
      LVItem.Tag = ListViewItemTag
    End If

    Call ClearErrorMsg()
    Try
      ListViewCtrl.Items.Add(LVItem)
    Catch ex As Exception
      mtErrorMsg = ex.Message
    End Try

  End Sub

  Private Sub ClearErrorMsg()
    mtErrorMsg = String.Empty
  End Sub

  Private Function DoFind(ByVal ListViewCtrl As ListView, ByRef FindString As String, ByRef CaseSensitive As Boolean, ByRef IncludeTag As Boolean, ByRef TagOnly As Boolean) As Integer
    Dim NbrItems As Integer
    Dim StartItemIndex As Integer
    Dim FoundItemIndex As Integer

    FoundItemIndex = -1
    NbrItems = ListViewCtrl.Items.Count - 1
    If FindString.Length <= 0 Then Return FoundItemIndex
    If NbrItems < 0 Then Return FoundItemIndex

    If Not CaseSensitive Then FindString = FindString.ToLower

    StartItemIndex = 0
    If Me.Search(ListViewCtrl, FindString, CaseSensitive, IncludeTag, TagOnly, StartItemIndex) Then
      FoundItemIndex = StartItemIndex
    End If

    Return FoundItemIndex
  End Function

  Private Function DoFindNext(ByRef ListViewCtrl As ListView, ByRef FindString As String, ByRef LastFindIndex As Integer, ByRef CaseSensitive As Boolean, ByRef IncludeTag As Boolean, ByRef TagOnly As Boolean) As Integer
    Dim StartItemIndex As Integer
    Dim FoundItemIndex As Integer

    FoundItemIndex = -1

    'UNSELECT ALL LISTVIEW ITEMS
    Call Me.UnselectAllItems(ListViewCtrl)

    ' PASS -1 TO SEARCH FROM THE TOP. PASSING THE LAST ROW'S INDEX RETURNS -1 WITHOUT SEARCHING.
    ' THE SELECTION IS CLEARED FIRST, BUT NO ROW IS SELECTED HERE.
    StartItemIndex = LastFindIndex + 1
    If StartItemIndex > ListViewCtrl.Items.Count - 1 Then Return FoundItemIndex
    If Not CaseSensitive Then FindString = FindString.ToLower

    'LOOP THROUGH ALL THE LVItems
    If Me.Search(ListViewCtrl, FindString, CaseSensitive, IncludeTag, TagOnly, StartItemIndex) Then
      FoundItemIndex = StartItemIndex
    End If

    Return FoundItemIndex
  End Function

  Private Function IndexInRange(ByVal Index As Integer, ByVal UpperLimit As Integer, Optional ByVal MinusOneOK As Boolean = False) As Boolean
    Dim bInRange As Boolean

    bInRange = False
    ' THE VALID RANGE IS 0..UPPERLIMIT, AND -1 IS ACCEPTED ONLY WHEN MINUSONEOK. CALLERS PASS
    ' COUNT - 1, SO AN EMPTY LIST ACCEPTS NO INDEX.
    If Index < 0 Or Index > UpperLimit Then
      If MinusOneOK Then
        If Index = -1 Then bInRange = True
      End If
    Else
      bInRange = True
    End If

    Return bInRange
  End Function

  Private Function MoveItem(ByRef ListViewCtrl As ListView, ByVal MoveUp As Boolean) As Boolean
    Dim SelectedItemsCount As Integer

    SelectedItemsCount = ListViewCtrl.SelectedItems.Count
    ' MOVES ONLY WITH EXACTLY ONE ROW SELECTED. THE TOP ROW MOVING UP AND THE BOTTOM ROW MOVING
    ' DOWN RETURN FALSE AND CHANGE NOTHING.
    If SelectedItemsCount <> 1 Then Return False

    Dim OffSet As Integer
    Dim ToIndex As Integer
    Dim FromIndex As Integer

    OffSet = 0
    FromIndex = ListViewCtrl.SelectedIndices(0)
    Select Case MoveUp
      Case True
        If FromIndex > 0 Then OffSet = -1
      Case False
        If FromIndex < ListViewCtrl.Items.Count - 1 Then OffSet = 1
    End Select

    'COMMON CODE FOR MOVING ITEM UP AND DOWN
    If OffSet = 0 Then Return False
    Dim LVItem As ListViewItem = Nothing
    LVItem = Me.Item(ListViewCtrl, ListViewCtrl.SelectedIndices(0))
    If LVItem Is Nothing Then Return False

    With ListViewCtrl
      .BeginUpdate()
      .SelectedItems.Clear()
      ' AFTER REMOVAL THE LATER ROWS SHIFT UP ONE. INSERTING AT FROMINDEX + OFFSET STILL LANDS ONE
      ' PLACE AWAY. EXAMPLE: MOVING DOWN FROM 2 REMOVES IT, THEN INSERTS AT 3, WHICH IS AFTER THE
      ' ROW THAT WAS AT 3.
      .Items.RemoveAt(FromIndex)
      ToIndex = FromIndex + OffSet
      .Items.Insert(ToIndex, LVItem)
      .Items(ToIndex).Selected = True
      .EndUpdate()
      ' CALLED AFTER ENDUPDATE SO THE SCROLL USES THE REDRAWN LIST.
      .EnsureVisible(ToIndex)
    End With

    Return True
  End Function

  Private Function Search(ByRef ListViewCtrl As ListView, ByVal FindString As String, ByVal CaseSensitive As Boolean, ByVal IncludeTag As Boolean, ByVal TagOnly As Boolean, ByRef ItemIndex As Integer) As Boolean
    Dim CurrentItem As ListViewItem
    Dim ItemTagString As String
    Dim IsCaseSensitive As Boolean

    IsCaseSensitive = True

    Call ClearErrorMsg()
    Search = False
    ItemTagString = String.Empty
    With ListViewCtrl
      ' ITEMINDEX IS BYREF AND SERVES AS THE LOOP VARIABLE. ON A MATCH IT IS LEFT AT THE MATCHING
      ' ROW, WHICH IS HOW DOFIND AND DOFINDNEXT GET THE RESULT. THE TAG IS CHECKED BEFORE THE
      ' CELLS, AND ONLY THE FIRST COLUMNS.COUNT SUBITEMS ARE SEARCHED.
      For ItemIndex = ItemIndex To .Items.Count - 1
        CurrentItem = Me.Item(ListViewCtrl, ItemIndex)
        If CurrentItem Is Nothing Then Exit Function
        If IncludeTag Then
          'GET THE SEARCH STRING FOR THE I'th CurrentItem
          Select Case CaseSensitive
            Case IsCaseSensitive
              ItemTagString = Convert.ToString(CurrentItem.Tag)
            Case Else
              ItemTagString = Convert.ToString(CurrentItem.Tag).ToLower
          End Select

          'COMPARE SEARCH STRING TO FINDSTRING
          If ItemTagString.IndexOf(FindString) >= 0 Then
            ' EXIT FOR AND THE LATER EXIT FUNCTION BOTH RETURN TRUE WITH ITEMINDEX STILL ON THIS
            ' ROW.
            Search = True
            Exit For
          End If
        End If

        'IF SEARCHING TAGS ONLY, THEN SKIP OVER ALL ACTUAL TEXT IN ROWS
        If Not TagOnly Then
          'LOOP THROUGH ALL THE SUBITEMS CELLS OF THIS ROW
          For i As Integer = 0 To .Columns.Count - 1
            'GET THE SEARCH STRING FOR THIS CURRENT SUBITEM CELL
            Select Case CaseSensitive
              Case IsCaseSensitive
                ItemTagString = CurrentItem.SubItems(i).Text
              Case Else
                ItemTagString = CurrentItem.SubItems(i).Text.ToLower
            End Select

            'COMPARE SEARCH STRING TO FINDSTRING
            If ItemTagString.IndexOf(FindString) >= 0 Then
              Search = True
              Exit Function
            End If
          Next i
        End If
      Next
    End With
  End Function

  Private Sub SetChecking(ByRef ListViewCtrl As ListView, ByVal CheckSetting As Boolean)
    Dim CurrentItem As ListViewItem
    Call ClearErrorMsg()

    ' DOES NOTHING UNLESS THERE ARE ROWS AND CHECKBOXES ARE SHOWN.
    If ListViewCtrl.Items.Count <= 0 Then Exit Sub
    If ListViewCtrl.CheckBoxes = False Then Exit Sub

    With ListViewCtrl
      .BeginUpdate()

      'UNSELECT ALL THE SELECTED LISTVIEW ITEMS
      For Each CurrentItem In .Items
        CurrentItem.Checked = CheckSetting
      Next

      .EndUpdate()
    End With
  End Sub

  Private Sub SetSelection(ByRef ListViewCtrl As ListView, ByVal SelectionSetting As Boolean)
    Dim CurrentItem As ListViewItem

    If ListViewCtrl.Items.Count <= 0 Then Exit Sub

    'UNSELECT ALL THE SELECTED LISTVIEW ITEMS
    For Each CurrentItem In ListViewCtrl.Items
      CurrentItem.Selected = SelectionSetting
    Next
  End Sub

  Private Sub SortDate(ByRef ListViewCtrl As ListView, ByRef SortColumnIndex As Integer, _
              ByRef SortAscending As Boolean, ByRef IndexArray() As String)
    'COMPARES SEARCH STRING TO THE LISTVIEW ITEMS AND RETURNS THE INDEX
    'IN THE ZERO-BASED ARRAY IndexArray

    'CALLING ROUTINE MUST SEED THE IndexArray WITH CHARACTERS THAT ARE ACTUALLY
    'USED WITHIN THE LVItems ELEMENT
    'THIS GIVES THE FLEXABILITY TO SORT NON-CONTIGUOUS ARRAY ELEMENTS

    Const ASCENDING_DATE_SORT As Boolean = True
    Const DESCENDING_DATE_SORT As Boolean = False

    Dim SortDateArray() As Date
    Dim UpperLimit As Integer
    Dim LVItem As ListViewItem

    UpperLimit = ListViewCtrl.Items.Count - 1

    'REDIMENSION THE SortDateArray() AND THE IndexArray() TO LISTVIEW SIZE
    ReDim SortDateArray(UpperLimit)
    ReDim IndexArray(UpperLimit)

    'PLACE THE SUBITEM CELL THAT IS TO BE SORTED ON IN THE SortDateArray
    '& SET THE IndexArray TO ITS ListViewItem
    ' ASSUME THAT THE ITEMS IN THE SortListArray ARE SORTABLE IF NOT
    ' THEN A DEFAULT DATE OF 1/1/1900 ()IS ASSIGNED SO THAT THE
    ' SUBSEQUENT DATES CHECKS WILL PROCEED IN AN ORDERLY FASHION
    For x As Integer = 0 To UpperLimit
      LVItem = ListViewCtrl.Items(x)

      'GET DATE STRING TO CONVERT TO DATE
      Try
        SortDateArray(x) = CType(LVItem.SubItems(SortColumnIndex).Text, Date)
      Catch ex As Exception
        ' EVERY UNPARSEABLE CELL GETS THE SAME BASEDATE, SO THOSE ROWS SORT TOGETHER. TEXT IS
        ' CONVERTED WITH THE CURRENT CULTURE'S DATE RULES.
        SortDateArray(x) = goCurrentDate.BaseDate
      End Try
      IndexArray(x) = LVItem.Index.ToString
      LVItem = Nothing
    Next x

    Select Case SortAscending
      Case ASCENDING_DATE_SORT
        Dim SortedDateArray As New C_Date_Sort_ASC
        SortedDateArray.Sort(SortDateArray, IndexArray, True)
      Case DESCENDING_DATE_SORT
        Dim SortedDateArray As New C_Date_Sort_DEC
        SortedDateArray.Sort(SortDateArray, IndexArray, True)
    End Select

  End Sub

  Private Sub SortDecimal(ByRef ListViewCtrl As ListView, ByRef SortColumnIndex As Integer, _
              ByRef SortAscending As Boolean, ByRef IndexArray() As String)
    'COMPARES SEARCH STRING TO THE LISTVIEW ITEMS AND RETURNS THE INDEX
    'IN THE ZERO-BASED ARRAY IndexArray

    'CALLING ROUTINE MUST SEED THE IndexArray WITH CHARACTERS THAT ARE ACTUALLY
    'USED WITHIN THE LVItems ELEMENT
    'THIS GIVES THE FLEXABILITY TO SORT NON-CONTIGUOUS ARRAY ELEMENTS

    Const ASCENDING_DECIMAL_SORT As Boolean = True
    Const DESCENDING_DECIMAL_SORT As Boolean = False

    Dim SortDecimalArray() As Decimal
    Dim UpperLimit As Integer
    Dim LVItem As ListViewItem

    UpperLimit = ListViewCtrl.Items.Count - 1

    'REDIMENSION THE SortDecimalArray() AND THE IndexArray() TO LISTVIEW SIZE
    ReDim SortDecimalArray(UpperLimit)
    ReDim IndexArray(UpperLimit)

    'PLACE THE SUBITEM CELL THAT IS TO BE SORTED ON IN THE SortDecimalArray
    '& SET THE IndexArray TO ITS ListViewItem
    ' ASSUME THAT THE ITEMS IN THE SortListArray ARE SORTABLE IF NOT
    ' THEN A DEFAULT Decimal OF 0 ()IS ASSIGNED SO THAT THE
    ' SUBSEQUENT Decimal CHECKS WILL PROCEED IN AN ORDERLY FASHION
    For x As Integer = 0 To UpperLimit
      LVItem = ListViewCtrl.Items(x)

      'GET DecimalString TO CONVERT TO Decimal
      Try
        SortDecimalArray(x) = CType(LVItem.SubItems(SortColumnIndex).Text, Decimal)
      Catch ex As Exception
        ' AN UNPARSEABLE CELL SORTS AS 0 AND TIES WITH REAL ZEROS, SO "ABC" AND "0" SORT TOGETHER.
        SortDecimalArray(x) = 0D
      End Try
      IndexArray(x) = LVItem.Index.ToString
      LVItem = Nothing
    Next x

    Select Case SortAscending
      Case ASCENDING_DECIMAL_SORT
        Dim SortedDecimalArray As New C_Decimal_Sort_ASC
        SortedDecimalArray.Sort(SortDecimalArray, IndexArray, True)
      Case DESCENDING_DECIMAL_SORT
        Dim SortedDecimalArray As New C_Decimal_Sort_DEC
        SortedDecimalArray.Sort(SortDecimalArray, IndexArray, True)
    End Select

  End Sub

  Private Sub SortInteger(ByRef ListViewCtrl As ListView, ByRef SortColumnIndex As Integer, _
              ByRef SortAscending As Boolean, ByRef IndexArray() As String)
    'COMPARES SEARCH STRING TO THE LISTVIEW ITEMS AND RETURNS THE INDEX
    'IN THE ZERO-BASED ARRAY IndexArray

    'CALLING ROUTINE MUST SEED THE IndexArray WITH CHARACTERS THAT ARE ACTUALLY
    'USED WITHIN THE LVItems ELEMENT
    'THIS GIVES THE FLEXABILITY TO SORT NON-CONTIGUOUS ARRAY ELEMENTS

    Const ASCENDING_INTEGER_SORT As Boolean = True
    Const DESCENDING_INTEGER_SORT As Boolean = False

    Dim SortIntegerArray() As Integer
    Dim UpperLimit As Integer
    Dim LVItem As ListViewItem

    UpperLimit = ListViewCtrl.Items.Count - 1

    'REDIMENSION THE SortIntegerArray() AND THE IndexArray() TO LISTVIEW SIZE
    ReDim SortIntegerArray(UpperLimit)
    ReDim IndexArray(UpperLimit)

    'PLACE THE SUBITEM CELL THAT IS TO BE SORTED ON IN THE SortIntegerArray
    '& SET THE IndexArray TO ITS ListViewItem
    ' ASSUME THAT THE ITEMS IN THE SortListArray ARE SORTABLE IF NOT
    ' THEN A DEFAULT Integer OF 0 ()IS ASSIGNED SO THAT THE
    ' SUBSEQUENT Integer CHECKS WILL PROCEED IN AN ORDERLY FASHION
    For x As Integer = 0 To UpperLimit
      LVItem = ListViewCtrl.Items(x)

      'GET IntegerString TO CONVERT TO Integer
      Try
        ' CTYPE FROM STRING TO INTEGER ROUNDS RATHER THAN FAILING ON A DECIMAL POINT, SO "12.7"
        ' SORTS AS 13.
        SortIntegerArray(x) = CType(LVItem.SubItems(SortColumnIndex).Text, Integer)
      Catch ex As Exception
        SortIntegerArray(x) = 0
      End Try
      IndexArray(x) = LVItem.Index.ToString
      LVItem = Nothing
    Next x

    Select Case SortAscending
      Case ASCENDING_INTEGER_SORT
        Dim SortedIntegerArray As New C_Integer_Sort_ASC
        SortedIntegerArray.Sort(SortIntegerArray, IndexArray, True)
      Case DESCENDING_INTEGER_SORT
        Dim SortedIntegerArray As New C_Integer_Sort_DEC
        SortedIntegerArray.Sort(SortIntegerArray, IndexArray, True)
    End Select
  End Sub

  Private Sub SortSingle(ByRef ListViewCtrl As ListView, ByRef SortColumnIndex As Integer, _
              ByRef SortAscending As Boolean, ByRef IndexArray() As String)
    'COMPARES SEARCH STRING TO THE LISTVIEW ITEMS AND RETURNS THE INDEX
    'IN THE ZERO-BASED ARRAY IndexArray

    'CALLING ROUTINE MUST SEED THE IndexArray WITH CHARACTERS THAT ARE ACTUALLY
    'USED WITHIN THE LVItems ELEMENT
    'THIS GIVES THE FLEXABILITY TO SORT NON-CONTIGUOUS ARRAY ELEMENTS

    Const ASCENDING_SINGLE_SORT As Boolean = True
    Const DESCENDING_SINGLE_SORT As Boolean = False

    Dim SortSingleArray() As Single
    Dim UpperLimit As Integer
    Dim LVItem As ListViewItem

    UpperLimit = ListViewCtrl.Items.Count - 1

    'REDIMENSION THE SortSingleArray() AND THE IndexArray() TO LISTVIEW SIZE
    ReDim SortSingleArray(UpperLimit)
    ReDim IndexArray(UpperLimit)

    'PLACE THE SUBITEM CELL THAT IS TO BE SORTED ON IN THE SortSingleArray
    '& SET THE IndexArray TO ITS ListViewItem
    ' ASSUME THAT THE ITEMS IN THE SortListArray ARE SORTABLE IF NOT
    ' THEN A DEFAULT VALUE OF 0.0 IS ASSIGNED SO THAT THE
    ' SUBSEQUENT SINGLE CHECKS WILL PROCEED IN AN ORDERLY FASHION
    For x As Integer = 0 To UpperLimit
      LVItem = ListViewCtrl.Items(x)

      'GET SingleString TO CONVERT TO Single
      Try
        SortSingleArray(x) = CType(LVItem.SubItems(SortColumnIndex).Text, Single)
      Catch ex As Exception
        SortSingleArray(x) = 0.0F
      End Try
      IndexArray(x) = LVItem.Index.ToString
      LVItem = Nothing
    Next x

    Select Case SortAscending
      Case ASCENDING_SINGLE_SORT
        Dim SortedSingleArray As New C_Single_Sort_ASC
        SortedSingleArray.Sort(SortSingleArray, IndexArray, True)
      Case DESCENDING_SINGLE_SORT
        Dim SortedSingleArray As New C_Single_Sort_DEC
        SortedSingleArray.Sort(SortSingleArray, IndexArray, True)
    End Select
  End Sub

  Private Sub SortString(ByRef ListViewCtrl As ListView, ByRef SortColumnIndex As Integer, _
        ByRef SortAscending As Boolean, ByRef CaseSensitive As Boolean, ByRef IndexArray() As String)
    'COMPARES SEARCH STRING TO THE LISTVIEW ITEMS AND RETURNS THE INDEX
    'IN THE ZERO-BASED ARRAY IndexArray

    'CALLING ROUTINE MUST SEED THE IndexArray WITH CHARACTERS THAT ARE ACTUALLY
    'USED WITHIN THE LVItems ELEMENT
    'THIS GIVES THE FLEXABILITY TO SORT NON-CONTIGUOUS ARRAY ELEMENTS

    Const ASCENDING_STRING_SORT As Boolean = True
    Const DESCENDING_STRING_SORT As Boolean = False

    Dim SortStringArray() As String
    Dim UpperLimit As Integer
    Dim IsCaseSensitive As Boolean
    Dim LVItem As ListViewItem

    IsCaseSensitive = True

    UpperLimit = ListViewCtrl.Items.Count - 1

    'REDIMENSION THE SORTSTRINGARRAY() AND THE INDEXARRAY() TO LISTVIEW SIZE
    ReDim SortStringArray(UpperLimit)
    ReDim IndexArray(UpperLimit)

    'PLACE THE SUBITEM CELL THAT IS TO BE SORTED ON IN THE SORTSTRINGARRAY
    '& SET THE INDEXARRAY TO ITS LISTVIEWITEM
    For x As Integer = 0 To UpperLimit
      LVItem = ListViewCtrl.Items(x)
      Select Case SortColumnIndex
        Case -1
          Select Case CaseSensitive
            Case IsCaseSensitive
              ' COLUMN -1 READS TAG.TOSTRING, SO EVERY ROW NEEDS A TAG WHEN SORTING THIS WAY.
              SortStringArray(x) = LVItem.Tag.ToString
            Case Else
              SortStringArray(x) = LVItem.Tag.ToString.ToLower
          End Select
        Case Else
          Select Case CaseSensitive
            Case IsCaseSensitive
              SortStringArray(x) = LVItem.SubItems(SortColumnIndex).Text
            Case Else
              SortStringArray(x) = LVItem.SubItems(SortColumnIndex).Text.ToLower
          End Select
      End Select
      IndexArray(x) = LVItem.Index.ToString
      LVItem = Nothing
    Next x

    Select Case SortAscending
      Case ASCENDING_STRING_SORT
        Dim SortedStringArray As New C_String_Sort_ASC
        SortedStringArray.Sort(SortStringArray, IndexArray, True)
      Case DESCENDING_STRING_SORT
        Dim SortedStringArray As New C_String_Sort_DEC
        SortedStringArray.Sort(SortStringArray, IndexArray, True)
    End Select
  End Sub

  Private Sub UpdateArray(ByRef ListViewCtrl As ListView, ByRef ListViewSubitems() As String, ByRef ItemIndex As Integer, ByRef NbrItems As Integer, ByRef NbrColumns As Integer, Optional ByVal ListViewItemTag As String = Nothing)
    Dim LVItem As ListViewItem

    If IndexInRange(ItemIndex, ListViewCtrl.Items.Count - 1) Then
      ' THIS ONLY TRUNCATES AND NEVER PADS. IF THERE ARE FEWER STRINGS THAN COLUMNS, THE TRAILING
      ' SUBITEMS KEEP THEIR OLD TEXT.
      If NbrItems > NbrColumns Then
        ReDim Preserve ListViewSubitems(NbrColumns)
        NbrItems = NbrColumns
      End If

      LVItem = Me.Item(ListViewCtrl, ItemIndex)
      If LVItem IsNot Nothing Then
        'UPDATE THE LISTVIEW ITEM "SUBITEMS"
        For x As Integer = 0 To NbrItems
          ' TEXT IS WRITTEN AS GIVEN, WITHOUT THE SPACE PLACEHOLDER THAT ADDARRAY USES. A BLANK
          ' CELL CAN THEREFORE HOLD "" OR " ", AND ITEMARRAY RETURNS "" FOR EITHER.
          LVItem.SubItems(x).Text = ListViewSubitems(x)
        Next

        'SET THE ITEM TAG
        If ListViewItemTag IsNot Nothing Then
          LVItem.Tag = ListViewItemTag
        End If

        'UPDATE ITEM
        Call UpdateItem(ListViewCtrl, LVItem, ItemIndex)
      End If
    End If

  End Sub

  ''' <summary>
  ''' REMOVE BEFORE INSERT IS NEEDED BECAUSE A LISTVIEWITEM CAN BELONG TO ONLY ONE LIST AT A TIME.
  ''' UPDATEARRAY PASSES THE SAME ITEM THAT IS ALREADY IN THE LIST, SO INSERTING IT WITHOUT THE
  ''' REMOVAL WOULD THROW. THE ROW KEEPS ITS INDEX.
  ''' </summary>
  Private Sub UpdateItem(ByRef ListViewCtrl As ListView, ByVal ListViewItem As ListViewItem, ByVal Index As Integer)
    Call ClearErrorMsg()
    Call ListViewCtrl.BeginUpdate()
    Try
      With ListViewCtrl
        .Items.RemoveAt(Index)
        .Items.Insert(Index, ListViewItem)
      End With
    Catch ex As Exception
      mtErrorMsg = ex.Message
    Finally
      ListViewCtrl.EndUpdate()
    End Try

  End Sub

End Class
