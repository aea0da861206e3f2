Partial Class frmDelimiter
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
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmDelimiter))
        Me.PanelLine = New System.Windows.Forms.Panel
        Me.picLine = New System.Windows.Forms.PictureBox
        Me.cboColorLine = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboWidthLine = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rdNone = New System.Windows.Forms.RadioButton
        Me.rdCharacter = New System.Windows.Forms.RadioButton
        Me.rdLine = New System.Windows.Forms.RadioButton
        Me.PanelCharacter = New System.Windows.Forms.Panel
        Me.txtCharacter = New System.Windows.Forms.TextBox
        Me.cboColorCharacter = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.PanelLine.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.PanelCharacter.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelLine
        '
        Me.PanelLine.BackColor = System.Drawing.Color.LightGray
        Me.PanelLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelLine.Controls.AddRange(New System.Windows.Forms.Control() {Me.picLine, Me.cboColorLine, Me.Label2, Me.cboWidthLine, Me.Label1})
        Me.PanelLine.Location = New System.Drawing.Point(160, 8)
        Me.PanelLine.Name = "PanelLine"
        Me.PanelLine.Size = New System.Drawing.Size(272, 64)
        Me.PanelLine.TabIndex = 0
        '
        'picLine
        '
        Me.picLine.BackColor = System.Drawing.Color.White
        Me.picLine.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picLine.Location = New System.Drawing.Point(216, 8)
        Me.picLine.Name = "picLine"
        Me.picLine.Size = New System.Drawing.Size(48, 48)
        Me.picLine.TabIndex = 4
        Me.picLine.TabStop = False
        '
        'cboColorLine
        '
        Me.cboColorLine.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboColorLine.Location = New System.Drawing.Point(96, 32)
        Me.cboColorLine.Name = "cboColorLine"
        Me.cboColorLine.Size = New System.Drawing.Size(112, 21)
        Me.cboColorLine.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 23)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Χρώμα :"
        '
        'cboWidthLine
        '
        Me.cboWidthLine.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWidthLine.Location = New System.Drawing.Point(96, 8)
        Me.cboWidthLine.Name = "cboWidthLine"
        Me.cboWidthLine.Size = New System.Drawing.Size(112, 21)
        Me.cboWidthLine.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Πάχος γραμμής :"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.LightGray
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.rdNone, Me.rdCharacter, Me.rdLine})
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(144, 136)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Διαλέξτε τύπο διαχωριστή στήλης"
        '
        'rdNone
        '
        Me.rdNone.Location = New System.Drawing.Point(16, 96)
        Me.rdNone.Name = "rdNone"
        Me.rdNone.TabIndex = 2
        Me.rdNone.Text = "Κανένας"
        '
        'rdCharacter
        '
        Me.rdCharacter.Location = New System.Drawing.Point(16, 64)
        Me.rdCharacter.Name = "rdCharacter"
        Me.rdCharacter.TabIndex = 1
        Me.rdCharacter.Text = "Χαρακτήρας"
        '
        'rdLine
        '
        Me.rdLine.Location = New System.Drawing.Point(16, 32)
        Me.rdLine.Name = "rdLine"
        Me.rdLine.TabIndex = 0
        Me.rdLine.Text = "Κάθετη γραμμή"
        '
        'PanelCharacter
        '
        Me.PanelCharacter.BackColor = System.Drawing.Color.LightGray
        Me.PanelCharacter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelCharacter.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtCharacter, Me.cboColorCharacter, Me.Label3, Me.Label4})
        Me.PanelCharacter.Location = New System.Drawing.Point(160, 80)
        Me.PanelCharacter.Name = "PanelCharacter"
        Me.PanelCharacter.Size = New System.Drawing.Size(272, 64)
        Me.PanelCharacter.TabIndex = 2
        '
        'txtCharacter
        '
        Me.txtCharacter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.txtCharacter.Location = New System.Drawing.Point(152, 8)
        Me.txtCharacter.MaxLength = 1
        Me.txtCharacter.Name = "txtCharacter"
        Me.txtCharacter.Size = New System.Drawing.Size(56, 22)
        Me.txtCharacter.TabIndex = 5
        Me.txtCharacter.Text = ""
        Me.txtCharacter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboColorCharacter
        '
        Me.cboColorCharacter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboColorCharacter.Location = New System.Drawing.Point(96, 32)
        Me.cboColorCharacter.Name = "cboColorCharacter"
        Me.cboColorCharacter.Size = New System.Drawing.Size(112, 21)
        Me.cboColorCharacter.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 23)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Χρώμα :"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 23)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Δώστε τον χαρακτήρα :"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(96, 152)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 24)
        Me.btnCancel.TabIndex = 13
        Me.btnCancel.Text = "Ακύρωση"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnOK.Location = New System.Drawing.Point(8, 152)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 24)
        Me.btnOK.TabIndex = 12
        Me.btnOK.Text = "OK"
        '
        'frmDelimiter
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(442, 183)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnCancel, Me.btnOK, Me.PanelCharacter, Me.GroupBox1, Me.PanelLine})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDelimiter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Διαχωριστής με επόμενη στήλη"
        Me.PanelLine.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.PanelCharacter.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdLine As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rdCharacter As System.Windows.Forms.RadioButton
    Friend WithEvents rdNone As System.Windows.Forms.RadioButton
    Friend WithEvents cboWidthLine As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboColorLine As System.Windows.Forms.ComboBox
    Friend WithEvents PanelLine As System.Windows.Forms.Panel
    Friend WithEvents picLine As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PanelCharacter As System.Windows.Forms.Panel
    Friend WithEvents txtCharacter As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboColorCharacter As System.Windows.Forms.ComboBox
End Class
