Partial Class RptGenerator

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    ' The control fields are declared in RptGenerator.vb, RptGenerator.Controls.vb and RptGenerator.Properties.vb.
    ' Each control's Name is its field name: several handlers dispatch on sender.Name.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabRptGenerator = New System.Windows.Forms.TabControl()
        Me.tabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnOpenDatabase = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblDatabaseName = New System.Windows.Forms.Label()
        Me.btnOpenReport = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LblReportFileName = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboTables = New System.Windows.Forms.ComboBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LstTableFields = New System.Windows.Forms.ListBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnTransferToReport = New System.Windows.Forms.Button()
        Me.btnTransferAllToReport = New System.Windows.Forms.Button()
        Me.btnTransferFromReport = New System.Windows.Forms.Button()
        Me.btnTransferAllFromReport = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LstRptFields = New System.Windows.Forms.ListBox()
        Me.btnPriorityUp1 = New System.Windows.Forms.Button()
        Me.btnPriorityDown1 = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LstRptFields2 = New System.Windows.Forms.ListBox()
        Me.btnPriorityUp2 = New System.Windows.Forms.Button()
        Me.btnPriorityDown2 = New System.Windows.Forms.Button()
        Me.PnlFldProperies = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtCaptionRptField = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.UpDownPlatos = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboAlignField = New System.Windows.Forms.ComboBox()
        Me.LblDecimals = New System.Windows.Forms.Label()
        Me.TxtDecimalsRptField = New System.Windows.Forms.TextBox()
        Me.ChkThousandsDelim = New System.Windows.Forms.CheckBox()
        Me.LblBooleanTranslate = New System.Windows.Forms.Label()
        Me.cboBooleanTranslate = New System.Windows.Forms.ComboBox()
        Me.btnUpdateGrid = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnFormat = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.LblFieldProperties = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.CriteriaReport = New CriteriaControl.CriteriaControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.SortReport = New SortControl.SortControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtReportTitle = New System.Windows.Forms.TextBox()
        Me.btnTitleProperties = New System.Windows.Forms.Button()
        Me.LblTitleProperties = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.chkAutoAA = New System.Windows.Forms.CheckBox()
        Me.btnAutoAAProperties = New System.Windows.Forms.Button()
        Me.LblAutoAAProperties = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.chkPrintDate = New System.Windows.Forms.CheckBox()
        Me.btnPrintDateProperties = New System.Windows.Forms.Button()
        Me.LblPrintDateProperties = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.chkPrintPageNumber = New System.Windows.Forms.CheckBox()
        Me.btnPrintPageProperties = New System.Windows.Forms.Button()
        Me.LblPrintPageProperties = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.chkDrawLines = New System.Windows.Forms.CheckBox()
        Me.btnDetailLinesProperties = New System.Windows.Forms.Button()
        Me.LblDetailLinesProperties = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.btnOtherPageProperies = New System.Windows.Forms.Button()
        Me.LblOtherPageProperties = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.btnMargins = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cboOrientation = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboZoomSkeleton = New System.Windows.Forms.ComboBox()
        Me.PpvSkeletos = New System.Windows.Forms.PrintPreviewControl()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.btnPrintPreviewReport = New System.Windows.Forms.Button()
        Me.btnPrintReport = New System.Windows.Forms.Button()
        Me.btnSaveReport = New System.Windows.Forms.Button()
        Me.cmdNavigationPrevious = New System.Windows.Forms.Button()
        Me.cmdNavigationNext = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PrintDoc = New System.Drawing.Printing.PrintDocument()
        Me.TabRptGenerator.SuspendLayout()
        Me.tabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.PnlFldProperies.SuspendLayout()
        CType(Me.UpDownPlatos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabRptGenerator
        '
        Me.TabRptGenerator.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabRptGenerator.Controls.AddRange(New System.Windows.Forms.Control() {Me.tabPage1, Me.TabPage2, Me.TabPage3, Me.TabPage4, Me.TabPage5})
        Me.TabRptGenerator.Location = New System.Drawing.Point(0, 0)
        Me.TabRptGenerator.Name = "TabRptGenerator"
        Me.TabRptGenerator.SelectedIndex = 0
        Me.TabRptGenerator.Size = New System.Drawing.Size(608, 408)
        Me.TabRptGenerator.TabIndex = 0
        '
        'tabPage1
        '
        Me.tabPage1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel1, Me.Label3, Me.cboTables, Me.PictureBox1, Me.Label4, Me.LstTableFields, Me.Panel2, Me.Label5, Me.LstRptFields, Me.btnPriorityUp1, Me.btnPriorityDown1})
        Me.tabPage1.Location = New System.Drawing.Point(4, 22)
        Me.tabPage1.Name = "tabPage1"
        Me.tabPage1.Size = New System.Drawing.Size(600, 382)
        Me.tabPage1.TabIndex = 0
        Me.tabPage1.Text = "Βάση Δεδομένων - Πεδία"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightGray
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnOpenDatabase, Me.Label1, Me.LblDatabaseName, Me.btnOpenReport, Me.Label2, Me.LblReportFileName})
        Me.Panel1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(584, 64)
        Me.Panel1.TabIndex = 0
        '
        'btnOpenDatabase
        '
        Me.btnOpenDatabase.BackColor = System.Drawing.SystemColors.Control
        Me.btnOpenDatabase.Location = New System.Drawing.Point(8, 5)
        Me.btnOpenDatabase.Name = "btnOpenDatabase"
        Me.btnOpenDatabase.Size = New System.Drawing.Size(176, 24)
        Me.btnOpenDatabase.TabIndex = 0
        Me.btnOpenDatabase.Text = "Άνοιγμα Βάσης Δεδομένων..."
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(192, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Βάση Δεδομένων :"
        '
        'LblDatabaseName
        '
        Me.LblDatabaseName.BackColor = System.Drawing.SystemColors.Window
        Me.LblDatabaseName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDatabaseName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblDatabaseName.ForeColor = System.Drawing.Color.Blue
        Me.LblDatabaseName.Location = New System.Drawing.Point(296, 7)
        Me.LblDatabaseName.Name = "LblDatabaseName"
        Me.LblDatabaseName.Size = New System.Drawing.Size(276, 20)
        Me.LblDatabaseName.TabIndex = 2
        Me.LblDatabaseName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnOpenReport
        '
        Me.btnOpenReport.BackColor = System.Drawing.SystemColors.Control
        Me.btnOpenReport.Location = New System.Drawing.Point(8, 33)
        Me.btnOpenReport.Name = "btnOpenReport"
        Me.btnOpenReport.Size = New System.Drawing.Size(176, 24)
        Me.btnOpenReport.TabIndex = 3
        Me.btnOpenReport.Text = "Άνοιγμα report..."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(192, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Report αρχείο :"
        '
        'LblReportFileName
        '
        Me.LblReportFileName.BackColor = System.Drawing.SystemColors.Window
        Me.LblReportFileName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblReportFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblReportFileName.ForeColor = System.Drawing.Color.Blue
        Me.LblReportFileName.Location = New System.Drawing.Point(296, 35)
        Me.LblReportFileName.Name = "LblReportFileName"
        Me.LblReportFileName.Size = New System.Drawing.Size(276, 20)
        Me.LblReportFileName.TabIndex = 5
        Me.LblReportFileName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Πίνακας / Ερώτημα :"
        '
        'cboTables
        '
        Me.cboTables.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTables.Location = New System.Drawing.Point(132, 81)
        Me.cboTables.Name = "cboTables"
        Me.cboTables.Size = New System.Drawing.Size(260, 21)
        Me.cboTables.TabIndex = 2
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(560, 78)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 20
        Me.PictureBox1.TabStop = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(240, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Πεδία πίνακα / ερωτήματος"
        '
        'LstTableFields
        '
        Me.LstTableFields.Location = New System.Drawing.Point(8, 130)
        Me.LstTableFields.Name = "LstTableFields"
        Me.LstTableFields.Size = New System.Drawing.Size(240, 238)
        Me.LstTableFields.TabIndex = 4
        '
        'Panel2
        '
        Me.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnTransferToReport, Me.btnTransferAllToReport, Me.btnTransferFromReport, Me.btnTransferAllFromReport})
        Me.Panel2.Location = New System.Drawing.Point(256, 130)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(72, 238)
        Me.Panel2.TabIndex = 5
        '
        'btnTransferToReport
        '
        Me.btnTransferToReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnTransferToReport.Location = New System.Drawing.Point(8, 40)
        Me.btnTransferToReport.Name = "btnTransferToReport"
        Me.btnTransferToReport.Size = New System.Drawing.Size(56, 28)
        Me.btnTransferToReport.TabIndex = 0
        Me.btnTransferToReport.Text = ">"
        Me.ToolTip1.SetToolTip(Me.btnTransferToReport, "Μεταφορά του επιλεγμένου πεδίου στο report")
        '
        'btnTransferAllToReport
        '
        Me.btnTransferAllToReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnTransferAllToReport.Location = New System.Drawing.Point(8, 76)
        Me.btnTransferAllToReport.Name = "btnTransferAllToReport"
        Me.btnTransferAllToReport.Size = New System.Drawing.Size(56, 28)
        Me.btnTransferAllToReport.TabIndex = 1
        Me.btnTransferAllToReport.Text = ">>"
        Me.ToolTip1.SetToolTip(Me.btnTransferAllToReport, "Μεταφορά όλων των πεδίων στο report")
        '
        'btnTransferFromReport
        '
        Me.btnTransferFromReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnTransferFromReport.Location = New System.Drawing.Point(8, 132)
        Me.btnTransferFromReport.Name = "btnTransferFromReport"
        Me.btnTransferFromReport.Size = New System.Drawing.Size(56, 28)
        Me.btnTransferFromReport.TabIndex = 2
        Me.btnTransferFromReport.Text = "<"
        Me.ToolTip1.SetToolTip(Me.btnTransferFromReport, "Αφαίρεση του επιλεγμένου πεδίου από το report")
        '
        'btnTransferAllFromReport
        '
        Me.btnTransferAllFromReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnTransferAllFromReport.Location = New System.Drawing.Point(8, 168)
        Me.btnTransferAllFromReport.Name = "btnTransferAllFromReport"
        Me.btnTransferAllFromReport.Size = New System.Drawing.Size(56, 28)
        Me.btnTransferAllFromReport.TabIndex = 3
        Me.btnTransferAllFromReport.Text = "<<"
        Me.ToolTip1.SetToolTip(Me.btnTransferAllFromReport, "Αφαίρεση όλων των πεδίων από το report")
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(336, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(212, 16)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Πεδία του report"
        '
        'LstRptFields
        '
        Me.LstRptFields.Location = New System.Drawing.Point(336, 130)
        Me.LstRptFields.Name = "LstRptFields"
        Me.LstRptFields.Size = New System.Drawing.Size(212, 238)
        Me.LstRptFields.TabIndex = 7
        '
        'btnPriorityUp1
        '
        Me.btnPriorityUp1.Location = New System.Drawing.Point(556, 204)
        Me.btnPriorityUp1.Name = "btnPriorityUp1"
        Me.btnPriorityUp1.Size = New System.Drawing.Size(36, 32)
        Me.btnPriorityUp1.TabIndex = 8
        Me.btnPriorityUp1.Text = "▲"
        Me.ToolTip1.SetToolTip(Me.btnPriorityUp1, "Μετακίνηση του πεδίου μία θέση πάνω")
        '
        'btnPriorityDown1
        '
        Me.btnPriorityDown1.Location = New System.Drawing.Point(556, 244)
        Me.btnPriorityDown1.Name = "btnPriorityDown1"
        Me.btnPriorityDown1.Size = New System.Drawing.Size(36, 32)
        Me.btnPriorityDown1.TabIndex = 9
        Me.btnPriorityDown1.Text = "▼"
        Me.ToolTip1.SetToolTip(Me.btnPriorityDown1, "Μετακίνηση του πεδίου μία θέση κάτω")
        '
        'TabPage2
        '
        Me.TabPage2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label6, Me.LstRptFields2, Me.btnPriorityUp2, Me.btnPriorityDown2, Me.PnlFldProperies, Me.Panel3})
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(600, 382)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Ιδιότητες πεδίων"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(180, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Πεδία του report"
        '
        'LstRptFields2
        '
        Me.LstRptFields2.Location = New System.Drawing.Point(8, 26)
        Me.LstRptFields2.Name = "LstRptFields2"
        Me.LstRptFields2.Size = New System.Drawing.Size(180, 342)
        Me.LstRptFields2.TabIndex = 1
        '
        'btnPriorityUp2
        '
        Me.btnPriorityUp2.Location = New System.Drawing.Point(194, 150)
        Me.btnPriorityUp2.Name = "btnPriorityUp2"
        Me.btnPriorityUp2.Size = New System.Drawing.Size(36, 32)
        Me.btnPriorityUp2.TabIndex = 2
        Me.btnPriorityUp2.Text = "▲"
        Me.ToolTip1.SetToolTip(Me.btnPriorityUp2, "Μετακίνηση του πεδίου μία θέση πάνω")
        '
        'btnPriorityDown2
        '
        Me.btnPriorityDown2.Location = New System.Drawing.Point(194, 190)
        Me.btnPriorityDown2.Name = "btnPriorityDown2"
        Me.btnPriorityDown2.Size = New System.Drawing.Size(36, 32)
        Me.btnPriorityDown2.TabIndex = 3
        Me.btnPriorityDown2.Text = "▼"
        Me.ToolTip1.SetToolTip(Me.btnPriorityDown2, "Μετακίνηση του πεδίου μία θέση κάτω")
        '
        'PnlFldProperies
        '
        Me.PnlFldProperies.BackColor = System.Drawing.Color.LightGray
        Me.PnlFldProperies.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlFldProperies.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label7, Me.TxtCaptionRptField, Me.Label8, Me.UpDownPlatos, Me.Label9, Me.cboAlignField, Me.LblDecimals, Me.TxtDecimalsRptField, Me.ChkThousandsDelim, Me.LblBooleanTranslate, Me.cboBooleanTranslate, Me.btnUpdateGrid})
        Me.PnlFldProperies.Location = New System.Drawing.Point(238, 8)
        Me.PnlFldProperies.Name = "PnlFldProperies"
        Me.PnlFldProperies.Size = New System.Drawing.Size(354, 200)
        Me.PnlFldProperies.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 16)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Λεζάντα :"
        '
        'TxtCaptionRptField
        '
        Me.TxtCaptionRptField.Location = New System.Drawing.Point(112, 10)
        Me.TxtCaptionRptField.Name = "TxtCaptionRptField"
        Me.TxtCaptionRptField.Size = New System.Drawing.Size(230, 20)
        Me.TxtCaptionRptField.TabIndex = 1
        Me.TxtCaptionRptField.Text = ""
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 43)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(104, 16)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Πλάτος (χαρακτ.) :"
        '
        'UpDownPlatos
        '
        Me.UpDownPlatos.Location = New System.Drawing.Point(112, 40)
        ' Load sets Minimum to 1; setting it here would raise ValueChanged before RptTable exists.
        Me.UpDownPlatos.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.UpDownPlatos.Name = "UpDownPlatos"
        Me.UpDownPlatos.Size = New System.Drawing.Size(64, 20)
        Me.UpDownPlatos.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 73)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 16)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Στοίχιση :"
        '
        'cboAlignField
        '
        ' The item order is the index order of GetAlignmentFromComboIndex: 0 Left, 1 Center, 2 Right.
        Me.cboAlignField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlignField.Items.AddRange(New Object() {"Αριστερά", "Κέντρο", "Δεξιά"})
        Me.cboAlignField.Location = New System.Drawing.Point(112, 70)
        Me.cboAlignField.Name = "cboAlignField"
        Me.cboAlignField.Size = New System.Drawing.Size(120, 21)
        Me.cboAlignField.TabIndex = 5
        '
        'LblDecimals
        '
        Me.LblDecimals.Location = New System.Drawing.Point(8, 103)
        Me.LblDecimals.Name = "LblDecimals"
        Me.LblDecimals.Size = New System.Drawing.Size(104, 16)
        Me.LblDecimals.TabIndex = 6
        Me.LblDecimals.Text = "Δεκαδικά ψηφία :"
        '
        'TxtDecimalsRptField
        '
        Me.TxtDecimalsRptField.Location = New System.Drawing.Point(112, 100)
        Me.TxtDecimalsRptField.MaxLength = 2
        Me.TxtDecimalsRptField.Name = "TxtDecimalsRptField"
        Me.TxtDecimalsRptField.Size = New System.Drawing.Size(40, 20)
        Me.TxtDecimalsRptField.TabIndex = 7
        Me.TxtDecimalsRptField.Text = ""
        Me.ToolTip1.SetToolTip(Me.TxtDecimalsRptField, "Από 0 έως 4 δεκαδικά ψηφία")
        '
        'ChkThousandsDelim
        '
        ' For a boolean field cboBooleanTranslate takes this place and LblBooleanTranslate takes
        ' LblDecimals' place (DisplayRptFldProperties), so all four share PnlFldProperies.
        Me.ChkThousandsDelim.Location = New System.Drawing.Point(8, 128)
        Me.ChkThousandsDelim.Name = "ChkThousandsDelim"
        Me.ChkThousandsDelim.Size = New System.Drawing.Size(224, 20)
        Me.ChkThousandsDelim.TabIndex = 8
        Me.ChkThousandsDelim.Text = "Διαχωριστικό χιλιάδων"
        '
        'LblBooleanTranslate
        '
        Me.LblBooleanTranslate.Location = New System.Drawing.Point(8, 103)
        Me.LblBooleanTranslate.Name = "LblBooleanTranslate"
        Me.LblBooleanTranslate.Size = New System.Drawing.Size(224, 16)
        Me.LblBooleanTranslate.TabIndex = 9
        Me.LblBooleanTranslate.Text = "Εμφάνιση λογικών τιμών ως :"
        Me.LblBooleanTranslate.Visible = False
        '
        'cboBooleanTranslate
        '
        ' Its items are filled at Load (FillComboWithBooleanTranslations).
        Me.cboBooleanTranslate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBooleanTranslate.Location = New System.Drawing.Point(8, 128)
        Me.cboBooleanTranslate.Name = "cboBooleanTranslate"
        Me.cboBooleanTranslate.Size = New System.Drawing.Size(160, 21)
        Me.cboBooleanTranslate.TabIndex = 10
        Me.cboBooleanTranslate.Visible = False
        '
        'btnUpdateGrid
        '
        Me.btnUpdateGrid.BackColor = System.Drawing.SystemColors.Control
        Me.btnUpdateGrid.Location = New System.Drawing.Point(192, 164)
        Me.btnUpdateGrid.Name = "btnUpdateGrid"
        Me.btnUpdateGrid.Size = New System.Drawing.Size(150, 24)
        Me.btnUpdateGrid.TabIndex = 11
        Me.btnUpdateGrid.Text = "Ενημέρωση σκελετού"
        Me.ToolTip1.SetToolTip(Me.btnUpdateGrid, "Ενημερώνει το σκελετό του report με τις ιδιότητες των πεδίων")
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.LightGray
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnFormat, Me.Label14, Me.LblFieldProperties})
        Me.Panel3.Location = New System.Drawing.Point(238, 216)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(354, 152)
        Me.Panel3.TabIndex = 5
        '
        'btnFormat
        '
        Me.btnFormat.BackColor = System.Drawing.SystemColors.Control
        Me.btnFormat.Location = New System.Drawing.Point(8, 8)
        Me.btnFormat.Name = "btnFormat"
        Me.btnFormat.Size = New System.Drawing.Size(200, 24)
        Me.btnFormat.TabIndex = 0
        Me.btnFormat.Text = "Μορφοποίηση πεδίου..."
        Me.ToolTip1.SetToolTip(Me.btnFormat, "Γραμματοσειρές, χρώματα και διαχωριστικό στήλης του επιλεγμένου πεδίου")
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 42)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(200, 16)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Μορφή περιεχομένου :"
        '
        'LblFieldProperties
        '
        Me.LblFieldProperties.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblFieldProperties.ForeColor = System.Drawing.Color.Blue
        Me.LblFieldProperties.Location = New System.Drawing.Point(8, 60)
        Me.LblFieldProperties.Name = "LblFieldProperties"
        Me.LblFieldProperties.Size = New System.Drawing.Size(336, 84)
        Me.LblFieldProperties.TabIndex = 2
        '
        'TabPage3
        '
        Me.TabPage3.Controls.AddRange(New System.Windows.Forms.Control() {Me.CriteriaReport})
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(600, 382)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Κριτήρια"
        '
        'CriteriaReport
        '
        Me.CriteriaReport.Location = New System.Drawing.Point(8, 8)
        Me.CriteriaReport.Name = "CriteriaReport"
        Me.CriteriaReport.Size = New System.Drawing.Size(456, 168)
        Me.CriteriaReport.TabIndex = 0
        Me.CriteriaReport.VisibleBtnCancel = False
        Me.CriteriaReport.VisibleBtnOK = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.AddRange(New System.Windows.Forms.Control() {Me.SortReport})
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(600, 382)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Ταξινόμηση"
        '
        'SortReport
        '
        Me.SortReport.Location = New System.Drawing.Point(8, 8)
        Me.SortReport.Name = "SortReport"
        Me.SortReport.Size = New System.Drawing.Size(288, 256)
        Me.SortReport.TabIndex = 0
        Me.SortReport.VisibleBtnCancel = False
        Me.SortReport.VisibleBtnOK = False
        '
        'TabPage5
        '
        Me.TabPage5.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel4, Me.Panel5, Me.Panel7, Me.Panel8, Me.Panel9, Me.Panel10, Me.Panel11, Me.Label13, Me.Label12, Me.cboZoomSkeleton, Me.PpvSkeletos, Me.Panel6})
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(600, 382)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Ρυθμίσεις report"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.LightGray
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label10, Me.txtReportTitle, Me.btnTitleProperties, Me.LblTitleProperties})
        Me.Panel4.Location = New System.Drawing.Point(4, 4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(300, 48)
        Me.Panel4.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(4, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 16)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Τίτλος :"
        '
        'txtReportTitle
        '
        Me.txtReportTitle.Location = New System.Drawing.Point(52, 3)
        Me.txtReportTitle.Name = "txtReportTitle"
        Me.txtReportTitle.Size = New System.Drawing.Size(150, 20)
        Me.txtReportTitle.TabIndex = 1
        Me.txtReportTitle.Text = ""
        '
        'btnTitleProperties
        '
        Me.btnTitleProperties.BackColor = System.Drawing.SystemColors.Control
        Me.btnTitleProperties.Location = New System.Drawing.Point(208, 2)
        Me.btnTitleProperties.Name = "btnTitleProperties"
        Me.btnTitleProperties.Size = New System.Drawing.Size(86, 22)
        Me.btnTitleProperties.TabIndex = 2
        Me.btnTitleProperties.Text = "Ρυθμίσεις..."
        Me.ToolTip1.SetToolTip(Me.btnTitleProperties, "Γραμματοσειρά, χρώμα και στοίχιση του τίτλου")
        '
        'LblTitleProperties
        '
        Me.LblTitleProperties.AutoEllipsis = True
        Me.LblTitleProperties.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblTitleProperties.ForeColor = System.Drawing.Color.Blue
        Me.LblTitleProperties.Location = New System.Drawing.Point(4, 27)
        Me.LblTitleProperties.Name = "LblTitleProperties"
        Me.LblTitleProperties.Size = New System.Drawing.Size(290, 16)
        Me.LblTitleProperties.TabIndex = 3
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.LightGray
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkAutoAA, Me.btnAutoAAProperties, Me.LblAutoAAProperties})
        Me.Panel5.Location = New System.Drawing.Point(4, 54)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(300, 48)
        Me.Panel5.TabIndex = 1
        '
        'chkAutoAA
        '
        Me.chkAutoAA.Location = New System.Drawing.Point(4, 3)
        Me.chkAutoAA.Name = "chkAutoAA"
        Me.chkAutoAA.Size = New System.Drawing.Size(200, 20)
        Me.chkAutoAA.TabIndex = 0
        Me.chkAutoAA.Text = "Αυτόματη αρίθμηση (Α/Α)"
        '
        'btnAutoAAProperties
        '
        ' The Enabled state of each properties button and its label follows its check box
        ' (chkSettingsTab5_CheckedChanged); every check box starts unchecked.
        Me.btnAutoAAProperties.BackColor = System.Drawing.SystemColors.Control
        Me.btnAutoAAProperties.Enabled = False
        Me.btnAutoAAProperties.Location = New System.Drawing.Point(208, 2)
        Me.btnAutoAAProperties.Name = "btnAutoAAProperties"
        Me.btnAutoAAProperties.Size = New System.Drawing.Size(86, 22)
        Me.btnAutoAAProperties.TabIndex = 1
        Me.btnAutoAAProperties.Text = "Ρυθμίσεις..."
        Me.ToolTip1.SetToolTip(Me.btnAutoAAProperties, "Ρυθμίσεις της στήλης αυτόματης αρίθμησης")
        '
        'LblAutoAAProperties
        '
        Me.LblAutoAAProperties.AutoEllipsis = True
        Me.LblAutoAAProperties.Enabled = False
        Me.LblAutoAAProperties.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblAutoAAProperties.ForeColor = System.Drawing.Color.Blue
        Me.LblAutoAAProperties.Location = New System.Drawing.Point(4, 27)
        Me.LblAutoAAProperties.Name = "LblAutoAAProperties"
        Me.LblAutoAAProperties.Size = New System.Drawing.Size(290, 16)
        Me.LblAutoAAProperties.TabIndex = 2
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.LightGray
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkPrintDate, Me.btnPrintDateProperties, Me.LblPrintDateProperties})
        Me.Panel7.Location = New System.Drawing.Point(4, 104)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(300, 48)
        Me.Panel7.TabIndex = 2
        '
        'chkPrintDate
        '
        Me.chkPrintDate.Location = New System.Drawing.Point(4, 3)
        Me.chkPrintDate.Name = "chkPrintDate"
        Me.chkPrintDate.Size = New System.Drawing.Size(200, 20)
        Me.chkPrintDate.TabIndex = 0
        Me.chkPrintDate.Text = "Ημερομηνία εκτύπωσης"
        '
        'btnPrintDateProperties
        '
        Me.btnPrintDateProperties.BackColor = System.Drawing.SystemColors.Control
        Me.btnPrintDateProperties.Enabled = False
        Me.btnPrintDateProperties.Location = New System.Drawing.Point(208, 2)
        Me.btnPrintDateProperties.Name = "btnPrintDateProperties"
        Me.btnPrintDateProperties.Size = New System.Drawing.Size(86, 22)
        Me.btnPrintDateProperties.TabIndex = 1
        Me.btnPrintDateProperties.Text = "Ρυθμίσεις..."
        Me.ToolTip1.SetToolTip(Me.btnPrintDateProperties, "Ρυθμίσεις της ημερομηνίας στο υποσέλιδο")
        '
        'LblPrintDateProperties
        '
        Me.LblPrintDateProperties.AutoEllipsis = True
        Me.LblPrintDateProperties.Enabled = False
        Me.LblPrintDateProperties.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblPrintDateProperties.ForeColor = System.Drawing.Color.Blue
        Me.LblPrintDateProperties.Location = New System.Drawing.Point(4, 27)
        Me.LblPrintDateProperties.Name = "LblPrintDateProperties"
        Me.LblPrintDateProperties.Size = New System.Drawing.Size(290, 16)
        Me.LblPrintDateProperties.TabIndex = 2
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.LightGray
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkPrintPageNumber, Me.btnPrintPageProperties, Me.LblPrintPageProperties})
        Me.Panel8.Location = New System.Drawing.Point(4, 154)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(300, 48)
        Me.Panel8.TabIndex = 3
        '
        'chkPrintPageNumber
        '
        Me.chkPrintPageNumber.Location = New System.Drawing.Point(4, 3)
        Me.chkPrintPageNumber.Name = "chkPrintPageNumber"
        Me.chkPrintPageNumber.Size = New System.Drawing.Size(200, 20)
        Me.chkPrintPageNumber.TabIndex = 0
        Me.chkPrintPageNumber.Text = "Αρίθμηση σελίδων"
        '
        'btnPrintPageProperties
        '
        Me.btnPrintPageProperties.BackColor = System.Drawing.SystemColors.Control
        Me.btnPrintPageProperties.Enabled = False
        Me.btnPrintPageProperties.Location = New System.Drawing.Point(208, 2)
        Me.btnPrintPageProperties.Name = "btnPrintPageProperties"
        Me.btnPrintPageProperties.Size = New System.Drawing.Size(86, 22)
        Me.btnPrintPageProperties.TabIndex = 1
        Me.btnPrintPageProperties.Text = "Ρυθμίσεις..."
        Me.ToolTip1.SetToolTip(Me.btnPrintPageProperties, "Ρυθμίσεις της αρίθμησης σελίδων στο υποσέλιδο")
        '
        'LblPrintPageProperties
        '
        Me.LblPrintPageProperties.AutoEllipsis = True
        Me.LblPrintPageProperties.Enabled = False
        Me.LblPrintPageProperties.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblPrintPageProperties.ForeColor = System.Drawing.Color.Blue
        Me.LblPrintPageProperties.Location = New System.Drawing.Point(4, 27)
        Me.LblPrintPageProperties.Name = "LblPrintPageProperties"
        Me.LblPrintPageProperties.Size = New System.Drawing.Size(290, 16)
        Me.LblPrintPageProperties.TabIndex = 2
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.LightGray
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.AddRange(New System.Windows.Forms.Control() {Me.chkDrawLines, Me.btnDetailLinesProperties, Me.LblDetailLinesProperties})
        Me.Panel9.Location = New System.Drawing.Point(4, 204)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(300, 48)
        Me.Panel9.TabIndex = 4
        '
        'chkDrawLines
        '
        Me.chkDrawLines.Location = New System.Drawing.Point(4, 3)
        Me.chkDrawLines.Name = "chkDrawLines"
        Me.chkDrawLines.Size = New System.Drawing.Size(200, 20)
        Me.chkDrawLines.TabIndex = 0
        Me.chkDrawLines.Text = "Γραμμές ανάμεσα στις εγγραφές"
        '
        'btnDetailLinesProperties
        '
        Me.btnDetailLinesProperties.BackColor = System.Drawing.SystemColors.Control
        Me.btnDetailLinesProperties.Enabled = False
        Me.btnDetailLinesProperties.Location = New System.Drawing.Point(208, 2)
        Me.btnDetailLinesProperties.Name = "btnDetailLinesProperties"
        Me.btnDetailLinesProperties.Size = New System.Drawing.Size(86, 22)
        Me.btnDetailLinesProperties.TabIndex = 1
        Me.btnDetailLinesProperties.Text = "Ρυθμίσεις..."
        Me.ToolTip1.SetToolTip(Me.btnDetailLinesProperties, "Πάχος, χρώμα και είδος της γραμμής των εγγραφών")
        '
        'LblDetailLinesProperties
        '
        Me.LblDetailLinesProperties.AutoEllipsis = True
        Me.LblDetailLinesProperties.Enabled = False
        Me.LblDetailLinesProperties.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblDetailLinesProperties.ForeColor = System.Drawing.Color.Blue
        Me.LblDetailLinesProperties.Location = New System.Drawing.Point(4, 27)
        Me.LblDetailLinesProperties.Name = "LblDetailLinesProperties"
        Me.LblDetailLinesProperties.Size = New System.Drawing.Size(290, 16)
        Me.LblDetailLinesProperties.TabIndex = 2
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.LightGray
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnOtherPageProperies, Me.LblOtherPageProperties})
        Me.Panel10.Location = New System.Drawing.Point(4, 254)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(300, 48)
        Me.Panel10.TabIndex = 5
        '
        'btnOtherPageProperies
        '
        Me.btnOtherPageProperies.BackColor = System.Drawing.SystemColors.Control
        Me.btnOtherPageProperies.Location = New System.Drawing.Point(4, 2)
        Me.btnOtherPageProperies.Name = "btnOtherPageProperies"
        Me.btnOtherPageProperies.Size = New System.Drawing.Size(200, 22)
        Me.btnOtherPageProperies.TabIndex = 0
        Me.btnOtherPageProperies.Text = "Άλλες ρυθμίσεις σελίδας..."
        '
        'LblOtherPageProperties
        '
        Me.LblOtherPageProperties.AutoEllipsis = True
        Me.LblOtherPageProperties.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LblOtherPageProperties.ForeColor = System.Drawing.Color.Blue
        Me.LblOtherPageProperties.Location = New System.Drawing.Point(4, 27)
        Me.LblOtherPageProperties.Name = "LblOtherPageProperties"
        Me.LblOtherPageProperties.Size = New System.Drawing.Size(290, 16)
        Me.LblOtherPageProperties.TabIndex = 1
        Me.LblOtherPageProperties.Text = "Γραμμές περιθωρίων, επικεφαλίδας/υποσέλιδου, διάστημα"
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.LightGray
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnMargins, Me.Label11, Me.cboOrientation})
        Me.Panel11.Location = New System.Drawing.Point(4, 304)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(300, 64)
        Me.Panel11.TabIndex = 6
        '
        'btnMargins
        '
        Me.btnMargins.BackColor = System.Drawing.SystemColors.Control
        Me.btnMargins.Location = New System.Drawing.Point(4, 4)
        Me.btnMargins.Name = "btnMargins"
        Me.btnMargins.Size = New System.Drawing.Size(200, 24)
        Me.btnMargins.TabIndex = 0
        Me.btnMargins.Text = "Περιθώρια σελίδας..."
        Me.ToolTip1.SetToolTip(Me.btnMargins, "Τα περιθώρια του τρέχοντος προσανατολισμού")
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(4, 38)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(112, 16)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Προσανατολισμός :"
        '
        'cboOrientation
        '
        ' Landscape is index 0 and Portrait index 1, as the PageOrientation setter sets them.
        Me.cboOrientation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOrientation.Items.AddRange(New Object() {"Οριζόντιος (Landscape)", "Κατακόρυφος (Portrait)"})
        Me.cboOrientation.Location = New System.Drawing.Point(116, 35)
        Me.cboOrientation.Name = "cboOrientation"
        Me.cboOrientation.Size = New System.Drawing.Size(178, 21)
        Me.cboOrientation.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(310, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(120, 16)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "Σκελετός report"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(440, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(64, 16)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Zoom (%) :"
        '
        'cboZoomSkeleton
        '
        ' Its items are filled at Load (FillComboZoomValues); a typed value is taken on Validating.
        Me.cboZoomSkeleton.Location = New System.Drawing.Point(506, 4)
        Me.cboZoomSkeleton.Name = "cboZoomSkeleton"
        Me.cboZoomSkeleton.Size = New System.Drawing.Size(82, 21)
        Me.cboZoomSkeleton.TabIndex = 9
        '
        'PpvSkeletos
        '
        Me.PpvSkeletos.AutoZoom = False
        Me.PpvSkeletos.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PpvSkeletos.Location = New System.Drawing.Point(310, 28)
        Me.PpvSkeletos.Name = "PpvSkeletos"
        Me.PpvSkeletos.Size = New System.Drawing.Size(278, 296)
        Me.PpvSkeletos.TabIndex = 10
        Me.PpvSkeletos.Zoom = 0.8R
        '
        'Panel6
        '
        Me.Panel6.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnPrintPreviewReport, Me.btnPrintReport, Me.btnSaveReport})
        Me.Panel6.Location = New System.Drawing.Point(310, 330)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(278, 38)
        Me.Panel6.TabIndex = 11
        '
        'btnPrintPreviewReport
        '
        Me.btnPrintPreviewReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnPrintPreviewReport.Location = New System.Drawing.Point(0, 6)
        Me.btnPrintPreviewReport.Name = "btnPrintPreviewReport"
        Me.btnPrintPreviewReport.Size = New System.Drawing.Size(102, 28)
        Me.btnPrintPreviewReport.TabIndex = 0
        Me.btnPrintPreviewReport.Text = "Προεπισκόπηση"
        Me.ToolTip1.SetToolTip(Me.btnPrintPreviewReport, "Προεπισκόπηση εκτύπωσης του report")
        '
        'btnPrintReport
        '
        Me.btnPrintReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnPrintReport.Location = New System.Drawing.Point(106, 6)
        Me.btnPrintReport.Name = "btnPrintReport"
        Me.btnPrintReport.Size = New System.Drawing.Size(80, 28)
        Me.btnPrintReport.TabIndex = 1
        Me.btnPrintReport.Text = "Εκτύπωση"
        Me.ToolTip1.SetToolTip(Me.btnPrintReport, "Εκτύπωση του report στον προεπιλεγμένο εκτυπωτή")
        '
        'btnSaveReport
        '
        Me.btnSaveReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnSaveReport.Location = New System.Drawing.Point(190, 6)
        Me.btnSaveReport.Name = "btnSaveReport"
        Me.btnSaveReport.Size = New System.Drawing.Size(88, 28)
        Me.btnSaveReport.TabIndex = 2
        Me.btnSaveReport.Text = "Αποθήκευση"
        Me.ToolTip1.SetToolTip(Me.btnSaveReport, "Αποθήκευση του report σε αρχείο .rep")
        '
        'cmdNavigationPrevious
        '
        Me.cmdNavigationPrevious.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdNavigationPrevious.Enabled = False
        Me.cmdNavigationPrevious.Location = New System.Drawing.Point(8, 414)
        Me.cmdNavigationPrevious.Name = "cmdNavigationPrevious"
        Me.cmdNavigationPrevious.Size = New System.Drawing.Size(104, 28)
        Me.cmdNavigationPrevious.TabIndex = 1
        Me.cmdNavigationPrevious.Text = "< Προηγούμενο"
        '
        'cmdNavigationNext
        '
        Me.cmdNavigationNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdNavigationNext.Location = New System.Drawing.Point(120, 414)
        Me.cmdNavigationNext.Name = "cmdNavigationNext"
        Me.cmdNavigationNext.Size = New System.Drawing.Size(104, 28)
        Me.cmdNavigationNext.TabIndex = 2
        Me.cmdNavigationNext.Text = "Επόμενο >"
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(496, 414)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(104, 28)
        Me.cmdClose.TabIndex = 3
        Me.cmdClose.Text = "Κλείσιμο"
        '
        'PrintDoc
        '
        Me.PrintDoc.DocumentName = "Report"
        '
        'RptGenerator
        '
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabRptGenerator, Me.cmdNavigationPrevious, Me.cmdNavigationNext, Me.cmdClose})
        Me.Name = "RptGenerator"
        Me.Size = New System.Drawing.Size(608, 448)
        Me.TabRptGenerator.ResumeLayout(False)
        Me.tabPage1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.PnlFldProperies.ResumeLayout(False)
        CType(Me.UpDownPlatos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
