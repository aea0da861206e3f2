' Writes the report definition held by the form to a .rep text file that the user picks in a save
' dialog. RptSave writes one Key=Value line per setting, in a fixed order. Within a value, parts
' are separated by '|', and lines holding only an apostrophe split the file into sections. Each
' Split helper flattens one structure into such a pipe-delimited string. SplitFormat and
' SplitDelimiters are nested inside the field and AutoAA strings, so a field line carries their
' parts in place. Both the line order and the position of each part within a line make up the file
' layout, and changing either changes what a saved file contains.
#Region " Imports "

Imports clsPrinting

#End Region

Partial Public Class RptGenerator

#Region " Private Methods "

    ''' <summary>
    ''' Returns False when no database file is set or when writing throws, leaving the reason in the
    ''' error message field. On success it also shows the bare file name in LblReportFileName and
    ''' confirms with a message box.
    ''' </summary>
    Private Function RptSave() As Boolean

        Dim arrCriteria As ArrayList
        Dim arrSort As ArrayList
        Dim spath As String
        Dim I As Integer
        Dim LineToWrite As String
        Dim StringCriteria As CriteriaControl.CriteriaControl.CriteriaArrayListItem
        Dim sf As SortControl.SortControl.SortFieldsArrayListItem
        Dim s As System.IO.StreamWriter = Nothing

        ' This check comes before the dialog, so the user is never asked for a file name when
        ' there is nothing to save.
        If _DatabaseFileName.Length = 0 Then
            _ErrorMsg = "Δεν έχει οριστεί κάποια Βάση Δεδομένων."
            Return False
        End If
        Dim SaveFileDialog1 As New SaveFileDialog
        With SaveFileDialog1
            ' Initial directory
            .InitialDirectory = Environment.CurrentDirectory
            ' Filter for report files only
            .Filter = "Report file (*.rep)|*.rep"
            ' Save over existing file or open a new one.
            ' Create the file if it doesn’t exist.
            .CheckPathExists = True
            ' OverwritePrompt makes the dialog ask before an existing file is chosen. The
            ' StreamWriter created below then truncates and rewrites that file.
            .OverwritePrompt = True
            ' Title bar text
            .Title = "Αποθήκευση report"
            'Show the file dialog. If user gives file name
            'and clicks Ok button, save the file name.
            If .ShowDialog = DialogResult.OK And .FileName.Trim.Length > 0 Then
                Try
                    Cursor.Current = Cursors.WaitCursor
                    spath = .FileName.Trim()
                    ' The StreamWriter(path) constructor uses its default UTF-8 encoding, which
                    ' keeps the Greek text in the file intact.
                    s = New System.IO.StreamWriter(spath)
                    With s
                        .WriteLine("DatabaseName" & "=" & _DatabaseFileName)
                        .WriteLine("Table/Query" & "=" & cboTables.Text)
                        ' A line holding only an apostrophe marks a section boundary. Three are
                        ' written: after the table name, after the field lines, and after the sort
                        ' lines.
                        .WriteLine("'")
                        ' The upper bound is inclusive, so MaxRptTable is the last index. With
                        ' MaxRptTable = 2, three RptField lines are written, in RptTable index
                        ' order.
                        For I = 0 To MaxRptTable
                            LineToWrite = "RptField" & "=" & SplitRptFieldToText(RptTable(I))
                            .WriteLine(LineToWrite)
                        Next
                        .WriteLine("'")
                        ' The control's Create call is made before its list is read. The sort
                        ' section below keeps the same order.
                        CriteriaReport.CreateCriteriaStringAndCollection()
                        arrCriteria = New ArrayList
                        arrCriteria = CriteriaReport.CriteriaArrayList
                        ' An empty list is still written as a single Criteria line, holding a
                        ' fixed placeholder word instead of parts, so the key appears in every
                        ' file.
                        If arrCriteria.Count = 0 Then
                            .WriteLine("Criteria" & "=" & "Κανένα")
                        Else
                            For I = 0 To arrCriteria.Count - 1
                                StringCriteria = CType(arrCriteria.Item(I), CriteriaControl.CriteriaControl.CriteriaArrayListItem)
                                ' The first criterion has no earlier condition to join, so its
                                ' connector slot is written as "None". For example, two criteria
                                ' give "Criteria=None|F1|=|5" and then
                                ' "Criteria=<Syndesi>|F2|...". Every criteria line has four parts.
                                LineToWrite = "Criteria" & "=" & _
                                    IIf(I = 0, "None", StringCriteria.Syndesi) & "|" & _
                                    StringCriteria.FieldName & "|" & _
                                    StringCriteria.Operator & "|" & _
                                    StringCriteria.Value
                                .WriteLine(LineToWrite)
                            Next
                        End If
                        arrCriteria = Nothing
                        '--------------Sort
                        SortReport.CreateSortStringAndCollection()
                        arrSort = New ArrayList
                        arrSort = SortReport.SortFieldsArrayList
                        ' Follows the same placeholder rule as the criteria. Otherwise one
                        ' "Sort=FieldName|OrderBy" line is written per sort field, in list order.
                        If arrSort.Count = 0 Then
                            .WriteLine("Sort" & "=" & "Κανένα")
                        Else
                            For I = 0 To arrSort.Count - 1
                                'Όποια προέλευση και να είχε το array, όταν ανακτάται 
                                'από το SelCol.sort.SortFieldsArrayList 
                                'επιστρέφεται ως TYPE SortFieldsArrayListItem
                                sf = CType(arrSort.Item(I), SortControl.SortControl.SortFieldsArrayListItem)
                                LineToWrite = "Sort" & "=" & sf.FieldName & "|" & _
                                    sf.OrderBy
                                .WriteLine(LineToWrite)
                            Next
                        End If
                        arrSort = Nothing
                        .WriteLine("'")
                        ' The title text is followed by the five header-format parts produced by
                        ' SplitFormat.
                        .WriteLine("Title" & "=" & _
                                   _rptTitle.Title & "|" & _
                                   SplitFormat(_rptTitle.TitleFormat, "HeaderFormat"))
                        ' The orientation is stored as the enum's integer value, not its name.
                        .WriteLine("Orientation" & "=" & _
                                   CInt(_PageOrientation))
                        '------- AutoAA
                        .WriteLine("AutoAA" & "=" & _
                                    SplitAutoAA(_rptAutoAA))
                        '------- PrintHeaderFooterLines
                        .WriteLine("PrintHeaderFooterLines" & "=" & _
                                    SplitPenLine(_rptPensPrinting.PenForHeadFootLine))
                        '------- PrintDetailLine
                        .WriteLine("PrintDetailLines" & "=" & _
                                   _rptPrintDetailLine & "|" & _
                                   SplitPenLine(_rptPensPrinting.PenForDetailLine))
                        '------- PrintDate
                        .WriteLine("PrintDate" & "=" & _
                                    _rptPrintDate.Enabled & "|" & _
                                    _rptPrintDate.DateLabel & "|" & _
                                    _rptPrintDate.DateString & "|" & _
                                    SplitFormat(_rptPrintDate.DateFormat, "DetailFormat"))
                        '------- PrintPageNumber
                        .WriteLine("PrintPageNumber" & "=" & _
                                    _rptPrintPageNumber.Enabled & "|" & _
                                    _rptPrintPageNumber.PageLabel & "|" & _
                                    _rptPrintPageNumber.PageNumber & "|" & _
                                    SplitFormat(_rptPrintPageNumber.PageNumberFormat, "DetailFormat") & "|" & _
                                    _rptPrintPageNumber.DisplayTotalPages)
                        '------- PageMargins
                        .WriteLine(SplitMargins(_CurrentMargins, "Current"))
                        '------------------
                        'Option Buttons
                        '------------------
                        .WriteLine("PrintFooterLine" & "=" & _
                                    _rptPrintFooterLine)
                        ' Boolean settings such as this one become the text True or False through
                        ' the & operator.
                        .WriteLine("PrintLineOnFieldsOnly" & "=" & _
                                    _rptPrintLineOnFieldsOnly)
                        ' Three parts: the on/off flag, then the width and color name of the line
                        ' from SplitVerticalLine. The right-margin line below has the same shape.
                        .WriteLine("PrintVLineOnLeftMargin" & "=" & _
                                    _rptPrintVLineOnLeftMargin & "|" & _
                                    SplitVerticalLine(_rptVLineOnLeftMargin))
                        .WriteLine("PrintVLineOnRightMargin" & "=" & _
                                    _rptPrintVLineOnrightMargin & "|" & _
                                    SplitVerticalLine(_rptVLineOnRightMargin))
                        .WriteLine("PrintRemainingVerticalLinesOnMargins" & "=" & _
                                    _rptPrintRemainingVerticalLinesOnMargins)
                        .WriteLine("SpaceWidth" & "=" & _
                                    _rptSpaceWidth)
                        'Zoom of skeleton
                        .WriteLine("ZoomSkeleton" & "=" & _
                                    _ZoomSkeleton)
                    End With
                    ' Closing here flushes the buffered text before the file name is displayed and
                    ' the message appears. The Close in Finally then finds the writer already
                    ' closed, and calling Close again has no effect.
                    s.Close()
                    'Write to lblReportFileName the report file name.
                    LblReportFileName.Text = GetFileNameNoPath(.FileName.Trim)
                    MsgBox("Το αρχείο " & GetFileNameNoPath(spath) & " δημιουργήθηκε.", _
                                MsgBoxStyle.Information, "Αποθήκευση report")
                Catch
                    ' On any failure the method returns here, after disposing the dialog. The
                    ' Finally block still restores the cursor and closes the file.
                    ErrorMsg = "Δεν μπορώ να αποθηκεύσω το report"
                    SaveFileDialog1.Dispose()
                    Return False
                Finally
                    Cursor.Current = Cursors.Default
                    If Not s Is Nothing Then s.Close()
                End Try
            End If
        End With
        SaveFileDialog1.Dispose()
        ' Reached after a successful write, and also when the dialog is cancelled or the name is
        ' blank. A True result alone therefore does not mean a file was written.
        Return True


    End Function

    ''' <summary>
    ''' Builds the 27 parts of one RptField value: Fldname, FldType, Platos, the two
    ''' thousands-delimiter values and Decimals, then HeaderText. Next come five header-format parts
    ''' and eight detail-format parts, then MeasureColumnWidth and Width, and last the five
    ''' delimiter parts.
    ''' </summary>
    Private Function SplitRptFieldToText(ByRef rptFieldRec As RptFieldRec) As String

        Dim OutputString As String = ""

        With rptFieldRec
            OutputString = OutputString & _
                .Fldname & "|" & _
                .FldType & "|" & _
                .Platos & "|" & _
                .HasThousandsDelim & "|" & _
                .NbrThousandsDelim & "|" & _
                .Decimals
            ' The header format is passed as "HeaderFormat", so it gets the short five-part form.
            ' The detail format gets the eight-part form.
            With .FormatDetails
                OutputString = OutputString & "|" & _
                               .HeaderText & "|" & _
                               SplitFormat(.HeaderFormat, "HeaderFormat") & "|" & _
                               SplitFormat(.DetailFormat, "DetailFormat")
                OutputString = OutputString & "|" & _
                               .MeasureColumnWidth & "|" & _
                               .Width
                OutputString = OutputString & "|" & _
                                SplitDelimiters(.UseDelimiter, .DelimiterVerticalLine, .DelimiterCharacter)

            End With
        End With

        Return OutputString

    End Function

    ''' <summary>
    ''' Like the field string, but it begins with Enabled and StartFrom, uses ColumnName in place of
    ''' the field's type data, and adds NbrOfCharacters after Width.
    ''' </summary>
    Private Function SplitAutoAA(ByVal rptAutoAA As clsPrinting.clsPrinting.AutoAAStruct)

        Dim OutputString As String = ""

        OutputString = OutputString & _
                       rptAutoAA.Enabled & "|" & _
                       rptAutoAA.StartFrom
        With rptAutoAA.Details
            OutputString = OutputString & "|" & _
                           .ColumnName & "|" & _
                           .HeaderText & "|" & _
                           SplitFormat(.HeaderFormat, "HeaderFormat") & "|" & _
                           SplitFormat(.DetailFormat, "DetailFormat")
            OutputString = OutputString & "|" & _
                           .MeasureColumnWidth & "|" & _
                           .Width & "|" & _
                           .NbrOfCharacters
            OutputString = OutputString & "|" & _
                           SplitDelimiters(.UseDelimiter, .DelimiterVerticalLine, .DelimiterCharacter)
        End With
        Return OutputString

    End Function

    ''' <summary>
    ''' Three parts: width, the DashStyle enum as an integer, and the color name. A one-unit solid
    ''' black pen gives "1|0|Black". Color.Name yields a known name, or hexadecimal ARGB digits for
    ''' colors that have none.
    ''' </summary>
    Private Function SplitPenLine(ByVal PenLine As Pen) As String

        Dim OutputString As String = ""

        With PenLine
            OutputString = OutputString & _
                           .Width & "|" & _
                           CInt(.DashStyle) & "|" & _
                           .Color.Name
        End With
        Return OutputString

    End Function

    ''' <summary>
    ''' Two parts: width and color name, in the same color-name form as SplitPenLine.
    ''' </summary>
    Private Function SplitVerticalLine(ByVal VLine As ColumnPrintItem.VerticalLineStruct) As String

        Dim OutputString As String = ""

        With VLine
            OutputString = OutputString & _
                            .Width & "|" & _
                            .Color.Name
        End With
        Return OutputString

    End Function

    ''' <summary>
    ''' Only the exact, case-sensitive text "DetailFormat" adds the three content parts. Any other
    ''' sw value, including "HeaderFormat", gives the five-part form.
    ''' </summary>
    Private Function SplitFormat(ByVal rptFieldFormat As clsPrinting.FormatPrint, _
                                 ByVal sw As String) As String
        '----------------------------------------------------
        'sw = Headerformat || Detailformat
        'Το parameter sw χρειάζεται, σύμφωνα με το αν το format 
        'είναι Headerformat ή Detailformat, γιατί το Detailformat 
        'πρέπει να τελειώνει με ένα επιπλέον parameter
        '----------------------------------------------------
        Dim OutputString As String = ""

        With rptFieldFormat
            ' Font.Size and other numbers are converted with the current culture. A size of 8.25
            ' is therefore written with a comma under a culture that uses one.
            OutputString = OutputString & _
                           .Font.Name & "|" & _
                           .Font.Size & "|" & _
                           GetFontStyleDescriptionInGreek(.Font.Style)
            OutputString = OutputString & "|" & _
                           .ForeColor.Name & "|" & _
                           GetAlignmentToComboIndex(rptFieldFormat.Alignment)
            If sw = "DetailFormat" Then
                OutputString = OutputString & "|" & _
                               .ContentFormatType & "|" & _
                               .ContentFormat & "|" & _
                               .BooleanTranslateFormat
            End If
        End With
        Return OutputString

    End Function


    ''' <summary>
    ''' Five parts: the delimiter type as its enum number, the line width, the line color, the
    ''' character, and the character color.
    ''' </summary>
    Private Function SplitDelimiters(ByVal useDelim As ColumnPrintItem.DelimeterTypeEnum, _
                                     ByVal DelimVLine As ColumnPrintItem.VerticalLineStruct, _
                                     ByVal DelimChar As ColumnPrintItem.DelimiterCharacterStruct) As String
        '----------------------------------------------------
        'useDelim = Delimeter Type Vertical line || Delimeter Type Character
        '----------------------------------------------------
        Dim OutputString As String = ""

        OutputString = OutputString & _
                        useDelim & "|" & _
                        DelimVLine.Width & "|" & _
                        DelimVLine.Color.Name & "|"
        ' '|' separates parts in every line, so a '|' delimiter character is stored as "~" to keep
        ' the part count fixed.
        If DelimChar.Character = "|" Then
            OutputString = OutputString & "~"
        Else
            OutputString = OutputString & DelimChar.Character
        End If
        OutputString = OutputString & "|" & _
                       DelimChar.Color.Name

        Return OutputString

    End Function

    ''' <summary>
    ''' Returns two lines joined by vbCrLf, so a single WriteLine puts both into the file. Each line
    ''' is a prefix, then "Portrait=" or "Landscape=", then either Left|Right|Top|Bottom or the
    ''' placeholder word. With swMargin "Current" the prefix is the first Greek text. Any other
    ''' swMargin value selects the Default prefix.
    ''' </summary>
    Private Function SplitMargins(ByVal TheMargins As clsPrinting.clsPrinting.PageMarginsStruct, _
                                  ByVal swMargin As String) As String
        '----------------------------------------------------
        '
        'swMargin = Current || Default
        '           το Current εννοεί τα περιθώρια που ετέθησαν πριν
        'το κλείσιμο του προγράμματος και αποθηκεύονται στο περιθώρι
        'Current του REG file
        '           το Default είναι τα περιθώρια του printer
        '----------------------------------------------------
        Dim OutputString As String = IIf(swMargin = "Current", "Περιθώρια ", "Περιθώρια Default ")
        'Portrait
        With TheMargins
            ' A margins object that is Nothing for this orientation writes the placeholder word
            ' instead of four numbers.
            If IsNothing(.Portrait) Then
                OutputString = OutputString & "Portrait" & "=" & "Κανένα"
            Else
                OutputString = OutputString & _
                                "Portrait" & "=" & _
                                .Portrait.Left & "|" & _
                                .Portrait.Right & "|" & _
                                .Portrait.Top & "|" & _
                                .Portrait.Bottom
            End If
            ' The prefix is repeated, so the landscape line keeps the same Current/Default marking
            ' as the portrait line.
            OutputString = OutputString & vbCrLf & IIf(swMargin = "Current", "Περιθώρια ", "Περιθώρια Default ")
            If IsNothing(.Landscape) Then
                OutputString = OutputString & "Landscape" & "=" & "Κανένα"
            Else
                OutputString = OutputString & _
                               "Landscape" & "=" & _
                               .Landscape.Left & "|" & _
                               .Landscape.Right & "|" & _
                               .Landscape.Top & "|" & _
                               .Landscape.Bottom
            End If
        End With

        Return OutputString

    End Function

#End Region

End Class
