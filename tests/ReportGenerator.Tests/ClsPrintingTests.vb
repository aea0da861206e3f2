Imports System.Drawing.Printing
Imports System.Globalization
Imports System.Threading
Imports clsPrinting

''' <summary>
''' The report engine as RptGenerator's CreateReport drives it: a DataView, one column per field,
''' and PrintDoc printed through a PreviewPrintController, as the preview window does.
''' </summary>
Public Class ClsPrintingTests

    ''' <summary>A report on a one-column table of NbrOfRows customers.</summary>
    Private Shared Function NewReport(ByVal NbrOfRows As Integer) As clsPrinting.clsPrinting
        ' One text column, and one row per customer number 1 to NbrOfRows.
        Dim tbl As New DataTable
        tbl.Columns.Add("ΕΠΩΝΥΜΙΑ", GetType(String))
        For i As Integer = 1 To NbrOfRows
            tbl.Rows.Add("Πελάτης " & i)
        Next
        Dim rpt As New clsPrinting.clsPrinting
        ' The report reads its rows through a DataView, as CreateReport supplies them.
        rpt.DataSource = tbl.DefaultView
        Dim col As New ColumnPrintItem
        col.ColumnName = "ΕΠΩΝΥΜΙΑ"
        col.HeaderText = "Επωνυμία"
        col.MeasureColumnWidth = ColumnPrintItem.MeasureColumnWidthEnum.NumberOfSigns
        ' 20 characters fits the page; the over-margin test adds a column of 200 characters beside
        ' it.
        col.NbrOfCharacters = 20
        rpt.Columns.Add(col)
        Return rpt
    End Function

    ''' <summary>Prints the report to preview pages and returns how many there are.</summary>
    Private Shared Function PreviewPages(ByVal rpt As clsPrinting.clsPrinting) As Integer
        ' PreviewPrintController renders the pages in memory instead of sending them to a printer.
        ' GetPreviewPageInfo has one entry per page printed.
        Dim ctl As New PreviewPrintController
        rpt.PrintDoc.PrintController = ctl
        rpt.PrintDoc.Print()
        Return ctl.GetPreviewPageInfo().Length
    End Function

    <Fact>
    Public Sub RowsThatOverflowAPageGoOnTheNextAndANewPrintStartsAgain()
        Dim rpt As clsPrinting.clsPrinting = NewReport(1)
        ' A single row gives one page; RowsPerPage is read only after this print has laid the page
        ' out.
        Assert.Equal(1, PreviewPages(rpt))
        Dim PerPage As Integer = rpt.RowsPerPage

        ' Two full pages plus one row: for example, with 40 rows a page, 81 rows print as 40, 40
        ' and 1, which makes 3 pages.
        rpt = NewReport(2 * PerPage + 1)
        Assert.Equal(3, PreviewPages(rpt))
        ' The same report printed a second time again gives 3 pages, so each print starts over
        ' from the first row.
        Assert.Equal(3, PreviewPages(rpt))
    End Sub

    <Fact>
    Public Sub CellTextsFollowTheDetailFormat()
        Dim OldCulture As CultureInfo = Thread.CurrentThread.CurrentCulture
        ' el-GR writes "." between thousands, "," before decimals and the day first in dates. The
        ' expected texts depend on that, and Finally restores the thread's culture.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("el-GR")
        Try
            Dim fmt As New FormatPrint
            ' The numeric format CreateReport makes of the signs 999.999,99.
            fmt.ContentFormat = "###,###.##"
            ' Each "#" prints a digit only where there is one, so 1234.5 gives "1.234,5" with no
            ' trailing zero.
            Assert.Equal("1.234,5", fmt.GetText(1234.5))
            fmt.ContentFormat = ""
            fmt.ContentFormatType = FormatPrint.ContentFormatTypeEnum.ShortDate
            ' The format string is cleared so that ShortDate applies: 5 March 2024 gives
            ' 05/03/2024, day first.
            Assert.Equal("05/03/2024", fmt.GetText(New Date(2024, 3, 5)))

            ' Each row holds a BooleanTranslateEnum value, then the expected text for True, then
            ' the one for False.
            Dim Expected(,) As Object = { _
                {FormatPrint.BooleanTranslateEnum.NaiOxi, "Ναι", "Όχι"}, _
                {FormatPrint.BooleanTranslateEnum.YesNo, "Yes", "No"}, _
                {FormatPrint.BooleanTranslateEnum.TrueFalse, "True", "False"}, _
                {FormatPrint.BooleanTranslateEnum.AlithesPsiefdes, "Αληθές", "Ψευδές"}, _
                {FormatPrint.BooleanTranslateEnum.IsxyeiDenIsxyei, "Ισχύει", "Δεν ισχύει"}, _
                {FormatPrint.BooleanTranslateEnum.CheckYesNo, ChrW(&H2713), ""}}
            For i As Integer = 0 To Expected.GetUpperBound(0)
                fmt.BooleanTranslateFormat = Expected(i, 0)
                Assert.Equal(Expected(i, 1), fmt.GetText(True))
                Assert.Equal(Expected(i, 2), fmt.GetText(False))
            Next
        Finally
            Thread.CurrentThread.CurrentCulture = OldCulture
        End Try
    End Sub

    <Fact>
    Public Sub AColumnPastTheRightMarginIsFlaggedWithItsMessage()
        ' The second column asks for 200 characters, far wider than the page. Flagging is switched
        ' on for it.
        Dim rpt As clsPrinting.clsPrinting = NewReport(1)
        Dim Wide As New ColumnPrintItem
        Wide.ColumnName = "ΕΠΩΝΥΜΙΑ"
        Wide.HeaderText = "Πολύ πλατύ"
        Wide.NbrOfCharacters = 200
        rpt.Columns.Add(Wide)
        rpt.DisplayMessageWhenFieldIsOverMargin = True

        ' One message box for the one column over the margin. PreviewPages prints through the
        ' controller and opens no preview window, so that message is the only form dismissed.
        Assert.Equal(1, ModalDialogs.DismissAll(Sub() PreviewPages(rpt)))
        ' Only the wide column is flagged; the 20-character column still fits.
        Assert.False(rpt.Columns(0).IsOverRightMargin)
        Assert.True(rpt.Columns(1).IsOverRightMargin)
    End Sub

End Class
