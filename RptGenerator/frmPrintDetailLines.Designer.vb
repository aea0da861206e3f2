<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintDetailLines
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
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPrintDetailLines))
        Me.PanelLine = New System.Windows.Forms.Panel
        Me.cboLineStyles = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.picLine = New System.Windows.Forms.PictureBox
        Me.cboColorLine = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboWidthLine = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.ChkPrintDetailLineOnFieldsOnly = New System.Windows.Forms.CheckBox
        Me.PanelLine.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelLine
        '
        Me.PanelLine.BackColor = System.Drawing.Color.LightGray
        Me.PanelLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelLine.Controls.AddRange(New System.Windows.Forms.Control() {Me.ChkPrintDetailLineOnFieldsOnly, Me.cboLineStyles, Me.Label3, Me.picLine, Me.cboColorLine, Me.Label2, Me.cboWidthLine, Me.Label1})
        Me.PanelLine.Location = New System.Drawing.Point(8, 8)
        Me.PanelLine.Name = "PanelLine"
        Me.PanelLine.Size = New System.Drawing.Size(376, 128)
        Me.PanelLine.TabIndex = 1
        '
        'cboLineStyles
        '
        Me.cboLineStyles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLineStyles.Location = New System.Drawing.Point(96, 56)
        Me.cboLineStyles.Name = "cboLineStyles"
        Me.cboLineStyles.Size = New System.Drawing.Size(112, 21)
        Me.cboLineStyles.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 23)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Στυλ :"
        '
        'picLine
        '
        Me.picLine.BackColor = System.Drawing.Color.White
        Me.picLine.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picLine.Location = New System.Drawing.Point(216, 24)
        Me.picLine.Name = "picLine"
        Me.picLine.Size = New System.Drawing.Size(152, 40)
        Me.picLine.TabIndex = 4
        Me.picLine.TabStop = False
        '
        'cboColorLine
        '
        Me.cboColorLine.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboColorLine.Location = New System.Drawing.Point(96, 32)
        Me.cboColorLine.Name = "cboColorLine"
        Me.cboColorLine.Size = New System.Drawing.Size(112, 21)
        Me.cboColorLine.TabIndex = 2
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
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(208, 144)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 24)
        Me.btnCancel.TabIndex = 21
        Me.btnCancel.Text = "Ακύρωση"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnOK.Location = New System.Drawing.Point(120, 144)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 24)
        Me.btnOK.TabIndex = 20
        Me.btnOK.Text = "OK"
        '
        'ChkPrintDetailLineOnFieldsOnly
        '
        Me.ChkPrintDetailLineOnFieldsOnly.Location = New System.Drawing.Point(8, 88)
        Me.ChkPrintDetailLineOnFieldsOnly.Name = "ChkPrintDetailLineOnFieldsOnly"
        Me.ChkPrintDetailLineOnFieldsOnly.Size = New System.Drawing.Size(344, 32)
        Me.ChkPrintDetailLineOnFieldsOnly.TabIndex = 6
        Me.ChkPrintDetailLineOnFieldsOnly.Text = "Να τυπωθεί η γραμμή μέχρι την τελευταία στήλη δεδομένων και όχι σε όλο το πλάτος τ" & _
            "ης σελίδας"
        '
        'frmPrintDetailLines
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(394, 175)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnCancel, Me.btnOK, Me.PanelLine})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintDetailLines"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ρυθμίσεις διαχωριστικής γραμμής μεταξύ των εγγραφών"
        Me.PanelLine.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents picLine As System.Windows.Forms.PictureBox
    Friend WithEvents ChkPrintDetailLineOnFieldsOnly As System.Windows.Forms.CheckBox
    Friend WithEvents PanelLine As System.Windows.Forms.Panel
    Friend WithEvents cboLineStyles As System.Windows.Forms.ComboBox
    Friend WithEvents cboColorLine As System.Windows.Forms.ComboBox
    Friend WithEvents cboWidthLine As System.Windows.Forms.ComboBox
End Class
