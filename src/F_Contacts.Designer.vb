<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Contacts
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblList = New System.Windows.Forms.Label()
        Me.cmbList = New System.Windows.Forms.ComboBox()
        Me.lvwContacts = New System.Windows.Forms.ListView()
        Me.chdrName = New System.Windows.Forms.ColumnHeader()
        Me.chdrFavorite = New System.Windows.Forms.ColumnHeader()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblList
        '
        Me.lblList.AutoSize = True
        Me.lblList.Location = New System.Drawing.Point(250, 12)
        Me.lblList.Size = New System.Drawing.Size(100, 13)
        Me.lblList.Text = "List"
        Me.lblList.Name = "lblList"
        '
        'cmbList
        '
        Me.cmbList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbList.FormattingEnabled = True
        Me.cmbList.Items.AddRange(New Object() {"All", "A", "B", "C", "D", "E", "F", "G", "H", "I", "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", "T", "U", "V", "W", "X", "Y", "Z"})
        Me.cmbList.Location = New System.Drawing.Point(290, 8)
        Me.cmbList.Size = New System.Drawing.Size(60, 21)
        Me.cmbList.TabIndex = 0
        Me.cmbList.Name = "cmbList"
        '
        'lvwContacts
        '
        Me.lvwContacts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwContacts.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chdrName, Me.chdrFavorite})
        Me.lvwContacts.FullRowSelect = True
        Me.lvwContacts.HideSelection = False
        Me.lvwContacts.MultiSelect = False
        Me.lvwContacts.UseCompatibleStateImageBehavior = False
        Me.lvwContacts.View = System.Windows.Forms.View.Details
        Me.lvwContacts.Location = New System.Drawing.Point(12, 36)
        Me.lvwContacts.Size = New System.Drawing.Size(396, 300)
        Me.lvwContacts.TabIndex = 1
        Me.lvwContacts.Name = "lvwContacts"
        '
        'chdrName
        '
        Me.chdrName.Text = "Name"
        Me.chdrName.Width = 300
        Me.chdrName.Name = "chdrName"
        '
        'chdrFavorite
        '
        Me.chdrFavorite.Text = "Favorite"
        Me.chdrFavorite.Width = 70
        Me.chdrFavorite.Name = "chdrFavorite"
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(12, 345)
        Me.btnNew.Size = New System.Drawing.Size(75, 23)
        Me.btnNew.TabIndex = 2
        Me.btnNew.Text = "New"
        Me.btnNew.UseVisualStyleBackColor = True
        Me.btnNew.Name = "btnNew"
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(93, 345)
        Me.btnEdit.Size = New System.Drawing.Size(75, 23)
        Me.btnEdit.TabIndex = 3
        Me.btnEdit.Text = "Edit"
        Me.btnEdit.UseVisualStyleBackColor = True
        Me.btnEdit.Name = "btnEdit"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(174, 345)
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 4
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        Me.btnDelete.Name = "btnDelete"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(333, 345)
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Name = "btnClose"
        '
        'F_Contacts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 380)
        Me.Controls.Add(Me.lblList)
        Me.Controls.Add(Me.cmbList)
        Me.Controls.Add(Me.lvwContacts)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnClose)
        Me.CancelButton = Me.btnClose
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Contacts"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Contacts"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblList As System.Windows.Forms.Label
    Friend WithEvents cmbList As System.Windows.Forms.ComboBox
    Friend WithEvents lvwContacts As System.Windows.Forms.ListView
    Friend WithEvents chdrName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chdrFavorite As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
