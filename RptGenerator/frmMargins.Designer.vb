Partial Class frmMargins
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

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents UpDownLeft As System.Windows.Forms.NumericUpDown
    Friend WithEvents UpDownRight As System.Windows.Forms.NumericUpDown
    Friend WithEvents UpDownTop As System.Windows.Forms.NumericUpDown
    Friend WithEvents UpDownBottom As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnDefaults As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.UpDownLeft = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.UpDownRight = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.UpDownTop = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.UpDownBottom = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnDefaults = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.UpDownLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownTop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.UpDownLeft, Me.Label2, Me.UpDownRight, Me.Label3, Me.UpDownTop, Me.Label4, Me.UpDownBottom, Me.Label5})
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(208, 152)
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Αριστερό :"
        '
        'UpDownLeft
        '
        Me.UpDownLeft.Location = New System.Drawing.Point(120, 8)
        Me.UpDownLeft.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.UpDownLeft.Name = "UpDownLeft"
        Me.UpDownLeft.Size = New System.Drawing.Size(72, 20)
        Me.UpDownLeft.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Δεξί :"
        '
        'UpDownRight
        '
        Me.UpDownRight.Location = New System.Drawing.Point(120, 38)
        Me.UpDownRight.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.UpDownRight.Name = "UpDownRight"
        Me.UpDownRight.Size = New System.Drawing.Size(72, 20)
        Me.UpDownRight.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Πάνω :"
        '
        'UpDownTop
        '
        Me.UpDownTop.Location = New System.Drawing.Point(120, 68)
        Me.UpDownTop.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.UpDownTop.Name = "UpDownTop"
        Me.UpDownTop.Size = New System.Drawing.Size(72, 20)
        Me.UpDownTop.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 101)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Κάτω :"
        '
        'UpDownBottom
        '
        Me.UpDownBottom.Location = New System.Drawing.Point(120, 98)
        Me.UpDownBottom.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.UpDownBottom.Name = "UpDownBottom"
        Me.UpDownBottom.Size = New System.Drawing.Size(72, 20)
        Me.UpDownBottom.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(8, 128)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(192, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "σε εκατοστά της ίντσας (100 = 1"")"
        '
        'btnDefaults
        '
        Me.btnDefaults.Location = New System.Drawing.Point(8, 168)
        Me.btnDefaults.Name = "btnDefaults"
        Me.btnDefaults.Size = New System.Drawing.Size(208, 24)
        Me.btnDefaults.TabIndex = 1
        Me.btnDefaults.Text = "Επαναφορά προεπιλεγμένων"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnOK.Location = New System.Drawing.Point(224, 8)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 24)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(224, 40)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 24)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Ακύρωση"
        '
        'frmMargins
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(314, 201)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnCancel, Me.btnOK, Me.btnDefaults, Me.Panel1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMargins"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Περιθώρια σελίδας"
        Me.Panel1.ResumeLayout(False)
        CType(Me.UpDownLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
