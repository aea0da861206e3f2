Partial Class frmFieldProperties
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
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFieldProperties))
        Me.LblHeaderPropertiesDescription = New System.Windows.Forms.Label()
        Me.rtfBoxHeader = New System.Windows.Forms.RichTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnFontHeader = New System.Windows.Forms.Button()
        Me.rtfBoxContent = New System.Windows.Forms.RichTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnDelimiter = New System.Windows.Forms.Button()
        Me.btnFontContent = New System.Windows.Forms.Button()
        Me.LblContentPropertiesDescription = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblHeaderPropertiesDescription
        '
        Me.LblHeaderPropertiesDescription.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblHeaderPropertiesDescription.ForeColor = System.Drawing.Color.Blue
        Me.LblHeaderPropertiesDescription.Location = New System.Drawing.Point(8, 56)
        Me.LblHeaderPropertiesDescription.Name = "LblHeaderPropertiesDescription"
        Me.LblHeaderPropertiesDescription.Size = New System.Drawing.Size(296, 40)
        Me.LblHeaderPropertiesDescription.TabIndex = 53
        '
        'rtfBoxHeader
        '
        Me.rtfBoxHeader.Location = New System.Drawing.Point(312, 24)
        Me.rtfBoxHeader.Name = "rtfBoxHeader"
        Me.rtfBoxHeader.ReadOnly = True
        Me.rtfBoxHeader.Size = New System.Drawing.Size(112, 56)
        Me.rtfBoxHeader.TabIndex = 54
        Me.rtfBoxHeader.TabStop = False
        Me.rtfBoxHeader.Text = "ΑαΒβΓγ"
        Me.rtfBoxHeader.WordWrap = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(312, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "Προεπισκόπηση :"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnFontHeader})
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(296, 48)
        Me.Panel1.TabIndex = 51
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
        'rtfBoxContent
        '
        Me.rtfBoxContent.Location = New System.Drawing.Point(312, 120)
        Me.rtfBoxContent.Name = "rtfBoxContent"
        Me.rtfBoxContent.ReadOnly = True
        Me.rtfBoxContent.Size = New System.Drawing.Size(112, 56)
        Me.rtfBoxContent.TabIndex = 58
        Me.rtfBoxContent.TabStop = False
        Me.rtfBoxContent.Text = "ΑαΒβΓγ"
        Me.rtfBoxContent.WordWrap = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(312, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 56
        Me.Label3.Text = "Προεπισκόπηση :"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightGray
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnDelimiter, Me.btnFontContent})
        Me.Panel2.Location = New System.Drawing.Point(8, 104)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(296, 72)
        Me.Panel2.TabIndex = 55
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
        'btnFontContent
        '
        Me.btnFontContent.BackColor = System.Drawing.SystemColors.Control
        Me.btnFontContent.Location = New System.Drawing.Point(8, 8)
        Me.btnFontContent.Name = "btnFontContent"
        Me.btnFontContent.Size = New System.Drawing.Size(280, 24)
        Me.btnFontContent.TabIndex = 10
        Me.btnFontContent.Text = "Γραμματοσειρά και Χρώμα περιεχομένου..."
        '
        'LblContentPropertiesDescription
        '
        Me.LblContentPropertiesDescription.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblContentPropertiesDescription.ForeColor = System.Drawing.Color.Blue
        Me.LblContentPropertiesDescription.Location = New System.Drawing.Point(8, 176)
        Me.LblContentPropertiesDescription.Name = "LblContentPropertiesDescription"
        Me.LblContentPropertiesDescription.Size = New System.Drawing.Size(296, 48)
        Me.LblContentPropertiesDescription.TabIndex = 57
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(344, 224)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 24)
        Me.btnCancel.TabIndex = 60
        Me.btnCancel.Text = "Ακύρωση"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnOK.Location = New System.Drawing.Point(256, 224)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 24)
        Me.btnOK.TabIndex = 59
        Me.btnOK.Text = "OK"
        '
        'frmFieldProperties
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(434, 255)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnCancel, Me.btnOK, Me.rtfBoxContent, Me.Label3, Me.Panel2, Me.LblContentPropertiesDescription, Me.LblHeaderPropertiesDescription, Me.rtfBoxHeader, Me.Label2, Me.Panel1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFieldProperties"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Μορφοποίηση πεδίου"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LblContentPropertiesDescription As System.Windows.Forms.Label
    Friend WithEvents LblHeaderPropertiesDescription As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnFontHeader As System.Windows.Forms.Button
    Friend WithEvents btnDelimiter As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rtfBoxHeader As System.Windows.Forms.RichTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnFontContent As System.Windows.Forms.Button
    Friend WithEvents rtfBoxContent As System.Windows.Forms.RichTextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
