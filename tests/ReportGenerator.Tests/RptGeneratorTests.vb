Imports System.Drawing.Printing
Imports System.IO

''' <summary>
''' The field-property, report-option and close jobs through the RptGenerator control as Form1
''' hosts it (608x448, with Form1's close and error handlers), on the sample database made from
''' stubs/ETAIREIA_XYZ.sql where a job needs fields.
''' </summary>
Public Class RptGeneratorTests
    Implements IDisposable

#Region " Form1 stand-in "
    Private ReadOnly _Folder As String
    Private ReadOnly _Form As Form
    Private WithEvents RptGenerator1 As RptGenerator.RptGenerator
    ' The texts Form1 would show in its message box.
    Private ReadOnly _Errors As New List(Of String)

    Public Sub New()
        _Folder = Path.Combine(Path.GetTempPath(), "rptgen_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(_Folder)

        _Form = New Form
        RptGenerator1 = New RptGenerator.RptGenerator
        RptGenerator1.DatabaseFileName = ""
        RptGenerator1.Size = New Size(608, 448)
        _Form.ClientSize = New Size(696, 461)
        _Form.Controls.Add(RptGenerator1)
        _Form.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _Form.Dispose()
        Try
            Directory.Delete(_Folder, True)
        Catch
        End Try
    End Sub

    Private Sub RptGenerator1_OnErrorRptGenerator() Handles RptGenerator1.OnErrorRptGenerator
        _Errors.Add(RptGenerator1.ErrorMsg)
    End Sub

    Private Sub RptGenerator1_OnCloseRptGenerator() Handles RptGenerator1.OnCloseRptGenerator
        _Form.Close()
    End Sub
#End Region

#Region " Helpers "
    Private Function Find(Of T As Control)(ByVal name As String, Optional ByVal parent As Control = Nothing) As T
        Return CType((If(parent, RptGenerator1)).Controls.Find(name, True)(0), T)
    End Function

    Private Sub Click(ByVal name As String, Optional ByVal parent As Control = Nothing)
        Find(Of Button)(name, parent).PerformClick()
        Application.DoEvents()
    End Sub

    Private Sub ShowTab(ByVal index As Integer)
        Find(Of TabControl)("TabRptGenerator").SelectedIndex = index
        Application.DoEvents()
    End Sub

    ' ΠΕΛΑΤΕΣ of the sample database with the field in the report
    ' and chosen on the field-properties tab.
    Private Sub CustomerField(ByVal field As String)
        Dim db As String = SampleDatabase.Make(_Folder)

        RptGenerator1.DatabaseFileName = db
        RptGenerator1.TableName = "ΠΕΛΑΤΕΣ"
        Find(Of ListBox)("LstTableFields").SelectedItem = field
        Click("btnTransferToReport")
        ShowTab(1)
        Find(Of ListBox)("LstRptFields2").SelectedItem = field
    End Sub

    ' Clicks the button and sets the four boxes of the margins dialog it opens, then presses
    ' the dialog's button named pressButton.
    Private Sub EditMargins(ByVal PageMargins As Margins, ByVal pressButton As String)
        ModalDialogs.WhileModal(Sub() Click("btnMargins"),
                                Sub(f)
                                    Find(Of NumericUpDown)("UpDownLeft", f).Value = PageMargins.Left
                                    Find(Of NumericUpDown)("UpDownRight", f).Value = PageMargins.Right
                                    Find(Of NumericUpDown)("UpDownTop", f).Value = PageMargins.Top
                                    Find(Of NumericUpDown)("UpDownBottom", f).Value = PageMargins.Bottom
                                    Click(pressButton, f)
                                End Sub)
    End Sub
#End Region

#Region " Jobs "
    ' Job 7
    <Fact>
    Public Sub DateFieldWidth_UnderTen_IsRaisedToTen()
        CustomerField("ΗΜΕΡΟΜΗΝΙΑ")

        Find(Of NumericUpDown)("UpDownPlatos").Value = 5

        Assert.Equal(10D, Find(Of NumericUpDown)("UpDownPlatos").Value)
        Assert.Empty(_Errors)
    End Sub

    ' Job 7, decimals out of 0 to 4
    <Fact>
    Public Sub Decimals_OutOfZeroToFour_GiveTheMessage()
        CustomerField("ΥΠΟΛΟΙΠΟ")
        Dim decimals As TextBox = Find(Of TextBox)("TxtDecimalsRptField")
        decimals.Focus()
        Application.DoEvents()
        decimals.Text = "5"
        Dim captions As New List(Of String)

        ' Leaving the box validates it.
        ModalDialogs.WhileModal(Sub()
                                    Find(Of TextBox)("TxtCaptionRptField").Focus()
                                    Application.DoEvents()
                                End Sub,
                                Sub(f)
                                    captions.Add(f.Text)
                                    f.Close()
                                End Sub)

        Assert.Equal({"Λάθος αριθμός δεκαδικών ψηφίων"}, captions)
    End Sub

    ' Job 7, the boolean translation through the format dialog
    <Fact>
    Public Sub BooleanTranslation_IsKeptThroughTheFormatDialog()
        CustomerField("ΕΝΕΡΓΟΣ")
        Find(Of ComboBox)("cboBooleanTranslate").SelectedIndex = 1   ' Ναι/Όχι

        ModalDialogs.WhileModal(Sub() Click("btnFormat"), Sub(f) Click("btnOK", f))
        ShowTab(4)
        ModalDialogs.DismissAll(Sub() Click("btnPrintPreviewReport"))

        Dim report As clsPrinting.clsPrinting = CType(GetType(RptGenerator.RptGenerator).GetField("_objReport", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(RptGenerator1), clsPrinting.clsPrinting)
        Assert.Equal(clsPrinting.FormatPrint.BooleanTranslateEnum.NaiOxi, report.Columns(0).DetailFormat.BooleanTranslateFormat)
    End Sub

    ' Job 10: the margins dialog edits the margins of the orientation set through PageOrientation.
    <Fact>
    Public Sub MarginsDialog_OKKeepsTheEditedLandscapeMargins_CancelChangesNothing()
        ShowTab(4)
        RptGenerator1.PageOrientation = clsPrinting.clsPrinting.PageOrientationEnum.Landscape
        Dim portrait As Margins = RptGenerator1.CurrentMargins.Portrait.Clone()

        EditMargins(New Margins(40, 60, 70, 80), "btnOK")
        EditMargins(New Margins(99, 99, 99, 99), "btnCancel")

        Assert.Equal(clsPrinting.clsPrinting.PageOrientationEnum.Landscape, RptGenerator1.PageOrientation)
        Assert.Equal(New Margins(40, 60, 70, 80), RptGenerator1.CurrentMargins.Landscape)
        Assert.Equal(portrait, RptGenerator1.CurrentMargins.Portrait)
    End Sub

    ' Job 10: the print date dialog takes an empty date (the day of printing) on OK, and Ακύρωση
    ' closes it whatever the date box holds. A click takes the focus to the button first.
    <Fact>
    Public Sub PrintDateDialog_OKWithAnEmptyDate_CancelWithAnyText()
        ShowTab(4)
        Find(Of CheckBox)("chkPrintDate").Checked = True
        Dim messages As New List(Of String)
        Dim results As New List(Of DialogResult)

        For Each press As String In {"btnOK", "btnCancel"}
            ModalDialogs.WhileModal(Sub() Click("btnPrintDateProperties"),
                                    Sub(f)
                                        If f.Name <> "frmPrintDate" Then messages.Add(f.Text) : f.Close() : Return
                                        Dim box As TextBox = Find(Of TextBox)("txtDateString", f)
                                        Dim btn As Button = Find(Of Button)(press, f)
                                        ' Run from the dialog's own loop, where a message box it opens is met.
                                        f.BeginInvoke(New MethodInvoker(Sub()
                                                                            box.Focus()
                                                                            box.Text = If(press = "btnOK", "", "abc")
                                                                            btn.Focus()
                                                                            If f.ActiveControl Is btn Then btn.PerformClick()
                                                                            results.Add(f.DialogResult)
                                                                            ' A dialog the button could not close is closed here.
                                                                            If f.DialogResult = DialogResult.None Then box.Text = Today.ToShortDateString() : f.DialogResult = DialogResult.Cancel
                                                                        End Sub))
                                    End Sub)
        Next

        Assert.Empty(messages)
        Assert.Equal({DialogResult.OK, DialogResult.Cancel}, results.ToArray())
    End Sub

    ' Job 17
    <Fact>
    Public Sub CloseButton_ClosesTheHostForm()
        Dim messages As Integer = ModalDialogs.DismissAll(Sub() Click("cmdClose"))

        Assert.Equal(0, messages)
        Assert.True(_Form.IsDisposed)
    End Sub
#End Region

End Class
