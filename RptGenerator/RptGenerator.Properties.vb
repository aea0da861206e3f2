' Provides the design-time properties, construction, load-time setup and field-transfer handling
' of the RptGenerator report designer, which reads an OLE DB database file, lists its tables and
' queries, and lets the user move table fields into a report layout. Setting DatabaseFileName
' builds the table catalog and initialises the tabs, and choosing a table in cboTables rebuilds
' the field lists, resets the layout held in RptTable and hands the table to the criteria and sort
' controls. Field visibility is kept in the _VisibleFields array, which the field list consults
' and which is also passed on to the criteria and sort controls. Printing defaults are copied from
' one clsPrinting instance, so the fields that read it must be initialised after it. Failures are
' reported by setting ErrorMsg and raising OnErrorRptGenerator.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.IO.Directory
Imports CriteriaControl
Imports System.Data

Partial Public Class RptGenerator

    ''' <summary>
    ''' Criteria tab control; it receives the selected table as its DataTableSource and is told of
    ''' every field hidden or shown through SetCriteriaFieldVisible.
    ''' </summary>
    Private WithEvents CriteriaReport As CriteriaControl.CriteriaControl
    ''' <summary>
    ''' Stays True while the form's Load handler runs and is cleared as that handler's last step, so
    ''' code reacting to control changes can tell initial setup apart from user edits.
    ''' </summary>
    Dim _IsFirstTimeLoaded As Boolean = True    ' indicates first time form load
#Region " Percistable properties"

    '------------ Properties that can be presisted -------------------
    ' NOTE WE USE [BROWSABLE(FASLE)] ATTRIBUTE BECAUSE WE WANT TO DISPLAY 
    ' THIS PROPERTY DOCUMENTATION BUT WE DON'T WANT TO CONFUSE THE DEVELOPER
    ' BY LISTING THE PROPERTY ON THE IDE PROPERTY LIST.

#Region "Database properties"

    ''' <summary>
    ''' Holds the text of the latest error; the members below set it before raising
    ''' OnErrorRptGenerator so that handlers can read the reason from here.
    ''' </summary>
    <Browsable(False), EditorBrowsable(EditorBrowsableState.Always), CategoryAttribute("Appearance"), DescriptionAttribute("Το κείμενο λάθους που θα εμφανίζεται")> Public Property ErrorMsg() As String
        Get
            Return _ErrorMsg
        End Get
        Set(ByVal Value As String)
            _ErrorMsg = Value
        End Set
    End Property

    ''' <summary>
    ''' Assigning an empty string resets the report; any other value is loaded only if its table
    ''' catalog can be built, and the stored file name changes only on that success path.
    ''' </summary>
    <Browsable(False), EditorBrowsable(EditorBrowsableState.Always), CategoryAttribute("Data"), DescriptionAttribute("Το όνομα (path name) του αρχείου Βάσης Δεδομένων ")> Public Property DatabaseFileName() As String
        Get
            Return _DatabaseFileName
        End Get
        Set(ByVal Value As String)
            ' A Nothing value is not tested for, so callers should pass an empty string to clear
            ' the database.
            If Value.Length = 0 Then
                ResetReport()
            Else
                ' The catalog must be built first; if it fails, the previous database name, labels
                ' and tabs stay as they were and only the error is raised.
                If MakeTablesCatalog(Value) Then
                    ' The label shows the file name without its folder, while _DatabaseFileName
                    ' keeps the full path given.
                    _DatabaseFileNameNoPath = GetFileNameNoPath(Value)
                    LblDatabaseName.Text = _DatabaseFileNameNoPath
                    LblReportFileName.Text = ""   ' report change
                    _DatabaseFileName = Value
                    ' Marks that the database part of the report has been read; it is set on the
                    ' success path before the tabs are initialised.
                    _swDatabaseRptRead = True
                    '------------- report change -------------
                    _ReportFileName = ""
                    ' A newly opened database clears the report file name and label, so no earlier
                    ' report stays attached to a different database.
                    If Not InitTabsByDatabase(Value) Then
                        _ErrorMsg = "Δεν μπορώ να αρχικοποιήσω τις καρτέλες (tabs)"
                        RaiseEvent OnErrorRptGenerator()
                    End If
                    '------------- end report change ----------
                Else
                    ' Reached when MakeTablesCatalog returns False, meaning no table or query list
                    ' could be made.
                    _ErrorMsg = "Δεν μπορώ να δημιουργήσω τη λίστα των πινάκων/queries της Βάσης Δεδομένων"
                    RaiseEvent OnErrorRptGenerator()
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Reading a report goes through RptRead; its result decides whether the error event is raised,
    ''' and ErrorMsg is not set here before raising it.
    ''' </summary>
    <Browsable(False), EditorBrowsable(EditorBrowsableState.Always), CategoryAttribute("Data"), DescriptionAttribute("Το όνομα (path name) του report αρχείου")> Public Property ReportFileName() As String
        Get
            Return _ReportFileName
        End Get
        Set(ByVal Value As String)
            ' Empty means reset, as with DatabaseFileName.
            If Value.Length = 0 Then
                ResetReport()
            Else
                ' On failure the event is raised with whatever ErrorMsg currently holds.
                If Not RptRead(Value) Then
                    RaiseEvent OnErrorRptGenerator()
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' The setter never writes _TableName itself; it only selects the matching entry in cboTables,
    ''' and that combo's SelectedIndexChanged handler stores the name and rebuilds the field lists.
    ''' </summary>
    <Browsable(False), EditorBrowsable(EditorBrowsableState.Always), CategoryAttribute("Data"), DescriptionAttribute("Το όνομα του πίνακα/ερωτήματος")> Public Property TableName() As String
        Get
            Return _TableName
        End Get
        Set(ByVal Value As String)
            ' Nothing is done until a database has been set, because before that cboTables holds
            ' no entries to match against.
            If Value.Length = 0 Or _DatabaseFileName.Length = 0 Then
                Exit Property
            End If

            Dim indexstart As Integer
            ' FindString matches the first entry that begins with the text, so a value such as
            ' "Orders" can select an entry named "OrdersArchive" if that entry comes first.
            indexstart = cboTables.FindString(Value)
            ' If no entry matches, the current table selection is left unchanged.
            If indexstart >= 0 Then
                cboTables.SelectedIndex = indexstart
            End If

        End Set
    End Property

#End Region

#Region "Table-Query catalog"

    ''' <summary>
    ''' Connection, catalogs, adapter, dataset and table shared by the catalog building and table
    ''' loading steps; _objTable is the table whose columns fill the field list.
    ''' </summary>
    Private _objConn As New OleDb.OleDbConnection

    Private _objTablesCatalog As New DataTable
    Private _objQueriesCatalog As New DataTable
    Private _objAdapter As New OleDb.OleDbDataAdapter
    Private _objDataset As New DataSet
    Private _objTable As New DataTable

    Private _DatabaseFileName As String = ""
    Private _DatabaseFileNameNoPath As String = ""

#End Region

#Region " Printing Properties "
    ''' <summary>
    ''' Orientation starts as Landscape; the PageOrientation setter moves cboOrientation to index 0
    ''' for Landscape and to index 1 for anything else.
    ''' </summary>
    Private _PageOrientation As clsPrinting.clsPrinting.PageOrientationEnum = clsPrinting.clsPrinting.PageOrientationEnum.Landscape
    ''' <summary>
    ''' Printing engine whose defaults seed the fields below and the constructor; it must stay
    ''' declared before them because field initialisers run in textual order and read from it.
    ''' </summary>
    Private _objReport As New clsPrinting.clsPrinting
    ''' <summary>
    ''' Header and detail defaults are built as new FormatPrint objects from the engine's formats
    ''' instead of holding the engine's own instances.
    ''' </summary>
    Private _DefaultsHeader As New clsPrinting.FormatPrint(_objReport.HeaderFormat)
    Private _DefaultsContent As New clsPrinting.FormatPrint(_objReport.DetailFormat)
    ''' <summary>
    ''' Current and default margins are read from the engine once, when the object is created.
    ''' </summary>
    Private _CurrentMargins As clsPrinting.clsPrinting.PageMarginsStruct = _objReport.PageMarginsCurrent
    Private _DefaultMargins As clsPrinting.clsPrinting.PageMarginsStruct = _objReport.PageMarginsDefault

    ''' <summary>
    ''' Setting the property only moves the orientation combo, and at design time it changes
    ''' nothing; the value returned by the getter is not changed by this setter.
    ''' </summary>
    <Browsable(False), EditorBrowsable(EditorBrowsableState.Always), CategoryAttribute("Data"), DescriptionAttribute("Προσανατολισμός σελίδας")> Public Property PageOrientation() As clsPrinting.clsPrinting.PageOrientationEnum
        Get
            Return _PageOrientation
        End Get
        Set(ByVal Value As clsPrinting.clsPrinting.PageOrientationEnum)
            If Value = clsPrinting.clsPrinting.PageOrientationEnum.Landscape Then
                If Not Me.DesignMode Then cboOrientation.SelectedIndex = 0
            Else
                If Not Me.DesignMode Then cboOrientation.SelectedIndex = 1
            End If
        End Set
    End Property

    ''' <summary>
    ''' Each margin side is replaced only when the incoming value carries it, so a value with only
    ''' Landscape set leaves the stored Portrait margins as they were.
    ''' </summary>
    <Browsable(False), EditorBrowsable(EditorBrowsableState.Always), CategoryAttribute("Data"), DescriptionAttribute("Τρέχοντα περιθώρια σελίδας")> Public Property CurrentMargins() As clsPrinting.clsPrinting.PageMarginsStruct
        Get
            Return _CurrentMargins
        End Get
        Set(ByVal Value As clsPrinting.clsPrinting.PageMarginsStruct)
            Try
                ' When both sides are Nothing the assignment is ignored and no error is raised.
                If Value.Portrait Is Nothing And Value.Landscape Is Nothing Then
                    Exit Property
                End If
                If Not Value.Portrait Is Nothing Then
                    _CurrentMargins.Portrait = New Margins
                    ' Margins is a reference type, so the stored side refers to the same Margins
                    ' object the caller passed in.
                    _CurrentMargins.Portrait = Value.Portrait
                End If
                If Not Value.Landscape Is Nothing Then
                    _CurrentMargins.Landscape = New Margins
                    _CurrentMargins.Landscape = Value.Landscape
                End If
            Catch
                ErrorMsg = "Δεν μπορώ να καθορίσω τα περιθώρια της σελίδας"
                RaiseEvent OnErrorRptGenerator()
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Behaves like CurrentMargins but updates the default margin set.
    ''' </summary>
    <Browsable(False), EditorBrowsable(EditorBrowsableState.Always), CategoryAttribute("Data"), DescriptionAttribute("Προεπιλεγμένα περιθώρια σελίδας")> Public Property DefaultMargins() As clsPrinting.clsPrinting.PageMarginsStruct
        Get
            Return _DefaultMargins
        End Get
        Set(ByVal Value As clsPrinting.clsPrinting.PageMarginsStruct)
            Try
                If Value.Portrait Is Nothing And Value.Landscape Is Nothing Then
                    Exit Property
                End If
                If Not Value.Portrait Is Nothing Then
                    _DefaultMargins.Portrait = New Margins
                    _DefaultMargins.Portrait = Value.Portrait
                End If
                If Not Value.Landscape Is Nothing Then
                    _DefaultMargins.Landscape = New Margins
                    _DefaultMargins.Landscape = Value.Landscape
                End If
            Catch
                ErrorMsg = "Δεν μπορώ να καθορίσω τα περιθώρια της σελίδας"
                RaiseEvent OnErrorRptGenerator()
            End Try
        End Set
    End Property

    ''' <summary>
    ''' The setter stores a new FormatPrint built from the given one instead of the reference passed
    ''' in.
    ''' </summary>
    <Browsable(False), EditorBrowsable(EditorBrowsableState.Always), CategoryAttribute("Data"), DescriptionAttribute("Προεπιλεγμένο FormatPrint για τις επικεφαλίδες των στηλών")> Public Property DefaultsHeader() As clsPrinting.FormatPrint
        Get
            Return _DefaultsHeader
        End Get
        Set(ByVal Value As clsPrinting.FormatPrint)
            ' The getter returns the stored object, so changes made through that reference affect
            ' these defaults.
            _DefaultsHeader = New clsPrinting.FormatPrint(Value)
        End Set
    End Property

    ''' <summary>
    ''' Same handling as DefaultsHeader, applied to the column content format.
    ''' </summary>
    <Browsable(False), EditorBrowsable(EditorBrowsableState.Always), CategoryAttribute("Data"), DescriptionAttribute("Προεπιλεγμένο FormatPrint για τo περιεχόμενο των στηλών")> Public Property DefaultsContent() As clsPrinting.FormatPrint
        Get
            Return _DefaultsContent
        End Get
        Set(ByVal Value As clsPrinting.FormatPrint)
            _DefaultsContent = New clsPrinting.FormatPrint(Value)
        End Set
    End Property

    ''' <summary>
    ''' Its starting value is copied from the printing engine in the constructor.
    ''' </summary>
    <Browsable(False), EditorBrowsable(EditorBrowsableState.Always), DescriptionAttribute("Nα τυπώνει προειδοποιητικό μήνυμα όταν το πλάτος ενός πεδίου υπερβαίνει το δεξί περιθώριο; ")> Public Property DisplayMessageWhenFieldIsOverMargin() As Boolean
        Get
            Return _DisplayMessageWhenFieldIsOverMargin
        End Get
        Set(ByVal Value As Boolean)
            _DisplayMessageWhenFieldIsOverMargin = Value
        End Set
    End Property

#Region " Html "
    ' normally those members should be in the Criteria Class 
#End Region

#End Region

#Region " Zoom Properties "

    ''' <summary>
    ''' Zoom is a fraction where 1 means 100%; the default 0.8 appears in the combo as "80".
    ''' </summary>
    Private _ZoomSkeleton As Double = 0.8

    ''' <summary>
    ''' Only positive values are accepted; zero or a negative value leaves the current zoom
    ''' unchanged without an error.
    ''' </summary>
    <Browsable(False), EditorBrowsable(EditorBrowsableState.Always), DescriptionAttribute("Το zoom του σκελετού")> Public Property ZoomSkeleton() As Double
        Get
            Return _ZoomSkeleton
        End Get
        Set(ByVal Value As Double)
            If Value > 0 Then
                _ZoomSkeleton = Value
                If Not Me.DesignMode Then
                    PpvSkeletos.Zoom = Value
                    ' The combo shows the zoom as a whole percentage: 0.8 becomes 80 and then the
                    ' text "80".
                    cboZoomSkeleton.Text = CStr(CInt(Value * 100))
                End If
            End If
        End Set
    End Property

#End Region
#Region "Version"
    '--------------------------------------------
    ' Keep this as the last member in the class
    Private ReadOnly _strAbout As String = "RptGenerator 2.2 - By Alex Writer"

    ''' <summary>
    ''' Returns the fixed product description string held in _strAbout.
    ''' </summary>
    Public ReadOnly Property About() As String
        Get
            Return _strAbout
        End Get
    End Property

#End Region
#End Region

#Region " Construction "

    ''' <summary>
    ''' After building the designer controls, copies the print engine's defaults into the report
    ''' fields so each new report starts from the engine's settings.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' The title starts empty, with a format built from the engine's title format and a black
        ' foreground.
        _rptTitle.Title = ""
        _rptTitle.TitleFormat = New clsPrinting.FormatPrint(_objReport.Title.TitleFormat)
        _rptTitle.TitleFormat.ForeColor = Color.Black
        ' Auto numbering column is set to a dot delimiter and a width measured as four characters.
        _rptAutoAA = _objReport.AutoAA
        With _rptAutoAA.Details
            .UseDelimiter = clsPrinting.ColumnPrintItem.DelimeterTypeEnum.Dot
            .MeasureColumnWidth = clsPrinting.ColumnPrintItem.MeasureColumnWidthEnum.ByNumberOfCharacters
            .NbrOfCharacters = 4
        End With
        ' Each option below is read from the engine once; changes made to the engine later are not
        ' picked up here.
        With _objReport
            _rptPrintDetailLine = .PrintDetailLines
            _rptPrintDate = .PrintDate
            _rptPrintPageNumber = .PrintPageNumber
            _rptPensPrinting = .PensPrinting
            _rptPrintVLineOnLeftMargin = .PrintVerticalLineOnLeftMargin
            _rptPrintVLineOnrightMargin = .PrintVerticalLineOnRightMargin
            _rptVLineOnLeftMargin = .VerticalLineOnLeftMargin
            _rptVLineOnRightMargin = .VerticalLineOnRightMargin
            _rptPrintFooterLine = .PrintFooterLine
            ' SpaceWidth is converted with CInt, so a fractional width is rounded to a whole
            ' number.
            _rptSpaceWidth = CInt(.SpaceWidth)
            _rptPrintLineOnFieldsOnly = .PrintLineOnFieldsOnly
            _rptPrintRemainingVerticalLinesOnMargins = .PrintRemainingVerticalLinesOnMargins
            ' Fills the backing field of DisplayMessageWhenFieldIsOverMargin directly, without
            ' going through its setter.
            _DisplayMessageWhenFieldIsOverMargin = .DisplayMessageWhenFieldIsOverMargin
        End With
    End Sub

    ''' <summary>
    ''' Standard component disposal: the designer container is disposed only on explicit disposal,
    ''' and the base class always gets the call.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region


#Region "Implementation"


    'Properties
    Private _ReportFileName As String = ""
    Private _TableName As String = ""

    ''' <summary>
    ''' Resets the report layout and prepares the tab pages each time the form loads; several values
    ''' set in the constructor or before loading are overwritten here.
    ''' </summary>
    Private Sub RptGenerator_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' RptTable keeps one slot, while MaxRptTable = -1 and CurrentPosRptTable = -1 mark it as
        ' holding no fields and having no current field.
        ReDim RptTable(0)
        MaxRptTable = -1
        CurrentPosRptTable = -1

        'Properties
        _CurrentTableListIndex = -1
        '------------------------------------------------
        '   TabStrip("Header/Footer") Property Page
        '-------------------------------------------------
        'UpDownPlatos
        UpDownPlatos.Minimum = 1
        ' The width spinner is limited to 1 through MaxPlatos.
        UpDownPlatos.Maximum = MaxPlatos

        'cboZoomSkeleton
        FillComboZoomValues(cboZoomSkeleton)
        ' Shows the stored zoom as a percentage, so a ZoomSkeleton set before loading still
        ' appears in the combo.
        cboZoomSkeleton.Text = CStr(CInt(_ZoomSkeleton * 100))
        'cboBooleanTranslate
        FillComboWithBooleanTranslations(cboBooleanTranslate)

        '-------------------------------------------------
        '   TabStrip("Criteria") Property Page
        '-------------------------------------------------
        rptCriteriaString = ""
        '--------------------------------------------------------------
        'Define Temporary objAdapter And objDataset
        _objAdapterSelectedData = New OleDb.OleDbDataAdapter
        ' Working adapter, dataset and view for the criteria tab's selected data are created anew
        ' on each load.
        _objDatasetSelectedData = New DataSet
        _objDataViewSelectedData = New DataView
        '-------------------------------------------------
        '   TabStrip("Sort") Property Page
        '-------------------------------------------------
        rptSortString = ""
        '-------------------------------------------------
        '   TabStrip("Report Options") Property Page
        '-------------------------------------------------
        'PageOrientation
        cboOrientation.SelectedIndex = 0

        ' Vertical lines on both margins are turned on here, replacing the values the constructor
        ' copied from the engine.
        _rptPrintVLineOnLeftMargin = True
        _rptPrintVLineOnrightMargin = True

        ' Descriptions are set after the combos are filled so that they match the initial
        ' selections.
        SetLabelDescriptions()

        TabRptGenerator.SelectedIndex = 0

        cmdNavigationPrevious.Enabled = False
        ' Cleared last, so every control change made above still counts as part of the first load.
        _IsFirstTimeLoaded = False
    End Sub


    '--------------------------------------------------------------------
    'Methods
    Public Sub SetFieldVisible(ByVal fldName As String, ByVal IsVisible As Boolean)
        ' Records the field's visibility and passes it to the criteria and sort controls; any
        ' exception is swallowed, so a failure leaves the state partly updated and is not
        ' reported.
        Try
            ' UPDATE THE VISIBLE FIELDS ARRAY
            If _VisibleFields Is Nothing Then
                ' The first call creates a one-element array.
                ReDim _VisibleFields(0)
                _VisibleFields(0).FldName = fldName
                _VisibleFields(0).IsVisible = IsVisible
            Else
                ' An existing entry is updated in place, so each field name appears only once in
                ' the array.
                Dim index As Integer = GetIndexInFieldsVisibleArray(fldName)
                If index < 0 Then
                    ' GetLength(0) is the element count, so ReDim Preserve to that bound adds
                    ' exactly one slot; with 2 entries the array grows to 3 and the new field goes
                    ' at index 2.
                    Dim intCurrentUBound As Integer = _VisibleFields.GetLength(0)
                    ' Preserve keeps the existing entries while the array grows.
                    ReDim Preserve _VisibleFields(intCurrentUBound)
                    _VisibleFields(intCurrentUBound).FldName = fldName
                    _VisibleFields(intCurrentUBound).IsVisible = IsVisible
                Else
                    _VisibleFields(index).IsVisible = IsVisible
                End If
            End If
            '-------------------------------------------

            ' manage FIELD HIDE PROCESS: UPDATE ALL TABS (CRITERIA-SORT-REPORTOPTIONS)
            '-------------------------------------------
            SetCriteriaFieldVisible(fldName, IsVisible)
            SetSortFieldVisible(fldName, IsVisible)
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Any field without an entry counts as visible, and so does any lookup that fails.
    ''' </summary>
    Private Function IsFieldVisible(ByVal fldName As String) As Boolean
        Try
            If _VisibleFields Is Nothing Then
                Return True
            End If
            Dim index As Integer = GetIndexInFieldsVisibleArray(fldName)
            ' Fields never passed to SetFieldVisible are visible by default.
            If index < 0 Then Return True
            Return _VisibleFields(index).IsVisible
        Catch
            Return True
        End Try
    End Function
    ''' <summary>
    ''' Linear search returning the index of the first entry whose FldName equals the given name, or
    ''' -1 when there is none or the array is Nothing.
    ''' </summary>
    Private Function GetIndexInFieldsVisibleArray(ByVal fldName As String) As Integer
        Try
            If _VisibleFields Is Nothing Then
                Return -1
            End If
            ' Uses the element count as the loop limit, so indices 0 through count - 1 are
            ' checked.
            Dim intUBound As Integer = _VisibleFields.GetLength(0)

            Dim i As Integer
            For i = 0 To intUBound - 1
                If _VisibleFields(i).FldName = fldName Then
                    Return i
                End If
            Next
            Return -1
        Catch
            Return -1
        End Try

    End Function
    ''' <summary>
    ''' Passes the visibility straight to the criteria control.
    ''' </summary>
    Public Sub SetCriteriaFieldVisible(ByVal fldName As String, ByVal IsVisible As Boolean)
        CriteriaReport.SetFieldVisible(fldName, IsVisible)
    End Sub

    ''' <summary>
    ''' Passes the visibility straight to the sort control.
    ''' </summary>
    Public Sub SetSortFieldVisible(ByVal fldName As String, ByVal IsVisible As Boolean)
        SortReport.SetFieldVisible(fldName, IsVisible)
    End Sub


#End Region

    '------------------------------------------------------------------
    Private Sub btnOpenReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenReport.Click
        ' Lets the user pick a .rep file and load it with RptRead; any exception is caught and
        ' ignored.
        Try
            Dim openFileDlg As New OpenFileDialog
            With openFileDlg
                .CheckFileExists = True
                .CheckPathExists = True
                .Multiselect = False
                .InitialDirectory = Environment.CurrentDirectory
                .Filter = "Report file(*.rep)|*.rep"
                .Title = "Άνοιγμα Report"

                ' And evaluates both conditions; a file is read only when the dialog returned OK
                ' with a non-empty name.
                If .ShowDialog() = DialogResult.OK And .FileName.Length > 0 Then
                    If Not RptRead(.FileName) Then
                        RaiseEvent OnErrorRptGenerator()
                    End If
                End If

            End With
            ' The dialog is disposed only on the normal path; if an exception is caught it is not
            ' disposed here.
            openFileDlg.Dispose()
        Catch

        End Try
    End Sub


    '------------------------------------------------------------------
    Private Sub btnOpenDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenDatabase.Click

        ' Lets the user pick an .mdb file and assigns it to DatabaseFileName, so the full catalog
        ' and tab setup of that setter runs; exceptions are shown in a message box instead of
        ' raising the error event.
        Try

            Dim openFileDlg As New OpenFileDialog
            With openFileDlg
                .CheckFileExists = True
                .CheckPathExists = True
                .Multiselect = False
                .InitialDirectory = Environment.CurrentDirectory
                .Filter = "Access 2000,2002,2003 (*.mdb)|*.mdb"
                .FilterIndex = 1
                .Title = "Άνοιγμα Βάσης Δεδομένων"

                ' Cancelling the dialog leaves the current database unchanged.
                If .ShowDialog() = DialogResult.OK And .FileName.Length > 0 Then
                    DatabaseFileName = .FileName
                End If

            End With

        Catch ex As Exception
            MsgBox("Δεν μπορώ να ανοίξω τη Βάση Δεδομένων" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Άνοιγμα Βάσης Δεδομένων")
        End Try
    End Sub


    '------------------------------------------------------------------------------------------
    Private Sub cboTables_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTables.SelectedIndexChanged
        ' Rebuilds everything that depends on the selected table: the field list, the report
        ' layout, the skeleton, the criteria and sort sources and the stored table name.
        LstTableFields.Items.Clear()

        ' If the data objects cannot be built, the field list stays empty and nothing else is
        ' reset.
        If Not MakeDataObjects() Then
            Exit Sub
        End If

        Dim Item As DataColumn      ' an Item from the columns data object
        Dim ItemType As String      ' the type of the column
        With LstTableFields.Items
            ' Only columns of the listed simple types are offered; a binary column, whose type
            ' name upper-cases to "SYSTEM.BYTE[]", falls to Case Else and is skipped.
            For Each Item In _objTable.Columns
                ' Type names are upper-cased so the matches below use the upper-case form.
                ItemType = Item.DataType.ToString().ToUpper()
                Select Case ItemType
                    Case "SYSTEM.CHAR", "SYSTEM.STRING"
                    Case "SYSTEM.BYTE"      ' unsigned int
                    Case "SYSTEM.INT16", "SYSTEM.INT32", "SYSTEM.INT64", "SYSTEM.UINT16", "SYSTEM.UINT32", "SYSTEM.UINT64"
                    Case "SYSTEM.SINGLE", "SYSTEM.DECIMAL", "SYSTEM.DOUBLE"
                    Case "SYSTEM.DATETIME"
                    Case "SYSTEM.BOOLEAN"
                    Case Else
                        ' Empty Case branches mean "accept"; only Case Else skips the column.
                        Continue For        ' do not add this item
                End Select
                ' Hidden fields are left out of the list, although they remain in the table passed
                ' to the criteria and sort controls.
                If IsFieldVisible(Item.ColumnName) Then
                    .Add(Item.ColumnName)
                End If

            Next

            'Select 1 item at LstTableFields
            LstTableFields.SelectedIndex = 0

            'Clear LstRptFields and LstRptFields2
            LstRptFields.Items.Clear() : LstRptFields2.Items.Clear()
            'Initialize RptTable
            RptInitRptTable()
            'Update skeleton
            UpdateSkeleton()

            'Initialize CriteriaDbGrid with the new objTable
            '-------------------------------------------------------------------
            CriteriaReport.DataTableSource = _objTable
            '-------------------------------------------------------------------
            SortReport.DataTableSource = _objTable

            'Set value of Table_Name when user selects Name Of Table from cboTables
            _TableName = _objTable.ToString
            'Save current Index to _CurrentTableListIndex variable
            _CurrentTableListIndex = cboTables.SelectedIndex

            'When the user selects Name of Table from cboTables the LblReport.txt Must be Empty 
            LblReportFileName.Text = ""

        End With
    End Sub

    ''' <summary>
    ''' One handler for all four transfer buttons; it keeps RptTable, LstTableFields and
    ''' LstRptFields in step, redraws the skeleton, and refreshes LstRptFields2 after any branch.
    ''' </summary>
    Private Sub btnTransferFromAndToReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles btnTransferToReport.Click, btnTransferFromReport.Click, _
        btnTransferAllFromReport.Click, btnTransferAllToReport.Click

        Dim i As Integer
        Try
            ' Late-bound access to the button's Name picks the action, so the case strings must
            ' match the control names exactly.
            Select Case sender.name    'Select Case Which button pressed 
                Case "btnTransferToReport"
                    'Selected index from LstTableFields
                    With LstTableFields
                        ' RptAddFieldinRptTable is given the selected index before the item is
                        ' removed, while that index still refers to the list as it stands.
                        If .SelectedIndex >= 0 Then
                            'Add Field in RptTable
                            RptAddFieldinRptTable(.SelectedIndex)
                            'Add Field in LstRptFields
                            LstRptFields.Items.Add(.Items(.SelectedIndex))
                            'Remove Field From LstTableFields
                            i = .SelectedIndex
                            ' After removal the selection stays at the same position, which now
                            ' holds the next item, or moves back one if the last item was removed:
                            ' removing index 2 of 3 items leaves 2 items and selects index 1.
                            .Items.Remove(.Items(i))
                            'If Number Of items in LstTableFields >= 0 Then make Selectedindex = item before
                            If i <= .Items.Count - 1 Then
                                ' Removing the only item gives i - 1 = -1, and because the list is
                                ' then empty the check below leaves the selection at -1.
                                .SelectedIndex = i
                            Else
                                .SelectedIndex = i - 1
                            End If
                            ' Makes sure an item is selected whenever the list still has any
                            ' items.
                            If .SelectedIndex < 0 And .Items.Count > 0 Then
                                .SelectedIndex = 0
                            End If
                        End If
                    End With
                    'UpdateMaxPage
                    UpdateSkeleton()

                ' Moves the selected report field back to the table field list, which appends it
                ' at the end instead of its original position.
                Case "btnTransferFromReport"

                    'Remove Field from RptTable
                    With LstRptFields
                        If .SelectedIndex >= 0 Then
                            ' Called while LstRptFields still has the field selected, before the
                            ' list item is removed.
                            RptRemoveFieldfromRptTable()
                            'Add Field in LstTableFields
                            LstTableFields.Items.Add(.Items(.SelectedIndex))
                            'Remove from LstRptFields
                            i = .SelectedIndex
                            ' Selection is fixed up by the same rule used for LstTableFields
                            ' above.
                            .Items.Remove(.Items(i))
                            'If Number Of items in LstRptFields >= 0 Then make Selectedindex = item before
                            If i <= .Items.Count - 1 Then
                                .SelectedIndex = i
                            Else
                                .SelectedIndex = i - 1
                            End If

                            If .SelectedIndex < 0 And .Items.Count > 0 Then
                                .SelectedIndex = 0
                            End If
                        End If
                    End With
                    'UpdateMaxPage
                    UpdateSkeleton()

                ' All fields are added to RptTable first, then every list item is copied across in
                ' order and the source list cleared.
                Case "btnTransferAllToReport"
                    'Add All Field To RptTable 
                    RptAddAllFieldsinRptTable()
                    'Add And Remove All Fields From LstTableFields To LstRptFields
                    With LstTableFields
                        For i = 0 To .Items.Count - 1
                            LstRptFields.Items.Add(.Items(i))
                        Next i
                        LstTableFields.Items.Clear()
                    End With
                    'UpdateMaxPage
                    UpdateSkeleton()
                ' Clears the layout with the same empty markers used on load, then blanks the
                ' field properties display before moving the list items back.
                Case "btnTransferAllFromReport"
                    'Remove All Field from RptTable
                    MaxRptTable = -1 : CurrentPosRptTable = -1 : ReDim RptTable(0)
                    'Set Font value At LblFont to Empty
                    DisplayRptFldProperties("")
                    'Add And Remove All Fields From LstRptFields to LstTableFields
                    With LstRptFields
                        ' Items go back in report order, appended after any fields already in the
                        ' table list.
                        For i = 0 To .Items.Count - 1
                            LstTableFields.Items.Add(.Items(i))
                        Next i
                        LstRptFields.Items.Clear()
                    End With
                    'UpdateMaxPage
                    UpdateSkeleton()
            End Select
            'Update ListBox LstRptFields2
            UpdateLstRptFields2()
        Catch ex As Exception
            ' Any exception in the transfer is reported through ErrorMsg and the error event, with
            ' the exception text added after a line break.
            ErrorMsg = "Δεν μπορώ να κάνω τη μεταφορά πεδίου" & vbCrLf & ex.Message
            RaiseEvent OnErrorRptGenerator()
        End Try
    End Sub
End Class
