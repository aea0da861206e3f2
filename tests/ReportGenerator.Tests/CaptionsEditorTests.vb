Imports System.Windows.Forms.Design
Imports SortControl

''' <summary>
''' CaptionsTypeEditor as a property grid calls it: EditValue with a service provider whose
''' editor service shows frmCaptionsEditor modally.
''' </summary>
Public Class CaptionsEditorTests

#Region " Property grid stand-in "
    ''' <summary>
    ''' Answers both roles the editor asks for: GetService returns this same object whatever type is
    ''' requested, so the editor service it looks up is this class.
    ''' </summary>
    Private Class EditorService
        Implements IServiceProvider, IWindowsFormsEditorService

        Public Function GetService(ByVal serviceType As Type) As Object Implements IServiceProvider.GetService
            Return Me
        End Function

        ''' <summary>
        ''' Shows the form modally, as a property grid does, so the call returns only once the
        ''' dialog has closed, and its DialogResult goes back to the editor.
        ''' </summary>
        Public Function ShowDialog(ByVal dialog As Form) As DialogResult Implements IWindowsFormsEditorService.ShowDialog
            Return dialog.ShowDialog()
        End Function

        ''' <summary>
        ''' Drop-down editing is not exercised by these tests, so both drop-down members do nothing.
        ''' </summary>
        Public Sub CloseDropDown() Implements IWindowsFormsEditorService.CloseDropDown
        End Sub

        Public Sub DropDownControl(ByVal control As Control) Implements IWindowsFormsEditorService.DropDownControl
        End Sub
    End Class
#End Region

    ''' <summary>The fields' DataColumns, as SortControl keeps their captions.</summary>
    Private Function Captions() As ArrayList
        ' Column names ID and NAME are what the dialog's first grid column shows, and the captions
        ' what its second shows, as the OK test reads back cell by cell.
        Dim tbl As New DataTable("ΠΕΛΑΤΕΣ")
        tbl.Columns.Add("ID", GetType(Integer)).Caption = "Κωδικός"
        tbl.Columns.Add("NAME", GetType(String)).Caption = "Επωνυμία"
        ' The new list holds the same DataColumn objects as the table, so a caption written to a
        ' column is seen through this list too; the OK test relies on that with Assert.Same.
        Return New ArrayList(tbl.Columns)
    End Function

    ''' <summary>
    ''' Runs EditValue; edit gets the dialog's grid and returns the button the user clicks, which
    ''' takes the focus first as a click does. Message boxes are counted and closed.
    ''' </summary>
    Private Function EditCaptions(ByVal value As ArrayList, ByVal edit As Func(Of DataGrid, String), _
                                  Optional ByRef messages As Integer = 0) As ArrayList
        ' Set only inside the first lambda. It stays Nothing if EditValue never returns a value.
        Dim result As ArrayList = Nothing
        ' Counts every form other than the captions dialog, taken to be a message box.
        Dim count As Integer
        ' The first lambda runs EditValue with EditorService as the provider. The second is handed
        ' each form that comes up meanwhile: the captions dialog gets the scripted edit and click,
        ' and any other form is counted and closed.
        ModalDialogs.WhileModal(Sub() result = CType(New CaptionsTypeEditor().EditValue(Nothing, New EditorService, value), ArrayList), _
                                Sub(f)
                                    If TypeOf f Is frmCaptionsEditor Then
                                        ' Find searches nested controls; indexing (0) throws if
                                        ' the grid is absent, failing the test at once rather than
                                        ' hanging.
                                        Dim grd As DataGrid = CType(f.Controls.Find("grdCaptions", True)(0), DataGrid)
                                        ' edit makes its changes to the grid and names the button
                                        ' to press; the button is looked up now, so a wrong name
                                        ' fails here.
                                        Dim btn As Button = CType(f.Controls.Find(edit(grd), True)(0), Button)
                                        ' The grid holds the focus before the button takes it.
                                        ' Moving the focus off the grid is what makes the grid
                                        ' validate the edited cell, which is how a refused caption
                                        ' gets its message box.
                                        grd.Focus()
                                        ' BeginInvoke defers the focus change and the click until
                                        ' after this handler returns, so they run on the dialog's
                                        ' own message loop, as user input would.
                                        f.BeginInvoke(New MethodInvoker(Sub()
                                                                            btn.Focus()
                                                                            btn.PerformClick()
                                                                        End Sub))
                                    Else
                                        ' Closing the message box lets the refused edit's dialog
                                        ' carry on instead of blocking the test.
                                        count += 1
                                        f.Close()
                                    End If
                                End Sub)
        ' Copied out only after WhileModal returns, because a ByRef parameter cannot be captured
        ' inside the lambdas.
        messages = count
        Return result
    End Function

    <Fact>
    Public Sub OK_ListsEachFieldWithItsCaption_AndReturnsTheEditedCaption()
        ' Two rows: row 0 is ID with Κωδικός, row 1 is NAME with Επωνυμία.
        Dim value As ArrayList = Captions()
        Dim shown As String = ""

        Dim result As ArrayList = EditCaptions(value, Function(grd)
                                                          ' Reads all four cells before any edit, so the
                                                          ' assert below checks the dialog's initial listing
                                                          ' rather than the edited one.
                                                          shown = grd.Item(0, 0) & "=" & grd.Item(0, 1) & ";" & grd.Item(1, 0) & "=" & grd.Item(1, 1)
                                                          grd.Item(1, 1) = "Όνομα πελάτη"
                                                          Return "btnOK"
                                                      End Function)

        Assert.Equal("ID=Κωδικός;NAME=Επωνυμία", shown)
        Assert.Equal(2, result.Count)
        ' Same, not Equal: OK returns the very DataColumn objects passed in, with their captions
        ' changed in place.
        Assert.Same(value(1), result(1))
        ' The row that was not edited keeps its caption.
        Assert.Equal("Κωδικός", CType(result(0), DataColumn).Caption)
        Assert.Equal("Όνομα πελάτη", CType(result(1), DataColumn).Caption)
    End Sub

    <Fact>
    Public Sub Cancel_AfterAnEmptyCaptionIsRefused_ReturnsTheOriginalCaptions()
        ' Clearing row 0's caption is refused with one message box; Cancel is then pressed.
        Dim value As ArrayList = Captions()
        Dim messages As Integer

        Dim result As ArrayList = EditCaptions(value, Function(grd)
                                                          grd.Item(0, 1) = ""
                                                          Return "btnCancel"
                                                      End Function, messages)

        Assert.Equal(1, messages)
        ' Cancel hands back the input list object itself.
        Assert.Same(value, result)
        ' The refused empty caption never reached the column.
        Assert.Equal("Κωδικός", CType(result(0), DataColumn).Caption)
    End Sub

    <Fact>
    Public Sub OK_AfterADuplicateCaptionIsRefusedAndCorrected_ReturnsTheCorrectedCaption()
        ' Row 0 is given row 1's caption, Επωνυμία, which makes a duplicate.
        Dim value As ArrayList = Captions()
        Dim messages As Integer
        ' Set by the Validating handler below only when the grid cancelled validation.
        Dim refused As Boolean
        ' Should the click on OK never get through, this closes the dialog, so the test fails and does not hang.
        Dim watchdog As New Timer With {.Interval = 10000}
        ' Closes the most recently opened form, normally the captions dialog or its message box.
        AddHandler watchdog.Tick, Sub() Application.OpenForms(Application.OpenForms.Count - 1).Close()
        watchdog.Start()

        ' Once the grid refuses the duplicate the user corrects it, and OK returns the captions.
        Dim result As ArrayList = EditCaptions(value, Function(grd)
                                                          grd.Item(0, 1) = "Επωνυμία"
                                                          ' Runs when the focus leaves the grid for OK.
                                                          ' e.Cancel being set means the duplicate was
                                                          ' refused; the caption is then replaced by one that
                                                          ' differs from row 1's, so the following OK goes
                                                          ' through.
                                                          AddHandler grd.Validating, Sub(s, e)
                                                                                         If e.Cancel Then
                                                                                             refused = True
                                                                                             grd.Item(0, 1) = "Κωδικός πελάτη"
                                                                                         End If
                                                                                     End Sub
                                                          Return "btnOK"
                                                      End Function, messages)
        ' Disposing the timer stops it, so it cannot close a form belonging to a later test.
        watchdog.Dispose()

        ' One message box only: the duplicate was refused once, and the corrected caption raised
        ' none.
        Assert.Equal(1, messages)
        Assert.True(refused)
        ' Row 0 carries the correction; row 1 keeps Επωνυμία unchanged.
        Assert.Equal("Κωδικός πελάτη", CType(result(0), DataColumn).Caption)
        Assert.Equal("Επωνυμία", CType(result(1), DataColumn).Caption)
    End Sub

End Class
