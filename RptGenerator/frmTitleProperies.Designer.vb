Imports clsPrinting
Imports clsPrinting.clsPrinting

Partial Class frmTitleProperies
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
    Friend WithEvents btnFont As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboAligment As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents rtfBox As System.Windows.Forms.RichTextBox
    Friend WithEvents LblPropertiesDescription As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTitleProperies))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cboAligment = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnFont = New System.Windows.Forms.Button()
        Me.LblPropertiesDescription = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rtfBox = New System.Windows.Forms.RichTextBox()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnOK.Location = New System.Drawing.Point(224, 16)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 24)
        Me.btnOK.TabIndex = 10
        Me.btnOK.Text = "OK"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.cboAligment, Me.Label2, Me.btnFont})
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 80)
        Me.Panel1.TabIndex = 5
        '
        'cboAligment
        '
        Me.cboAligment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAligment.Items.AddRange(New Object() {"Αριστερά", "Κέντρο", "Δεξιά"})
        Me.cboAligment.Location = New System.Drawing.Point(64, 48)
        Me.cboAligment.Name = "cboAligment"
        Me.cboAligment.Size = New System.Drawing.Size(120, 21)
        Me.cboAligment.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 24)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Στοίχιση :"
        '
        'btnFont
        '
        Me.btnFont.BackColor = System.Drawing.SystemColors.Control
        Me.btnFont.Location = New System.Drawing.Point(8, 8)
        Me.btnFont.Name = "btnFont"
        Me.btnFont.Size = New System.Drawing.Size(176, 24)
        Me.btnFont.TabIndex = 1
        Me.btnFont.Text = "Γραμματοσειρά και Χρώμα..."
        '
        'LblPropertiesDescription
        '
        Me.LblPropertiesDescription.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblPropertiesDescription.ForeColor = System.Drawing.Color.Blue
        Me.LblPropertiesDescription.Location = New System.Drawing.Point(8, 96)
        Me.LblPropertiesDescription.Name = "LblPropertiesDescription"
        Me.LblPropertiesDescription.Size = New System.Drawing.Size(208, 40)
        Me.LblPropertiesDescription.TabIndex = 6
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(224, 48)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 24)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "Ακύρωση"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 136)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 24)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Προεπισκόπηση"
        '
        'rtfBox
        '
        Me.rtfBox.Location = New System.Drawing.Point(96, 136)
        Me.rtfBox.Name = "rtfBox"
        Me.rtfBox.ReadOnly = True
        Me.rtfBox.Size = New System.Drawing.Size(208, 56)
        Me.rtfBox.TabIndex = 50
        Me.rtfBox.TabStop = False
        Me.rtfBox.Text = "ΑαΒβΓγ"
        Me.rtfBox.WordWrap = False
        '
        'frmTitleProperies
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(314, 199)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.rtfBox, Me.Label1, Me.btnCancel, Me.LblPropertiesDescription, Me.Panel1, Me.btnOK})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTitleProperies"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ρυθμίσες Τίτλου report"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
