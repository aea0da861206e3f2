Imports System.IO
Imports System.Linq
Imports System.Text.RegularExpressions

''' <summary>
''' The database jobs through the RptGenerator control as Form1 hosts it, on the sample database
''' made from stubs/ETAIREIA_XYZ.sql into a working folder of the test's own.
''' </summary>
Public Class DatabaseTests
    Implements IDisposable

#Region " Form1 stand-in "
    ''' <summary>
    ''' Kept so Dispose can restore the working folder, which the constructor changes.
    ''' </summary>
    Private ReadOnly _OldDirectory As String = Environment.CurrentDirectory
    Private ReadOnly _Folder As String
    Private ReadOnly _Form As Form
    Private WithEvents RptGenerator1 As RptGenerator.RptGenerator
    ' The texts Form1 would show in its message box.
    Private ReadOnly _Errors As New List(Of String)
    ' The captions of the message boxes met after a file dialog.
    Private ReadOnly _Messages As New List(Of String)

    Public Sub New()
        ' A fresh folder per test instance, so tests never share database or .rep files.
        _Folder = Path.Combine(Path.GetTempPath(), "rptdb_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(_Folder)
        SampleDatabase.Make(_Folder)
        ' Relative names used below, such as ETAIREIA_XYZ.mdb and πελάτες1.rep, resolve in this
        ' folder.
        Environment.CurrentDirectory = _Folder

        _Form = New Form
        RptGenerator1 = New RptGenerator.RptGenerator
        RptGenerator1.DatabaseFileName = ""
        RptGenerator1.Dock = DockStyle.Fill
        _Form.ClientSize = New Size(900, 650)
        _Form.Controls.Add(RptGenerator1)
        _Form.Show()
        ' Lets the form finish showing and handle pending messages before the first step.
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _Form.Dispose()
        Environment.CurrentDirectory = _OldDirectory
        ' A cleanup failure, such as a file still held open, is ignored rather than failing the
        ' test.
        Try
            Directory.Delete(_Folder, True)
        Catch
        End Try
    End Sub

    Private Sub RptGenerator1_OnErrorRptGenerator() Handles RptGenerator1.OnErrorRptGenerator
        ' Handles the error event as Form1 would, keeping the message text for the asserts.
        _Errors.Add(RptGenerator1.ErrorMsg)
    End Sub

    ' "ΒΔ από κώδικα"
    Private Sub OpenDBFromCode()
        ' Hiding is set before the database opens, so the first table is listed without ID.
        RptGenerator1.SetFieldVisible("ID", False)
        RptGenerator1.DatabaseFileName = "ETAIREIA_XYZ.mdb"
    End Sub

    ' "Πίνακας από κώδικα"
    Private Sub TableFromCode()
        ' ID is made visible again before ΠΕΛΑΤΕΣ is picked, so its field list includes ID.
        RptGenerator1.SetFieldVisible("ID", True)
        RptGenerator1.TableName = "ΠΕΛΑΤΕΣ"
    End Sub

    ' "Report αρχείο από κώδικα"
    Private Sub ReportFromCode()
        Dim oMargins As clsPrinting.clsPrinting.PageMarginsStruct
        RptGenerator1.ReportFileName = "πελάτες1.rep"
        ' Margins takes left, right, top and bottom, so landscape is left 30, right 390, top 50,
        ' bottom 300, which the ReportFromCode test expects to be kept after the report loads.
        oMargins.Portrait = New System.Drawing.Printing.Margins(30, 290, 50, 350)
        oMargins.Landscape = New System.Drawing.Printing.Margins(30, 390, 50, 300)
        RptGenerator1.CurrentMargins = oMargins
        RptGenerator1.PageOrientation = clsPrinting.clsPrinting.PageOrientationEnum.Landscape
    End Sub
#End Region

#Region " Helpers "
    Private Function Find(Of T As Control)(ByVal name As String, Optional ByVal parent As Control = Nothing) As T
        ' Searches nested controls under parent, or under the control when parent is omitted;
        ' indexing (0) throws if nothing has that name.
        Return CType((If(parent, RptGenerator1)).Controls.Find(name, True)(0), T)
    End Function

    ' Brings up the tab that holds the control, as the user does: a hidden button takes no click.
    Private Function OnItsTab(Of T As Control)(ByVal ctl As T) As T
        Dim page As Control = ctl.Parent
        ' If no ancestor is a TabPage, page ends as Nothing and page.Parent throws.
        Do Until TypeOf page Is TabPage
            page = page.Parent
        Loop
        ' Selecting the tab shows its controls, and a hidden button takes no PerformClick.
        CType(page.Parent, TabControl).SelectedTab = CType(page, TabPage)
        Return ctl
    End Function

    Private Sub Click(ByVal name As String)
        OnItsTab(Find(Of Button)(name)).PerformClick()
        ' Runs messages posted by the click before the test goes on.
        Application.DoEvents()
    End Sub

    Private Function Items(ByVal name As String) As String()
        Dim ctl As Control = Find(Of Control)(name)
        ' Each item is read as text. A control that is neither a combo nor a list box fails the
        ' cast.
        If TypeOf ctl Is ComboBox Then Return CType(ctl, ComboBox).Items.Cast(Of Object).Select(Function(o) CStr(o)).ToArray()
        Return CType(ctl, ListBox).Items.Cast(Of Object).Select(Function(o) CStr(o)).ToArray()
    End Function

    ' Clicks the button and, in the file dialog it opens, types the name and presses its OK;
    ' a message box that follows is closed.
    Private Sub ClickAndPickFile(ByVal button As String, ByVal fileName As String)
        ModalDialogs.WhileModal(Sub() Click(button),
                                Sub(f)
                                    ' The file dialog is recognised by a combo of exactly the
                                    ' ComboBox type (derived types are skipped), the last such
                                    ' direct child, taken as its file-name box. A form without one
                                    ' is treated as a message box.
                                    Dim cbo As ComboBox = f.Controls.OfType(Of ComboBox)().LastOrDefault(Function(c) c.GetType() Is GetType(ComboBox))
                                    If cbo Is Nothing Then _Messages.Add(f.Text) : f.Close() : Return
                                    cbo.Text = fileName
                                    ' The dialog's button reads Open or Save depending on the
                                    ' dialog; First throws if neither is there.
                                    f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
                                End Sub)
    End Sub

    ' One criteria line: field, operator and the value typed or chosen.
    Private Sub SetCriterion(ByVal line As Integer, ByVal syndesi As String, ByVal field As String, ByVal op As String, ByVal value As String)
        Dim crit As Control = OnItsTab(Find(Of Control)("CriteriaReport"))
        ' The join combo before line n is numbered n-1, since it sits between lines n-1 and n.
        If line > 1 Then Find(Of ComboBox)("cboSyndesi" & line - 1, crit).SelectedItem = syndesi
        Find(Of ComboBox)("cboFields" & line, crit).SelectedItem = field
        Find(Of ComboBox)("cboOperator" & line, crit).SelectedItem = op
        Dim bool As ComboBox = Find(Of ComboBox)("cboBoolValue" & line, crit)
        ' The field is set first, because its type decides whether the boolean combo or the text
        ' box is visible.
        If bool.Visible Then bool.SelectedItem = value Else Find(Of TextBox)("txtValue" & line, crit).Text = value
    End Sub

    Private Sub SetSort(ByVal line As Integer, ByVal field As String, ByVal ascending As Boolean)
        Dim sort As Control = OnItsTab(Find(Of Control)("SortReport"))
        Find(Of ComboBox)("cboFields" & line, sort).SelectedItem = field
        Find(Of RadioButton)(If(ascending, "optAsc", "optDesc") & line, sort).Checked = True
    End Sub

    ' ΠΕΛΑΤΕΣ with all its fields in the report.
    Private Sub CustomersReport()
        OpenDBFromCode()
        TableFromCode()
        Click("btnTransferAllToReport")
    End Sub

    ' The report the control last printed or previewed. The preview window draws its rows as
    ' pictures, so they are read from the report object it prints from.
    Private Function PreviewReport() As clsPrinting.clsPrinting
        ' The private _objReport field is read by reflection; if the field is missing, GetField
        ' returns Nothing and GetValue throws.
        Return CType(GetType(RptGenerator.RptGenerator).GetField("_objReport", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(RptGenerator1), clsPrinting.clsPrinting)
    End Function

    ' The print preview button; returns the surname of each row the preview shows, in order.
    Private Function PreviewSurnames() As String()
        ' The preview window opens as a modal form. Exactly one dismissal means no error message
        ' came up alongside it.
        Dim previews As Integer = ModalDialogs.DismissAll(Sub() Click("btnPrintPreviewReport"))
        Assert.Equal(1, previews)
        Dim view As DataView = PreviewReport().DataSource
        ' Rows are taken in DataView order, the order the report prints them.
        Return view.Cast(Of DataRowView).Select(Function(r) CStr(r("ΕΠΩΝΥΜΟ"))).ToArray()
    End Function
#End Region

#Region " Jobs "
    ' Job 2
    <Fact>
    Public Sub OpenButton_ListsTablesThenQueries_AndSelectsTheFirst()
        ClickAndPickFile("btnOpenDatabase", Path.Combine(_Folder, "ETAIREIA_XYZ.mdb"))

        ' Tables come before the query; GetOleDbSchemaTable sorts each kind by name.
        Assert.Equal({"ΕΙΔΗ", "ΠΕΛΑΤΕΣ", "ΠΕΛΑΤΕΣ_ΑΘΗΝΑΣ"}, Items("cboTables"))
        Assert.Equal("ΕΙΔΗ", RptGenerator1.TableName)
        Assert.NotEmpty(Items("LstTableFields"))
        Assert.Empty(_Errors)
    End Sub

    ' Job 2, a file that is not a database
    <Fact>
    Public Sub OpenButton_FileThatIsNotADatabase_RaisesTheControlsError()
        ' OleDbConnection.Open checks the SQLite header, so this text file is refused when it is
        ' opened.
        File.WriteAllText(Path.Combine(_Folder, "κείμενο.mdb"), "Αυτό δεν είναι βάση δεδομένων")

        ClickAndPickFile("btnOpenDatabase", Path.Combine(_Folder, "κείμενο.mdb"))

        ' Exactly one error is raised, the table list stays empty and the database name is
        ' cleared.
        Assert.Equal({"Δεν μπορώ να δημιουργήσω τη λίστα των πινάκων/queries της Βάσης Δεδομένων"}, _Errors)
        Assert.Empty(Items("cboTables"))
        Assert.Equal("", RptGenerator1.DatabaseFileName)
    End Sub

    ' Job 2, a file that is not a database after a good one: the open database stays usable.
    <Fact>
    Public Sub OpenButton_FileThatIsNotADatabase_KeepsTheOpenDatabase()
        OpenDBFromCode()
        File.WriteAllText(Path.Combine(_Folder, "κείμενο.mdb"), "Αυτό δεν είναι βάση δεδομένων")
        ClickAndPickFile("btnOpenDatabase", Path.Combine(_Folder, "κείμενο.mdb"))

        ' Picking the query after the failed open still lists its fields, so the earlier
        ' connection was left working.
        Find(Of ComboBox)("cboTables").SelectedItem = "ΠΕΛΑΤΕΣ_ΑΘΗΝΑΣ"

        Assert.Equal({"ΕΠΩΝΥΜΟ", "ΟΝΟΜΑ", "ΥΠΟΛΟΙΠΟ", "ΗΜΕΡΟΜΗΝΙΑ"}, Items("LstTableFields"))
    End Sub

    ' Job 3
    <Fact>
    Public Sub BDFromCode_OpensTheSampleDatabase_WithIDHidden()
        OpenDBFromCode()

        Assert.Equal({"ΕΙΔΗ", "ΠΕΛΑΤΕΣ", "ΠΕΛΑΤΕΣ_ΑΘΗΝΑΣ"}, Items("cboTables"))
        ' ID hidden; ΦΩΤΟΓΡΑΦΙΑ, a byte array, is of no listed type.
        Assert.Equal({"ΠΕΡΙΓΡΑΦΗ", "ΤΙΜΗ", "ΑΠΟΘΕΜΑ", "ΔΙΑΘΕΣΙΜΟ"}, Items("LstTableFields"))
    End Sub

    ' Job 4
    <Fact>
    Public Sub TableFromCode_SelectsCustomers_WithIDShown()
        OpenDBFromCode()

        TableFromCode()

        Assert.Equal("ΠΕΛΑΤΕΣ", Find(Of ComboBox)("cboTables").Text)
        ' ID is listed here because TableFromCode made it visible again.
        Assert.Equal({"ID", "ΕΠΩΝΥΜΟ", "ΟΝΟΜΑ", "ΠΟΛΗ", "ΠΑΙΔΙΑ", "ΥΠΟΛΟΙΠΟ", "ΗΜΕΡΟΜΗΝΙΑ", "ΕΝΕΡΓΟΣ"}, Items("LstTableFields"))
    End Sub

    ' Job 4, the first table of the combo by its name
    <Fact>
    Public Sub TableName_OfTheFirstTable_SelectsIt()
        OpenDBFromCode()
        TableFromCode()

        ' ΕΙΔΗ is the first item of the combo; naming it after another table has been picked must
        ' still select it.
        RptGenerator1.TableName = "ΕΙΔΗ"

        Assert.Equal("ΕΙΔΗ", Find(Of ComboBox)("cboTables").Text)
        Assert.Equal("ΕΙΔΗ", RptGenerator1.TableName)
    End Sub

    ' Job 5
    <Fact>
    Public Sub PickingTheQuery_ListsItsFields_WithoutHiddenOnes()
        OpenDBFromCode()

        Find(Of ComboBox)("cboTables").SelectedItem = "ΠΕΛΑΤΕΣ_ΑΘΗΝΑΣ"

        Assert.Equal("ΠΕΛΑΤΕΣ_ΑΘΗΝΑΣ", RptGenerator1.TableName)
        ' The query shows only its own four fields; ID is hidden.
        Assert.Equal({"ΕΠΩΝΥΜΟ", "ΟΝΟΜΑ", "ΥΠΟΛΟΙΠΟ", "ΗΜΕΡΟΜΗΝΙΑ"}, Items("LstTableFields"))
    End Sub

    ' Job 6
    <Fact>
    Public Sub Fields_MoveIntoAndOutOfTheReport_AndChangeOrder()
        OpenDBFromCode()
        TableFromCode()
        Dim fields As ListBox = Find(Of ListBox)("LstTableFields")

        fields.SelectedItem = "ΠΟΛΗ"
        ' After the two moves the report holds ΠΟΛΗ, then ΕΠΩΝΥΜΟ. Moving ΕΠΩΝΥΜΟ up below swaps
        ' them.
        Click("btnTransferToReport")
        fields.SelectedItem = "ΕΠΩΝΥΜΟ"
        Click("btnTransferToReport")
        Find(Of ListBox)("LstRptFields").SelectedItem = "ΕΠΩΝΥΜΟ"
        Click("btnPriorityUp1")
        Assert.Equal({"ΕΠΩΝΥΜΟ", "ΠΟΛΗ"}, Items("LstRptFields"))
        Assert.Equal({"ID", "ΟΝΟΜΑ", "ΠΑΙΔΙΑ", "ΥΠΟΛΟΙΠΟ", "ΗΜΕΡΟΜΗΝΙΑ", "ΕΝΕΡΓΟΣ"}, Items("LstTableFields"))

        ' LstRptFields2 lists the same report fields. Reordering there also reorders LstRptFields,
        ' as both asserts check.
        Find(Of ListBox)("LstRptFields2").SelectedItem = "ΕΠΩΝΥΜΟ"
        Click("btnPriorityDown2")
        Assert.Equal({"ΠΟΛΗ", "ΕΠΩΝΥΜΟ"}, Items("LstRptFields"))
        Assert.Equal({"ΠΟΛΗ", "ΕΠΩΝΥΜΟ"}, Items("LstRptFields2"))

        Find(Of ListBox)("LstRptFields").SelectedItem = "ΠΟΛΗ"
        Click("btnTransferFromReport")
        Assert.Equal({"ΕΠΩΝΥΜΟ"}, Items("LstRptFields"))
        Click("btnTransferAllToReport")
        ' All 8 fields of ΠΕΛΑΤΕΣ, ID included.
        Assert.Equal(8, Items("LstRptFields").Length)
        Assert.Empty(Items("LstTableFields"))
        Click("btnTransferAllFromReport")
        Assert.Empty(Items("LstRptFields2"))
        Assert.Equal(8, Items("LstTableFields").Length)
    End Sub

    ' Job 8
    <Fact>
    Public Sub Criteria_SelectTheRowsOfThePreview()
        CustomersReport()
        SetCriterion(1, "", "ΠΑΙΔΙΑ", ">=", "3")
        ' The two lines are joined with OR: customers with three or more children, or inactive
        ' ones. No sort is set.
        SetCriterion(2, "ή", "ΕΝΕΡΓΟΣ", "=", "Όχι")

        Assert.Equal({"Κωνσταντίνου", "Γεωργίου", "Δημητρίου", "Αλεξίου", "Νικολάου", "Σταματίου", "Θεοδώρου"}, PreviewSurnames())
    End Sub

    ' Job 8, a value the field does not take: the message shows once and the value can be mended.
    <Fact>
    Public Sub Criteria_AfterAnInvalidValue_TheCorrectedValueSelectsTheRows_AndTheFormCloses()
        CustomersReport()
        SetCriterion(1, "", "ΥΠΟΛΟΙΠΟ", ">=", "abc")
        ' The invalid value brings up two modal forms, both dismissed.
        Assert.Equal(2, ModalDialogs.DismissAll(Sub() Click("btnPrintPreviewReport")))

        ' Mending the value brings up no further message.
        Assert.Equal(0, ModalDialogs.DismissAll(Sub() SetCriterion(1, "", "ΥΠΟΛΟΙΠΟ", ">=", "2000")))
        Assert.Equal({"Γεωργίου", "Αλεξίου", "Θεοδώρου"}, PreviewSurnames())
        ' Closing the form raises no dialog, and the form ends disposed.
        Assert.Equal(0, ModalDialogs.DismissAll(Sub() _Form.Close()))
        Assert.True(_Form.IsDisposed)
    End Sub

    ' Job 9: two fields; text sorts without regard to case, as in Jet.
    <Fact>
    Public Sub Sort_OrdersTheRowsOfThePreview()
        CustomersReport()
        ' Descending on the boolean puts active customers first. Within each group surnames run
        ' ascending, and the all-capital surname sorts among the others because JetSql adds
        ' COLLATE JETNOCASE to each ORDER BY term.
        SetSort(1, "ΕΝΕΡΓΟΣ", False)
        SetSort(2, "ΕΠΩΝΥΜΟ", True)

        Assert.Equal({"Αλεξίου", "Βασιλείου", "Γεωργίου", "Ιωάννου", "Μιχαηλίδης", "Παπαδόπουλος", "ΠΑΠΑΝΙΚΟΛΑΟΥ", _
                      "Παππάς", "Σταματίου", "Δημητρίου", "Θεοδώρου", "Κωνσταντίνου", "Νικολάου"}, PreviewSurnames())
    End Sub

    ' Job 11
    <Fact>
    Public Sub Skeleton_RedrawsFromTheFieldsAndSettings_AlsoAfterAPreview()
        CustomersReport()
        ' Refresh makes the preview draw its pages before it is closed.
        ModalDialogs.WhileModal(Sub() Click("btnPrintPreviewReport"),
                                Sub(f)
                                    f.Refresh()
                                    f.Close()
                                End Sub)
        Dim skeleton As PrintPreviewControl = Find(Of PrintPreviewControl)("PpvSkeletos")
        ' Kept to prove that the change below replaces the skeleton's document.
        Dim before As Printing.PrintDocument = skeleton.Document

        Dim errors As Integer = ModalDialogs.DismissAll(Sub()
                                                            ' Ticking AutoAA must redraw the skeleton without
                                                            ' any error dialog.
                                                            OnItsTab(Find(Of CheckBox)("chkAutoAA")).Checked = True
                                                            skeleton.Refresh()
                                                        End Sub)

        ' The private _objSkeleton field is read by reflection, the same way as _objReport.
        Dim report As clsPrinting.clsPrinting = CType(GetType(RptGenerator.RptGenerator).GetField("_objSkeleton", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(RptGenerator1), clsPrinting.clsPrinting)
        Assert.Equal(0, errors)
        Assert.NotSame(before, skeleton.Document)
        Assert.Same(report.PrintDoc, skeleton.Document)
        Assert.True(report.AutoAA.Enabled)
        ' The skeleton's columns follow the report's fields, in the same order.
        Assert.Equal(Items("LstRptFields"), report.Columns.Select(Function(c) c.ColumnName).ToArray())
    End Sub

    ' Job 12
    <Fact>
    Public Sub PrintPreview_ShowsThePagedReportOfTheRows()
        CustomersReport()
        Dim pages As Integer
        ModalDialogs.WhileModal(Sub() Click("btnPrintPreviewReport"),
                                Sub(f)
                                    Dim ppd As PrintPreviewDialog = CType(f, PrintPreviewDialog)
                                    ' The dialog's document is printed again into an in-memory
                                    ' controller, which counts its pages.
                                    Dim pc As New Printing.PreviewPrintController
                                    ppd.Document.PrintController = pc
                                    ppd.Document.Print()
                                    pages = pc.GetPreviewPageInfo().Length
                                    f.Close()
                                End Sub)

        Assert.True(pages >= 1)
        ' No criteria, so all 13 rows of ΠΕΛΑΤΕΣ reach the report.
        Assert.Equal(13, PreviewReport().DataSource.Count)
    End Sub

    ' Job 13: the default printer is the cups-pdf queue of run.sh, which writes the job as a PDF.
    ' A landscape report of two pages: each page landscape, its text at its point size, all
    ' eight columns.
    <Fact>
    Public Sub Print_SendsTheReportToTheDefaultPrinter()
        Dim oMargins As clsPrinting.clsPrinting.PageMarginsStruct
        CustomersReport()
        oMargins.Portrait = New Printing.Margins(50, 50, 50, 50)
        oMargins.Landscape = New Printing.Margins(30, 30, 300, 380)
        RptGenerator1.CurrentMargins = oMargins
        Dim pdfFolder As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        ' One second early, so a PDF stamped within the same second still counts.
        Dim started As Date = Now.AddSeconds(-1)

        Dim dialogs As Integer = ModalDialogs.DismissAll(Sub() Click("btnPrintReport"))

        Dim text As String = ""
        ' Polls up to 60 times at half-second intervals, about 30 seconds, for the first PDF
        ' written since started.
        For wait As Integer = 1 To 60
            Dim pdf As FileInfo = If(Directory.Exists(pdfFolder), New DirectoryInfo(pdfFolder).GetFiles("*.pdf").Where(Function(f) f.LastWriteTime >= started).FirstOrDefault(), Nothing)
            If pdf IsNot Nothing Then
                ' Gives the writer a second to finish the file before it is read.
                Threading.Thread.Sleep(1000)
                ' pdftotext -bbox lists each page's size and every word with its box; "-" sends
                ' that output to standard output.
                Dim psi As New ProcessStartInfo("pdftotext", "-bbox """ & pdf.FullName & """ -")
                psi.UseShellExecute = False
                psi.RedirectStandardOutput = True
                Using p As Process = Process.Start(psi)
                    text = p.StandardOutput.ReadToEnd()
                End Using
                pdf.Delete()
                Exit For
            End If
            Threading.Thread.Sleep(500)
        Next
        Assert.Equal(0, dialogs)
        ' A4 landscape is about 841.89 by 595.28 points. Only the whole parts are compared, one
        ' entry per page, for two pages.
        Assert.Equal({"841 x 595", "841 x 595"}, Regex.Matches(text, "<page width=""(\d+)\.\d+"" height=""(\d+)").Cast(Of Match).Select(Function(m) m.Groups(1).Value & " x " & m.Groups(2).Value))
        Assert.Contains(">ΕΝΕΡΓΟΣ<", text)
        ' The detail text is 9 points high.
        Dim word As Match = Regex.Match(text, "yMin=""([\d.]+)"" xMax=""[\d.]+"" yMax=""([\d.]+)"">Μιχαηλίδης<")
        ' Val always reads "." as the decimal point, so yMax minus yMin is the word's height in
        ' points whatever the culture.
        Assert.InRange(Val(word.Groups(2).Value) - Val(word.Groups(1).Value), 8, 10)
    End Sub

    ' Job 14
    <Fact>
    Public Sub SaveThenOpen_RestoresTheReport()
        CustomersReport()
        ' Only ΕΠΩΝΥΜΟ and ΥΠΟΛΟΙΠΟ are kept, with one criterion on the city and a descending sort
        ' on the balance; all of these must come back from the file.
        Click("btnTransferAllFromReport")
        Find(Of ListBox)("LstTableFields").SelectedItem = "ΕΠΩΝΥΜΟ"
        Click("btnTransferToReport")
        Find(Of ListBox)("LstTableFields").SelectedItem = "ΥΠΟΛΟΙΠΟ"
        Click("btnTransferToReport")
        SetCriterion(1, "", "ΠΟΛΗ", "να ισούται με", "Αθήνα")
        SetSort(1, "ΥΠΟΛΟΙΠΟ", False)
        Dim rep As String = Path.Combine(_Folder, "δοκιμή.rep")

        ClickAndPickFile("btnSaveReport", rep)
        ' Clearing the database first means opening the report must restore both the database and
        ' the table itself.
        RptGenerator1.DatabaseFileName = ""
        ClickAndPickFile("btnOpenReport", rep)

        ' A single message box, captioned Αποθήκευση report, comes after saving; opening shows
        ' none.
        Assert.Equal({"Αποθήκευση report"}, _Messages)
        Assert.Equal("ΠΕΛΑΤΕΣ", RptGenerator1.TableName)
        Assert.Equal({"ΕΠΩΝΥΜΟ", "ΥΠΟΛΟΙΠΟ"}, Items("LstRptFields"))
        ' Customers in Αθήνα only, highest balance first.
        Assert.Equal({"Γεωργίου", "Μιχαηλίδης", "Παπαδόπουλος"}, PreviewSurnames())
        Assert.Empty(_Errors)
    End Sub

    ' Job 14, a report of the first table of the combo
    <Fact>
    Public Sub SaveThenOpen_OfTheFirstTable_RestoresTheReport()
        ' No table is picked, so the first table, ΕΙΔΗ, is the one saved.
        OpenDBFromCode()
        Click("btnTransferAllToReport")
        Dim rep As String = Path.Combine(_Folder, "είδη.rep")

        ClickAndPickFile("btnSaveReport", rep)
        RptGenerator1.DatabaseFileName = ""
        ClickAndPickFile("btnOpenReport", rep)

        Assert.Empty(_Errors)
        Assert.Equal("ΕΙΔΗ", RptGenerator1.TableName)
        Assert.Equal({"ΠΕΡΙΓΡΑΦΗ", "ΤΙΜΗ", "ΑΠΟΘΕΜΑ", "ΔΙΑΘΕΣΙΜΟ"}, Items("LstRptFields"))
    End Sub

    ' Job 14, a report field whose name begins the name of a field listed before it
    <Fact>
    Public Sub Open_TakesOnlyTheReportsFieldsOutOfTheTablesFields()
        Dim folder As String = Directory.CreateDirectory(Path.Combine(_Folder, "prices")).FullName
        ' ΑΓΟΡΕΣ lists ΤΙΜΗ_ΜΟΝΑΔΑΣ before ΤΙΜΗ. Matching a report field by prefix alone would
        ' take the wrong field.
        RptGenerator1.DatabaseFileName = SampleDatabase.Make(folder, "CREATE TABLE ΑΓΟΡΕΣ (ΤΙΜΗ_ΜΟΝΑΔΑΣ CURRENCY, ΤΙΜΗ CURRENCY);")
        Find(Of ListBox)("LstTableFields").SelectedItem = "ΤΙΜΗ"
        Click("btnTransferToReport")
        Dim rep As String = Path.Combine(folder, "αγορές.rep")

        ClickAndPickFile("btnSaveReport", rep)
        RptGenerator1.DatabaseFileName = ""
        ClickAndPickFile("btnOpenReport", rep)

        ' Only ΤΙΜΗ moves into the report; ΤΙΜΗ_ΜΟΝΑΔΑΣ stays with the table's fields.
        Assert.Equal({"ΤΙΜΗ"}, Items("LstRptFields"))
        Assert.Equal({"ΤΙΜΗ_ΜΟΝΑΔΑΣ"}, Items("LstTableFields"))
    End Sub

    ' Job 14, a report file that does not load is closed again, so it can be written over.
    <Fact>
    Public Sub Open_OfAnEmptyReportFile_LeavesTheFileFree()
        Dim rep As String = Path.Combine(_Folder, "κενό.rep")
        File.WriteAllText(rep, "")

        ' Loading the empty file raises the error event. Writing the file again right after fails
        ' with an IOException if the control still holds it open.
        RptGenerator1.ReportFileName = rep
        File.WriteAllText(rep, "DatabaseName=ETAIREIA_XYZ.mdb")

        Assert.Equal({"Το αρχείο report είναι κενό"}, _Errors)
    End Sub

    ' Job 14, saving with no database open
    <Fact>
    Public Sub Save_WithNoDatabase_RaisesTheControlsError()
        ' No dialog opens; the error comes through the control's event alone.
        Dim dialogs As Integer = ModalDialogs.DismissAll(Sub() Click("btnSaveReport"))

        Assert.Equal(0, dialogs)
        Assert.Equal({"Δεν έχει οριστεί κάποια Βάση Δεδομένων."}, _Errors)
    End Sub

    ' Job 15
    <Fact>
    Public Sub ReportFromCode_LoadsTheReportInLandscapeWithForm1sMargins()
        CustomersReport()
        SetCriterion(1, "", "ΕΝΕΡΓΟΣ", "=", "Ναι")
        ' Saved under the relative name that ReportFromCode loads from the working folder.
        ClickAndPickFile("btnSaveReport", Path.Combine(_Folder, "πελάτες1.rep"))
        RptGenerator1.DatabaseFileName = ""

        ReportFromCode()

        Assert.Equal(8, Items("LstRptFields").Length)
        Assert.Equal(clsPrinting.clsPrinting.PageOrientationEnum.Landscape, RptGenerator1.PageOrientation)
        Assert.Equal(New Printing.Margins(30, 390, 50, 300), RptGenerator1.CurrentMargins.Landscape)
        ' Nine rows: the active customers selected by the saved criterion.
        Assert.Equal(9, PreviewSurnames().Length)
    End Sub

    ' Job 16
    <Fact>
    Public Sub ResetReport_ClearsTheControl()
        CustomersReport()

        ' Clearing the database name empties the table list, both field lists and the database
        ' label.
        RptGenerator1.DatabaseFileName = ""

        Assert.Empty(Items("cboTables"))
        Assert.Empty(Items("LstTableFields"))
        Assert.Empty(Items("LstRptFields"))
        Assert.Equal("", Find(Of Label)("LblDatabaseName").Text)
    End Sub
#End Region

#Region " Jet SQL "
    <Fact>
    Public Sub DateCriterion_TypedInTheCulturesFormat_SelectsLaterRows()
        CustomersReport()
        ' ToShortDateString follows the current culture, so the date is typed as a user of that
        ' culture would type it.
        SetCriterion(1, "", "ΗΜΕΡΟΜΗΝΙΑ", ">=", New Date(2022, 2, 28).ToShortDateString())

        Assert.Equal({"ΠΑΠΑΝΙΚΟΛΑΟΥ", "Βασιλείου", "Παππάς"}, PreviewSurnames())
    End Sub

    <Fact>
    Public Sub TextCriterion_IgnoresTheCaseOfGreekLetters()
        CustomersReport()
        ' Lower-case "παπ" matches capitalised and all-capital surnames, because the LIKE function
        ' folds both sides to capitals. "ΒΌΛΟΣ" matches the city however its case is stored, final
        ' sigma included.
        SetCriterion(1, "", "ΕΠΩΝΥΜΟ", "να αρχίζει από", "παπ")
        SetCriterion(2, "ή", "ΠΟΛΗ", "να ισούται με", "ΒΌΛΟΣ")

        Assert.Equal({"Παπαδόπουλος", "ΠΑΠΑΝΙΚΟΛΑΟΥ", "Αλεξίου", "Παππάς"}, PreviewSurnames())
    End Sub

    ' Access allows spaces in the names of tables and fields.
    <Fact>
    Public Sub NamesWithSpaces_SelectAndSortTheRowsOfThePreview()
        Dim folder As String = Directory.CreateDirectory(Path.Combine(_Folder, "spaces")).FullName
        ' Bracketed names are passed through by JetSql untouched, and SQLite reads brackets as
        ' quoted names.
        RptGenerator1.DatabaseFileName = SampleDatabase.Make(folder, _
            "CREATE TABLE [ΝΕΟΙ ΠΕΛΑΤΕΣ] ([ΚΩΔ ΠΕΛΑΤΗ] INTEGER, [ΟΝΟΜΑ ΠΕΛΑΤΗ] TEXT);" & _
            "INSERT INTO [ΝΕΟΙ ΠΕΛΑΤΕΣ] VALUES (1, 'Άλφα'), (2, 'Βήτα'), (3, 'Γάμμα');")
        Find(Of ComboBox)("cboTables").SelectedItem = "ΝΕΟΙ ΠΕΛΑΤΕΣ"
        Click("btnTransferAllToReport")
        SetCriterion(1, "", "ΚΩΔ ΠΕΛΑΤΗ", ">=", "2")
        ' Codes 2 and 3 pass the criterion, and sorting the names descending puts Γάμμα before
        ' Βήτα.
        SetSort(1, "ΟΝΟΜΑ ΠΕΛΑΤΗ", False)

        Assert.Equal(1, ModalDialogs.DismissAll(Sub() Click("btnPrintPreviewReport")))
        Dim view As DataView = PreviewReport().DataSource
        Assert.Equal({"Γάμμα", "Βήτα"}, view.Cast(Of DataRowView).Select(Function(r) CStr(r("ΟΝΟΜΑ ΠΕΛΑΤΗ"))).ToArray())
        Assert.Empty(_Errors)
    End Sub
#End Region

End Class
