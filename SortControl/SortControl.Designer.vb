Partial Class SortControl

    Private WithEvents LblCombo1 As System.Windows.Forms.Label
    Private WithEvents LblCombo2 As System.Windows.Forms.Label
    Private WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents LblCombo3 As System.Windows.Forms.Label
    Private WithEvents btnOK As System.Windows.Forms.Button
    Private WithEvents cboFields1 As System.Windows.Forms.ComboBox
    Private WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Private WithEvents optDesc3 As System.Windows.Forms.RadioButton
    Private WithEvents optAsc3 As System.Windows.Forms.RadioButton
    Private WithEvents optAsc2 As System.Windows.Forms.RadioButton
    Private WithEvents optDesc2 As System.Windows.Forms.RadioButton
    Private WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Private WithEvents optDesc1 As System.Windows.Forms.RadioButton
    Private WithEvents optAsc1 As System.Windows.Forms.RadioButton
    Private WithEvents btnClear As System.Windows.Forms.Button
    Private WithEvents cboFields2 As System.Windows.Forms.ComboBox
    Private WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents cboFields3 As System.Windows.Forms.ComboBox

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
        Me.LblCombo1 = New System.Windows.Forms.Label
        Me.LblCombo2 = New System.Windows.Forms.Label
        Me.LblCombo3 = New System.Windows.Forms.Label
        Me.cboFields1 = New System.Windows.Forms.ComboBox
        Me.cboFields2 = New System.Windows.Forms.ComboBox
        Me.cboFields3 = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.optDesc1 = New System.Windows.Forms.RadioButton
        Me.optAsc1 = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.optDesc2 = New System.Windows.Forms.RadioButton
        Me.optAsc2 = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.optDesc3 = New System.Windows.Forms.RadioButton
        Me.optAsc3 = New System.Windows.Forms.RadioButton
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnClear = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblCombo1
        '
        Me.LblCombo1.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
        Me.LblCombo1.Location = New System.Drawing.Point(8, 8)
        Me.LblCombo1.Name = "LblCombo1"
        Me.LblCombo1.Size = New System.Drawing.Size(160, 16)
        Me.LblCombo1.TabIndex = 0
        Me.LblCombo1.Text = "Κατά :"
        '
        'LblCombo2
        '
        Me.LblCombo2.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
        Me.LblCombo2.Location = New System.Drawing.Point(8, 72)
        Me.LblCombo2.Name = "LblCombo2"
        Me.LblCombo2.Size = New System.Drawing.Size(160, 16)
        Me.LblCombo2.TabIndex = 1
        Me.LblCombo2.Text = "Έπειτα κατά :"
        '
        'LblCombo3
        '
        Me.LblCombo3.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
        Me.LblCombo3.Location = New System.Drawing.Point(8, 136)
        Me.LblCombo3.Name = "LblCombo3"
        Me.LblCombo3.Size = New System.Drawing.Size(160, 16)
        Me.LblCombo3.TabIndex = 2
        Me.LblCombo3.Text = "Έπειτα κατά :"
        '
        'cboFields1
        '
        Me.cboFields1.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
        Me.cboFields1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFields1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFields1.Location = New System.Drawing.Point(8, 24)
        Me.cboFields1.Name = "cboFields1"
        Me.cboFields1.Size = New System.Drawing.Size(160, 21)
        Me.cboFields1.TabIndex = 3
        '
        'cboFields2
        '
        Me.cboFields2.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
        Me.cboFields2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFields2.Enabled = False
        Me.cboFields2.Location = New System.Drawing.Point(8, 88)
        Me.cboFields2.Name = "cboFields2"
        Me.cboFields2.Size = New System.Drawing.Size(160, 21)
        Me.cboFields2.TabIndex = 4
        '
        'cboFields3
        '
        Me.cboFields3.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)
        Me.cboFields3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFields3.Enabled = False
        Me.cboFields3.Location = New System.Drawing.Point(8, 152)
        Me.cboFields3.Name = "cboFields3"
        Me.cboFields3.Size = New System.Drawing.Size(160, 21)
        Me.cboFields3.TabIndex = 5
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.optDesc1, Me.optAsc1})
        Me.GroupBox1.Location = New System.Drawing.Point(176, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(104, 56)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        '
        'optDesc1
        '
        Me.optDesc1.Location = New System.Drawing.Point(8, 32)
        Me.optDesc1.Name = "optDesc1"
        Me.optDesc1.Size = New System.Drawing.Size(88, 16)
        Me.optDesc1.TabIndex = 1
        Me.optDesc1.Text = "Φθίνουσα"
        '
        'optAsc1
        '
        Me.optAsc1.Checked = True
        Me.optAsc1.Location = New System.Drawing.Point(8, 16)
        Me.optAsc1.Name = "optAsc1"
        Me.optAsc1.Size = New System.Drawing.Size(88, 16)
        Me.optAsc1.TabIndex = 0
        Me.optAsc1.TabStop = True
        Me.optAsc1.Text = "Αύξουσα"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.GroupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.optDesc2, Me.optAsc2})
        Me.GroupBox2.Location = New System.Drawing.Point(176, 72)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(104, 56)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        '
        'optDesc2
        '
        Me.optDesc2.Location = New System.Drawing.Point(8, 32)
        Me.optDesc2.Name = "optDesc2"
        Me.optDesc2.Size = New System.Drawing.Size(88, 16)
        Me.optDesc2.TabIndex = 1
        Me.optDesc2.Text = "Φθίνουσα"
        '
        'optAsc2
        '
        Me.optAsc2.Checked = True
        Me.optAsc2.Location = New System.Drawing.Point(8, 16)
        Me.optAsc2.Name = "optAsc2"
        Me.optAsc2.Size = New System.Drawing.Size(88, 16)
        Me.optAsc2.TabIndex = 0
        Me.optAsc2.TabStop = True
        Me.optAsc2.Text = "Αύξουσα"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.GroupBox3.Controls.AddRange(New System.Windows.Forms.Control() {Me.optDesc3, Me.optAsc3})
        Me.GroupBox3.Location = New System.Drawing.Point(176, 136)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(104, 56)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        '
        'optDesc3
        '
        Me.optDesc3.Location = New System.Drawing.Point(8, 32)
        Me.optDesc3.Name = "optDesc3"
        Me.optDesc3.Size = New System.Drawing.Size(88, 16)
        Me.optDesc3.TabIndex = 1
        Me.optDesc3.Text = "Φθίνουσα"
        '
        'optAsc3
        '
        Me.optAsc3.Checked = True
        Me.optAsc3.Location = New System.Drawing.Point(8, 16)
        Me.optAsc3.Name = "optAsc3"
        Me.optAsc3.Size = New System.Drawing.Size(88, 16)
        Me.optAsc3.TabIndex = 0
        Me.optAsc3.TabStop = True
        Me.optAsc3.Text = "Αύξουσα"
        '
        'btnOK
        '
        Me.btnOK.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(24, 216)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 24)
        Me.btnOK.TabIndex = 9
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(112, 216)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 24)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "Ακύρωση"
        '
        'btnClear
        '
        Me.btnClear.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnClear.Location = New System.Drawing.Point(200, 216)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(80, 24)
        Me.btnClear.TabIndex = 11
        Me.btnClear.Text = "Απαλoιφή"
        '
        'SortControl
        '
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnClear, Me.btnCancel, Me.btnOK, Me.GroupBox3, Me.GroupBox2, Me.GroupBox1, Me.cboFields3, Me.cboFields2, Me.cboFields1, Me.LblCombo3, Me.LblCombo2, Me.LblCombo1})
        Me.Name = "SortControl"
        Me.Size = New System.Drawing.Size(288, 256)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
