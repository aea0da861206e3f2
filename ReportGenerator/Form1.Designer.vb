Option Strict Off
Option Explicit On

Partial Public Class Form1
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
	Friend WithEvents btnOpenDBFromCode As System.Windows.Forms.Button
	Friend WithEvents btnReportFromCode As System.Windows.Forms.Button
	Friend WithEvents btnTableFromCode As System.Windows.Forms.Button
	Friend WithEvents btnResetReport As System.Windows.Forms.Button
	Friend WithEvents RptGenerator1 As RptGenerator.RptGenerator
	Private Sub InitializeComponent()
        Me.btnOpenDBFromCode = New System.Windows.Forms.Button
        Me.btnReportFromCode = New System.Windows.Forms.Button
        Me.btnTableFromCode = New System.Windows.Forms.Button
        Me.btnResetReport = New System.Windows.Forms.Button
        Me.RptGenerator1 = New RptGenerator.RptGenerator
        Me.SuspendLayout()
        '
        'btnOpenDBFromCode
        '
        Me.btnOpenDBFromCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpenDBFromCode.Location = New System.Drawing.Point(608, 40)
        Me.btnOpenDBFromCode.Name = "btnOpenDBFromCode"
        Me.btnOpenDBFromCode.Size = New System.Drawing.Size(80, 48)
        Me.btnOpenDBFromCode.TabIndex = 2
        Me.btnOpenDBFromCode.Text = "ΒΔ από κώδικα"
        '
        'btnReportFromCode
        '
        Me.btnReportFromCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReportFromCode.Location = New System.Drawing.Point(608, 112)
        Me.btnReportFromCode.Name = "btnReportFromCode"
        Me.btnReportFromCode.Size = New System.Drawing.Size(80, 56)
        Me.btnReportFromCode.TabIndex = 3
        Me.btnReportFromCode.Text = "Report αρχείο από κώδικα"
        '
        'btnTableFromCode
        '
        Me.btnTableFromCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTableFromCode.Location = New System.Drawing.Point(608, 184)
        Me.btnTableFromCode.Name = "btnTableFromCode"
        Me.btnTableFromCode.Size = New System.Drawing.Size(80, 56)
        Me.btnTableFromCode.TabIndex = 4
        Me.btnTableFromCode.Text = "Πίνακας από κώδικα"
        '
        'btnResetReport
        '
        Me.btnResetReport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnResetReport.Location = New System.Drawing.Point(608, 280)
        Me.btnResetReport.Name = "btnResetReport"
        Me.btnResetReport.Size = New System.Drawing.Size(80, 56)
        Me.btnResetReport.TabIndex = 5
        Me.btnResetReport.Text = "Μηδενισμός Report"
        '
        'RptGenerator1
        '
        Me.RptGenerator1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RptGenerator1.DatabaseFileName = ""
        Me.RptGenerator1.DisplayMessageWhenFieldIsOverMargin = False
        Me.RptGenerator1.ErrorMsg = Nothing
        Me.RptGenerator1.Name = "RptGenerator1"
        Me.RptGenerator1.PageOrientation = clsPrinting.clsPrinting.PageOrientationEnum.Portrait
        Me.RptGenerator1.ReportFileName = ""
        Me.RptGenerator1.Size = New System.Drawing.Size(608, 448)
        Me.RptGenerator1.TabIndex = 6
        Me.RptGenerator1.TableName = ""
        Me.RptGenerator1.ZoomSkeleton = 0.8!
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(696, 461)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.RptGenerator1, Me.btnResetReport, Me.btnTableFromCode, Me.btnReportFromCode, Me.btnOpenDBFromCode})
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rpt Generator 2.2 Test"
        Me.ResumeLayout(False)

    End Sub

End Class
