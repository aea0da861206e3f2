Partial Class frmOtherPageProperties
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    Friend WithEvents PanelLine As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ChkPrintRemaingVerticalLinesOnMargins As System.Windows.Forms.CheckBox
    Friend WithEvents cboWidthLineOnRightMargin As System.Windows.Forms.ComboBox
    Friend WithEvents cboColorLineOnRightMargin As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents picLineOnRightMargin As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboWidthLineOnLeftMargin As System.Windows.Forms.ComboBox
    Friend WithEvents cboColorLineOnLeftMargin As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkVerticalLineOnLeftMargin As System.Windows.Forms.CheckBox
    Friend WithEvents chkVerticalLineOnRightMargin As System.Windows.Forms.CheckBox
    Friend WithEvents picLineOnLeftMargin As System.Windows.Forms.PictureBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chkPrintFooterLine As System.Windows.Forms.CheckBox
    Friend WithEvents cboLineStylesHeaderFooter As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents picLineHeaderFooter As System.Windows.Forms.PictureBox
    Friend WithEvents txtSpaceWidth As System.Windows.Forms.TextBox
    Friend WithEvents cboColorLineHeaderFooter As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cboWidthLineHeaderFooter As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmOtherPageProperties))
        Me.PanelLine = New System.Windows.Forms.Panel
        Me.chkVerticalLineOnLeftMargin = New System.Windows.Forms.CheckBox
        Me.picLineOnLeftMargin = New System.Windows.Forms.PictureBox
        Me.cboColorLineOnLeftMargin = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboWidthLineOnLeftMargin = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.chkVerticalLineOnRightMargin = New System.Windows.Forms.CheckBox
        Me.picLineOnRightMargin = New System.Windows.Forms.PictureBox
        Me.cboColorLineOnRightMargin = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboWidthLineOnRightMargin = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.chkPrintFooterLine = New System.Windows.Forms.CheckBox
        Me.cboLineStylesHeaderFooter = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.picLineHeaderFooter = New System.Windows.Forms.PictureBox
        Me.cboColorLineHeaderFooter = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cboWidthLineHeaderFooter = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtSpaceWidth = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.ChkPrintRemaingVerticalLinesOnMargins = New System.Windows.Forms.CheckBox
        Me.PanelLine.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelLine
        '
        Me.PanelLine.BackColor = System.Drawing.Color.LightGray
        Me.PanelLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelLine.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkVerticalLineOnLeftMargin, Me.picLineOnLeftMargin, Me.cboColorLineOnLeftMargin, Me.Label2, Me.cboWidthLineOnLeftMargin, Me.Label1})
        Me.PanelLine.Location = New System.Drawing.Point(8, 8)
        Me.PanelLine.Name = "PanelLine"
        Me.PanelLine.Size = New System.Drawing.Size(272, 104)
        Me.PanelLine.TabIndex = 1
        '
        'chkVerticalLineOnLeftMargin
        '
        Me.chkVerticalLineOnLeftMargin.Location = New System.Drawing.Point(8, 8)
        Me.chkVerticalLineOnLeftMargin.Name = "chkVerticalLineOnLeftMargin"
        Me.chkVerticalLineOnLeftMargin.Size = New System.Drawing.Size(240, 32)
        Me.chkVerticalLineOnLeftMargin.TabIndex = 1
        Me.chkVerticalLineOnLeftMargin.Text = "Να τυπωθεί κάθετη γραμμή στο αριστερό περιθώριο"
        '
        'picLineOnLeftMargin
        '
        Me.picLineOnLeftMargin.BackColor = System.Drawing.Color.White
        Me.picLineOnLeftMargin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picLineOnLeftMargin.Location = New System.Drawing.Point(216, 48)
        Me.picLineOnLeftMargin.Name = "picLineOnLeftMargin"
        Me.picLineOnLeftMargin.Size = New System.Drawing.Size(48, 48)
        Me.picLineOnLeftMargin.TabIndex = 4
        Me.picLineOnLeftMargin.TabStop = False
        '
        'cboColorLineOnLeftMargin
        '
        Me.cboColorLineOnLeftMargin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboColorLineOnLeftMargin.Location = New System.Drawing.Point(96, 72)
        Me.cboColorLineOnLeftMargin.Name = "cboColorLineOnLeftMargin"
        Me.cboColorLineOnLeftMargin.Size = New System.Drawing.Size(112, 21)
        Me.cboColorLineOnLeftMargin.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 23)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Χρώμα :"
        '
        'cboWidthLineOnLeftMargin
        '
        Me.cboWidthLineOnLeftMargin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWidthLineOnLeftMargin.Location = New System.Drawing.Point(96, 48)
        Me.cboWidthLineOnLeftMargin.Name = "cboWidthLineOnLeftMargin"
        Me.cboWidthLineOnLeftMargin.Size = New System.Drawing.Size(112, 21)
        Me.cboWidthLineOnLeftMargin.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Πάχος γραμμής :"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkVerticalLineOnRightMargin, Me.picLineOnRightMargin, Me.cboColorLineOnRightMargin, Me.Label3, Me.cboWidthLineOnRightMargin, Me.Label4})
        Me.Panel1.Location = New System.Drawing.Point(288, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(272, 104)
        Me.Panel1.TabIndex = 2
        '
        'chkVerticalLineOnRightMargin
        '
        Me.chkVerticalLineOnRightMargin.Location = New System.Drawing.Point(8, 8)
        Me.chkVerticalLineOnRightMargin.Name = "chkVerticalLineOnRightMargin"
        Me.chkVerticalLineOnRightMargin.Size = New System.Drawing.Size(240, 32)
        Me.chkVerticalLineOnRightMargin.TabIndex = 10
        Me.chkVerticalLineOnRightMargin.Text = "Να τυπωθεί κάθετη γραμμή στο δεξί περιθώριο"
        '
        'picLineOnRightMargin
        '
        Me.picLineOnRightMargin.BackColor = System.Drawing.Color.White
        Me.picLineOnRightMargin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picLineOnRightMargin.Location = New System.Drawing.Point(216, 48)
        Me.picLineOnRightMargin.Name = "picLineOnRightMargin"
        Me.picLineOnRightMargin.Size = New System.Drawing.Size(48, 48)
        Me.picLineOnRightMargin.TabIndex = 4
        Me.picLineOnRightMargin.TabStop = False
        '
        'cboColorLineOnRightMargin
        '
        Me.cboColorLineOnRightMargin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboColorLineOnRightMargin.Location = New System.Drawing.Point(96, 72)
        Me.cboColorLineOnRightMargin.Name = "cboColorLineOnRightMargin"
        Me.cboColorLineOnRightMargin.Size = New System.Drawing.Size(112, 21)
        Me.cboColorLineOnRightMargin.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 23)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Χρώμα :"
        '
        'cboWidthLineOnRightMargin
        '
        Me.cboWidthLineOnRightMargin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWidthLineOnRightMargin.Location = New System.Drawing.Point(96, 48)
        Me.cboWidthLineOnRightMargin.Name = "cboWidthLineOnRightMargin"
        Me.cboWidthLineOnRightMargin.Size = New System.Drawing.Size(112, 21)
        Me.cboWidthLineOnRightMargin.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 23)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Πάχος γραμμής :"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.LightGray
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label8, Me.chkPrintFooterLine, Me.cboLineStylesHeaderFooter, Me.Label5, Me.picLineHeaderFooter, Me.cboColorLineHeaderFooter, Me.Label6, Me.cboWidthLineHeaderFooter, Me.Label7})
        Me.Panel3.Location = New System.Drawing.Point(8, 144)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(552, 136)
        Me.Panel3.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(392, 23)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Ρυθμίσεις γραμμής Επικεφαλίδας-Υποσέλιδου :"
        '
        'chkPrintFooterLine
        '
        Me.chkPrintFooterLine.Location = New System.Drawing.Point(8, 104)
        Me.chkPrintFooterLine.Name = "chkPrintFooterLine"
        Me.chkPrintFooterLine.Size = New System.Drawing.Size(232, 32)
        Me.chkPrintFooterLine.TabIndex = 23
        Me.chkPrintFooterLine.Text = "Να τυπωθεί η γραμμή του υποσέλιδου"
        '
        'cboLineStylesHeaderFooter
        '
        Me.cboLineStylesHeaderFooter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLineStylesHeaderFooter.Location = New System.Drawing.Point(96, 80)
        Me.cboLineStylesHeaderFooter.Name = "cboLineStylesHeaderFooter"
        Me.cboLineStylesHeaderFooter.Size = New System.Drawing.Size(112, 21)
        Me.cboLineStylesHeaderFooter.TabIndex = 22
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 23)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Στυλ :"
        '
        'picLineHeaderFooter
        '
        Me.picLineHeaderFooter.BackColor = System.Drawing.Color.White
        Me.picLineHeaderFooter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picLineHeaderFooter.Location = New System.Drawing.Point(216, 48)
        Me.picLineHeaderFooter.Name = "picLineHeaderFooter"
        Me.picLineHeaderFooter.Size = New System.Drawing.Size(152, 40)
        Me.picLineHeaderFooter.TabIndex = 4
        Me.picLineHeaderFooter.TabStop = False
        '
        'cboColorLineHeaderFooter
        '
        Me.cboColorLineHeaderFooter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboColorLineHeaderFooter.Location = New System.Drawing.Point(96, 56)
        Me.cboColorLineHeaderFooter.Name = "cboColorLineHeaderFooter"
        Me.cboColorLineHeaderFooter.Size = New System.Drawing.Size(112, 21)
        Me.cboColorLineHeaderFooter.TabIndex = 21
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 23)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Χρώμα :"
        '
        'cboWidthLineHeaderFooter
        '
        Me.cboWidthLineHeaderFooter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWidthLineHeaderFooter.Location = New System.Drawing.Point(96, 32)
        Me.cboWidthLineHeaderFooter.Name = "cboWidthLineHeaderFooter"
        Me.cboWidthLineHeaderFooter.Size = New System.Drawing.Size(112, 21)
        Me.cboWidthLineHeaderFooter.TabIndex = 20
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 23)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Πάχος γραμμής :"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightGray
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label10, Me.txtSpaceWidth, Me.Label9})
        Me.Panel2.Location = New System.Drawing.Point(8, 288)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(312, 40)
        Me.Panel2.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(216, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(69, 23)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "points"
        '
        'txtSpaceWidth
        '
        Me.txtSpaceWidth.Location = New System.Drawing.Point(176, 8)
        Me.txtSpaceWidth.Name = "txtSpaceWidth"
        Me.txtSpaceWidth.Size = New System.Drawing.Size(40, 20)
        Me.txtSpaceWidth.TabIndex = 30
        Me.txtSpaceWidth.Text = ""
        Me.txtSpaceWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(176, 23)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Απόσταση μεταξύ των στηλών :"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(480, 296)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 24)
        Me.btnCancel.TabIndex = 51
        Me.btnCancel.Text = "Ακύρωση"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnOK.Location = New System.Drawing.Point(392, 296)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 24)
        Me.btnOK.TabIndex = 50
        Me.btnOK.Text = "OK"
        '
        'ChkPrintRemaingVerticalLinesOnMargins
        '
        Me.ChkPrintRemaingVerticalLinesOnMargins.Location = New System.Drawing.Point(8, 112)
        Me.ChkPrintRemaingVerticalLinesOnMargins.Name = "ChkPrintRemaingVerticalLinesOnMargins"
        Me.ChkPrintRemaingVerticalLinesOnMargins.Size = New System.Drawing.Size(544, 32)
        Me.ChkPrintRemaingVerticalLinesOnMargins.TabIndex = 15
        Me.ChkPrintRemaingVerticalLinesOnMargins.Text = "Να τυπωθούν οι απομένουσες κάθετες γραμμές των περιθωρίων στην τελευταία σελίδα"
        '
        'frmOtherPageProperties
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(570, 335)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ChkPrintRemaingVerticalLinesOnMargins, Me.btnCancel, Me.btnOK, Me.Panel2, Me.Panel3, Me.Panel1, Me.PanelLine})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOtherPageProperties"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Άλλες ρυθμίσεις σελίδας"
        Me.PanelLine.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
