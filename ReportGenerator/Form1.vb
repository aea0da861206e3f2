' Drives an embedded RptGenerator control from code rather than through its own interface. Each
' button sets properties on that one control: a database file with the ID field hidden, a report
' file with margins and landscape orientation, a table name with ID shown again, or an empty
' database file name. The control's error event shows its ErrorMsg in a message box, and its close
' event closes the form.
Option Strict Off
Option Explicit On
Imports rptgenerator.RptGenerator

Public Class Form1

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
	End Sub

    ''' <summary>
    ''' Entry point that runs this form as the application's main window.
    ''' </summary>
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New Form1)
    End Sub

    Private Sub RptGenerator1_OnErrorRptGenerator() Handles RptGenerator1.OnErrorRptGenerator
        MsgBox(RptGenerator1.ErrorMsg)
    End Sub

    Private Sub RptGenerator1_OnCloseRptGenerator() Handles RptGenerator1.OnCloseRptGenerator
        Me.Close()
    End Sub

    Private Sub btnOpenDBFromCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenDBFromCode.Click
        RptGenerator1.SetFieldVisible("ID", False)
        RptGenerator1.DatabaseFileName = "ETAIREIA_XYZ.mdb"
    End Sub

    Private Sub btnReportFromCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReportFromCode.Click
        Dim oMargins As clsPrinting.clsPrinting.PageMarginsStruct
        '
        RptGenerator1.ReportFileName = "πελάτες1.rep"
        '
        oMargins.Portrait = New System.Drawing.Printing.Margins(30, 290, 50, 350)
        oMargins.Landscape = New System.Drawing.Printing.Margins(30, 390, 50, 300)
        RptGenerator1.CurrentMargins = oMargins
        RptGenerator1.PageOrientation = clsPrinting.clsPrinting.PageOrientationEnum.Landscape
    End Sub

    Private Sub btnTableFromCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTableFromCode.Click
        RptGenerator1.SetFieldVisible("ID", True)
        RptGenerator1.TableName = "ΠΕΛΑΤΕΣ"
    End Sub

    Private Sub btnResetReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetReport.Click
        RptGenerator1.DatabaseFileName = ""
    End Sub

End Class
