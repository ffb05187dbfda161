''' <summary>
''' Shows the individual cards stored under one credit card entry in a list view and lets the user
''' copy a selected card's number, security code or name to the clipboard. The caller sets
''' CreditCardKey before the form loads, because Load calls PopulateCards, which looks the entry up
''' by that key. The window position is read from LocalINIValues on load and written back on
''' closing. Selecting a row enables the three copy buttons, and each button passes an ItemToCopy
''' value to DoCopy, which picks the column.
''' </summary>
Public Class F_Credit_Card_Cards_Info
    Private Enum ItemToCopy
        Number = 0
        Code = 1
        Name = 2
    End Enum

    Private mtCreditCardKey As String = String.Empty

    Private Sub F_Credit_Card_Cards_Info_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        With LocalINIValues
            .CCCrdInfTop = Me.Top
            .CCCrdInfLeft = Me.Left
            .WriteINI()
        End With
    End Sub

    Private Sub F_Credit_Card_Cards_Info_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub F_Credit_Card_Cards_Info_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Set location
        With LocalINIValues
            ' A stored -1 in both means no position has been saved yet. Any other negative
            ' coordinate also falls back to centring, so a saved position is only restored when
            ' both values are zero or more.
            If .CCCrdInfTop = -1 AndAlso .CCCrdInfLeft = -1 Then
                Me.CenterToScreen()
            ElseIf .CCCrdInfTop < 0 OrElse .CCCrdInfLeft < 0 Then
                Me.CenterToScreen()
            Else
                Me.Top = .CCCrdInfTop
                Me.Left = .CCCrdInfLeft
            End If
        End With

        PopulateCards()
    End Sub

    Private Sub btnNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNumber.Click
        DoCopy(ItemToCopy.Number)
    End Sub

    Private Sub btnCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCode.Click
        DoCopy(ItemToCopy.Code)
    End Sub

    Private Sub btnName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnName.Click
        DoCopy(ItemToCopy.Name)
    End Sub

    Private Sub lvwCards_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwCards.SelectedIndexChanged
        ' The copy buttons follow the selection, so they are disabled again whenever the list has
        ' no selected row.
        If lvwCards.SelectedItems.Count > 0 Then
            btnNumber.Enabled = True
            btnCode.Enabled = True
            btnName.Enabled = True
        Else
            btnNumber.Enabled = False
            btnCode.Enabled = False
            btnName.Enabled = False
        End If
    End Sub

    Public WriteOnly Property CreditCardKey() As String
        Set(ByVal Value As String)
            mtCreditCardKey = Value
        End Set
    End Property


#Region "Private subs"
    ''' <summary>
    ''' Column indexes follow the order in which PopulateCards adds subitems: 0 number, 1 code, 2
    ''' expiry, 3 name, 4 member since. That is why Name reads index 3, skipping the expiry column.
    ''' Focus returns to the list after copying, even when no row was selected.
    ''' </summary>
    Private Sub DoCopy(ByVal CopyWhat As ItemToCopy)
        If lvwCards.SelectedItems.Count > 0 Then
            With lvwCards.SelectedItems(0)
                Select Case CopyWhat
                    Case ItemToCopy.Number
                        CopyToClipboard(.SubItems(0).Text, "")

                    Case ItemToCopy.Code
                        CopyToClipboard(.SubItems(1).Text, "")

                    Case ItemToCopy.Name
                        CopyToClipboard(.SubItems(3).Text, "")
                End Select
            End With
        End If
        lvwCards.Focus()
    End Sub


    Private Sub PopulateCards()
        Dim lbCard As Boolean

        Dim ltCard_Info As C_Credit_Card

        lbCard = True


        ltCard_Info = New C_Credit_Cards(gtApp_Credit_Card_Path).ItemByKey(mtCreditCardKey)

        lblCardName.Text = ltCard_Info.CardName

        lvwCards.Items.Clear()
        lvwCards.BeginUpdate()

        For Each loDetail As C_Credit_Cards_Card In ltCard_Info.CardItems
            ' Create a new ListViewItem
            Dim lvi As New ListViewItem
            ' Refer to this item with "With" statement
            With lvi
                ' A new ListViewItem already holds one subitem, so the first column is set in
                ' place and the later columns are appended. The number and code pass through
                ' PlainText before they are shown.
                .SubItems(0).Text = PlainText(loDetail.AccountNumber)
                .SubItems.Add(PlainText(loDetail.SecurityCode))
                ' lbCard is always True here, so cards with an expiry date show it. Other cards
                ' get a single space, which keeps the name in column 3.
                Select Case loDetail.HasExpirationDate
                    Case lbCard
                        .SubItems.Add(loDetail.Expires)
                        Exit Select
                    Case Else
                        .SubItems.Add(" ")
                        Exit Select
                End Select
                .SubItems.Add(loDetail.NameOnCard)
                .SubItems.Add(loDetail.MemberSince)
            End With
            ' Add this item to the Listview
            lvwCards.Items.Add(lvi)
        Next

        ' Selecting the first row raises SelectedIndexChanged, which enables the copy buttons
        ' without a click.
        If lvwCards.Items.Count > 0 Then lvwCards.Items(0).Selected = True


        lvwCards.EndUpdate()

        ltCard_Info = Nothing
    End Sub
#End Region
End Class
