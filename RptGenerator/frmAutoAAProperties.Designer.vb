Partial Class frmAutoAAProperties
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAutoAAProperties))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtHeader = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnFontHeader = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnDelimiter = New System.Windows.Forms.Button
        Me.cboAligment = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtStartFrom = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnFontContent = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.rtfBoxHeader = New System.Windows.Forms.RichTextBox
        Me.rtfBoxContent = New System.Windows.Forms.RichTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.LblHeaderPropertiesDescription = New System.Windows.Forms.Label
        Me.LblContentPropertiesDescription = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.UpDownPlatos = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.UpDownPlatos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtHeader, Me.Label1, Me.btnFontHeader})
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(296, 72)
        Me.Panel1.TabIndex = 0
        '
        'txtHeader
        '
        Me.txtHeader.Location = New System.Drawing.Point(128, 40)
        Me.txtHeader.Name = "txtHeader"
        Me.txtHeader.Size = New System.Drawing.Size(160, 20)
        Me.txtHeader.TabIndex = 2
        Me.txtHeader.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Κείμενο επικεφαλίδας :"
        '
        'btnFontHeader
        '
        Me.btnFontHeader.BackColor = System.Drawing.SystemColors.Control
        Me.btnFontHeader.Location = New System.Drawing.Point(8, 8)
        Me.btnFontHeader.Name = "btnFontHeader"
        Me.btnFontHeader.Size = New System.Drawing.Size(280, 24)
        Me.btnFontHeader.TabIndex = 1
        Me.btnFontHeader.Text = "Γραμματοσειρά και Χρώμα Επικεφαλίδας..."
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightGray
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnDelimiter, Me.cboAligment, Me.Label5, Me.txtStartFrom, Me.Label4, Me.btnFontContent})
        Me.Panel2.Location = New System.Drawing.Point(8, 120)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(296, 96)
        Me.Panel2.TabIndex = 1
        '
        'btnDelimiter
        '
        Me.btnDelimiter.BackColor = System.Drawing.SystemColors.Control
        Me.btnDelimiter.Location = New System.Drawing.Point(8, 32)
        Me.btnDelimiter.Name = "btnDelimiter"
        Me.btnDelimiter.Size = New System.Drawing.Size(280, 24)
        Me.btnDelimiter.TabIndex = 11
        Me.btnDelimiter.Text = "Διαχωριστής με επόμενη στήλη..."
        '
        'cboAligment
        '
        Me.cboAligment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAligment.Items.AddRange(New Object() {"Αριστερά", "Κέντρο", "Δεξιά"})
        Me.cboAligment.Location = New System.Drawing.Point(200, 64)
        Me.cboAligment.Name = "cboAligment"
        Me.cboAligment.Size = New System.Drawing.Size(88, 21)
        Me.cboAligment.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(144, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 24)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Στοίχιση :"
        '
        'txtStartFrom
        '
        Me.txtStartFrom.Location = New System.Drawing.Point(80, 64)
        Me.txtStartFrom.Name = "txtStartFrom"
        Me.txtStartFrom.Size = New System.Drawing.Size(48, 20)
        Me.txtStartFrom.TabIndex = 12
        Me.txtStartFrom.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 23)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Έναρξη από :"
        '
        'btnFontContent
        '
        Me.btnFontContent.BackColor = System.Drawing.SystemColors.Control
        Me.btnFontContent.Location = New System.Drawing.Point(8, 8)
        Me.btnFontContent.Name = "btnFontContent"
        Me.btnFontContent.Size = New System.Drawing.Size(280, 24)
        Me.btnFontContent.TabIndex = 10
        Me.btnFontContent.Text = "Γραμματοσειρά και Χρώμα αρίθμησης..."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(312, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Προεπισκόπηση :"
        '
        'rtfBoxHeader
        '
        Me.rtfBoxHeader.Location = New System.Drawing.Point(312, 24)
        Me.rtfBoxHeader.Name = "rtfBoxHeader"
        Me.rtfBoxHeader.ReadOnly = True
        Me.rtfBoxHeader.Size = New System.Drawing.Size(112, 56)
        Me.rtfBoxHeader.TabIndex = 50
        Me.rtfBoxHeader.TabStop = False
        Me.rtfBoxHeader.Text = "ΑαΒβΓγ"
        Me.rtfBoxHeader.WordWrap = False
        '
        'rtfBoxContent
        '
        Me.rtfBoxContent.Location = New System.Drawing.Point(312, 136)
        Me.rtfBoxContent.Name = "rtfBoxContent"
        Me.rtfBoxContent.ReadOnly = True
        Me.rtfBoxContent.Size = New System.Drawing.Size(112, 56)
        Me.rtfBoxContent.TabIndex = 51
        Me.rtfBoxContent.TabStop = False
        Me.rtfBoxContent.Text = "ΑαΒβΓγ"
        Me.rtfBoxContent.WordWrap = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(312, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Προεπισκόπηση :"
        '
        'LblHeaderPropertiesDescription
        '
        Me.LblHeaderPropertiesDescription.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblHeaderPropertiesDescription.ForeColor = System.Drawing.Color.Blue
        Me.LblHeaderPropertiesDescription.Location = New System.Drawing.Point(8, 80)
        Me.LblHeaderPropertiesDescription.Name = "LblHeaderPropertiesDescription"
        Me.LblHeaderPropertiesDescription.Size = New System.Drawing.Size(296, 32)
        Me.LblHeaderPropertiesDescription.TabIndex = 17
        '
        'LblContentPropertiesDescription
        '
        Me.LblContentPropertiesDescription.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblContentPropertiesDescription.ForeColor = System.Drawing.Color.Blue
        Me.LblContentPropertiesDescription.Location = New System.Drawing.Point(8, 216)
        Me.LblContentPropertiesDescription.Name = "LblContentPropertiesDescription"
        Me.LblContentPropertiesDescription.Size = New System.Drawing.Size(296, 48)
        Me.LblContentPropertiesDescription.TabIndex = 18
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(344, 264)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 24)
        Me.btnCancel.TabIndex = 21
        Me.btnCancel.Text = "Ακύρωση"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnOK.Location = New System.Drawing.Point(256, 264)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 24)
        Me.btnOK.TabIndex = 20
        Me.btnOK.Text = "OK"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label13.Location = New System.Drawing.Point(128, 264)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 23)
        Me.Label13.TabIndex = 54
        Me.Label13.Text = "χαρακτήρες"
        '
        'UpDownPlatos
        '
        Me.UpDownPlatos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.UpDownPlatos.Location = New System.Drawing.Point(80, 264)
        Me.UpDownPlatos.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UpDownPlatos.Name = "UpDownPlatos"
        Me.UpDownPlatos.Size = New System.Drawing.Size(48, 20)
        Me.UpDownPlatos.TabIndex = 14
        Me.UpDownPlatos.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label8.Location = New System.Drawing.Point(16, 264)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 23)
        Me.Label8.TabIndex = 52
        Me.Label8.Text = "Πλάτος:"
        '
        'frmAutoAAProperties
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(434, 295)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label13, Me.UpDownPlatos, Me.Label8, Me.btnCancel, Me.btnOK, Me.LblHeaderPropertiesDescription, Me.rtfBoxContent, Me.Label3, Me.rtfBoxHeader, Me.Label2, Me.Panel2, Me.Panel1, Me.LblContentPropertiesDescription})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAutoAAProperties"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ρυθμίσεις αυτόματης αρίθμησης"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.UpDownPlatos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboAligment As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents rtfBoxContent As System.Windows.Forms.RichTextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents LblHeaderPropertiesDescription As System.Windows.Forms.Label
    Friend WithEvents txtStartFrom As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents LblContentPropertiesDescription As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnFontHeader As System.Windows.Forms.Button
    Friend WithEvents UpDownPlatos As System.Windows.Forms.NumericUpDown
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnDelimiter As System.Windows.Forms.Button
    Friend WithEvents txtHeader As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnFontContent As System.Windows.Forms.Button
    Friend WithEvents rtfBoxHeader As System.Windows.Forms.RichTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
