Option Strict Off
Option Explicit On

Imports System.Collections.Generic
Imports System.Drawing.Printing

<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("ReportGenerator.Tests")>

''' <summary>
''' Το report: οι στήλες του πάνω σε ένα DataView, ο τίτλος, η Α/Α, η ημερομηνία και ο αριθμός
''' σελίδας, οι γραμμές και τα περιθώρια. PrintDoc σχεδιάζει τις σελίδες του. All positions are in
''' hundredths of an inch.
''' </summary>
Public Class clsPrinting

#Region "Enumerations"
    Public Enum AlignmentEnum
        Left = 0
        Center = 1
        Right = 2
    End Enum

    Public Enum PageOrientationEnum
        Portrait = 0
        Landscape = 1
    End Enum
#End Region

#Region "Structures"
    Public Structure PageMarginsStruct
        Public Portrait As Margins
        Public Landscape As Margins
    End Structure

    Public Structure TitleStruct
        Public Title As String
        Public TitleFormat As FormatPrint
    End Structure

    ''' <summary>
    ''' The auto-numbering column (Α/Α): printed first, counting the rows from StartFrom.
    ''' </summary>
    Public Structure AutoAAStruct
        Public Enabled As Boolean
        Public StartFrom As Integer
        Public Details As ColumnPrintItem
    End Structure

    ''' <summary>
    ''' DateLabel is printed before DateString; an empty DateString prints today's date in
    ''' DateFormat.
    ''' </summary>
    Public Structure PrintDateStruct
        Public Enabled As Boolean
        Public DateLabel As String
        Public DateString As String
        Public DateFormat As FormatPrint
    End Structure

    ''' <summary>
    ''' PageNumber is the number of the first page.
    ''' </summary>
    Public Structure PrintPageNumberStruct
        Public Enabled As Boolean
        Public PageLabel As String
        Public PageNumber As Integer
        Public PageNumberFormat As FormatPrint
        Public DisplayTotalPages As Boolean
    End Structure

    ''' <summary>
    ''' Each pen with the height its line takes on the page.
    ''' </summary>
    Public Structure PensPrintingStruct
        Public PenForHeadFootLine As Pen
        Public PenForHeadFootLineHeight As Single
        Public PenForDetailLine As Pen
        Public PenForDetailLineHeight As Single
    End Structure
#End Region

#Region "Properties"
    Public Property DataSource As DataView
    Public ReadOnly Property Columns As New List(Of ColumnPrintItem)
    Public Property Title As TitleStruct
    Public Property AutoAA As AutoAAStruct
    Public Property PrintDate As PrintDateStruct
    Public Property PrintPageNumber As PrintPageNumberStruct
    Public Property PageOrientation As PageOrientationEnum = PageOrientationEnum.Portrait
    Public Property PageMarginsCurrent As PageMarginsStruct
    Public Property PageMarginsDefault As PageMarginsStruct
    Public Property HeaderFormat As New FormatPrint(New Font("Arial", 9, FontStyle.Bold), Color.Black, AlignmentEnum.Left)
    Public Property DetailFormat As New FormatPrint
    Public Property PensPrinting As PensPrintingStruct
    Public Property PrintDetailLines As Boolean = False
    Public Property PrintFooterLine As Boolean = True
    Public Property PrintLineOnFieldsOnly As Boolean = False
    Public Property PrintVerticalLineOnLeftMargin As Boolean = False
    Public Property PrintVerticalLineOnRightMargin As Boolean = False
    Public Property VerticalLineOnLeftMargin As ColumnPrintItem.VerticalLineStruct
    Public Property VerticalLineOnRightMargin As ColumnPrintItem.VerticalLineStruct
    ''' <summary>
    ''' The margin lines run down to the footer even where the rows of the last page end.
    ''' </summary>
    Public Property PrintRemainingVerticalLinesOnMargins As Boolean = False
    ''' <summary>The space between two columns, in points.</summary>
    Public Property SpaceWidth As Integer = 10
    Public Property DisplayMessageWhenFieldIsOverMargin As Boolean = False

    Private WithEvents _PrintDoc As New PrintDocument
    Public ReadOnly Property PrintDoc() As PrintDocument
        Get
            Return _PrintDoc
        End Get
    End Property
#End Region

#Region "Construction"
    Public Sub New()
        Dim oTitle As TitleStruct
        oTitle.Title = ""
        oTitle.TitleFormat = New FormatPrint(New Font("Arial", 14, FontStyle.Bold), Color.Black, AlignmentEnum.Center)
        Title = oTitle

        ' The auto-numbering, the print date and the page number start off, as the control's boxes
        ' for them start unchecked.
        Dim oAutoAA As AutoAAStruct
        oAutoAA.Enabled = False
        oAutoAA.StartFrom = 1
        oAutoAA.Details = New ColumnPrintItem
        With oAutoAA.Details
            .ColumnName = "Α/Α"
            .HeaderText = "Α/Α"
            .DetailFormat.Alignment = AlignmentEnum.Right
            .HeaderFormat.Alignment = AlignmentEnum.Right
            .MeasureColumnWidth = ColumnPrintItem.MeasureColumnWidthEnum.ByNumberOfCharacters
            .NbrOfCharacters = 4
        End With
        AutoAA = oAutoAA

        Dim oDate As PrintDateStruct
        oDate.Enabled = False
        oDate.DateLabel = "Ημερομηνία εκτύπωσης: "
        oDate.DateFormat = New FormatPrint(New Font("Arial", 8), Color.Black, AlignmentEnum.Left)
        oDate.DateFormat.ContentFormatType = FormatPrint.ContentFormatTypeEnum.ShortDate
        oDate.DateFormat.ContentFormat = FormatPrint.ShortDateFormat
        oDate.DateString = ""
        PrintDate = oDate

        Dim oPage As PrintPageNumberStruct
        oPage.Enabled = False
        oPage.PageLabel = "Σελίδα "
        oPage.PageNumber = 1
        oPage.PageNumberFormat = New FormatPrint(New Font("Arial", 8), Color.Black, AlignmentEnum.Right)
        oPage.DisplayTotalPages = False
        PrintPageNumber = oPage

        Dim oPens As PensPrintingStruct
        oPens.PenForHeadFootLine = New Pen(Color.Black, 2)
        oPens.PenForHeadFootLineHeight = 3
        oPens.PenForDetailLine = New Pen(Color.Black, 1)
        oPens.PenForDetailLineHeight = 2
        PensPrinting = oPens

        Dim oLine As ColumnPrintItem.VerticalLineStruct
        oLine.Color = Color.Black
        oLine.Width = 1
        VerticalLineOnLeftMargin = oLine
        VerticalLineOnRightMargin = oLine

        ' Half an inch on every side, for both orientations.
        Dim oMargins As PageMarginsStruct
        oMargins.Portrait = New Margins(50, 50, 50, 50)
        oMargins.Landscape = New Margins(50, 50, 50, 50)
        PageMarginsDefault = oMargins
        oMargins.Portrait = New Margins(50, 50, 50, 50)
        oMargins.Landscape = New Margins(50, 50, 50, 50)
        PageMarginsCurrent = oMargins
    End Sub
#End Region

#Region "Methods"
    Public Sub PrintPreview()
        Dim dlgPreview As New PrintPreviewDialog
        dlgPreview.Text = "Προεπισκόπηση εκτύπωσης"
        dlgPreview.Document = _PrintDoc
        dlgPreview.WindowState = FormWindowState.Maximized
        dlgPreview.ShowDialog()
        dlgPreview.Dispose()
    End Sub

    ''' <summary>
    ''' Sends the report to the default printer.
    ''' </summary>
    Public Sub Print()
        _PrintDoc.Print()
    End Sub
#End Region

#Region "Printing"
    ' The row and the page the next PrintPage starts from.
    Private _CurrentRow As Integer
    Private _PageIndex As Integer
    ''' <summary>The rows that fit on a page, as the last PrintPage found them.</summary>
    Friend RowsPerPage As Integer

    ''' <summary>
    ''' Every print (preview, skeleton or printer) starts again from the first row and page, in the
    ''' current orientation and its margins. Mono lays out a landscape page wrongly (its preview
    ''' image and MarginBounds keep the portrait paper, and CUPS turns the printed pages after the
    ''' first), so a landscape page is previewed and printed on the paper turned on its side.
    ''' </summary>
    Private Sub _PrintDoc_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles _PrintDoc.BeginPrint
        _CurrentRow = 0
        _PageIndex = 0
        With _PrintDoc.DefaultPageSettings
            Dim Across As Integer = Math.Min(.PaperSize.Width, .PaperSize.Height)
            Dim Down As Integer = Math.Max(.PaperSize.Width, .PaperSize.Height)
            .Landscape = False
            If PageOrientation = PageOrientationEnum.Landscape Then
                .PaperSize = New PaperSize(.PaperSize.PaperName, Down, Across)
                .Margins = PageMarginsCurrent.Landscape
            Else
                .PaperSize = New PaperSize(.PaperSize.PaperName, Across, Down)
                .Margins = PageMarginsCurrent.Portrait
            End If
        End With
    End Sub

    Private Sub _PrintDoc_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles _PrintDoc.PrintPage
        Dim g As Graphics = e.Graphics
        Dim NbrOfRows As Integer = If(DataSource Is Nothing, 0, DataSource.Count)
        Dim i, r As Integer

        ' The page is drawn in 1/96 of an inch, k of them to a hundredth of an inch. Mono draws an
        ' n-point font n x 96 / 72 units big whatever the unit, as on a 96 dpi screen, so in these
        ' units text has its point size, on the preview (drawn in hundredths) as on the printer
        ' (drawn in points); font heights are taken at 96 dpi to match. Every page of a print gets
        ' the same Graphics, so the scale is set anew on each.
        Dim k As Single = 0.96
        g.ResetTransform()
        If _PrintDoc.PrintController.IsPreview Then
            g.ScaleTransform(1 / k, 1 / k)
        Else
            g.PageUnit = GraphicsUnit.Point
            g.ScaleTransform(0.75, 0.75)
        End If
        Dim mb As New RectangleF(e.MarginBounds.Left * k, e.MarginBounds.Top * k, e.MarginBounds.Width * k, e.MarginBounds.Height * k)
        ' SpaceWidth is in points.
        Dim Space As Single = SpaceWidth / 0.72 * k
        Dim HeadFootLineHeight As Single = PensPrinting.PenForHeadFootLineHeight * k
        Dim DetailLineHeight As Single = PensPrinting.PenForDetailLineHeight * k

        ' Columns, their left edges and widths; the Α/Α column comes first. A column that does
        ' not fit before the right margin is flagged and left out. The widths are measured at ten
        ' times the scale: Mono's preview fits text to its pixels, and so measures it narrower than
        ' the printer does, unless the pixels are small.
        Dim AllColumns As New List(Of ColumnPrintItem)
        Dim PrintColumns As New List(Of ColumnPrintItem)
        Dim ColumnLeft As New List(Of Single)
        Dim ColumnWidth As New List(Of Single)
        Dim OverMargin As String = ""
        Dim x As Single = mb.Left
        Dim w As Single
        If AutoAA.Enabled Then AllColumns.Add(AutoAA.Details)
        AllColumns.AddRange(Columns)
        Dim Unscaled As Drawing2D.GraphicsState = g.Save()
        g.ScaleTransform(10, 10)
        For Each col As ColumnPrintItem In AllColumns
            If col.MeasureColumnWidth = ColumnPrintItem.MeasureColumnWidthEnum.SampleText Then
                w = g.MeasureString(col.SampleText, col.DetailFormat.Font).Width
            Else
                w = g.MeasureString(New String("X"c, col.NbrOfCharacters), col.DetailFormat.Font).Width
            End If
            col.Width = w / k
            col.IsOverRightMargin = x + w > mb.Right
            If col.IsOverRightMargin Then
                OverMargin &= vbCrLf & col.HeaderText
            Else
                PrintColumns.Add(col)
                ColumnLeft.Add(x)
                ColumnWidth.Add(w)
            End If
            x += w + Space
        Next
        g.Restore(Unscaled)
        If _PageIndex = 0 And DisplayMessageWhenFieldIsOverMargin And OverMargin.Length > 0 Then
            MsgBox("Τα παρακάτω πεδία ξεπερνούν το δεξί περιθώριο της σελίδας και δεν θα εκτυπωθούν:" & OverMargin, _
                   MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Εκτύπωση report")
        End If

        ' Heights of the parts of the page.
        Dim TitleHeight As Single = 0
        If Not String.IsNullOrEmpty(Title.Title) Then TitleHeight = Title.TitleFormat.Font.GetHeight(96)
        Dim HeaderHeight As Single = 0
        Dim RowHeight As Single = 0
        For Each col As ColumnPrintItem In PrintColumns
            HeaderHeight = Math.Max(HeaderHeight, col.HeaderFormat.Font.GetHeight(96))
            RowHeight = Math.Max(RowHeight, col.DetailFormat.Font.GetHeight(96))
        Next
        If PrintDetailLines Then RowHeight += DetailLineHeight
        Dim FooterHeight As Single = 0
        If PrintDate.Enabled Then FooterHeight = PrintDate.DateFormat.Font.GetHeight(96)
        If PrintPageNumber.Enabled Then FooterHeight = Math.Max(FooterHeight, PrintPageNumber.PageNumberFormat.Font.GetHeight(96))
        Dim FooterTop As Single = mb.Bottom - FooterHeight
        Dim DetailBottom As Single = FooterTop
        If PrintFooterLine Then DetailBottom -= HeadFootLineHeight

        ' Where a line across the page starts and ends.
        Dim LineLeft As Single = mb.Left
        Dim LineRight As Single = mb.Right
        If PrintLineOnFieldsOnly And PrintColumns.Count > 0 Then
            LineRight = ColumnLeft(PrintColumns.Count - 1) + ColumnWidth(PrintColumns.Count - 1)
        End If

        ' Title and headers.
        Dim y As Single = mb.Top
        If TitleHeight > 0 Then
            DrawText(g, Title.Title, Title.TitleFormat, New RectangleF(mb.Left, y, mb.Width, TitleHeight))
            y += TitleHeight
        End If
        Dim HeaderTop As Single = y
        For i = 0 To PrintColumns.Count - 1
            DrawText(g, PrintColumns(i).HeaderText, PrintColumns(i).HeaderFormat, New RectangleF(ColumnLeft(i), y, ColumnWidth(i), HeaderHeight))
        Next
        y += HeaderHeight
        g.DrawLine(PensPrinting.PenForHeadFootLine, mb.Left, y + HeadFootLineHeight / 2, mb.Right, y + HeadFootLineHeight / 2)
        y += HeadFootLineHeight

        ' The rows of this page.
        RowsPerPage = Math.Max(1, CInt(Math.Floor((DetailBottom - y) / Math.Max(RowHeight, 1))))
        Dim TotalPages As Integer = Math.Max(1, CInt(Math.Ceiling(NbrOfRows / RowsPerPage)))
        Dim LastRow As Integer = Math.Min(_CurrentRow + RowsPerPage, NbrOfRows) - 1
        Dim Value As Object
        For r = _CurrentRow To LastRow
            For i = 0 To PrintColumns.Count - 1
                Dim col As ColumnPrintItem = PrintColumns(i)
                If col Is AutoAA.Details Then
                    Value = AutoAA.StartFrom + r
                Else
                    Value = DataSource(r)(col.ColumnName)
                End If
                DrawText(g, col.DetailFormat.GetText(Value), col.DetailFormat, New RectangleF(ColumnLeft(i), y, ColumnWidth(i), RowHeight))
                DrawDelimiterCharacter(g, col, New RectangleF(ColumnLeft(i) + ColumnWidth(i), y, Space, RowHeight))
            Next
            If PrintDetailLines Then
                g.DrawLine(PensPrinting.PenForDetailLine, LineLeft, y + RowHeight - DetailLineHeight / 2, _
                           LineRight, y + RowHeight - DetailLineHeight / 2)
            End If
            y += RowHeight
        Next

        ' Vertical lines: the delimiters between the columns and the lines on the margins.
        For i = 0 To PrintColumns.Count - 1
            If PrintColumns(i).UseDelimiter = ColumnPrintItem.DelimeterTypeEnum.VerticalLine Then
                DrawVerticalLine(g, PrintColumns(i).DelimiterVerticalLine, ColumnLeft(i) + ColumnWidth(i) + Space / 2, HeaderTop, y)
            End If
        Next
        Dim MarginLinesBottom As Single = IIf(PrintRemainingVerticalLinesOnMargins, DetailBottom, y)
        If PrintVerticalLineOnLeftMargin Then DrawVerticalLine(g, VerticalLineOnLeftMargin, mb.Left, HeaderTop, MarginLinesBottom)
        If PrintVerticalLineOnRightMargin Then DrawVerticalLine(g, VerticalLineOnRightMargin, mb.Right, HeaderTop, MarginLinesBottom)

        ' Footer: its line, the print date and the page number.
        If PrintFooterLine Then
            g.DrawLine(PensPrinting.PenForHeadFootLine, mb.Left, DetailBottom + HeadFootLineHeight / 2, mb.Right, DetailBottom + HeadFootLineHeight / 2)
        End If
        If PrintDate.Enabled Then
            Dim DateText As String = PrintDate.DateString
            If String.IsNullOrEmpty(DateText) Then DateText = PrintDate.DateFormat.GetText(Today)
            DrawText(g, PrintDate.DateLabel & DateText, PrintDate.DateFormat, New RectangleF(mb.Left, FooterTop, mb.Width, FooterHeight))
        End If
        If PrintPageNumber.Enabled Then
            With PrintPageNumber
                Dim PageText As String = .PageLabel & .PageNumberFormat.GetText(.PageNumber + _PageIndex)
                If .DisplayTotalPages Then PageText &= " από " & .PageNumberFormat.GetText(.PageNumber - 1 + TotalPages)
                DrawText(g, PageText, .PageNumberFormat, New RectangleF(mb.Left, FooterTop, mb.Width, FooterHeight))
            End With
        End If

        _CurrentRow = LastRow + 1
        _PageIndex += 1
        e.HasMorePages = _CurrentRow < NbrOfRows
    End Sub

    ''' <summary>
    ''' Draws Text on one line inside Rect, aligned as TheFormat says and cut at the column's end
    ''' unless Flags hold NoClip.
    ''' </summary>
    Private Sub DrawText(ByVal g As Graphics, ByVal Text As String, ByVal TheFormat As FormatPrint, ByVal Rect As RectangleF, _
                         Optional ByVal Flags As StringFormatFlags = StringFormatFlags.NoWrap)
        Using sf As New StringFormat(Flags), br As New SolidBrush(TheFormat.ForeColor)
            Select Case TheFormat.Alignment
                Case AlignmentEnum.Center
                    sf.Alignment = StringAlignment.Center
                Case AlignmentEnum.Right
                    sf.Alignment = StringAlignment.Far
                Case Else
                    sf.Alignment = StringAlignment.Near
            End Select
            sf.Trimming = StringTrimming.Character
            g.DrawString(Text, TheFormat.Font, br, Rect, sf)
        End Using
    End Sub

    ''' <summary>
    ''' The dot or character delimiter of a cell, in the space after the column: the dot next to
    ''' the text, the character in the middle, in the detail font.
    ''' </summary>
    Private Sub DrawDelimiterCharacter(ByVal g As Graphics, ByVal col As ColumnPrintItem, ByVal Rect As RectangleF)
        Dim DelimFormat As New FormatPrint(col.DetailFormat)
        Select Case col.UseDelimiter
            Case ColumnPrintItem.DelimeterTypeEnum.Dot
                DelimFormat.Alignment = AlignmentEnum.Left
                DrawText(g, ".", DelimFormat, Rect, StringFormatFlags.NoWrap Or StringFormatFlags.NoClip)
            Case ColumnPrintItem.DelimeterTypeEnum.Character
                DelimFormat.Alignment = AlignmentEnum.Center
                DelimFormat.ForeColor = col.DelimiterCharacter.Color
                DrawText(g, col.DelimiterCharacter.Character, DelimFormat, Rect, StringFormatFlags.NoWrap Or StringFormatFlags.NoClip)
        End Select
    End Sub

    Private Sub DrawVerticalLine(ByVal g As Graphics, ByVal VLine As ColumnPrintItem.VerticalLineStruct, ByVal x As Single, ByVal yFrom As Single, ByVal yTo As Single)
        Using p As New Pen(VLine.Color, VLine.Width)
            g.DrawLine(p, x, yFrom, x, yTo)
        End Using
    End Sub
#End Region

End Class
