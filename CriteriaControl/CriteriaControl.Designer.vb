Partial Class CriteriaControl
   Inherits System.Windows.Forms.UserControl

   'UserControl overrides dispose to clean up the component list.
   Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
      If disposing Then
         If Not (components Is Nothing) Then
            components.Dispose()
         End If
      End If
      MyBase.Dispose(disposing)
   End Sub

   'Required by the Windows Form Designer
   Private components As System.ComponentModel.IContainer

   'NOTE: The following procedure is required by the Windows Form Designer
   'It can be modified using the Windows Form Designer.  
   'Do not modify it using the code editor.
   <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.LblField = New System.Windows.Forms.Label()
        Me.LblOperator = New System.Windows.Forms.Label()
        Me.LblValue = New System.Windows.Forms.Label()
        Me.cboFields1 = New System.Windows.Forms.ComboBox()
        Me.cboFields2 = New System.Windows.Forms.ComboBox()
        Me.cboFields3 = New System.Windows.Forms.ComboBox()
        Me.cboOperator1 = New System.Windows.Forms.ComboBox()
        Me.cboOperator2 = New System.Windows.Forms.ComboBox()
        Me.cboOperator3 = New System.Windows.Forms.ComboBox()
        Me.cboSyndesi1 = New System.Windows.Forms.ComboBox()
        Me.cboSyndesi2 = New System.Windows.Forms.ComboBox()
        Me.txtValue1 = New System.Windows.Forms.TextBox()
        Me.txtValue2 = New System.Windows.Forms.TextBox()
        Me.txtValue3 = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.cboBoolValue1 = New System.Windows.Forms.ComboBox()
        Me.cboBoolValue2 = New System.Windows.Forms.ComboBox()
        Me.cboBoolValue3 = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'LblField
        '
        Me.LblField.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblField.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblField.Location = New System.Drawing.Point(96, 16)
        Me.LblField.Name = "LblField"
        Me.LblField.Size = New System.Drawing.Size(48, 16)
        Me.LblField.TabIndex = 0
        Me.LblField.Text = "Πεδίο:"
        Me.LblField.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblOperator
        '
        Me.LblOperator.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblOperator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblOperator.Location = New System.Drawing.Point(232, 16)
        Me.LblOperator.Name = "LblOperator"
        Me.LblOperator.Size = New System.Drawing.Size(64, 16)
        Me.LblOperator.TabIndex = 1
        Me.LblOperator.Text = "Σύγκριση:"
        Me.LblOperator.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblValue
        '
        Me.LblValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblValue.Location = New System.Drawing.Point(352, 16)
        Me.LblValue.Name = "LblValue"
        Me.LblValue.Size = New System.Drawing.Size(48, 16)
        Me.LblValue.TabIndex = 2
        Me.LblValue.Text = "Τιμή:"
        Me.LblValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboFields1
        '
        Me.cboFields1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboFields1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFields1.Location = New System.Drawing.Point(64, 32)
        Me.cboFields1.Name = "cboFields1"
        Me.cboFields1.Size = New System.Drawing.Size(136, 21)
        Me.cboFields1.TabIndex = 1
        '
        'cboFields2
        '
        Me.cboFields2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboFields2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFields2.Enabled = False
        Me.cboFields2.Location = New System.Drawing.Point(64, 64)
        Me.cboFields2.Name = "cboFields2"
        Me.cboFields2.Size = New System.Drawing.Size(136, 21)
        Me.cboFields2.TabIndex = 5
        '
        'cboFields3
        '
        Me.cboFields3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboFields3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFields3.Enabled = False
        Me.cboFields3.Location = New System.Drawing.Point(64, 96)
        Me.cboFields3.Name = "cboFields3"
        Me.cboFields3.Size = New System.Drawing.Size(136, 21)
        Me.cboFields3.TabIndex = 9
        '
        'cboOperator1
        '
        Me.cboOperator1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboOperator1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOperator1.Enabled = False
        Me.cboOperator1.Location = New System.Drawing.Point(208, 32)
        Me.cboOperator1.Name = "cboOperator1"
        Me.cboOperator1.Size = New System.Drawing.Size(112, 21)
        Me.cboOperator1.TabIndex = 2
        '
        'cboOperator2
        '
        Me.cboOperator2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboOperator2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOperator2.Enabled = False
        Me.cboOperator2.Location = New System.Drawing.Point(208, 64)
        Me.cboOperator2.Name = "cboOperator2"
        Me.cboOperator2.Size = New System.Drawing.Size(112, 21)
        Me.cboOperator2.TabIndex = 6
        '
        'cboOperator3
        '
        Me.cboOperator3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboOperator3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOperator3.Enabled = False
        Me.cboOperator3.Location = New System.Drawing.Point(208, 96)
        Me.cboOperator3.Name = "cboOperator3"
        Me.cboOperator3.Size = New System.Drawing.Size(112, 21)
        Me.cboOperator3.TabIndex = 10
        '
        'cboSyndesi1
        '
        Me.cboSyndesi1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSyndesi1.Enabled = False
        Me.cboSyndesi1.Location = New System.Drawing.Point(8, 64)
        Me.cboSyndesi1.Name = "cboSyndesi1"
        Me.cboSyndesi1.Size = New System.Drawing.Size(48, 21)
        Me.cboSyndesi1.TabIndex = 4
        '
        'cboSyndesi2
        '
        Me.cboSyndesi2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSyndesi2.Enabled = False
        Me.cboSyndesi2.Location = New System.Drawing.Point(8, 96)
        Me.cboSyndesi2.Name = "cboSyndesi2"
        Me.cboSyndesi2.Size = New System.Drawing.Size(48, 21)
        Me.cboSyndesi2.TabIndex = 8
        '
        'txtValue1
        '
        Me.txtValue1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtValue1.Enabled = False
        Me.txtValue1.Location = New System.Drawing.Point(328, 32)
        Me.txtValue1.Name = "txtValue1"
        Me.txtValue1.Size = New System.Drawing.Size(112, 20)
        Me.txtValue1.TabIndex = 3
        Me.txtValue1.Text = ""
        '
        'txtValue2
        '
        Me.txtValue2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtValue2.Enabled = False
        Me.txtValue2.Location = New System.Drawing.Point(328, 64)
        Me.txtValue2.Name = "txtValue2"
        Me.txtValue2.Size = New System.Drawing.Size(112, 20)
        Me.txtValue2.TabIndex = 7
        Me.txtValue2.Text = ""
        '
        'txtValue3
        '
        Me.txtValue3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtValue3.Enabled = False
        Me.txtValue3.Location = New System.Drawing.Point(328, 96)
        Me.txtValue3.Name = "txtValue3"
        Me.txtValue3.Size = New System.Drawing.Size(112, 20)
        Me.txtValue3.TabIndex = 11
        Me.txtValue3.Text = ""
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(184, 136)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 24)
        Me.btnOK.TabIndex = 12
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(272, 136)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 24)
        Me.btnCancel.TabIndex = 13
        Me.btnCancel.Text = "Ακύρωση"
        '
        'btnClear
        '
        Me.btnClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClear.Location = New System.Drawing.Point(360, 136)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(80, 24)
        Me.btnClear.TabIndex = 14
        Me.btnClear.Text = "Απαλοιφή"
        '
        'cboBoolValue1
        '
        Me.cboBoolValue1.Items.AddRange(New Object() {"Ναι", "Όχι"})
        Me.cboBoolValue1.Location = New System.Drawing.Point(32, 128)
        Me.cboBoolValue1.Name = "cboBoolValue1"
        Me.cboBoolValue1.Size = New System.Drawing.Size(48, 21)
        Me.cboBoolValue1.TabIndex = 17
        Me.cboBoolValue1.Visible = False
        '
        'cboBoolValue2
        '
        Me.cboBoolValue2.Items.AddRange(New Object() {"Ναι", "Όχι"})
        Me.cboBoolValue2.Location = New System.Drawing.Point(104, 144)
        Me.cboBoolValue2.Name = "cboBoolValue2"
        Me.cboBoolValue2.Size = New System.Drawing.Size(48, 21)
        Me.cboBoolValue2.TabIndex = 18
        Me.cboBoolValue2.Visible = False
        '
        'cboBoolValue3
        '
        Me.cboBoolValue3.Items.AddRange(New Object() {"Ναι", "Όχι"})
        Me.cboBoolValue3.Location = New System.Drawing.Point(104, 120)
        Me.cboBoolValue3.Name = "cboBoolValue3"
        Me.cboBoolValue3.Size = New System.Drawing.Size(48, 21)
        Me.cboBoolValue3.TabIndex = 19
        Me.cboBoolValue3.Visible = False
        '
        'CriteriaControl
        '
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cboBoolValue3, Me.cboBoolValue2, Me.cboBoolValue1, Me.btnClear, Me.btnCancel, Me.btnOK, Me.txtValue3, Me.txtValue2, Me.txtValue1, Me.cboSyndesi2, Me.cboSyndesi1, Me.cboOperator3, Me.cboOperator2, Me.cboOperator1, Me.cboFields3, Me.cboFields2, Me.cboFields1, Me.LblValue, Me.LblOperator, Me.LblField})
        Me.Name = "CriteriaControl"
        Me.Size = New System.Drawing.Size(456, 168)
        Me.ResumeLayout(False)

    End Sub

   Private WithEvents LblOperator As System.Windows.Forms.Label
   Private WithEvents LblValue As System.Windows.Forms.Label
   Private WithEvents cboFields1 As System.Windows.Forms.ComboBox
   Private WithEvents cboFields2 As System.Windows.Forms.ComboBox
   Private WithEvents cboFields3 As System.Windows.Forms.ComboBox
   Private WithEvents cboOperator1 As System.Windows.Forms.ComboBox
   Private WithEvents LblField As System.Windows.Forms.Label
   Private WithEvents cboOperator2 As System.Windows.Forms.ComboBox
   Private WithEvents cboBoolValue3 As System.Windows.Forms.ComboBox
   Private WithEvents cboBoolValue2 As System.Windows.Forms.ComboBox
   Private WithEvents cboBoolValue1 As System.Windows.Forms.ComboBox
   Private WithEvents btnClear As System.Windows.Forms.Button
   Private WithEvents cboOperator3 As System.Windows.Forms.ComboBox
   Private WithEvents btnCancel As System.Windows.Forms.Button
   Private WithEvents cboSyndesi1 As System.Windows.Forms.ComboBox
   Private WithEvents btnOK As System.Windows.Forms.Button
   Private WithEvents txtValue3 As System.Windows.Forms.TextBox
   Private WithEvents txtValue2 As System.Windows.Forms.TextBox
   Private WithEvents cboSyndesi2 As System.Windows.Forms.ComboBox
   Private WithEvents txtValue1 As System.Windows.Forms.TextBox

End Class
