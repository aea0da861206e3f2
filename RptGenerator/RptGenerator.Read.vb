' Loads a saved report definition from a text file of Key=Value lines into this designer's fields,
' form controls and printing settings. RptRead reads the file line by line, splits each line at
' its first "=", and dispatches on the key, using GetPropertyValue and the other Get* parsers to
' turn the text after the "=" into values. The keys depend on order: DatabaseName must come before
' Table/Query, and both must come before any RptField, Criteria or Sort line, or the load stops
' with False. A bad title, numbering, line, date, page-number or margin-line entry only records a
' message, raises OnErrorRptGenerator and moves on, and unknown keys are ignored. Criteria and
' sort entries are gathered in local lists and handed to their controls only after the whole file
' is read; then the file name is recorded and the skeleton is redrawn.
Partial Public Class RptGenerator

#Region "Functions/Subroutines"

    ''' <summary>
    ''' Returns True only when reading reaches end of file or the first empty line without a fatal
    ''' error. Only some False paths raise OnErrorRptGenerator: an unloadable database, a missing
    ''' table, a Table/Query before DatabaseName and any exception set the message silently, so
    ''' callers must check the return value.
    ''' </summary>
    Private Function RptRead(ByVal strFileRPT As String) As Boolean
        Dim PropRpt As clsPrinting.clsPrinting.PageMarginsStruct
        Dim RptField As RptFieldRec
        Dim strPropertyLine As String
        Dim strProperty As String
        Dim strField As String
        Dim strCriteriaOpr As String
        Dim strSort As String
        Dim strCriteriaValue As String
        Dim strSortOrder As String
        Dim strProperty1 As String
        Dim mydatacolumn As DataColumn
        Dim Syndesi As String
        Dim Criteria As New ArrayList
        Dim CriteriaItem As CriteriaControl.CriteriaControl.CriteriaArrayListItem
        Dim SortItems As New ArrayList
        Dim SortItem As SortControl.SortControl.SortFieldsArrayListItem
        ' These two flags gate the RptField, Criteria and Sort keys, so those lines are accepted
        ' only after DatabaseName and Table/Query have both succeeded earlier in the file.
        Dim DatabaseNameIsFound, TableIsFound As Boolean
        Dim TitleProperty As clsPrinting.clsPrinting.TitleStruct
        Dim AutoAAProperty As clsPrinting.clsPrinting.AutoAAStruct
        Dim LineProperty As Pen
        Dim swProperty As Boolean
        Dim DetailLineProperty As Pen
        Dim PrintDateProperty As clsPrinting.clsPrinting.PrintDateStruct
        Dim PrintPageNumberProperty As clsPrinting.clsPrinting.PrintPageNumberStruct
        Dim valVLineOnMargin As clsPrinting.ColumnPrintItem.VerticalLineStruct
        Dim swPrintVLineOnMargin As Boolean
        Dim EqualsPos As Integer

        Dim br As IO.StreamReader = Nothing

        DatabaseNameIsFound = False
        TableIsFound = False
        ' The label is cleared first and set again only on the success path, so after a failed
        ' load it shows no file name.
        LblReportFileName.Text = ""

        ' Finally also runs on each Return inside the Try, so the wait cursor is always restored
        ' and the file closed.
        Try
            Cursor.Current = Cursors.WaitCursor
            ' StreamReader defaults to UTF-8 with byte-order-mark detection, and the Greek margin
            ' keys below match only if the file decodes to the same characters.
            br = New IO.StreamReader(strFileRPT)
            strPropertyLine = br.ReadLine
            If strPropertyLine Is Nothing Then
                ErrorMsg = "Το αρχείο report είναι κενό"
                ' Exit Try runs Finally and then falls off the end of the function, which returns
                ' False. No event is raised; Finally closes the reader.
                Exit Try
            Else
                ' An empty line ends the read, as end of file does, so any lines after a blank
                ' line are ignored and the load still succeeds. A file whose first line is empty
                ' loads nothing and returns True.
                Do While strPropertyLine.Length > 0
                    ' InStr is 1-based, so this holds the position of the first "=". For
                    ' "Title=Abc" it is 6, and the key is Substring(0, 5) = "Title".
                    ' Lines with no "=" or starting with "=" give 0 or 1 and are skipped.
                    EqualsPos = InStr(1, strPropertyLine, "=")
                    If EqualsPos > 1 Then
                        ' The key is used as written, with no trimming, so "Title =x" gives the
                        ' key "Title " and falls through every case unnoticed.
                        strProperty = strPropertyLine.Substring(0, EqualsPos - 1)
                        Select Case strProperty
                            Case "DatabaseName"
                                strProperty1 = GetPropertyValue(strPropertyLine, EqualsPos)
                                ' Both conditions are evaluated because And does not
                                ' short-circuit. Dir gives an empty result when no file matches
                                ' the path, so a path to a missing file is rejected here.
                                If Not strProperty1.Length = 0 And Dir(strProperty1) <> "" Then
                                    ' The flag is cleared just before the assignment and tested
                                    ' just after it, so only what the DatabaseFileName assignment
                                    ' itself does can make the load go on. If it stays False the
                                    ' method returns without setting a message or raising the
                                    ' event.
                                    _swDatabaseRptRead = False
                                    DatabaseFileName = strProperty1
                                    If _swDatabaseRptRead Then
                                        DatabaseNameIsFound = True
                                    Else
                                        DatabaseNameIsFound = False
                                        Return False
                                    End If
                                Else
                                    _ErrorMsg = "Δεν έχει καθοριστεί η Βάση Δεδομένων στην ιδιότητα DatabaseName του report αρχείου ή δεν βρέθηκε η Βάση Δεδομένων " & strProperty1 & " στο δίσκο."
                                    RaiseEvent OnErrorRptGenerator()
                                    DatabaseNameIsFound = False
                                    Return False
                                End If

                            Case "Table/Query"
                                ' A Table/Query line that comes before DatabaseName ends the load;
                                ' strProperty1 is still unset at that point, so the message names
                                ' no database.
                                If Not DatabaseNameIsFound Then
                                    _ErrorMsg = "Δεν βρέθηκε η Βάση Δεδομένων " & strProperty1
                                    Return False
                                End If

                                strProperty1 = GetPropertyValue(strPropertyLine, EqualsPos)
                                If strProperty1.Length > 0 Then
                                    ' FindString returns the first item that begins with the
                                    ' value, ignoring case, so "Orders" can select "OrdersArchive"
                                    ' if that item comes first. A result of -1 means no item
                                    ' matched.
                                    Dim ItemIsFound As Integer = cboTables.FindString(strProperty1)
                                    If ItemIsFound >= 0 Then
                                        cboTables.SelectedIndex = ItemIsFound
                                        TableIsFound = True
                                    Else
                                        _ErrorMsg = "Δεν μπορώ να βρώ τον πίνακα " & strProperty1 & " στη Βάση."
                                        TableIsFound = False
                                        Return False
                                    End If
                                Else
                                    _ErrorMsg = "Δεν έχει καθοριστεί πίνακας στην ιδιότητα Table/Query του report αρχείου."
                                    RaiseEvent OnErrorRptGenerator()
                                    TableIsFound = False
                                    Return False
                                End If

                            Case "RptField"
                                If DatabaseNameIsFound And TableIsFound Then
                                    ' A line that GetRptFieldProperties cannot parse is reported
                                    ' but does not stop the load; only that field is lost.
                                    If GetRptFieldProperties(strPropertyLine, EqualsPos, RptField) Then
                                        mydatacolumn = New DataColumn()
                                        ' A field whose name matches no column of the selected
                                        ' table is skipped without any message.
                                        For Each mydatacolumn In _objTable.Columns
                                            If mydatacolumn.ColumnName = RptField.Fldname Then
                                                MaxRptTable += 1
                                                ' The counter is raised first and the array grown to
                                                ' that new upper bound, so each accepted field takes
                                                ' the last slot and the fields keep their order in
                                                ' the file.
                                                ReDim Preserve RptTable(MaxRptTable)
                                                With RptTable(MaxRptTable)
                                                    .Fldname = RptField.Fldname
                                                    .FldType = RptField.FldType
                                                    .HasThousandsDelim = RptField.HasThousandsDelim
                                                    .NbrThousandsDelim = RptField.NbrThousandsDelim
                                                    .Platos = RptField.Platos
                                                    .Decimals = RptField.Decimals
                                                    ' The sample signs are computed from the new slot
                                                    ' number and the field width and then reused below
                                                    ' as the column's sample text.
                                                    .Signs = GetSignsInGrid(MaxRptTable, .Platos)
                                                    .FormatDetails = New clsPrinting.ColumnPrintItem
                                                    ' A new ColumnPrintItem is filled from the parsed
                                                    ' details, so the RptTable entry does not share that
                                                    ' object with RptField; its SampleText is then
                                                    ' replaced by the signs.
                                                    .FormatDetails.GetItem(RptField.FormatDetails)
                                                    .FormatDetails.SampleText = .Signs
                                                End With
                                                ' The field name goes into both report-field lists,
                                                ' keeping them in step with RptTable.
                                                LstRptFields.Items.Add(RptField.Fldname)
                                                LstRptFields2.Items.Add(RptField.Fldname)
                                                Dim ItemIsFound As Integer = LstTableFields.FindStringExact(RptField.Fldname)
                                                ' The field is taken out of the available list so it
                                                ' cannot be added twice. FindStringExact finds the
                                                ' entry of this very name, not one it begins.
                                                If ItemIsFound > -1 Then LstTableFields.Items.RemoveAt(ItemIsFound)

                                                Exit For
                                            End If
                                        Next
                                        mydatacolumn.Dispose()
                                    Else
                                        _ErrorMsg = "Δεν μπορώ να διαβάσω πεδίο από το report αρχείο"
                                        RaiseEvent OnErrorRptGenerator()
                                    End If
                                Else
                                    _ErrorMsg = "Δεν μπορώ να προσθέσω πεδία εκτύπωσης γιατί δεν βρήκα Βάση Δεδομένων ή Πίνακα/Query από τίς ιδιότητες του report αρχείου"
                                    RaiseEvent OnErrorRptGenerator()
                                    Return False
                                End If

                            Case "Criteria"
                                If DatabaseNameIsFound And TableIsFound Then
                                    GetRptCriteria(strPropertyLine, EqualsPos, Syndesi, strField, strCriteriaOpr, strCriteriaValue)
                                    ' GetRptCriteria returns the connective through Syndesi; the
                                    ' value "Κανένα" marks a line with no criterion, and it is
                                    ' skipped without a message.
                                    If Not Syndesi = "Κανένα" Then
                                        mydatacolumn = New DataColumn()
                                        For Each mydatacolumn In _objTable.Columns
                                            If mydatacolumn.ColumnName = strField Then
                                                ' The stored connective "None" becomes an empty
                                                ' string. IIf evaluates both branches and returns
                                                ' Object, which is converted back to String here.
                                                CriteriaItem.Syndesi = IIf(Syndesi = "None", "", Syndesi)
                                                CriteriaItem.FieldName = strField
                                                CriteriaItem.Operator = strCriteriaOpr
                                                CriteriaItem.Value = strCriteriaValue
                                                ' The criterion is kept only when strField names a
                                                ' column of the table; an unknown field is dropped
                                                ' silently.
                                                Criteria.Add(CriteriaItem)
                                                CriteriaItem = Nothing
                                                Exit For
                                            End If
                                        Next
                                        mydatacolumn = Nothing
                                    End If
                                Else
                                    _ErrorMsg = "Δεν μπορώ να προσθέσω κριτήρια γιατί δεν βρήκα Βάση Δεδομένων ή Πίνακα/Query από τίς ιδιότητες του report αρχείου"
                                    RaiseEvent OnErrorRptGenerator()
                                    Return False
                                End If

                            Case "Sort"
                                If DatabaseNameIsFound And TableIsFound Then
                                    ' The field and order come back through strSort and
                                    ' strSortOrder, and "Κανένα" marks an empty sort line that is
                                    ' skipped.
                                    GetRptSorting(strPropertyLine, EqualsPos, strSort, strSortOrder)
                                    If Not strSort = "Κανένα" Then
                                        mydatacolumn = New DataColumn()
                                        For Each mydatacolumn In _objTable.Columns
                                            If mydatacolumn.ColumnName = strSort Then
                                                SortItem.FieldName = strSort
                                                SortItem.OrderBy = strSortOrder
                                                SortItems.Add(SortItem)
                                                SortItem = Nothing
                                                Exit For
                                            End If
                                        Next
                                        mydatacolumn = Nothing
                                    End If
                                Else
                                    _ErrorMsg = "Δεν μπορώ να προσθέσω πεδία ταξινόμησης γιατί δεν βρήκα Βάση Δεδομένων ή Πίνακα/Query από τίς ιδιότητες του report αρχείου"
                                    RaiseEvent OnErrorRptGenerator()
                                    Return False
                                End If

                            Case "Title"
                                ' Title problems are not fatal; the textbox is emptied and reading
                                ' continues with the next line.
                                If GetRptTitle(strPropertyLine, EqualsPos, TitleProperty) Then
                                    _rptTitle.Title = TitleProperty.Title
                                    ' A new FormatPrint is built from the parsed format rather
                                    ' than assigned directly.
                                    _rptTitle.TitleFormat = New clsPrinting.FormatPrint(TitleProperty.TitleFormat)
                                    txtReportTitle.Text = _rptTitle.Title
                                    LblTitleProperties.Text = GetDescriptionTitleProperties(_rptTitle)
                                Else
                                    txtReportTitle.Text = ""
                                    _ErrorMsg = "Δεν μπορώ να διαβάσω, από το report αρχείο, τον τίτλο"
                                    RaiseEvent OnErrorRptGenerator()
                                End If

                            Case "AutoAA"
                                ' If parsing fails, the previous automatic-numbering settings and
                                ' checkbox state are left as they were.
                                If GetRptAutoAA(strPropertyLine, EqualsPos, AutoAAProperty) Then
                                    _rptAutoAA.Enabled = AutoAAProperty.Enabled
                                    _rptAutoAA.StartFrom = AutoAAProperty.StartFrom
                                    _rptAutoAA.Details = New clsPrinting.ColumnPrintItem
                                    _rptAutoAA.Details.GetItem(AutoAAProperty.Details)
                                    chkAutoAA.Checked = _rptAutoAA.Enabled
                                    LblAutoAAProperties.Text = GetDescriptionAutoAAContentProperties(_rptAutoAA)
                                Else
                                    _ErrorMsg = "Δεν μπορώ να διαβάσω, από το report αρχείο, τις ιδιότητες για την Αυτόματη Αρίθμηση των εγγραφών"
                                    RaiseEvent OnErrorRptGenerator()
                                End If

                            Case "PrintHeaderFooterLines"
                                If GetRptHeadFootLines(strPropertyLine, EqualsPos, LineProperty) Then
                                    ' A fresh Pen is created from the parsed colour and width;
                                    ' DashStyle is copied separately because this constructor does
                                    ' not take it.
                                    _rptPensPrinting.PenForHeadFootLine = New Pen(LineProperty.Color, LineProperty.Width)
                                    _rptPensPrinting.PenForHeadFootLine.DashStyle = LineProperty.DashStyle
                                    ' The stored line height follows the new pen's width, so it
                                    ' always matches the pen just loaded.
                                    _rptPensPrinting.PenForHeadFootLineHeight = GetLineHeight(_rptPensPrinting.PenForHeadFootLine.Width)
                                Else
                                    _ErrorMsg = "Δεν μπορώ να διαβάσω, από το report αρχείο, τις ιδιότητες για τις γραμμές των Επικεφαλίδων - Υποσέλιδου"
                                    RaiseEvent OnErrorRptGenerator()
                                End If

                            Case "PrintDetailLines"
                                ' swProperty carries the on/off switch and DetailLineProperty the
                                ' pen; the switch drives both the field and the checkbox.
                                If GetRptPrintDetailLines(strPropertyLine, EqualsPos, swProperty, DetailLineProperty) Then
                                    _rptPrintDetailLine = swProperty
                                    _rptPensPrinting.PenForDetailLine = New Pen(DetailLineProperty.Color, DetailLineProperty.Width)
                                    _rptPensPrinting.PenForDetailLine.DashStyle = DetailLineProperty.DashStyle
                                    _rptPensPrinting.PenForDetailLineHeight = GetLineHeight(_rptPensPrinting.PenForDetailLine.Width)
                                    chkDrawLines.Checked = swProperty
                                    LblDetailLinesProperties.Text = GetDescriptionPrintDetailLineProperties(_rptPensPrinting.PenForDetailLine)
                                Else
                                    _ErrorMsg = "Δεν μπορώ να διαβάσω, από το report αρχείο, τις ιδιότητες για τη διαχωριστική γραμμή των εγγραφών"
                                    RaiseEvent OnErrorRptGenerator()
                                End If

                            Case "PrintDate"
                                ' On success the date settings, checkbox and description label are
                                ' updated together; on failure all three keep their earlier
                                ' values.
                                If GetRptPrintDate(strPropertyLine, EqualsPos, PrintDateProperty) Then
                                    _rptPrintDate.Enabled = PrintDateProperty.Enabled
                                    _rptPrintDate.DateLabel = PrintDateProperty.DateLabel
                                    _rptPrintDate.DateString = PrintDateProperty.DateString
                                    _rptPrintDate.DateFormat = New clsPrinting.FormatPrint(PrintDateProperty.DateFormat)
                                    chkPrintDate.Checked = _rptPrintDate.Enabled
                                    LblPrintDateProperties.Text = GetDescriptionPrintDateProperties(_rptPrintDate)
                                Else
                                    _ErrorMsg = "Δεν μπορώ να διαβάσω, από το report αρχείο, τις ιδιότητες για την εκτύπωση της Ημερ/νίας του υποσέλιδου"
                                    RaiseEvent OnErrorRptGenerator()
                                End If
                            Case "PrintPageNumber"
                                ' Same pattern as the date: the checkbox and label are refreshed
                                ' only when the line parses.
                                If GetRptPrintPageNumber(strPropertyLine, EqualsPos, PrintPageNumberProperty) Then
                                    _rptPrintPageNumber.Enabled = PrintPageNumberProperty.Enabled
                                    _rptPrintPageNumber.PageLabel = PrintPageNumberProperty.PageLabel
                                    _rptPrintPageNumber.PageNumber = PrintPageNumberProperty.PageNumber
                                    _rptPrintPageNumber.DisplayTotalPages = PrintPageNumberProperty.DisplayTotalPages
                                    _rptPrintPageNumber.PageNumberFormat = New clsPrinting.FormatPrint(PrintPageNumberProperty.PageNumberFormat)
                                    chkPrintPageNumber.Checked = _rptPrintPageNumber.Enabled
                                    LblPrintPageProperties.Text = GetDescriptionPrintPageNumberProperties(_rptPrintPageNumber)
                                Else
                                    _ErrorMsg = "Δεν μπορώ να διαβάσω, από το report αρχείο, τις ιδιότητες για την εκτύπωση της αρίθμησης σελίδων στο υποσέλιδο"
                                    RaiseEvent OnErrorRptGenerator()
                                End If

                            Case "Orientation"
                                strProperty1 = GetPropertyValue(strPropertyLine, EqualsPos)
                                If strProperty1.Length > 0 Then
                                    cboOrientation.SelectedIndex = IIf(strProperty1 = "1", 0, 1)
                                End If
                                ' This runs even when the value is empty, so the orientation then
                                ' follows whatever the combo box already shows. The value "1"
                                ' selects index 0 (Landscape), and any other non-empty value
                                ' selects index 1 (Portrait).
                                _PageOrientation = IIf(cboOrientation.SelectedIndex = 0, clsPrinting.clsPrinting.PageOrientationEnum.Landscape, clsPrinting.clsPrinting.PageOrientationEnum.Portrait)
                            ' The margins from GetMarginsValue are stored as parsed; this key and
                            ' the Landscape one raise no error for a bad value.
                            Case "Περιθώρια Portrait"
                                PropRpt.Portrait = New System.Drawing.Printing.Margins
                                PropRpt.Portrait = GetMarginsValue(strPropertyLine, EqualsPos)
                                _CurrentMargins.Portrait = New System.Drawing.Printing.Margins
                                _CurrentMargins.Portrait = PropRpt.Portrait

                            Case "Περιθώρια Landscape"
                                PropRpt.Landscape = New System.Drawing.Printing.Margins
                                PropRpt.Landscape = GetMarginsValue(strPropertyLine, EqualsPos)
                                _CurrentMargins.Landscape = New System.Drawing.Printing.Margins
                                _CurrentMargins.Landscape = PropRpt.Landscape

                            ' One case serves both margins; strProperty picks which pair of fields
                            ' receives the switch and the line settings.
                            Case "PrintVLineOnLeftMargin", "PrintVLineOnRightMargin"
                                If GetRptPrintVLineOnMargins(strPropertyLine, EqualsPos, swPrintVLineOnMargin, valVLineOnMargin) Then
                                    If strProperty = "PrintVLineOnLeftMargin" Then
                                        _rptPrintVLineOnLeftMargin = swPrintVLineOnMargin
                                        _rptVLineOnLeftMargin = valVLineOnMargin
                                    Else
                                        _rptPrintVLineOnrightMargin = swPrintVLineOnMargin
                                        _rptVLineOnRightMargin = valVLineOnMargin
                                    End If
                                Else
                                    Dim strMargin As String
                                    ' The Greek word inserted into the message names the left or
                                    ' the right margin to match the key that failed.
                                    strMargin = IIf(strProperty = "PrintVLineOnLeftMargin", "αριστερό", "δεξί")
                                    _ErrorMsg = "Δεν μπορώ να διαβάσω, από το report αρχείο, τις ιδιότητες για την εκτύπωση της κάθετης γραμμής στο " & strMargin & " περιθώριο της σελίδας"
                                    RaiseEvent OnErrorRptGenerator()
                                End If

                            Case "PrintRemainingVerticalLinesOnMargins"
                                strProperty1 = GetPropertyValue(strPropertyLine, EqualsPos)
                                If strProperty1.Length > 0 Then
                                    ' Only the exact text True gives True; any other non-empty
                                    ' value, such as "Yes" or "1", gives False, and an empty value
                                    ' leaves the setting unchanged. The next two keys follow the
                                    ' same rule.
                                    _rptPrintRemainingVerticalLinesOnMargins = IIf(strProperty1 = "True", True, False)
                                End If

                            Case "PrintLineOnFieldsOnly"
                                strProperty1 = GetPropertyValue(strPropertyLine, EqualsPos)
                                If strProperty1.Length > 0 Then
                                    _rptPrintLineOnFieldsOnly = IIf(strProperty1 = "True", True, False)
                                End If

                            Case "PrintFooterLine"
                                strProperty1 = GetPropertyValue(strPropertyLine, EqualsPos)
                                If strProperty1.Length > 0 Then
                                    _rptPrintFooterLine = IIf(strProperty1 = "True", True, False)
                                End If

                            Case "SpaceWidth"
                                strProperty1 = GetPropertyValue(strPropertyLine, EqualsPos)
                                ' IsNumeric accepts decimals, and CInt then rounds to even, so
                                ' "2.5" gives 2 and "3.5" gives 4. A number too large for Integer
                                ' throws, and the Catch below fails the whole load.
                                If strProperty1.Length > 0 And IsNumeric(strProperty1) Then
                                    _rptSpaceWidth = CInt(strProperty1)
                                End If

                            Case "ZoomSkeleton"
                                strProperty1 = GetPropertyValue(strPropertyLine, EqualsPos)
                                If strProperty1.Length > 0 And IsNumeric(strProperty1) Then
                                    ' The zoom is stored as a fraction and shown as a percentage:
                                    ' "0.75" gives 0.75 and the combo box text "75". CSng reads
                                    ' the value with the current culture's decimal separator.
                                    _ZoomSkeleton = CSng(strProperty1)
                                    cboZoomSkeleton.Text = CInt(_ZoomSkeleton * 100)
                                End If

                        End Select
                    End If
                    ' ReadLine returns Nothing at end of file; the check below is needed because
                    ' the loop condition would throw on Nothing.
                    strPropertyLine = br.ReadLine
                    If strPropertyLine Is Nothing Then Exit Do
                Loop
            End If
            br.Close()
            ' Criteria and sort lists are handed to their controls only now, so each receives the
            ' complete list at once; tab 2 is selected while they are assigned and tab 0
            ' afterwards.
            TabRptGenerator.SelectedIndex = 2
            CriteriaReport.CriteriaArrayList = Criteria
            SortReport.SortFieldsArrayList = SortItems
            TabRptGenerator.SelectedIndex = 0
            ' The report file name is recorded only on the success path, together with the label
            ' shown to the user.
            _ReportFileName = strFileRPT
            LblReportFileName.Text = GetFileNameNoPath(strFileRPT)
            ' The skeleton preview is redrawn once, after every setting from the file is in place.
            UpdateSkeleton()
            Return True
        Catch ex As Exception
            ' Any exception, including an unopenable file or a numeric overflow, ends up here with
            ' a message but no OnErrorRptGenerator event.
            _ErrorMsg = "Πρόβλημα στην ανάγνωση του report αρχείου : " & strFileRPT & vbCrLf & ex.Message
            Return False
        Finally
            Cursor.Current = Cursors.Default
            If Not br Is Nothing Then br.Close()
        End Try
    End Function

    ''' <summary>
    ''' Returns the text after the "=" at 1-based position pos, untrimmed, so spaces and any further
    ''' "=" signs stay in the value. It returns an empty string when nothing follows the "=" or when
    ''' anything throws.
    ''' </summary>
    Private Function GetPropertyValue(ByVal RptLine As String, _
                                        ByVal pos As Integer) As String
        Try
            Dim PropertyString As String
            Dim Len As Integer
            Dim ctr As Integer

            PropertyString = ""
            Len = RptLine.Length
            ' ctr runs over 1-based positions after the "=", and Substring takes the 0-based
            ' character ctr - 1. For "Title=Abc" and pos 6 it runs 7 to 9 and collects "Abc". For
            ' "Title=" pos equals the length, the loop never runs and the result is empty.
            For ctr = pos + 1 To Len
                PropertyString &= RptLine.Substring(ctr - 1, 1)
            Next
            Return PropertyString
        Catch
            Return ""
        End Try
    End Function

#End Region

End Class
