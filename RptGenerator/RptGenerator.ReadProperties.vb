' Parses pipe-separated settings lines from a report definition into the report's field, title,
' auto-numbering, line pens, print date, page number, margin line, criteria, sorting and margin
' structures. Each parser takes the whole line and a zero-based start position, reads the
' remainder, and gives each token its meaning purely from its index, so token order in the stored
' line is the contract. With Option Strict Off, text tokens held in untyped locals are converted
' implicitly into numbers, booleans, enums and colours as they are assigned. Font settings arrive
' as three consecutive tokens (name, size, style): the first two wait in locals and the font is
' built only when the style token is read.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Drawing2D.DashStyle
Imports System.Drawing.Printing
Imports clsPrinting
Imports clsPrinting.clsPrinting

Partial Public Class RptGenerator

#Region "Various"
    ''' <summary>
    ''' Splits the text from pos onward on "|" and walks the tokens by index into RptField. Tokens
    ''' 0–5 describe the data field, 6–11 the column header, 12–19 the detail cells, and 20–26 the
    ''' column width and delimiter settings. Indexes above 26 are ignored. A short line simply
    ''' leaves the later members unassigned.
    ''' </summary>
    Private Function GetRptFieldProperties(ByVal RptLine As String, _
                                           ByVal pos As Integer, _
                                           ByRef RptField As RptFieldRec) _
                                           As Boolean
        Dim FontName As String
        Dim FontSize As Integer
        Dim FontStyle As System.Drawing.FontStyle

        Dim ctr As Integer
        Dim NoParams As Integer

        Dim sA() As String

        Dim objT

        Dim strTemp As String

        'Aποθήκευση των πεδίων στην struct

        strTemp = RptLine.Substring(pos)

        ' The Substring call above sits outside this Try, so a pos past the end of RptLine raises
        ' an exception to the caller instead of returning False.
        Try
            'Πρώτο στοιχείο είναι το Name attribute του πεδίου και τα μετράμε
            sA = strTemp.Split("|")
            ' Splitting text that has no "|" gives one token, and an empty remainder gives one
            ' empty token. So the loop always runs at least once and assigns at least the field
            ' name.
            NoParams = sA.Length

            ' The header and detail formats are created before the loop so every later case can
            ' set Font, ForeColor or Alignment on an existing object. This happens even when the
            ' line holds only the name token.
            RptField.FormatDetails = New ColumnPrintItem
            RptField.FormatDetails.HeaderFormat = New FormatPrint
            RptField.FormatDetails.DetailFormat = New FormatPrint

            For ctr = 0 To NoParams - 1
                objT = sA(ctr)
                Select Case ctr
                    Case 0 'Όνομα πεδίου
                        ' The same token becomes both the record's field name and the printed
                        ' column's name.
                        RptField.Fldname = objT
                        RptField.FormatDetails.ColumnName = objT
                    Case 1 'Τύπος πεδίου
                        ' Tokens 1–5 are converted implicitly to the types of the RptFieldRec
                        ' members. A token that cannot convert raises an exception, which the
                        ' Catch turns into False, leaving earlier members already filled.
                        RptField.FldType = objT
                    Case 2 'Ακρίβεια
                        RptField.Platos = objT
                    Case 3 'Θα έχει χιλιάδες
                        RptField.HasThousandsDelim = objT
                    Case 4 'Aριθμός ψηφίων στις χιλιάδες
                        RptField.NbrThousandsDelim = objT
                    Case 5 'Δεκαδικά ψηφία
                        RptField.Decimals = objT

                    Case 6 'Επικεφαλίδα
                        'Edited 21 Nov 2006
                        RptField.FormatDetails.HeaderText = objT

                    Case 7 'Όνομα τύπου γραμμ.
                        ' Only stored here. The header font is built at token 9, so a line that
                        ' ends after token 7 or 8 assigns no header font.
                        FontName = objT
                    Case 8 'Μέγεθος Γραμματ.
                        FontSize = objT
                    Case 9 'Ύφος γραμμ.
                        'Edited 22 Nov 2006
                        FontStyle = SetFontStyleFromGreekDescription(objT)
                        ' The font needs name, size and style together, which is why it is built
                        ' at the style token. A size token of 0 or one that cannot convert makes
                        ' the conversion or the Font constructor throw, and the function returns
                        ' False.
                        RptField.FormatDetails.HeaderFormat.Font = New Font(FontName, FontSize, FontStyle)
                    Case 10 'Χρώμα κειμένου
                        ' Color.FromName does not fail on an unknown name. It returns a colour
                        ' whose ARGB value is 0, so a misspelt colour name silently prints in that
                        ' colour.
                        RptField.FormatDetails.HeaderFormat.ForeColor = Drawing.Color.FromName(objT)
                    Case 11 'Παράγραφος
                        RptField.FormatDetails.HeaderFormat.Alignment = _
                                             GetAlignmentFromComboIndex(objT)

                    Case 12 'Όνομα τύπου γραμμ. λεζάντας
                        ' Reuses the header's FontName and FontSize locals. Tokens 12–14 overwrite
                        ' them, so the detail font never inherits the header values unless it
                        ' repeats them.
                        FontName = objT
                    Case 13 'Μέγεθος Γραμματ.
                        FontSize = objT
                    Case 14 'Ύφος γραμμ.
                        'Edited 22 Nov 2006
                        FontStyle = SetFontStyleFromGreekDescription(objT)
                        ' Built from tokens 12–14 in the same way as the header font at token 9.
                        RptField.FormatDetails.DetailFormat.Font = New Font(FontName, FontSize, FontStyle)
                    Case 15 'Χρώμα κειμένου λεζάντας 
                        RptField.FormatDetails.DetailFormat.ForeColor = Drawing.Color.FromName(objT)
                    Case 16 'Παράγραφος στο προϊόν
                        RptField.FormatDetails.DetailFormat.Alignment = _
                                GetAlignmentFromComboIndex(objT)

                        'Added 16 Nov 2010
                    Case 17
                        RptField.FormatDetails.DetailFormat.ContentFormatType = objT
                    Case 18
                        ' Split never yields Nothing elements, so this stores the token text
                        ' itself, which may be an empty string.
                        RptField.FormatDetails.DetailFormat.ContentFormat = IIf(objT Is Nothing, "", objT)

                        'Added 4 Nov 2010
                    Case 19
                        RptField.FormatDetails.DetailFormat.BooleanTranslateFormat = objT

                        'Added 31 Dec 2008
                    Case 20
                        ' Tokens 20–26 cover column width and the delimiter drawn between columns:
                        ' a flag, then the vertical line's width and colour, then the delimiter
                        ' character and its colour.
                        RptField.FormatDetails.MeasureColumnWidth = objT
                    Case 21
                        RptField.FormatDetails.Width = objT
                    Case 22
                        RptField.FormatDetails.UseDelimiter = objT
                    Case 23
                        RptField.FormatDetails.DelimiterVerticalLine.Width = objT
                    Case 24
                        RptField.FormatDetails.DelimiterVerticalLine.Color = Drawing.Color.FromName(objT)
                    Case 25
                        ' "|" is the token separator, so a delimiter character of "|" cannot be
                        ' stored literally. It is written as "~" and mapped back here. For
                        ' example, a token "~" gives Character "|" and a token ";" stays ";".
                        RptField.FormatDetails.DelimiterCharacter.Character = IIf(objT = "~", "|", objT)
                    Case 26
                        RptField.FormatDetails.DelimiterCharacter.Color = Drawing.Color.FromName(objT)
                End Select
            Next
            Return True
        Catch
            ' RptField keeps every member assigned before the failing token, so a False result can
            ' still leave a partly filled record.
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Reads six tokens into RptTitle in this order: title text, font name, size, style, colour
    ''' name and alignment index. TitleFormat is always replaced with a new FormatPrint, so
    ''' formatting from any earlier call is discarded.
    ''' </summary>
    Private Function GetRptTitle(ByVal RptLine As String, _
                                 ByVal pos As Integer, _
                                 ByRef RptTitle As clsPrinting.clsPrinting.TitleStruct) _
                                 As Boolean
        Dim FontName As String
        Dim FontSize As Integer
        Dim FontStyle As System.Drawing.FontStyle

        Dim ctr As Integer
        Dim NoParams As Integer

        Dim sA() As String

        Dim objT

        Dim strTemp As String

        'Aποθήκευση των πεδίων στην struct

        strTemp = RptLine.Substring(pos)

        Try
            'Πρώτο στοιχείο είναι το Name attribute του πεδίου και τα μετράμε
            sA = strTemp.Split("|")
            NoParams = sA.Length

            'This has been added 06 Oct 2009
            RptTitle.TitleFormat = New FormatPrint

            ' Tokens beyond index 5 are ignored, and a line that stops before token 3 leaves the
            ' title without a font.
            For ctr = 0 To NoParams - 1
                objT = sA(ctr)
                Select Case ctr
                    Case 0 'Title
                        RptTitle.Title = objT

                    Case 1 'Όνομα τύπου γραμμ.
                        FontName = objT
                    Case 2 'Μέγεθος Γραμματ.
                        FontSize = objT
                    Case 3 'Ύφος γραμμ.
                        'Edited 22 Nov 2006
                        FontStyle = SetFontStyleFromGreekDescription(objT)
                        ' Uses the name and size held from tokens 1 and 2, so those must precede
                        ' the style token.
                        RptTitle.TitleFormat.Font = New Font(FontName, FontSize, FontStyle)
                    Case 4 'Χρώμα κειμένου
                        RptTitle.TitleFormat.ForeColor = Drawing.Color.FromName(objT)
                    Case 5 'Παράγραφος
                        RptTitle.TitleFormat.Alignment = _
                                             GetAlignmentFromComboIndex(objT)
                End Select
            Next
            Return True
        Catch
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Fills RptAutoAA with the same header and detail layout as a field record. It starts with an
    ''' enabled flag and a start number instead of field name, type and precision, and it has an
    ''' extra character-count token at 19. So relative to GetRptFieldProperties the detail tokens
    ''' sit three positions lower, width and measure sit three lower, and the delimiter tokens sit
    ''' two lower (for example field 22 is 20 here).
    ''' </summary>
    Private Function GetRptAutoAA(ByVal RptLine As String, _
                                  ByVal pos As Integer, _
                                  ByRef RptAutoAA As clsPrinting.clsPrinting.AutoAAStruct) _
                                  As Boolean
        Dim FontName As String
        Dim FontSize As Integer
        Dim FontStyle As System.Drawing.FontStyle

        Dim ctr As Integer
        Dim NoParams As Integer

        Dim sA() As String

        Dim objT

        Dim strTemp As String

        'Αποθήκευση των πεδίων στην struct

        strTemp = RptLine.Substring(pos)

        Try
            'Πρώτο στοιχείο είναι το Name attribute του πεδίου και τα μετράμε
            sA = strTemp.Split("|")
            NoParams = sA.Length

            RptAutoAA.Details = New ColumnPrintItem
            RptAutoAA.Details.HeaderFormat = New FormatPrint
            RptAutoAA.Details.DetailFormat = New FormatPrint

            For ctr = 0 To NoParams - 1
                objT = sA(ctr)
                Select Case ctr
                    Case 0 'Ενεργοποίηση-Απιενεργοποίηση
                        ' Converted implicitly to the member's type. Text such as "True" or
                        ' "False" converts to a Boolean; text that cannot convert throws, and the
                        ' function returns False before anything else is set.
                        RptAutoAA.Enabled = objT
                    Case 1 'Αρχικόσ αριθμόσ
                        RptAutoAA.StartFrom = objT

                    Case 2 'Όνομα πεδίου
                        ' Unlike the field parser, the column name has its own token here rather
                        ' than doubling as a field name.
                        RptAutoAA.Details.ColumnName = objT
                    Case 3 'Επικεφαλίδα
                        'Edited 21 Nov 2006
                        RptAutoAA.Details.HeaderText = objT

                    Case 4 'Όνομα τύπου γραμμ.
                        FontName = objT
                    Case 5 'Μέγεθος Γραμματ.
                        FontSize = objT
                    Case 6 'Ύφος γραμμ.
                        'Edited 22 Nov 2006
                        FontStyle = SetFontStyleFromGreekDescription(objT)
                        ' Built only once token 6 arrives, from the name and size read at tokens 4
                        ' and 5.
                        RptAutoAA.Details.HeaderFormat.Font = New Font(FontName, FontSize, FontStyle)
                    Case 7 'Χρώμα κειμένου
                        RptAutoAA.Details.HeaderFormat.ForeColor = Drawing.Color.FromName(objT)
                    Case 8 'Παράγραφος
                        RptAutoAA.Details.HeaderFormat.Alignment = _
                                             GetAlignmentFromComboIndex(objT)

                    Case 9 'Όνομα τύπου γραμμ. λεζάντας
                        FontName = objT
                    Case 10 'Μέγεθος Γραμματ.
                        FontSize = objT
                    Case 11 'Ύφος γραμμ.
                        'Edited 22 Nov 2006
                        FontStyle = SetFontStyleFromGreekDescription(objT)
                        ' Reuses the same locals, now overwritten by tokens 9 and 10.
                        RptAutoAA.Details.DetailFormat.Font = New Font(FontName, FontSize, FontStyle)
                    Case 12 'Χρώμα κειμένου λεζάντας 
                        RptAutoAA.Details.DetailFormat.ForeColor = Drawing.Color.FromName(objT)
                    Case 13 'Παράγραφος στο προϊόν
                        RptAutoAA.Details.DetailFormat.Alignment = _
                                GetAlignmentFromComboIndex(objT)

                    Case 14
                        RptAutoAA.Details.DetailFormat.ContentFormatType = objT
                    Case 15
                        ' Split never yields Nothing, so the token text is stored as is.
                        RptAutoAA.Details.DetailFormat.ContentFormat = IIf(objT Is Nothing, "", objT)

                        'Added 4 Nov 2010
                    Case 16
                        RptAutoAA.Details.DetailFormat.BooleanTranslateFormat = objT

                        'Added 31 Dec 2008
                    Case 17
                        RptAutoAA.Details.MeasureColumnWidth = objT
                    Case 18
                        RptAutoAA.Details.Width = objT
                        'This has been added 06 Oct 2009
                    Case 19
                        ' This extra token exists only in the auto-numbering layout, which is why
                        ' the delimiter tokens below are numbered differently from the field
                        ' parser's.
                        RptAutoAA.Details.NbrOfCharacters = objT
                    Case 20
                        RptAutoAA.Details.UseDelimiter = objT
                    Case 21
                        RptAutoAA.Details.DelimiterVerticalLine.Width = objT
                    Case 22
                        RptAutoAA.Details.DelimiterVerticalLine.Color = Drawing.Color.FromName(objT)
                    Case 23
                        ' Same "~" for "|" mapping as the field delimiter, needed because "|"
                        ' separates the tokens.
                        RptAutoAA.Details.DelimiterCharacter.Character = IIf(objT = "~", "|", objT)
                    Case 24
                        RptAutoAA.Details.DelimiterCharacter.Color = Drawing.Color.FromName(objT)
                End Select
            Next
            Return True
        Catch
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Reads three tokens (line width, dash-style index, colour name) and replaces
    ''' RptPenHeadFootLine with a new pen. The pen is created only at the colour token, so with
    ''' fewer than three tokens the ByRef pen is left as it was and the function still returns True.
    ''' Example: "1|0|Black" gives a black pen of width 1 with DashStyle 0, which is Solid.
    ''' </summary>
    Private Function GetRptHeadFootLines(ByVal RptLine As String, _
                             ByVal pos As Integer, _
                             ByRef RptPenHeadFootLine As System.Drawing.Pen) _
                             As Boolean
        Dim NoParams As Integer
        Dim ctr As Integer
        Dim Color As System.Drawing.Color
        Dim DashStyleIndex As Integer
        Dim LineWidth As Single

        Dim sA() As String

        Dim objT

        Dim strTemp As String

        'Aποθήκευση των πεδίων στην struct
        strTemp = RptLine.Substring(pos)
        Try
            'Πρώτο στοιχείο είναι το Name attribute του πεδίου και τα μετράμε
            sA = strTemp.Split("|")
            NoParams = sA.Length

            For ctr = 0 To NoParams - 1
                objT = sA(ctr)
                Select Case ctr
                    Case 0
                        ' Width and dash index are held until the colour token because Pen's
                        ' constructor needs colour and width together.
                        LineWidth = objT
                    Case 1
                        DashStyleIndex = objT
                    Case 2
                        Color = Drawing.Color.FromName(objT)
                        RptPenHeadFootLine = New Drawing.Pen(Color, LineWidth)
                        ' The integer index is converted implicitly to the DashStyle enum: 0
                        ' Solid, 1 Dash, 2 Dot, 3 DashDot, 4 DashDotDot.
                        RptPenHeadFootLine.DashStyle = DashStyleIndex
                End Select
            Next

            Return True
        Catch
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Same pen layout as GetRptHeadFootLines, shifted by one leading enabled flag. Example:
    ''' "True|0.5|2|Gray" sets IsEnabled True and a gray dotted pen of width 0.5. IsEnabled is
    ''' assigned before the pen, so a failure in a later token still leaves the new flag value in
    ''' place.
    ''' </summary>
    Private Function GetRptPrintDetailLines(ByVal RptLine As String, _
                                            ByVal pos As Integer, _
                                            ByRef IsEnabled As Boolean, _
                                            ByRef RptPenDetailLine As Pen) As Boolean
        Dim NoParams As Integer
        Dim ctr As Integer
        Dim Color As Drawing.Color
        Dim LineWidth As Single
        Dim DashStyleIndex As Integer
        Dim sA() As String

        Dim objT

        Dim strTemp As String

        'Aποθήκευση των πεδίων στην struct
        strTemp = RptLine.Substring(pos)
        Try
            'Πρώτο στοιχείο είναι το Name attribute του πεδίου και τα μετράμε
            sA = strTemp.Split("|")
            NoParams = sA.Length

            For ctr = 0 To NoParams - 1
                objT = sA(ctr)
                Select Case ctr
                    Case 0
                        ' A token that does not convert to Boolean throws here, so the function
                        ' returns False before the pen is touched.
                        IsEnabled = objT
                    Case 1
                        LineWidth = objT
                    Case 2
                        DashStyleIndex = objT
                    Case 3
                        Color = Drawing.Color.FromName(objT)
                        ' Created only when the colour token is present, so a line with three or
                        ' fewer tokens keeps the caller's existing pen.
                        RptPenDetailLine = New Pen(Color, LineWidth)
                        RptPenDetailLine.DashStyle = DashStyleIndex
                End Select
            Next

            Return True
        Catch
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Reads the print-date settings in order: enabled flag, label, date text, font name, size,
    ''' style, colour, alignment, content-format type, content format and boolean-translate format.
    ''' DateFormat is always replaced with a new FormatPrint first, so tokens missing from a short
    ''' line are not carried over from earlier calls.
    ''' </summary>
    Private Function GetRptPrintDate(ByVal RptLine As String, _
                                 ByVal pos As Integer, _
                                 ByRef rptPrintDate As PrintDateStruct) _
                                 As Boolean
        Dim FontName As String
        Dim FontSize As Integer
        Dim FontStyle As System.Drawing.FontStyle

        Dim ctr As Integer
        Dim NoParams As Integer

        Dim sA() As String

        Dim objT

        Dim strTemp As String

        'Aποθήκευση των πεδίων στην struct

        strTemp = RptLine.Substring(pos)

        Try
            'Πρώτο στοιχείο είναι το Name attribute του πεδίου και τα μετράμε
            sA = strTemp.Split("|")
            NoParams = sA.Length

            'This has been added 06 Oct 2009
            rptPrintDate.DateFormat = New FormatPrint

            For ctr = 0 To NoParams - 1
                objT = sA(ctr)
                Select Case ctr
                    Case 0 'Τα πεδία είναι enabled?
                        rptPrintDate.Enabled = objT
                    Case 1 'Label ημερομηνίας εκτύπωσης
                        rptPrintDate.DateLabel = objT
                    Case 2 'Hμερομηνία εκτύπωσης
                        rptPrintDate.DateString = objT
                    Case 3 'Όνομα τύπου γραμμ.
                        FontName = objT
                    Case 4 'Μέγεθος Γραμματ.
                        FontSize = objT
                    Case 5 'Ύφος γραμμ.
                        FontStyle = SetFontStyleFromGreekDescription(objT)
                        ' Built from tokens 3–5; a line that ends before token 5 leaves DateFormat
                        ' without a font.
                        rptPrintDate.DateFormat.Font = New Font(FontName, FontSize, FontStyle)
                    Case 6 'Χρώμα κειμένου
                        rptPrintDate.DateFormat.ForeColor = System.Drawing.Color.FromName(objT)
                    Case 7 'Παράγραφος
                        rptPrintDate.DateFormat.Alignment = _
                                             GetAlignmentFromComboIndex(objT)
                    Case 8
                        rptPrintDate.DateFormat.ContentFormatType = objT
                    Case 9
                        ' Split never yields Nothing, so the token text, possibly empty, is
                        ' stored.
                        rptPrintDate.DateFormat.ContentFormat = IIf(objT Is Nothing, "", objT)
                        'Added 4 Nov 2010
                    Case 10
                        rptPrintDate.DateFormat.BooleanTranslateFormat = objT
                End Select
            Next
            Return True
        Catch
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Same layout as the print-date parser, with a page label and page number in place of the date
    ''' label and text. It adds a twelfth token, at index 11, for whether the total page count is
    ''' shown. PageNumberFormat is recreated on each call before the tokens are applied.
    ''' </summary>
    Private Function GetRptPrintPageNumber(ByVal RptLine As String, _
                                           ByVal pos As Integer, _
                                           ByRef rptPrintPageNumber As PrintPageNumberStruct) _
                                           As Boolean
        Dim FontName As String
        Dim FontSize As Integer
        Dim FontStyle As System.Drawing.FontStyle

        Dim ctr As Integer
        Dim NoParams As Integer

        Dim sA() As String

        Dim objT

        Dim strTemp As String

        'Aποθήκευση των πεδίων στην struct

        strTemp = RptLine.Substring(pos)

        Try
            'Πρώτο στοιχείο είναι το Name attribute του πεδίου και τα μετράμε
            sA = strTemp.Split("|")
            NoParams = sA.Length

            'This has been added 06 Oct 2009
            rptPrintPageNumber.PageNumberFormat = New FormatPrint

            For ctr = 0 To NoParams - 1
                objT = sA(ctr)
                Select Case ctr
                    Case 0 'Τα πεδία είναι enabled?
                        rptPrintPageNumber.Enabled = objT
                    Case 1 'Label αριθμού σελίδας
                        rptPrintPageNumber.PageLabel = objT
                    Case 2 'Αριθμός σελίδας
                        rptPrintPageNumber.PageNumber = objT
                    Case 3 'Όνομα τύπου γραμμ.
                        FontName = objT
                    Case 4 'Μέγεθος Γραμματ.
                        FontSize = objT
                    Case 5 'Ύφος γραμμ.
                        'Edited 22 Nov 2006
                        FontStyle = SetFontStyleFromGreekDescription(objT)
                        ' The name and size from tokens 3 and 4 must already be read, which the
                        ' index order guarantees.
                        rptPrintPageNumber.PageNumberFormat.Font = New Font(FontName, FontSize, FontStyle)
                    Case 6 'Χρώμα κειμένου
                        rptPrintPageNumber.PageNumberFormat.ForeColor = System.Drawing.Color.FromName(objT)
                    Case 7 'Παράγραφος
                        rptPrintPageNumber.PageNumberFormat.Alignment = _
                                             GetAlignmentFromComboIndex(objT)

                        'Addind 16 Nov 2010, FormatPrint.ContentFormat and Boolean Translate
                    Case 8
                        rptPrintPageNumber.PageNumberFormat.ContentFormatType = objT
                    Case 9
                        rptPrintPageNumber.PageNumberFormat.ContentFormat = IIf(objT Is Nothing, _
                                                                            "", objT)
                    Case 10
                        rptPrintPageNumber.PageNumberFormat.BooleanTranslateFormat = objT

                    Case 11
                        ' Assigned last, so a line written before this token existed simply leaves
                        ' DisplayTotalPages unassigned.
                        rptPrintPageNumber.DisplayTotalPages = objT
                End Select
            Next
            Return True
        Catch
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Reads a flag for drawing vertical lines on the margins, then that line's width and colour.
    ''' The flag is set first, so it keeps its new value even when a later token fails and False is
    ''' returned.
    ''' </summary>
    Private Function GetRptPrintVLineOnMargins(ByVal RptLine As String, _
                                                ByVal pos As Integer, _
                                                ByRef rptPrintVLineOnMargin As Boolean, _
                                                ByRef rptVLine As ColumnPrintItem.VerticalLineStruct) _
                                                As Boolean
        Dim NoParams As Integer
        Dim ctr As Integer

        Dim sA() As String

        Dim objT

        Dim strTemp As String

        'Aποθήκευση των πεδίων στην struct
        strTemp = RptLine.Substring(pos)
        Try
            'Πρώτο στοιχείο είναι το Name attribute του πεδίου και τα μετράμε
            sA = strTemp.Split("|")
            NoParams = sA.Length

            For ctr = 0 To NoParams - 1
                objT = sA(ctr)
                Select Case ctr
                    Case 0
                        rptPrintVLineOnMargin = objT
                    Case 1
                        ' CInt rounds to the nearest even integer on a tie, so a stored width of
                        ' "2.5" becomes 2 and "3.5" becomes 4.
                        rptVLine.Width = CInt(objT)
                    Case 2
                        rptVLine.Color = Drawing.Color.FromName(objT)
                End Select
            Next
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Scans RptLine one character at a time from zero-based index pos rather than using Split, and
    ''' hands out up to four tokens in order: connector, field, operator and value. Example:
    ''' "X|AND|Price|&gt;|10" with pos 2 gives "AND", "Price", "&gt;" and "10". If pos is at or past
    ''' the end, the loop does not run and every ByRef argument keeps its incoming value.
    ''' </summary>
    Private Sub GetRptCriteria(ByVal RptLine As String, _
                                ByVal pos As Integer, _
                                ByRef strSyndesi As String, _
                                ByRef strCritField As String, _
                                ByRef strOperator As String, _
                                ByRef strTimi As String)
        ' Any runtime error skips only the failing statement. The method never reports failure,
        ' and the outputs hold whatever was assigned before the error.
        On Error Resume Next

        Dim ctr1 As Integer
        Dim ctr As Integer
        Dim NoParams As Integer
        Dim strChar As String
        Dim strTemp As String

        NoParams = 0

        'Aποθήκευση των πεδίων στην struct
        ctr1 = RptLine.Length
        strChar = ""
        ' ctr is a one-based position, which is why the character read is at ctr - 1. Starting at
        ' pos + 1 therefore begins reading at zero-based index pos, the same place Substring(pos)
        ' starts in the parsers above.
        For ctr = pos + 1 To ctr1
            strTemp = RptLine.Substring(ctr - 1, 1)
            ' A token ends at each "|" or at the last character. A trailing "|" closes the final
            ' token without producing an extra empty one, unlike String.Split, while "||" in the
            ' middle still yields an empty token.
            If strTemp = "|" Or ctr = ctr1 Then
                ' At the last character the character belongs to the token unless it is the
                ' separator itself, so "AND|x" ends with "x" but "AND|" ends with "AND".
                If ctr = ctr1 And Not (strTemp = "|") Then
                    strChar = strChar & strTemp
                End If
                NoParams = NoParams + 1
                Select Case NoParams
                    Case 1
                        strSyndesi = strChar
                    Case 2
                        strCritField = strChar
                    Case 3
                        strOperator = strChar
                    Case 4
                        strTimi = strChar
                End Select
                ' Cleared after every closed token, so each output gets only the text between its
                ' own separators.
                strChar = ""
            Else
                strChar = strChar & strTemp
            End If
        Next
    End Sub
    ''' <summary>
    ''' Uses the same character scanner as GetRptCriteria but keeps only the first two tokens: sort
    ''' field and sort type. Example: remainder "Name|ASC|extra" sets "Name" and "ASC", and "extra"
    ''' is read but ignored.
    ''' </summary>
    Private Sub GetRptSorting(ByVal RptLine As String, _
                            ByVal pos As Integer, _
                            ByRef strSortField As String, _
                            ByRef strTyposSort As String)
        ' Errors are skipped silently and the method has no result, so the caller cannot tell a
        ' failed read from a short line.
        On Error Resume Next
        Dim ctr1 As Integer
        Dim ctr As Integer
        Dim NoParams As Integer
        Dim strChar As String
        Dim strTemp As String

        NoParams = 0

        'Aποθήκευση των πεδίων στην struct
        ctr1 = RptLine.Length
        strChar = ""
        For ctr = pos + 1 To ctr1
            strTemp = RptLine.Substring(ctr - 1, 1)
            If strTemp = "|" Or ctr = ctr1 Then
                If ctr = ctr1 And Not (strTemp = "|") Then
                    strChar = strChar & strTemp
                End If
                NoParams = NoParams + 1
                Select Case NoParams
                    Case 1
                        strSortField = strChar
                    Case 2
                        strTyposSort = strChar
                End Select
                strChar = ""
            Else
                strChar = strChar & strTemp
            End If
        Next
    End Sub

#End Region 'Various

    ''' <summary>
    ''' Reads left, right, top and bottom margins as four tokens with the same character scanner as
    ''' the criteria parser. RptLine and pos are Object, so Length, Substring and the loop bounds
    ''' are resolved by late binding. A line with fewer than four tokens keeps the default of 100
    ''' for the missing margins that a new Margins starts with.
    ''' </summary>
    Private Function GetMarginsValue(ByVal RptLine As Object, _
                                     ByVal pos As Object) As Printing.Margins

        Dim ctr As Integer
        Dim NoParams As Integer
        Dim strChar As String
        Dim strTemp As String

        ' Created before the Try so the partly filled object could be returned, but every failure
        ' path below returns Nothing instead.
        Dim margin As New Margins

        Try
            NoParams = 0

            'Aποθήκευση των πεδίων στην struct
            Dim ctr1 As Integer = RptLine.Length
            strChar = ""
            ' Example: remainder "50|50|80|80" gives Left 50, Right 50, Top 80 and Bottom 80, each
            ' converted with CInt.
            For ctr = pos + 1 To ctr1
                strTemp = RptLine.Substring(ctr - 1, 1)
                If strTemp = "|" Or ctr = ctr1 Then
                    If ctr = ctr1 And Not (strTemp = "|") Then strChar = strChar & strTemp
                    NoParams = NoParams + 1
                    Select Case NoParams
                        Case 1

                            ' Only the first token is checked for this literal. A match returns
                            ' Nothing before any margin is set, and the comparison is exact, so a
                            ' different casing or surrounding spaces would reach CInt and fail
                            ' there.
                            If strChar = "Κανένα" Then 'old versions
                                Return Nothing
                            Else
                                margin.Left = CInt(strChar)
                            End If

                        Case 2
                            ' CInt throws on non-numeric text, and Margins throws on negative
                            ' values. Both land in the Catch, so the caller receives Nothing
                            ' exactly as for the literal above.
                            margin.Right = CInt(strChar)
                        Case 3
                            margin.Top = CInt(strChar)
                        Case 4
                            margin.Bottom = CInt(strChar)
                    End Select
                    strChar = ""
                Else
                    strChar = strChar & strTemp
                End If
            Next

            Return margin

        Catch
            ' The caller gets Nothing both for the literal marker and for any parse failure, so it
            ' must treat Nothing as "no margins read" without knowing which case occurred.
            Return Nothing
        End Try
    End Function

End Class
