Partial Public Class RptGenerator

#Region " Private & Public Members "


    ''' <summary>
    ''' Default width in characters for text fields. RptAddFieldinRptTable copies it into Platos and
    ''' NbrOfCharacters, so a new text column starts with twelve sample characters.
    ''' </summary>
    Private Const def_TextPlatos As Integer = 12
    ''' <summary>
    ''' Default width for date fields. The fixed date sample text that GetSignsInGrid returns is
    ''' also 10 characters long, so the width and the sample agree.
    ''' </summary>
    Private Const def_DatePlatos As Integer = 10


#End Region


#Region "   Functionality"


    ''' <summary>
    ''' Loads only the structure (columns and their .NET types) of the table chosen in cboTables
    ''' into _objDataset and keeps that table in _objTable. RptAddFieldinRptTable reads column types
    ''' from _objTable, so this must succeed first. On failure it sets ErrorMsg, raises
    ''' OnErrorRptGenerator and returns False.
    ''' </summary>
    Private Function MakeDataObjects() As Boolean
        Try
            ' With no selection, SelectedIndex is -1 and Items(-1) throws. The Catch below then
            ' turns that into a False result.
            Dim strTable As String = cboTables.Items(cboTables.SelectedIndex)
            _objAdapter = New OleDb.OleDbDataAdapter("Select * from [" & strTable & "]", _objConn)
            ' Clearing removes rows left from an earlier use of the dataset before the chosen
            ' table's schema is loaded into it.
            _objDataset.Clear()
            ' FillSchema adds a table named strTable with its columns and types but no rows, which
            ' is all the type lookups need.
            _objAdapter.FillSchema(_objDataset, SchemaType.Source, strTable)
            _objTable = _objDataset.Tables(strTable)

            Return True
        Catch ex As Exception
            Me.ErrorMsg = "Δεν μπορώ να δημιουργήσω τα ADO.NET αντικείμενα" & vbNewLine & ex.Message
            RaiseEvent OnErrorRptGenerator()
            Return False
        End Try
    End Function
#Region "Set the order of Displayed Fields"

    ''' <summary>
    ''' Copies LstRptFields into LstRptFields2 in the same order. UpdateLstRptFields does the
    ''' reverse, so whichever list was edited can be copied over the other to keep both lists
    ''' showing the same field order.
    ''' </summary>
    Private Sub UpdateLstRptFields2()
        LstRptFields2.Items.Clear()
        Dim ii As Integer
        For ii = 0 To LstRptFields.Items.Count - 1
            LstRptFields2.Items.Add(LstRptFields.Items(ii))
        Next
    End Sub
    Private Sub UpdateLstRptFields()
        LstRptFields.Items.Clear()
        Dim ii As Integer
        For ii = 0 To LstRptFields2.Items.Count - 1
            LstRptFields.Items.Add(LstRptFields2.Items(ii))
        Next
    End Sub
    ''' <summary>
    ''' Swaps the selected item with the one above it and moves the selection along, so repeated
    ''' calls keep moving the same item. Index 0 (first) and -1 (nothing selected) do nothing. For
    ''' example, index 2 swaps items 1 and 2 and selects 1. Only the list box changes.
    ''' RptChangeFieldPriorityInRptTable applies the matching move to RptTable.
    ''' </summary>
    Private Sub MoveUpRptField(ByRef Lista As ListBox)
        With Lista
            Dim index As Integer = .SelectedIndex
            Dim Temp As String
            If index > 0 Then
                Temp = .Items(index)
                .Items(index) = .Items(index - 1)
                .Items(index - 1) = Temp
                .SelectedIndex = index - 1
            End If
        End With
    End Sub
    Private Sub MoveDownRptField(ByRef Lista As ListBox)
        With Lista
            Dim index As Integer = .SelectedIndex()
            Dim Temp As String
            ' With 4 items, index 3 is last and 3 < 3 fails, so nothing moves. Index -1 fails the
            ' first test.
            If index >= 0 And index < .Items.Count - 1 Then
                Temp = .Items(index)
                .Items(index) = .Items(index + 1)
                .Items(index + 1) = Temp
                .SelectedIndex = index + 1
            End If
        End With
    End Sub
#End Region
#Region "Create Report Table"

    ''' <summary>
    ''' Empties the report table. MaxRptTable = -1 means no entries even though ReDim leaves slot 0
    ''' allocated, because every loop runs 0 To MaxRptTable and so skips it. It also clears the
    ''' property panel and the preview document.
    ''' </summary>
    Private Sub RptInitRptTable()
        MaxRptTable = -1
        CurrentPosRptTable = -1
        ReDim RptTable(0)

        DisplayRptFldProperties("")
        Me.PpvSkeletos.Document = Nothing
    End Sub
    ''' <summary>
    ''' Appends one RptTable entry for the field at ListIndex in LstTableFields. It sets width,
    ''' decimals, alignments and content format from the column's .NET type, then builds the sample
    ''' text. The field name must be a column of _objTable, so MakeDataObjects must have run for the
    ''' same table.
    ''' </summary>
    Private Sub RptAddFieldinRptTable(ByVal ListIndex As Integer)
        MaxRptTable += 1
        ' ReDim Preserve grows the array by one and keeps earlier entries. The new entry's index,
        ' MaxRptTable, is also what GetSignsInGrid is given further down.
        ReDim Preserve RptTable(MaxRptTable)
        With RptTable(MaxRptTable)

            .Fldname = LstTableFields.Items(ListIndex)

            ' Άντληση πληροφοριών για το συγκεκριμένο πεδίο από τη δομή του πίνακα
            _objColumn = New DataColumn
            _objColumn = _objTable.Columns.Item(.Fldname)

            .FormatDetails = New clsPrinting.ColumnPrintItem
            .FormatDetails.ColumnName = .Fldname
            .FormatDetails.HeaderText = .Fldname
            .FormatDetails.HeaderFormat = New clsPrinting.FormatPrint(_DefaultsHeader)
            .FormatDetails.DetailFormat = New clsPrinting.FormatPrint(_DefaultsContent)

            ' DataType.ToString gives the full type name, such as "System.String". The Select Case
            ' compares that name in upper case.
            .FldType = _objColumn.DataType.ToString

            ' A type not listed in any Case, for example a GUID or a byte array, receives none of
            ' the settings below.
            Select Case .FldType.ToUpper
                Case "SYSTEM.CHAR", "SYSTEM.STRING"
                    .Platos = def_TextPlatos                                    ' es ekteyosi
                    .Decimals = 0
                    .FormatDetails.DetailFormat.Alignment = clsPrinting.clsPrinting.AlignmentEnum.Left
                    .FormatDetails.HeaderFormat.Alignment = clsPrinting.clsPrinting.AlignmentEnum.Left

                    .HasThousandsDelim = False
                    .NbrThousandsDelim = 0

                    .FormatDetails.MeasureColumnWidth = clsPrinting.ColumnPrintItem.MeasureColumnWidthEnum.NumberOfSigns

                Case "SYSTEM.BYTE", _
                     "SYSTEM.INT16", _
                     "SYSTEM.INT32", _
                     "SYSTEM.INT64", _
                     "SYSTEM.UINT16", _
                     "SYSTEM.UINT32", _
                     "SYSTEM.UINT64"

                    ' Integer types are right-aligned, start without a thousands delimiter and
                    ' have their width measured from the sample text.
                    .Platos = def_IntegerPlatos                                'System.Byte ή System.Int16 ή System.Int32
                    .Decimals = 0
                    .HasThousandsDelim = False
                    .NbrThousandsDelim = 0
                    .FormatDetails.HeaderFormat.Alignment = clsPrinting.clsPrinting.AlignmentEnum.Right
                    .FormatDetails.DetailFormat.Alignment = clsPrinting.clsPrinting.AlignmentEnum.Right
                    .FormatDetails.DetailFormat.ContentFormatType = clsPrinting.FormatPrint.ContentFormatTypeEnum.NoProperty
                    .FormatDetails.MeasureColumnWidth = clsPrinting.ColumnPrintItem.MeasureColumnWidthEnum.SampleText

                Case "SYSTEM.SINGLE", _
                     "SYSTEM.DECIMAL", _
                     "SYSTEM.DOUBLE"
                    'παραποίηση εμφάνισης δεκαδικών...
                    .Platos = def_RealPlatos                                   'System.Single ή System.Decimalή System.Double
                    ' Real types start with two decimals. GetSignsInGrid later splits Platos into
                    ' integer digits and these decimal digits.
                    .Decimals = 2
                    .HasThousandsDelim = False
                    .NbrThousandsDelim = 0
                    .FormatDetails.HeaderFormat.Alignment = clsPrinting.clsPrinting.AlignmentEnum.Right
                    .FormatDetails.DetailFormat.Alignment = clsPrinting.clsPrinting.AlignmentEnum.Right
                    .FormatDetails.DetailFormat.ContentFormatType = clsPrinting.FormatPrint.ContentFormatTypeEnum.NoProperty
                    .FormatDetails.MeasureColumnWidth = clsPrinting.ColumnPrintItem.MeasureColumnWidthEnum.SampleText

                Case "SYSTEM.DATETIME"
                    .Platos = def_DatePlatos                                    'παραποίηση εμφάνισης ημερομηνιών
                    .Decimals = 0
                    .HasThousandsDelim = False
                    .NbrThousandsDelim = 0
                    .FormatDetails.HeaderFormat.Alignment = clsPrinting.clsPrinting.AlignmentEnum.Center
                    .FormatDetails.DetailFormat.Alignment = clsPrinting.clsPrinting.AlignmentEnum.Center
                    ' Dates are centred and printed as short dates.
                    .FormatDetails.DetailFormat.ContentFormatType = clsPrinting.FormatPrint.ContentFormatTypeEnum.ShortDate
                    .FormatDetails.MeasureColumnWidth = clsPrinting.ColumnPrintItem.MeasureColumnWidthEnum.NumberOfSigns

                Case "SYSTEM.BOOLEAN"
                    .Platos = def_BooleanPlatos                                'εμφανίζει True ή False "Boolean"
                    .Decimals = 0
                    .HasThousandsDelim = False
                    .NbrThousandsDelim = 0
                    .FormatDetails.HeaderFormat.Alignment = clsPrinting.clsPrinting.AlignmentEnum.Center
                    .FormatDetails.DetailFormat.Alignment = clsPrinting.clsPrinting.AlignmentEnum.Center
                    .FormatDetails.DetailFormat.ContentFormatType = clsPrinting.FormatPrint.ContentFormatTypeEnum.Boolean
                    ' Booleans print through the YesNo translation. DisplayRptFldProperties uses
                    ' this enum value directly as the cboBooleanTranslate index, so the enum order
                    ' must match the combo's item order.
                    .FormatDetails.DetailFormat.BooleanTranslateFormat = clsPrinting.FormatPrint.BooleanTranslateEnum.YesNo
                    .FormatDetails.MeasureColumnWidth = clsPrinting.ColumnPrintItem.MeasureColumnWidthEnum.NumberOfSigns
            End Select

            ' Platos must be set by the Select Case before GetSignsInGrid runs, because it reads
            ' Platos and Decimals from this same entry. For example, a string field gets Platos
            ' 12, so its Signs and SampleText are twelve repeats of one letter.
            .FormatDetails.NbrOfCharacters = .Platos
            .Signs = GetSignsInGrid(MaxRptTable, .Platos)
            .FormatDetails.SampleText = .Signs
        End With

        _objColumn.Dispose()


    End Sub
    ''' <summary>
    ''' Adds every field of LstTableFields in list order. It only appends, so existing entries stay
    ''' and a field already present is added again. Call RptInitRptTable first to start from empty.
    ''' </summary>
    Private Sub RptAddAllFieldsinRptTable()
        Dim ii As Integer
        For ii = 0 To LstTableFields.Items.Count - 1
            RptAddFieldinRptTable(ii)
        Next

    End Sub
    ''' <summary>
    ''' Removes the field selected in LstRptFields from RptTable by shifting later entries up one
    ''' place and then shrinking the array. A selection is required, because SelectedIndex -1 makes
    ''' Items throw and nothing here catches it.
    ''' </summary>
    Private Sub RptRemoveFieldfromRptTable()
        'Αφαίρεση πεδίου απο την δομή.
        'βρίσκουμε την θέση του πεδίου που πρόκειται να αφαιρεθεί
        Dim fldname As String
        Dim pos As Integer
        Dim exists As Boolean
        Dim ii As Integer
        fldname = LstRptFields.Items(LstRptFields.SelectedIndex)
        RptFindFldInRptTable(fldname, pos, exists)
        If exists Then
            ' If the removed field is the one shown in the property panel, the panel is reset and
            ' CurrentPosRptTable becomes -1.
            If pos = CurrentPosRptTable Then
                'δεν έχουν τιμή οι ιδιότητες πεδίου (αφαιρέθηκε).
                DisplayRptFldProperties("")
            End If
            'μετακινουμε ένα "πάνω" την δομή
            For ii = pos + 1 To MaxRptTable
                ' Example: with MaxRptTable 3 and pos 1, entries 2 and 3 are copied to 1 and 2.
                ' Slot 3 then holds a duplicate, which the shrink below drops.
                RptTable(ii - 1) = RptTable(ii)
            Next
        End If

        ' Removing the only entry (MaxRptTable 0) goes to the Else branch, which resets through
        ' RptInitRptTable instead of shrinking the array below index 0.
        If exists And MaxRptTable > 0 Then
            'Αφαίρεση του πεδίου απο την δομή
            MaxRptTable -= 1
            ReDim Preserve RptTable(MaxRptTable)
        Else
            If MaxRptTable = 0 Then
                Call RptInitRptTable()
            End If
        End If


    End Sub
    ''' <summary>
    ''' Swaps the selected field in RptTable with its neighbour, keeping RptTable in the same order
    ''' as the list moved by MoveUpRptField or MoveDownRptField. Direction must be exactly "UP" or
    ''' "DOWN", and any other text moves nothing. Both list moves keep the same item selected, so
    ''' the name read here is the same before and after the list move.
    ''' </summary>
    Private Sub RptChangeFieldPriorityInRptTable(ByRef Lista As ListBox, ByVal Direction As String)
        Dim fldname As String
        Dim pos As Integer
        Dim exists As Boolean

        fldname = Lista.Items(Lista.SelectedIndex)
        RptFindFldInRptTable(fldname, pos, exists)

        If exists Then
            Dim oTempRef As RptFieldRec
            'αν δεν είναι το πρώτο
            If pos > 0 And Direction = "UP" Then
                'θα εναλλάξει θέσεις με προηγούμενο του
                oTempRef = RptTable(pos - 1)
                RptTable(pos - 1) = RptTable(pos)
                RptTable(pos) = oTempRef
                ' CurrentPosRptTable follows the moved entry, so the property panel keeps showing
                ' the field that moved.
                CurrentPosRptTable = pos - 1
            ElseIf pos < MaxRptTable And Direction = "DOWN" Then
                oTempRef = RptTable(pos + 1)
                RptTable(pos + 1) = RptTable(pos)
                RptTable(pos) = oTempRef
                CurrentPosRptTable = pos + 1
            End If
            Call DisplayRptFldProperties(RptTable(CurrentPosRptTable).Fldname)
        End If
    End Sub
    ''' <summary>
    ''' Linear search by exact, case-sensitive name, stopping at the first match. It returns pos -1
    ''' and found False when the name is absent or the table is empty (MaxRptTable -1 runs no loop).
    ''' </summary>
    Private Sub RptFindFldInRptTable(ByVal strRptField As String, ByRef pos As Integer, ByRef found As Boolean)
        Dim ii As Integer
        'Αποτελέσματα
        pos = -1
        found = False

        For ii = 0 To MaxRptTable
            If RptTable(ii).Fldname = strRptField Then
                pos = ii
                found = True
                Exit For
            End If
        Next

    End Sub
#End Region

    ''' <summary>
    ''' Shows the properties of the entry named RptFld in the panel controls. An empty name clears
    ''' the panel. Because the search writes CurrentPosRptTable through ByRef, this call also
    ''' decides which entry is current. Errors are reported through ErrorMsg and
    ''' OnErrorRptGenerator.
    ''' </summary>
    Private Sub DisplayRptFldProperties(ByVal RptFld As String)

        Dim exists As Boolean

        Try
            ' The Boolean controls are hidden first and only the Boolean branch shows them again,
            ' so they do not stay visible after switching to another field.
            LblBooleanTranslate.Visible = False
            cboBooleanTranslate.Visible = False

            If RptFld.Length = 0 Then
                'με μηδενικό μήκος έχουμε εντολή επαναφοράς των στοιχείων
                CurrentPosRptTable = -1
                TxtCaptionRptField.Text = ""
                UpDownPlatos.Value = 1
                TxtDecimalsRptField.Text = ""
                cboAlignField.SelectedIndex = 0
                LblFieldProperties.Text = ""
            Else
                ' CurrentPosRptTable is passed ByRef, so the search sets it directly, to -1 when
                ' the name is not found.
                Call RptFindFldInRptTable(RptFld, CurrentPosRptTable, exists)

                If exists Then
                    With RptTable(CurrentPosRptTable)

                        TxtCaptionRptField.Text = .FormatDetails.HeaderText
                        UpDownPlatos.Value = .Platos
                        Select Case .FldType.ToUpper
                            Case "SYSTEM.SINGLE", _
                                 "SYSTEM.DECIMAL", _
                                 "SYSTEM.DOUBLE"

                                LblDecimals.Visible = True
                                TxtDecimalsRptField.Visible = True
                                TxtDecimalsRptField.Text = CStr(.Decimals)
                                ChkThousandsDelim.Visible = True
                                ' IIf returns an Object, and here that value is just the
                                ' HasThousandsDelim flag.
                                ChkThousandsDelim.Checked = IIf(.HasThousandsDelim, True, False)

                            Case "SYSTEM.BYTE", _
                                 "SYSTEM.INT16", _
                                 "SYSTEM.INT32", _
                                 "SYSTEM.INT64", _
                                 "SYSTEM.UINT16", _
                                 "SYSTEM.UINT32", _
                                 "SYSTEM.UINT64"
                                LblDecimals.Visible = False
                                TxtDecimalsRptField.Visible = False
                                TxtDecimalsRptField.Text = ""
                                ChkThousandsDelim.Visible = True
                                ChkThousandsDelim.Checked = IIf(.HasThousandsDelim, True, False)
                            Case "SYSTEM.BOOLEAN"
                                LblDecimals.Visible = False
                                TxtDecimalsRptField.Visible = False
                                TxtDecimalsRptField.Text = ""
                                ChkThousandsDelim.Visible = False


                                ' The Boolean label and combo take the places of the decimals
                                ' label and the thousands checkbox, which this branch hides.
                                LblBooleanTranslate.Location = LblDecimals.Location
                                LblBooleanTranslate.Visible = True
                                cboBooleanTranslate.Location = ChkThousandsDelim.Location
                                cboBooleanTranslate.Visible = True
                                cboBooleanTranslate.SelectedIndex = .FormatDetails.DetailFormat.BooleanTranslateFormat
                            Case Else
                                LblDecimals.Visible = False
                                TxtDecimalsRptField.Visible = False
                                TxtDecimalsRptField.Text = ""
                                ChkThousandsDelim.Visible = False

                        End Select
                        ' Maps the detail alignment to a combo index with
                        ' GetAlignmentToComboIndex, the same mapping SplitFormat uses when writing
                        ' the report file.
                        cboAlignField.SelectedIndex = GetAlignmentToComboIndex(.FormatDetails.DetailFormat.Alignment)
                        LblFieldProperties.Text = (GetDescriptionFieldContentProperties(RptTable(CurrentPosRptTable).FormatDetails))

                    End With

                Else
                    'το πεδίο δεν υπάρχει...αφαιρέθηκε;
                    TxtCaptionRptField.Text = ""
                    UpDownPlatos.Value = 1
                    TxtDecimalsRptField.Text = ""
                    cboAlignField.SelectedIndex = 0
                    CurrentPosRptTable = -1
                End If
            End If
        Catch ex As Exception
            Me.ErrorMsg = "Δεν μπορώ να εμφανίσω τις ιδιότητες του πεδίου " & RptFld & vbNewLine & ex.Message
            RaiseEvent OnErrorRptGenerator()
        End Try
    End Sub
#Region " GridDefine "

    ''' <summary>
    ''' Widens Platos to the header text length when the header is at least Platos plus the
    ''' delimiter count. Example: header of 6 characters, Platos 5 and one delimiter gives 6 &gt;=
    ''' 6, so Platos becomes 6. A header of 5 characters fails the test, and Platos stays 5.
    ''' </summary>
    Private Sub GrdDefineColWidth(ByVal indexCol As Integer)
        Dim a, b As Integer
        With RptTable(indexCol)
            a = .FormatDetails.HeaderText.Length
            b = .Platos
            If a >= b + .NbrThousandsDelim Then
                RptTable(indexCol).Platos = a
            Else
                RptTable(indexCol).Platos = b
            End If
        End With
    End Sub
    Private Sub GrdDefineSigns(ByVal indexCol As Integer)
        Dim a As Integer = RptTable(indexCol).Platos
    End Sub
    ''' <summary>
    ''' Builds the sample text for column indexCol, which becomes SampleText for width measuring. It
    ''' reads FldType, Decimals, Platos and HasThousandsDelim from the entry, so those must be set
    ''' before the call. On an exception it reports through the event and returns "ERR".
    ''' </summary>
    Private Function GetSignsInGrid(ByVal indexCol As Integer, ByVal MaxSigns As Integer) As String
        Try


            With RptTable(indexCol)
                Dim typ As String = .FldType.ToUpper
                Dim strDecimalSigns As String
                Dim strIntegerSigns As String
                Dim NbrIntegerSigns As Integer

                Select Case typ

                    Case "SYSTEM.CHAR", "SYSTEM.STRING"
                        'Βγάζει πληροφορία για την εμφάνιση το πλήθος των μεγαλύτερων πεδίων για μια στήλη. 
                        Return FillString(MaxSigns, "Χ")

                    Case "SYSTEM.BYTE", _
                         "SYSTEM.INT16", _
                         "SYSTEM.INT32", _
                         "SYSTEM.INT64", _
                         "SYSTEM.UINT16", _
                         "SYSTEM.UINT32", _
                         "SYSTEM.UINT64"


                        ' Delimiters are added only for more than three digits. MaxSigns 3 gives
                        ' "999" even when HasThousandsDelim is set.
                        If .HasThousandsDelim And (MaxSigns > 3) Then
                            Return PutThousandsDelimInSign(indexCol, MaxSigns)
                        Else
                            Return FillString(MaxSigns, "9")
                        End If

                    Case "SYSTEM.SINGLE", _
                         "SYSTEM.DECIMAL", _
                         "SYSTEM.DOUBLE"


                        If .Decimals > 0 Then
                            strDecimalSigns = FillString(.Decimals, "0")
                        Else
                            strDecimalSigns = ""
                        End If

                        ' The integer part uses the entry's Platos rather than MaxSigns. Example:
                        ' Platos 8 and Decimals 2 give 6 integer digits, "999999,00", or
                        ' "999.999,00" with the delimiter.
                        NbrIntegerSigns = .Platos - .Decimals

                        If .HasThousandsDelim And (NbrIntegerSigns > 3) Then
                            strIntegerSigns = PutThousandsDelimInSign(indexCol, NbrIntegerSigns)
                        Else
                            strIntegerSigns = FillString(NbrIntegerSigns, "9")
                        End If
                        ' The sample uses a comma before the decimals and dots between thousands,
                        ' matching PutThousandsDelimInSign.
                        Return strIntegerSigns & IIf(strDecimalSigns.Length > 0, "," & strDecimalSigns, "")


                    Case "SYSTEM.DATETIME"
                        'Βγάζει πληροφορία για την εμφάνιση ημερομηνιών dd/mm/yyyy
                        Return "HH/MM/EEEE"

                    Case "SYSTEM.BOOLEAN"
                        'εμφανίζει True ή False "Boolean"
                        Return True
                End Select
            End With

        Catch ex As Exception
            Me.ErrorMsg = "Πρόβλημα στη δημιουργία των σημαδιών για τη στήλη " & indexCol & vbNewLine & ex.Message
            RaiseEvent OnErrorRptGenerator()
            Return "ERR"
        End Try


    End Function

    ''' <summary>
    ''' Builds NbrSigns nines from the right and puts "." before every digit that starts a new group
    ''' of three. It stores the delimiter count in NbrThousandsDelim, which GrdDefineColWidth adds
    ''' to the width test. Example: NbrSigns 7 adds delimiters at ii 4 and ii 7, giving "9.999.999"
    ''' and a count of 2.
    ''' </summary>
    Public Function PutThousandsDelimInSign(ByVal indexCol As Integer, ByVal NbrSigns As Integer) As String
        Dim ii As Integer
        Dim strSigns As String = ""
        Dim NbrThousandDelim As Byte = 0
        For ii = 1 To NbrSigns
            If (ii > 1) And ((ii Mod 3) = 1) Then
                strSigns = "9." & strSigns
                NbrThousandDelim += 1
            Else
                strSigns = "9" & strSigns
            End If
        Next
        RptTable(indexCol).NbrThousandsDelim = NbrThousandDelim
        Return strSigns
    End Function
#End Region

    ''' <summary>
    ''' Rebuilds the criteria in CriteriaReport and stores its string for SelectData to append after
    ''' "where". The string is emptied first so a failure leaves no old criteria behind. Exceptions
    ''' are swallowed and give False.
    ''' </summary>
    Private Function CreateCriteria() As Boolean
        rptCriteriaString = ""

        Try

            With CriteriaReport
                .CreateCriteriaStringAndCollection()
                rptCriteriaString = .CriteriaString
            End With
            Return True
        Catch
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Same as CreateCriteria for sorting. SelectData appends rptSortString after "order by".
    ''' </summary>
    Private Function CreateSorting() As Boolean
        rptSortString = ""

        Try

            With SortReport
                .CreateSortStringAndCollection()
                rptSortString = .SortString
            End With
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds a SELECT of the RptTable fields, in RptTable order, from the chosen table, adding
    ''' criteria and sort when present. It fills _objDatasetSelectedData under the table name, wraps
    ''' the result in a DataView and records the row count. CreateCriteria and CreateSorting must
    ''' run first so both strings are current. With no table or no fields it shows a message and
    ''' returns False.
    ''' </summary>
    Private Function SelectData() As Boolean

        Try
            If cboTables.SelectedIndex < 0 Then
                MsgBox("Δεν έχετε επιλέξει κάποιον πίνακα/ερώτημα", MsgBoxStyle.Information, "Επιλογή δεδομένων")
                Return False
            End If
            If MaxRptTable < 0 Then
                MsgBox("Δεν έχετε επιλέξει πεδία εκτύπωσης", MsgBoxStyle.Information, "Επιλογή δεδομένων")
                Return False
            End If
            Dim FldList As String = ""
            Dim ii As Integer
            Dim strTable As String = cboTables.Items(cboTables.SelectedIndex)
            For ii = 0 To MaxRptTable
                If FldList.Length = 0 Then
                    ' Brackets let names with spaces through. Example: fields A and B from table T
                    ' with criteria X give "Select [A],[B] from [T] where X".
                    FldList = "Select [" & RptTable(ii).Fldname & "]"
                Else

                    FldList = FldList & ",[" & RptTable(ii).Fldname & "]"
                End If
            Next

            FldList = FldList & " from [" & strTable & "]"

            If rptCriteriaString.Length > 0 Then
                FldList = FldList & " where " & rptCriteriaString
            End If
            If rptSortString.Length > 0 Then
                FldList = FldList & " order by " & rptSortString
            End If

            ' Σελίδα 1096
            ' Δημιουργώ  το DataSet
            ' Δημιουργώ τον DataAdapter
            ' Και γεμίζω το DataSet με δεδομένα.
            If Not _objAdapterSelectedData Is Nothing Then
                _objAdapterSelectedData = Nothing
            End If
            _objAdapterSelectedData = New OleDb.OleDbDataAdapter(FldList, _objConn)
            ' Clearing first stops Fill from adding the new rows to the rows of an earlier
            ' selection under the same table name.
            _objDatasetSelectedData.Clear()
            _objAdapterSelectedData.Fill(_objDatasetSelectedData, strTable)

            If Not _objDataViewSelectedData Is Nothing Then
                _objDataViewSelectedData = Nothing
            End If

            _objDataViewSelectedData = New DataView(_objDatasetSelectedData.Tables(strTable))
            ' The view has no filter, so its Count equals the number of rows filled.
            _NbrOfSelectedDataRows = _objDataViewSelectedData.Count()
            Return True
        Catch ex As Exception
            MsgBox("Δεν μπορώ να επιλέξω τα δεδομένα." & vbNewLine & ex.Message)
            ' On failure, all selected-data objects are reset, so no partial result remains for
            ' later use.
            _objAdapterSelectedData = Nothing
            _objDatasetSelectedData.Clear()
            _objDataViewSelectedData = Nothing
            Return False
        End Try

    End Function


#End Region


End Class
