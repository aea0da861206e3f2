Option Strict On
Option Explicit On

Partial Class frmPaging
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

    Friend WithEvents chkDisplayTotalPages As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblPropertiesDescription As System.Windows.Forms.Label
    Friend WithEvents btnFontPaging As System.Windows.Forms.Button
    Friend WithEvents txtPageNumberLabel As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rtfBoxPageNumber As System.Windows.Forms.RichTextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPaging))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtPageNumberLabel = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnFontPaging = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LblPropertiesDescription = New System.Windows.Forms.Label()
        Me.rtfBoxPageNumber = New System.Windows.Forms.RichTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkDisplayTotalPages = New System.Windows.Forms.CheckBox()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkDisplayTotalPages, Me.txtPageNumberLabel, Me.Label1, Me.btnFontPaging})
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(264, 96)
        Me.Panel1.TabIndex = 52
        '
        'txtPageNumberLabel
        '
        Me.txtPageNumberLabel.Location = New System.Drawing.Point(88, 40)
        Me.txtPageNumberLabel.Name = "txtPageNumberLabel"
        Me.txtPageNumberLabel.Size = New System.Drawing.Size(160, 20)
        Me.txtPageNumberLabel.TabIndex = 2
        Me.txtPageNumberLabel.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Ετικέτα :"
        '
        'btnFontPaging
        '
        Me.btnFontPaging.BackColor = System.Drawing.SystemColors.Control
        Me.btnFontPaging.Location = New System.Drawing.Point(8, 8)
        Me.btnFontPaging.Name = "btnFontPaging"
        Me.btnFontPaging.Size = New System.Drawing.Size(240, 24)
        Me.btnFontPaging.TabIndex = 1
        Me.btnFontPaging.Text = "Γραμματοσειρά και Χρώμα"
        '
        'btnCancel
        '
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
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(8, 224)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(312, 16)
        Me.Label5.TabIndex = 61
        Me.Label5.Text = "Ο αριθμός σελίδας θα τυπωθεί δεξιά στο υποσέλιδο "
        '
        'LblPropertiesDescription
        '
        Me.LblPropertiesDescription.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblPropertiesDescription.ForeColor = System.Drawing.Color.Blue
        Me.LblPropertiesDescription.Location = New System.Drawing.Point(8, 104)
        Me.LblPropertiesDescription.Name = "LblPropertiesDescription"
        Me.LblPropertiesDescription.Size = New System.Drawing.Size(264, 40)
        Me.LblPropertiesDescription.TabIndex = 60
        '
        'rtfBoxPageNumber
        '
        Me.rtfBoxPageNumber.Location = New System.Drawing.Point(8, 160)
        Me.rtfBoxPageNumber.Name = "rtfBoxPageNumber"
        Me.rtfBoxPageNumber.ReadOnly = True
        Me.rtfBoxPageNumber.Size = New System.Drawing.Size(264, 56)
        Me.rtfBoxPageNumber.TabIndex = 59
        Me.rtfBoxPageNumber.TabStop = False
        Me.rtfBoxPageNumber.Text = "ΑαΒβΓγ"
        Me.rtfBoxPageNumber.WordWrap = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(256, 23)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "Προεπισκόπηση :"
        '
        'chkDisplayTotalPages
        '
        Me.chkDisplayTotalPages.Location = New System.Drawing.Point(8, 64)
        Me.chkDisplayTotalPages.Name = "chkDisplayTotalPages"
        Me.chkDisplayTotalPages.Size = New System.Drawing.Size(240, 24)
        Me.chkDisplayTotalPages.TabIndex = 4
        Me.chkDisplayTotalPages.Text = "Να εμφανίζεται το σύνολο των σελίδων"
        '
        'frmPaging
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(370, 247)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label5, Me.LblPropertiesDescription, Me.rtfBoxPageNumber, Me.Label2, Me.btnCancel, Me.btnOK, Me.Panel1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPaging"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ρυθμίσεις αρίθμησης σελίδας"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
