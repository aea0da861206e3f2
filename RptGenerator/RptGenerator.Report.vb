' Builds the report layout from the field entries in RptTable and turns it into either an
' on-screen skeleton or a full data report. UpdateSkeleton creates a one-row DataTable of string
' columns, filled with each field's Signs, and passes it to CreateReport with "Skeleton".
' CreateReport copies the generator's _rpt* settings and margins onto a clsPrinting object and
' adds one ColumnPrintItem per RptTable entry. Depending on whatReport, it then attaches the
' object to PpvSkeletos, previews it or prints it. RptTable must be filled before either method
' runs, and numeric patterns in Signs are converted by GetNumericFormatForReport.
Imports System.Data
Imports System.Drawing.Printing

Partial Public Class RptGenerator

#Region "Structures"

    ''' <summary>
    ''' One entry of RptTable, indexed in step with the report columns: Fldname names both the
    ''' skeleton column and the print column, and Platos competes with the length of Signs for the
    ''' column width.
    ''' </summary>
    Private Structure RptFieldRec
        Dim Fldname As String   ' Το FieldName του RecordSet
        Dim FldType As String   ' Ο τύπος του πεδίου (connection field) σύμφωνα με το .Net
        Dim Platos As Byte  'Εμφανιζόμενο μήκος 
        Dim Decimals As Byte
        Dim HasThousandsDelim As Boolean
        Dim NbrThousandsDelim As Byte
        ''' <summary>
        ''' Supplies the header text, header and detail formats, delimiter settings and measuring
        ''' options that CreateReport copies into each new ColumnPrintItem.
        ''' </summary>
        Dim FormatDetails As clsPrinting.ColumnPrintItem
        ''' <summary>
        ''' Pattern text that serves as the skeleton's sample row and, for numeric field types, as
        ''' the source of the detail format, with "9" for digits, "." for thousands and "," for
        ''' decimals.
        ''' </summary>
        Dim Signs As String
    End Structure

#End Region

#Region "Custom Enumerations"
    ''' <summary>
    ''' No explicit values are given, so members number from Black = 0 up to White = 15 in the order
    ''' listed.
    ''' </summary>
    Public Enum ColorsEnum
        Black
        Maroon
        Green
        Olive
        Navy
        Purple
        Teal
        Gray
        Silver
        Red
        Lime
        Yellow
        Blue
        Fuchsia
        Aqua
        White
    End Enum
    Public Enum LineStyleEnum
        Solid
        Dash
        DashDot
        DashDotDot
        Dot
    End Enum
    ''' <summary>
    ''' Explicit values start at 1, so no width maps to zero.
    ''' </summary>
    Public Enum LineWidthEnum
        VeryThin = 1
        Thin = 2
        Fat = 3
        VeryFat = 4
    End Enum

#End Region

    Public Delegate Sub OnCloseRptGeneratorEventHandler()
    Public Delegate Sub OnErrorRptGeneratorEventHandler()

#Region "Methods"

    ''' <summary>
    ''' Ενημερώνει τα labals που βρίσκονται στο userControl ώστε να εμφανίσει το τωρινά επιλεγμένα properties 
    ''' del σύντομη περιγραφή
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetLabelDescriptions()
        ' Each label is filled by its matching description helper from the current setting, so the
        ' labels reflect those settings only as of this call.
        Me.LblTitleProperties.Text = GetDescriptionTitleProperties(_rptTitle)
        Me.LblAutoAAProperties.Text = GetDescriptionAutoAAContentProperties(_rptAutoAA)
        Me.LblPrintDateProperties.Text = GetDescriptionPrintDateProperties(_rptPrintDate)
        Me.LblPrintPageProperties.Text = GetDescriptionPrintPageNumberProperties(_rptPrintPageNumber)
        Me.LblDetailLinesProperties.Text = GetDescriptionPrintDetailLineProperties(_rptPensPrinting.PenForDetailLine)
    End Sub

#Region "Handle Skeletos"
    Private Sub UpdateSkeleton()

        ' A negative MaxRptTable is taken to mean there are no fields: the preview loses its
        ' document and is redrawn blank, and no table is built.
        If MaxRptTable < 0 Then
            PpvSkeletos.Document = Nothing
            PpvSkeletos.InvalidatePreview()
            Exit Sub
        End If

        Try

            Dim NewCol As DataColumn
            Dim NewRow As DataRow

            ' κρατάω έναν πίνακα για να μπορώ να προευθύνω τις γραμμές
            If _objSkeleton IsNot Nothing Then
                _objSkeleton = Nothing
            End If
            ' A new printing object is created on every rebuild, so columns and settings from the
            ' previous skeleton cannot carry over.
            _objSkeleton = New clsPrinting.clsPrinting
            If _objSkeletonTable IsNot Nothing Then
                _objSkeletonTable.Dispose()
            End If
            _objSkeletonTable = New DataTable

            '************************************************
            Dim iii As Integer
            Dim MaxRpt As Int32

            ' The entry count of RptTable; with zero entries the table gets no columns but still
            ' receives one empty row.
            MaxRpt = RptTable.GetLength(0)

            For iii = 0 To MaxRpt - 1
                NewCol = New DataColumn

                NewCol.ColumnName = RptTable(iii).Fldname
                NewCol.Caption = RptTable(iii).FormatDetails.HeaderText
                ' Every column is a string because the single row holds pattern text, not field
                ' values.
                NewCol.DataType = System.Type.GetType("System.String")
                NewCol.AllowDBNull = True

                _objSkeletonTable.Columns.Add(NewCol)
                NewCol.Dispose()
            Next iii

            NewRow = _objSkeletonTable.NewRow
            For iii = 0 To MaxRpt - 1
                ' Column positions match RptTable indexes, so each cell shows that field's Signs
                ' as a sample of its layout.
                NewRow(iii) = RptTable(iii).Signs
            Next iii

            NewRow.EndEdit()
            _objSkeletonTable.Rows.Add(NewRow)

            ' "Skeleton" selects the branch in CreateReport that hangs the document on PpvSkeletos
            ' with detail lines switched off.
            CreateReport(_objSkeleton, _objSkeletonTable.DefaultView, "Skeleton", "Δεν μπορώ να ενημερώσω το Σκελετό του report", "Σκελετός report")

        Catch Ex As Exception
            MsgBox("Δεν μπορώ να δημιουργήσω τα πεδία για το Σκελετό του report" & vbCrLf & Ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Σκελετός report")
        End Try
    End Sub
#End Region

#Region "create report"

    ''' <summary>
    ''' whatReport picks the outcome: "Skeleton" feeds the preview control, "DataReportPreview" and
    ''' "DataReportPrint" preview or print. Any other value configures the object and stops there.
    ''' Errors are shown with the caller's message and title, not rethrown.
    ''' </summary>
    Private Sub CreateReport(ByRef objReport As clsPrinting.clsPrinting, ByRef DatSource As DataView, ByVal whatReport As String, ByVal ErrMsg As String, ByVal ErrTitle As String)

        Dim j As Integer
        Dim NewCD As clsPrinting.ColumnPrintItem
        Dim MaxRpt As Integer
        Dim DefaultMargins As clsPrinting.clsPrinting.PageMarginsStruct

        MaxRpt = RptTable.GetLength(0)


        'Create Columns
        Try
            ' Clearing first keeps a reused report object from accumulating duplicate columns.
            If objReport IsNot Nothing Then objReport.Columns.Clear()
            With objReport

                .DataSource = DatSource
                .AutoAA = _rptAutoAA
                .Title = _rptTitle
                .PrintFooterLine = _rptPrintFooterLine
                .PrintDate = _rptPrintDate
                .PrintPageNumber = _rptPrintPageNumber
                .PageOrientation = _PageOrientation          'Portrait/Landscape
                ' Only the margins member that matches the current orientation is replaced with
                ' the stored values, and the edited copy is then assigned back.
                DefaultMargins = .PageMarginsCurrent
                If .PageOrientation = clsPrinting.clsPrinting.PageOrientationEnum.Portrait Then
                    DefaultMargins.Portrait = New Margins(_CurrentMargins.Portrait.Left, _CurrentMargins.Portrait.Right, _CurrentMargins.Portrait.Top, _CurrentMargins.Portrait.Bottom)
                Else
                    DefaultMargins.Landscape = New Margins(_CurrentMargins.Landscape.Left, _CurrentMargins.Landscape.Right, _CurrentMargins.Landscape.Top, _CurrentMargins.Landscape.Bottom)
                End If
                .PageMarginsCurrent = DefaultMargins
                .PrintVerticalLineOnLeftMargin = _rptPrintVLineOnLeftMargin
                .PrintVerticalLineOnRightMargin = _rptPrintVLineOnrightMargin
                .VerticalLineOnLeftMargin = _rptVLineOnLeftMargin
                .VerticalLineOnRightMargin = _rptVLineOnRightMargin
                .PrintRemainingVerticalLinesOnMargins = _rptPrintRemainingVerticalLinesOnMargins
                .PrintLineOnFieldsOnly = _rptPrintLineOnFieldsOnly
                .PensPrinting = _rptPensPrinting
                .SpaceWidth = _rptSpaceWidth
                .DisplayMessageWhenFieldIsOverMargin = _DisplayMessageWhenFieldIsOverMargin


                For j = 0 To MaxRpt - 1
                    NewCD = New clsPrinting.ColumnPrintItem

                    NewCD.ColumnName = RptTable(j).Fldname
                    NewCD.HeaderText = RptTable(j).FormatDetails.HeaderText
                    NewCD.HeaderFormat = New clsPrinting.FormatPrint(RptTable(j).FormatDetails.HeaderFormat)
                    NewCD.DetailFormat = New clsPrinting.FormatPrint(RptTable(j).FormatDetails.DetailFormat)
                    ' Number patterns apply only to data reports, because the skeleton row holds
                    ' strings and needs no numeric format.
                    If whatReport = "DataReportPreview" Or whatReport = "DataReportPrint" Then
                        Select Case RptTable(j).FldType.ToUpper
                            ' Both sides are upper-cased, so the type name matches regardless of
                            ' case; a type outside this list, such as System.String, keeps the
                            ' detail format taken from FormatDetails.
                            Case "System.Byte".ToUpper, "System.Int16".ToUpper, "System.Int32".ToUpper, "System.Int64".ToUpper, _
                                 "System.UInt16".ToUpper, "System.UInt32".ToUpper, "System.UInt64".ToUpper, _
                                 "System.Single".ToUpper, "System.Decimal".ToUpper, "System.Double".ToUpper
                                NewCD.DetailFormat.ContentFormat = GetNumericFormatForReport(RptTable(j).Signs)
                        End Select
                    End If
                    NewCD.UseDelimiter = RptTable(j).FormatDetails.UseDelimiter
                    NewCD.DelimiterVerticalLine = RptTable(j).FormatDetails.DelimiterVerticalLine
                    NewCD.DelimiterCharacter = RptTable(j).FormatDetails.DelimiterCharacter
                    ' Copied after the DetailFormat object has been built, so the translation
                    ' setting is set on the new object the column will use.
                    NewCD.DetailFormat.BooleanTranslateFormat = RptTable(j).FormatDetails.DetailFormat.BooleanTranslateFormat
                    NewCD.MeasureColumnWidth = RptTable(j).FormatDetails.MeasureColumnWidth
                    NewCD.SampleText = RptTable(j).FormatDetails.SampleText

                    ' The column width is the larger of Platos and the pattern length, e.g. Platos
                    ' 5 with Signs "999.999,99" (10 characters) gives 10.
                    If RptTable(j).Platos > RptTable(j).Signs.Length Then
                        NewCD.NbrOfCharacters = RptTable(j).Platos
                    Else
                        NewCD.NbrOfCharacters = RptTable(j).Signs.Length
                    End If
                    .Columns.Add(NewCD)
                    NewCD = Nothing
                Next j

                Select Case whatReport

                    Case "Skeleton"
                        .PrintDetailLines = False
                        PpvSkeletos.Document = objReport.PrintDoc
                        ' The pages of the previous skeleton are dropped and the new ones drawn.
                        PpvSkeletos.InvalidatePreview()
                        PpvSkeletos.Invalidate()
                        ' The zoom is applied again after the document swap, so the new skeleton
                        ' shows at the stored zoom level.
                        PpvSkeletos.Zoom = _ZoomSkeleton
                    Case "DataReportPreview", "DataReportPrint"
                        ' Unlike the skeleton, data reports follow the user's detail-line setting.
                        .PrintDetailLines = _rptPrintDetailLine
                        If whatReport = "DataReportPreview" Then
                            objReport.PrintPreview()
                        Else
                            objReport.Print()
                        End If
                End Select
            End With

        Catch Ex As Exception

            MsgBox(ErrMsg & vbCrLf & Ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, ErrTitle)
        End Try

    End Sub
    ''' <summary>
    ''' Turns a Signs pattern into a .NET numeric format by swapping the separators through "*" as a
    ''' placeholder, e.g. "999.999,99" → "###.###,##" → "###.###*##" → "###,###*##" → "###,###.##".
    ''' Any "*" already in the input also ends up as ".".
    ''' </summary>
    Private Function GetNumericFormatForReport(ByVal SignsFormat As String) As String
        Dim NewTranslation As String

        NewTranslation = SignsFormat.Replace("9", "#")
        NewTranslation = NewTranslation.Replace(",", "*")
        NewTranslation = NewTranslation.Replace(".", ",")
        NewTranslation = NewTranslation.Replace("*", ".")
        Return NewTranslation
    End Function
    ''' <summary>
    ''' Παίρνει ένα string, υποθέτει ότι είναι το format που εφαρμόστηκε για ένα πεδίο και υπολογίζει τους χιλιαδικούς "." 
    ''' που περιέχει.
    ''' </summary>
    ''' <param name="strSign"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetNbrOfThousandsPoints(ByVal strSign As String) As Integer
        Dim i As Integer
        Dim NumOfThousands As Integer

        ' Counts every "." in the pattern, which in Signs marks a thousands point, e.g.
        ' "9.999.999,99" gives 2; an empty string gives 0.
        NumOfThousands = 0
        For i = 0 To strSign.Length - 1
            If strSign.Substring(i, 1) = "." Then
                NumOfThousands = NumOfThousands + 1
            End If
        Next i
        Return NumOfThousands
    End Function

#End Region

#End Region

    ''' <summary>
    ''' Pairs a field name with a visibility flag.
    ''' </summary>
    Private Structure _VisibleFieldItemStruct
        Public FldName As String
        Public IsVisible As Boolean
    End Structure

End Class
