<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Bill_Unscheduled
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
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.chkShown = New System.Windows.Forms.CheckBox()
        Me.lblCategory = New System.Windows.Forms.Label()
        Me.cmbCategories = New System.Windows.Forms.ComboBox()
        Me.lblHowPaid = New System.Windows.Forms.Label()
        Me.cmbHowPaid = New System.Windows.Forms.ComboBox()
        Me.cmbCreditCard = New System.Windows.Forms.ComboBox()
        Me.lvwPayments = New System.Windows.Forms.ListView()
        Me.colDate = New System.Windows.Forms.ColumnHeader()
        Me.colDescription = New System.Windows.Forms.ColumnHeader()
        Me.colAmount = New System.Windows.Forms.ColumnHeader()
        Me.colPaid = New System.Windows.Forms.ColumnHeader()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(12, 15)
        Me.lblName.Text = "Name"
        Me.lblName.TabIndex = 0
        Me.lblName.Name = "lblName"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(110, 12)
        Me.txtName.Size = New System.Drawing.Size(250, 20)
        Me.txtName.TabIndex = 1
        Me.txtName.MaxLength = 50
        Me.txtName.Name = "txtName"
        '
        'chkShown
        '
        Me.chkShown.AutoSize = True
        Me.chkShown.Location = New System.Drawing.Point(380, 14)
        Me.chkShown.Text = "Include in the projection"
        Me.chkShown.TabIndex = 2
        Me.chkShown.Checked = True
        Me.chkShown.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShown.Name = "chkShown"
        '
        'lblCategory
        '
        Me.lblCategory.AutoSize = True
        Me.lblCategory.Location = New System.Drawing.Point(12, 47)
        Me.lblCategory.Text = "Category"
        Me.lblCategory.TabIndex = 3
        Me.lblCategory.Name = "lblCategory"
        '
        'cmbCategories
        '
        Me.cmbCategories.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategories.Location = New System.Drawing.Point(110, 44)
        Me.cmbCategories.Size = New System.Drawing.Size(250, 21)
        Me.cmbCategories.TabIndex = 4
        Me.cmbCategories.Name = "cmbCategories"
        '
        'lblHowPaid
        '
        Me.lblHowPaid.AutoSize = True
        Me.lblHowPaid.Location = New System.Drawing.Point(12, 80)
        Me.lblHowPaid.Text = "How paid"
        Me.lblHowPaid.TabIndex = 5
        Me.lblHowPaid.Name = "lblHowPaid"
        '
        'cmbHowPaid
        '
        Me.cmbHowPaid.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHowPaid.Location = New System.Drawing.Point(110, 77)
        Me.cmbHowPaid.Size = New System.Drawing.Size(140, 21)
        Me.cmbHowPaid.TabIndex = 6
        Me.cmbHowPaid.Name = "cmbHowPaid"
        '
        'cmbCreditCard
        '
        Me.cmbCreditCard.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCreditCard.Location = New System.Drawing.Point(260, 77)
        Me.cmbCreditCard.Size = New System.Drawing.Size(172, 21)
        Me.cmbCreditCard.TabIndex = 7
        Me.cmbCreditCard.Name = "cmbCreditCard"
        '
        'lvwPayments
        '
        Me.lvwPayments.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colDate, Me.colDescription, Me.colAmount, Me.colPaid})
        Me.lvwPayments.Location = New System.Drawing.Point(12, 110)
        Me.lvwPayments.Size = New System.Drawing.Size(420, 200)
        Me.lvwPayments.TabIndex = 8
        Me.lvwPayments.FullRowSelect = True
        Me.lvwPayments.HideSelection = False
        Me.lvwPayments.MultiSelect = False
        Me.lvwPayments.UseCompatibleStateImageBehavior = False
        Me.lvwPayments.View = System.Windows.Forms.View.Details
        Me.lvwPayments.Name = "lvwPayments"
        '
        'colDate
        '
        Me.colDate.Text = "Due date"
        Me.colDate.Width = 90
        '
        'colDescription
        '
        Me.colDescription.Text = "Description"
        Me.colDescription.Width = 160
        '
        'colAmount
        '
        Me.colAmount.Text = "Amount"
        Me.colAmount.Width = 80
        Me.colAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'colPaid
        '
        Me.colPaid.Text = "Paid"
        Me.colPaid.Width = 80
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(12, 320)
        Me.btnAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnAdd.Text = "Add"
        Me.btnAdd.TabIndex = 9
        Me.btnAdd.UseVisualStyleBackColor = True
        Me.btnAdd.Name = "btnAdd"
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(93, 320)
        Me.btnEdit.Size = New System.Drawing.Size(75, 23)
        Me.btnEdit.Text = "Edit"
        Me.btnEdit.TabIndex = 10
        Me.btnEdit.UseVisualStyleBackColor = True
        Me.btnEdit.Name = "btnEdit"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(174, 320)
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.TabIndex = 11
        Me.btnDelete.UseVisualStyleBackColor = True
        Me.btnDelete.Name = "btnDelete"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(276, 320)
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.Text = "OK"
        Me.btnOK.TabIndex = 12
        Me.btnOK.UseVisualStyleBackColor = True
        Me.btnOK.Name = "btnOK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(357, 320)
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TabIndex = 13
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Name = "btnCancel"
        '
        'F_Bill_Unscheduled
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(444, 355)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.chkShown)
        Me.Controls.Add(Me.lblCategory)
        Me.Controls.Add(Me.cmbCategories)
        Me.Controls.Add(Me.lblHowPaid)
        Me.Controls.Add(Me.cmbHowPaid)
        Me.Controls.Add(Me.cmbCreditCard)
        Me.Controls.Add(Me.lvwPayments)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Bill_Unscheduled"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Unscheduled Bill"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents chkShown As System.Windows.Forms.CheckBox
    Friend WithEvents lblCategory As System.Windows.Forms.Label
    Friend WithEvents cmbCategories As System.Windows.Forms.ComboBox
    Friend WithEvents lblHowPaid As System.Windows.Forms.Label
    Friend WithEvents cmbHowPaid As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCreditCard As System.Windows.Forms.ComboBox
    Friend WithEvents lvwPayments As System.Windows.Forms.ListView
    Friend WithEvents colDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents colDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents colAmount As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPaid As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
