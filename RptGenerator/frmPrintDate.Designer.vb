<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintDate
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPrintDate))
        Me.rtfBoxPrintDate = New System.Windows.Forms.RichTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtDateString = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtDateLabel = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnFontDate = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.LblPropertiesDescription = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'rtfBoxPrintDate
        '
        Me.rtfBoxPrintDate.Location = New System.Drawing.Point(8, 160)
        Me.rtfBoxPrintDate.Name = "rtfBoxPrintDate"
        Me.rtfBoxPrintDate.ReadOnly = True
        Me.rtfBoxPrintDate.Size = New System.Drawing.Size(264, 56)
        Me.rtfBoxPrintDate.TabIndex = 53
        Me.rtfBoxPrintDate.TabStop = False
        Me.rtfBoxPrintDate.Text = "ΑαΒβΓγ"
        Me.rtfBoxPrintDate.WordWrap = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(256, 23)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "Προεπισκόπηση :"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtDateString, Me.Label3, Me.txtDateLabel, Me.Label1, Me.btnFontDate})
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(264, 96)
        Me.Panel1.TabIndex = 51
        '
        'txtDateString
        '
        Me.txtDateString.Location = New System.Drawing.Point(88, 64)
        Me.txtDateString.Name = "txtDateString"
        Me.txtDateString.Size = New System.Drawing.Size(160, 20)
        Me.txtDateString.TabIndex = 3
        Me.txtDateString.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Ημερομηνία :"
        '
        'txtDateLabel
        '
        Me.txtDateLabel.Location = New System.Drawing.Point(88, 40)
        Me.txtDateLabel.Name = "txtDateLabel"
        Me.txtDateLabel.Size = New System.Drawing.Size(160, 20)
        Me.txtDateLabel.TabIndex = 2
        Me.txtDateLabel.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Ετικέτα :"
        '
        'btnFontDate
        '
        Me.btnFontDate.BackColor = System.Drawing.SystemColors.Control
        Me.btnFontDate.Location = New System.Drawing.Point(8, 8)
        Me.btnFontDate.Name = "btnFontDate"
        Me.btnFontDate.Size = New System.Drawing.Size(240, 24)
        Me.btnFontDate.TabIndex = 1
        Me.btnFontDate.Text = "Γραμματοσειρά και Χρώμα"
        '
        'btnCancel
        '
        Me.btnCancel.CausesValidation = False
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(280, 48)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 24)
        Me.btnCancel.TabIndex = 21
        Me.btnCancel.Text = "Ακύρωση"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnOK.Location = New System.Drawing.Point(280, 16)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 24)
        Me.btnOK.TabIndex = 20
        Me.btnOK.Text = "OK"
        '
        'LblPropertiesDescription
        '
        Me.LblPropertiesDescription.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblPropertiesDescription.ForeColor = System.Drawing.Color.Blue
        Me.LblPropertiesDescription.Location = New System.Drawing.Point(8, 104)
        Me.LblPropertiesDescription.Name = "LblPropertiesDescription"
        Me.LblPropertiesDescription.Size = New System.Drawing.Size(264, 40)
        Me.LblPropertiesDescription.TabIndex = 56
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(16, 224)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(312, 16)
        Me.Label5.TabIndex = 57
        Me.Label5.Text = "Η ημερομηνία θα τυπωθεί αριστερά στο υποσέλιδο "
        '
        'frmPrintDate
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(370, 247)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label5, Me.LblPropertiesDescription, Me.btnCancel, Me.btnOK, Me.rtfBoxPrintDate, Me.Label2, Me.Panel1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintDate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ρυθμίσεις ημερομηνίας"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDateLabel As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnFontDate As System.Windows.Forms.Button
    Friend WithEvents txtDateString As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents rtfBoxPrintDate As System.Windows.Forms.RichTextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents LblPropertiesDescription As System.Windows.Forms.Label
End Class
