' Event handlers here drive a tabbed report designer and hold the entry points that load a
' database catalog and reset the designer. Navigation buttons walk the tabs, and the field-list
' handlers reorder report fields while keeping LstRptFields and LstRptFields2 in step. Property
' controls write straight into the RptTable entry at CurrentPosRptTable, where -1 means no field
' is current. Each settings dialog gets a copy of a private _rpt value, hands it back only on OK,
' and most of them then redraw the preview through UpdateSkeleton. Preview and print both run
' CreateCriteria, CreateSorting and SelectData, in that order, before CreateReport.
' MakeTablesCatalog must succeed before InitTabsByDatabase, which reads the two catalogs it fills.
Imports System.Data.OleDb
Imports System.Drawing.Printing

Partial Public Class RptGenerator

#Region " Event handles "

#Region " Events for navigations tabs "

    'Tab changed 
    Private Sub TabRptGenerator_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabRptGenerator.SelectedIndexChanged
        'gets selected tab
        With TabRptGenerator
            ' Cases are tried in order, so with a single tab index 0 matches first: Previous off,
            ' Next on. The bound .TabCount - 1 is read each time; with 4 tabs, index 3 turns
            ' Previous on and Next off.
            Select Case .SelectedIndex
                Case 0 'First tab Selected
                    cmdNavigationPrevious.Enabled = False
                    cmdNavigationNext.Enabled = True
                Case .TabCount - 1 'Last tab Selected
                    cmdNavigationPrevious.Enabled = True
                    cmdNavigationNext.Enabled = False
                Case Else
                    cmdNavigationPrevious.Enabled = True
                    cmdNavigationNext.Enabled = True

            End Select
        End With
    End Sub
    ' Go to previous tab
    Private Sub cmdNavigationPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNavigationPrevious.Click
        'Go to previous tab
        With TabRptGenerator
            ' The guard keeps the index at 0 or above. Assigning SelectedIndex also raises
            ' SelectedIndexChanged, so the handler above sets the same button states again.
            If .SelectedIndex > 0 Then
                .SelectedIndex -= 1
                cmdNavigationNext.Enabled = True 'enables "Next" button
                If .SelectedIndex = 0 Then
                    cmdNavigationPrevious.Enabled = False 'disables the "previous" button
                End If
            End If
        End With
    End Sub

    'Go to next tab
    Private Sub cmdNavigationNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNavigationNext.Click
        'Go to next tab
        With TabRptGenerator
            ' This mirrors the Previous button. With 5 tabs, a click at index 3 moves to 4, the
            ' last tab, and disables Next.
            If .SelectedIndex < .TabCount - 1 Then
                .SelectedIndex += 1
                cmdNavigationPrevious.Enabled = True 'enables the "previous" button
                If .SelectedIndex = .TabCount - 1 Then
                    cmdNavigationNext.Enabled = False 'disables the "Next" button
                End If
            End If
        End With
    End Sub
#End Region


#Region " Events for priorities of report fields"


    ' change priorities of report fields
    Private Sub btnPriority_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPriorityUp1.Click, btnPriorityUp2.Click, btnPriorityDown1.Click, btnPriorityDown2.Click
        Try
            ' The handler picks its case from the late-bound control name. Up1/Down1 act on
            ' LstRptFields, then rebuild LstRptFields2 and redraw the skeleton. Up2/Down2 act on
            ' LstRptFields2 and rebuild LstRptFields, with no skeleton redraw.
            Select Case sender.name
                Case "btnPriorityUp1"
                    ' With no selection, SelectedIndex is -1 and the Items lookup below would
                    ' throw, so the handler returns first.
                    If LstRptFields.SelectedIndex < 0 Then Exit Sub
                    ' The priority in RptTable changes before the list item moves. The other list
                    ' is then rebuilt, and the properties shown are those of the item at
                    ' SelectedIndex after the move.
                    RptChangeFieldPriorityInRptTable(LstRptFields, "UP")
                    MoveUpRptField(LstRptFields)
                    UpdateLstRptFields2()
                    DisplayRptFldProperties(LstRptFields.Items.Item(LstRptFields.SelectedIndex))
                    UpdateSkeleton()
                Case "btnPriorityDown1"
                    If LstRptFields.SelectedIndex < 0 Then Exit Sub
                    RptChangeFieldPriorityInRptTable(LstRptFields, "DOWN")
                    MoveDownRptField(LstRptFields)
                    UpdateLstRptFields2()
                    DisplayRptFldProperties(LstRptFields.Items.Item(LstRptFields.SelectedIndex))
                    UpdateSkeleton()
                Case "btnPriorityUp2"
                    If LstRptFields2.SelectedIndex < 0 Then Exit Sub
                    RptChangeFieldPriorityInRptTable(LstRptFields2, "UP")
                    MoveUpRptField(LstRptFields2)
                    UpdateLstRptFields()
                    DisplayRptFldProperties(LstRptFields2.Items.Item(LstRptFields2.SelectedIndex))
                Case "btnPriorityDown2"
                    If LstRptFields2.SelectedIndex < 0 Then Exit Sub
                    RptChangeFieldPriorityInRptTable(LstRptFields2, "DOWN")
                    MoveDownRptField(LstRptFields2)
                    UpdateLstRptFields()
                    DisplayRptFldProperties(LstRptFields2.Items.Item(LstRptFields2.SelectedIndex))
            End Select
        Catch ex As Exception
            ' Any failure in the chain becomes a message in ErrorMsg. Raising OnErrorRptGenerator
            ' lets the host read that message.
            ErrorMsg = "Δεν μπορώ να κάνω τη αλλαγή προτεραιότητας πεδίου" & vbCrLf & ex.Message
            RaiseEvent OnErrorRptGenerator()
        End Try
    End Sub

#End Region

#Region " Events for report field properties "

    Private Sub LstRptFields_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstRptFields.SelectedIndexChanged
        ' The property handlers below treat a position in LstRptFields as a position in RptTable.
        ' It is -1 when nothing is selected.
        CurrentPosRptTable = LstRptFields.SelectedIndex
    End Sub

    Private Sub LstRptFields2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstRptFields2.SelectedIndexChanged
        With LstRptFields2
            ' Properties are shown only for a real selection. The index is then mirrored into
            ' LstRptFields, whose handler updates CurrentPosRptTable.
            If .SelectedIndex >= 0 Then DisplayRptFldProperties(.Items.Item(.SelectedIndex))
            LstRptFields.SelectedIndex = .SelectedIndex
        End With
    End Sub

    Private Sub TxtCaptionRptField_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCaptionRptField.TextChanged
        ' The caption goes into the header text on every keystroke, with no separate confirm step.
        If CurrentPosRptTable > -1 Then RptTable(CurrentPosRptTable).FormatDetails.HeaderText = TxtCaptionRptField.Text
    End Sub

    Private Sub TxtDecimalsRptField_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TxtDecimalsRptField.Validating
        ' Mono's Form.Close validates every child, hidden ones too: a box that shows no field's
        ' decimals has nothing to check and must not stop the host form from closing.
        If CurrentPosRptTable < 0 OrElse Not TxtDecimalsRptField.Visible Then Exit Sub
        Try
            ' Non-numeric text makes CInt throw, which lands in the Catch below. Numeric text
            ' outside 0..MaxDecimals, for example "-1", takes the branch below instead.
            Dim Decimals As Integer = CInt(TxtDecimalsRptField.Text)
            If Decimals < 0 Or Decimals > MaxDecimals Then
                MsgBox("Δεν δώσατε έγκυρο αριθμό δεκαδικών ψηφίων. Πρέπει μεταξύ 0 και " & MaxDecimals, MsgBoxStyle.Exclamation, "Λάθος αριθμός δεκαδικών ψηφίων")
                ' Cancel keeps focus in the box, and Select puts the caret back there so the value
                ' can be retyped.
                e.Cancel = True
                TxtDecimalsRptField.Select()
            Else
                If CurrentPosRptTable > -1 Then
                    With RptTable(CurrentPosRptTable)
                        ' The value is already known to lie in 0..MaxDecimals, so it is stored as
                        ' a byte.
                        .Decimals = CByte(TxtDecimalsRptField.Text)
                        ' Signs is rebuilt from the new decimals and the current width, and the
                        ' sample text follows it so the format dialog shows the change.
                        .Signs = GetSignsInGrid(CurrentPosRptTable, .Platos)
                        .FormatDetails.SampleText = .Signs
                    End With
                End If
                e.Cancel = False
            End If
        Catch ex As Exception
            MsgBox("Δεν δώσατε έγκυρο αριθμό δεκαδικών ψηφίων", MsgBoxStyle.Information, "Δεκαδικά ψηφία")
            e.Cancel = True
            TxtDecimalsRptField.Select()
        End Try
    End Sub

    Private Sub UpDownPlatos_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpDownPlatos.ValueChanged
        If CurrentPosRptTable > -1 Then
            With RptTable(CurrentPosRptTable)
                ' Date fields cannot be narrower than def_DatePlatos. Writing Value raises
                ' ValueChanged again, and that nested run stores the clamped width before this one
                ' goes on with the same value.
                If .FormatDetails.DetailFormat.ContentFormatType = clsPrinting.FormatPrint.ContentFormatTypeEnum.DATEFORMAT AndAlso UpDownPlatos.Value < def_DatePlatos Then UpDownPlatos.Value = def_DatePlatos
                ' ResetReport sets the control's Maximum to MaxPlatos, which bounds the value
                ' converted to a byte here.
                .Platos = CByte(UpDownPlatos.Value)
                .Signs = GetSignsInGrid(CurrentPosRptTable, .Platos)
                .FormatDetails.SampleText = .Signs
            End With
        End If
    End Sub

    Private Sub UpDownPlatos_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles UpDownPlatos.Validating
        ' Minimum is 0, so 0 can be chosen with the arrows. It is refused only when focus leaves
        ' the control.
        If UpDownPlatos.Value <= 0 Then
            MsgBox("Πρέπει να δώσετε πλάτος πεδίου πάνω από 0", MsgBoxStyle.Information, "Πλάτος πεδίου")
            e.Cancel = True
        Else
            ' A valid width is written again on leaving, and Signs and SampleText are recomputed
            ' the same way as in ValueChanged.
            If CurrentPosRptTable > -1 Then
                With RptTable(CurrentPosRptTable)
                    .Platos = CByte(UpDownPlatos.Value)
                    .Signs = GetSignsInGrid(CurrentPosRptTable, .Platos)
                    .FormatDetails.SampleText = .Signs
                End With
            End If
        End If
    End Sub

    Private Sub cboAlignField_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAlignField.SelectedIndexChanged
        If CurrentPosRptTable > -1 Then
            With RptTable(CurrentPosRptTable)
                ' One combo choice sets both header and detail alignment, so a column's heading
                ' always lines up with its values.
                .FormatDetails.HeaderFormat.Alignment = GetAlignmentFromComboIndex(cboAlignField.SelectedIndex)
                .FormatDetails.DetailFormat.Alignment = GetAlignmentFromComboIndex(cboAlignField.SelectedIndex)
            End With
        End If
    End Sub

    Private Sub ChkThousandsDelim_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkThousandsDelim.CheckedChanged
        If CurrentPosRptTable > -1 Then
            With RptTable(CurrentPosRptTable)
                ' IIf returns Object, so CBool converts the result back to Boolean before it is
                ' stored.
                .HasThousandsDelim = CBool(IIf(ChkThousandsDelim.Checked, True, False))
                ' The thousands separator changes the sample digits, so Signs and SampleText are
                ' rebuilt at the same width.
                .Signs = GetSignsInGrid(CurrentPosRptTable, .Platos)
                .FormatDetails.SampleText = .Signs
            End With
        End If
    End Sub

    Private Sub btnUpdateGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateGrid.Click
        If CurrentPosRptTable > -1 Then
            ' The current field is shown again by name so the controls match RptTable. The
            ' skeleton is redrawn whether or not a field is current.
            DisplayRptFldProperties(RptTable(CurrentPosRptTable).Fldname)
        End If
        UpdateSkeleton()
    End Sub

    Private Sub btnFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFormat.Click
        ' The dialog needs both a selection in LstRptFields2 and a valid RptTable position.
        If LstRptFields2.SelectedIndex < 0 Then Exit Sub
        If CurrentPosRptTable >= 0 Then
            Dim FieldPropertiesForm As New frmFieldProperties
            ' The dialog starts from the field's current format and sample signs. Only on OK is
            ' its RptFieldFormatDetails assigned back and the description label refreshed.
            FieldPropertiesForm.RptFieldFormatDetails = RptTable(CurrentPosRptTable).FormatDetails
            FieldPropertiesForm.Signs = RptTable(CurrentPosRptTable).Signs
            If FieldPropertiesForm.ShowDialog = Windows.Forms.DialogResult.OK Then
                RptTable(CurrentPosRptTable).FormatDetails = New clsPrinting.ColumnPrintItem
                RptTable(CurrentPosRptTable).FormatDetails = FieldPropertiesForm.RptFieldFormatDetails
                LblFieldProperties.Text = FieldPropertiesForm.ContentPropertiesDescription
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it is released here
            ' explicitly.
            FieldPropertiesForm.Dispose()
        End If
    End Sub

    Private Sub cboBooleanTranslate_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBooleanTranslate.SelectedIndexChanged
        Try
            With cboBooleanTranslate
                If .SelectedIndex >= 0 Then
                    ' With CurrentPosRptTable at -1, indexing RptTable throws. The empty Catch
                    ' then drops the change.
                    RptTable(CurrentPosRptTable).FormatDetails.DetailFormat.BooleanTranslateFormat = GetBooleanTranslateFromCombo(cboBooleanTranslate)
                End If
            End With
        Catch
        End Try
    End Sub

    Private Sub cboZoomSkeleton_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboZoomSkeleton.SelectedIndexChanged
        With cboZoomSkeleton
            If .SelectedIndex >= 0 Then
                ' The combo text is a percentage: "150" gives a Zoom of 1.5, which is also kept in
                ' _ZoomSkeleton.
                PpvSkeletos.Zoom = CInt(.Text) / 100
                _ZoomSkeleton = PpvSkeletos.Zoom
            End If
        End With
    End Sub

    Private Sub cboZoomSkeleton_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cboZoomSkeleton.Validating
        With cboZoomSkeleton
            ' Empty text leaves the zoom unchanged. Typed text that is not numeric shows a message
            ' and keeps focus in the combo.
            If .Text.Length > 0 Then
                Try
                    PpvSkeletos.Zoom = CInt(.Text) / 100
                    _ZoomSkeleton = PpvSkeletos.Zoom
                Catch ex As Exception
                    MsgBox("Δεν δώσατε έγκυρη τιμή για zoom. Δώστε έναν αριθμό πάνω από το 0", MsgBoxStyle.Information, "Zoom σκελετού")
                    e.Cancel = True
                End Try
            End If
        End With
    End Sub

    Private Sub cboZoomSkeleton_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboZoomSkeleton.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' Tab then Shift+Tab moves focus out and back. This fires Validating, so a typed zoom
            ' applies on Enter while focus stays on the combo.
            SendKeys.Send("{TAB}")
            SendKeys.Send("+{TAB}")
        End If
    End Sub

#End Region

#Region " Events for criteria tab"

    Private Sub CriteriaReport_OnErrorCriteria() Handles CriteriaReport.OnErrorCriteria
        ' Errors from the criteria control are shown with the message that control stored.
        MsgBox(CriteriaReport.ErrorMsg)
    End Sub
#End Region

#Region " Events for sorting tab "

    'Error from sorting (SortControl)
    Private Sub SortReport_OnErrorSorting() Handles SortReport.OnErrorSorting
        MsgBox(SortReport.ErrorMsg)
    End Sub
#End Region

#Region " Events for settings tab "

    Private Sub txtReportTitle_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtReportTitle.Validating
        ' The title is applied when focus leaves the box, not on every keystroke, and the skeleton
        ' is redrawn.
        _rptTitle.Title = txtReportTitle.Text
        UpdateSkeleton()
    End Sub
    Private Sub btnTitleProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTitleProperties.Click
        Dim TitlePropertiesForm As New frmTitleProperies
        TitlePropertiesForm.PropertiesDescription = LblTitleProperties.Text
        ' The box text is copied into _rptTitle first, so the dialog sees the current title even
        ' if the box has not validated yet.
        _rptTitle.Title = txtReportTitle.Text
        TitlePropertiesForm.ReportTitle = _rptTitle
        TitlePropertiesForm.ShowDialog()
        ' After ShowDialog returns, the form's DialogResult holds the same result that ShowDialog
        ' returned.
        If TitlePropertiesForm.DialogResult = Windows.Forms.DialogResult.OK Then
            _rptTitle = TitlePropertiesForm.ReportTitle
            LblTitleProperties.Text = TitlePropertiesForm.PropertiesDescription
            UpdateSkeleton()
        End If
        TitlePropertiesForm.Dispose()
    End Sub
    Private Sub btnAutoAAProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoAAProperties.Click
        Dim AutoAAPropertiesForm As New frmAutoAAProperties
        ' The auto-numbering settings go into the dialog. On OK they come back along with a
        ' description that has no delimiter.
        AutoAAPropertiesForm.ReportAA = _rptAutoAA
        If AutoAAPropertiesForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            _rptAutoAA = AutoAAPropertiesForm.ReportAA
            LblAutoAAProperties.Text = AutoAAPropertiesForm.ContentPropertiesDescriptionWithoutDelimiter
            UpdateSkeleton()
        End If
        AutoAAPropertiesForm.Dispose()
    End Sub
    Private Sub btnPrintDateProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintDateProperties.Click
        Dim PrintDatePropertiesForm As New frmPrintDate
        ' Print-date settings follow the copy-in, copy-back-on-OK pattern, then redraw the
        ' skeleton.
        PrintDatePropertiesForm.RptPrintDate = _rptPrintDate
        If PrintDatePropertiesForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            _rptPrintDate = PrintDatePropertiesForm.RptPrintDate
            LblPrintDateProperties.Text = PrintDatePropertiesForm.PropertiesDescription
            UpdateSkeleton()
        End If
        PrintDatePropertiesForm.Dispose()
    End Sub
    Private Sub btnPrintPageProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintPageProperties.Click
        Dim PrintPagePropertiesForm As New frmPaging
        ' Page-number settings follow the same pattern as the print date.
        PrintPagePropertiesForm.RptPrintPageNumber = _rptPrintPageNumber
        If PrintPagePropertiesForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            _rptPrintPageNumber = PrintPagePropertiesForm.RptPrintPageNumber
            LblPrintPageProperties.Text = PrintPagePropertiesForm.PropertiesDescription
            UpdateSkeleton()
        End If
        PrintPagePropertiesForm.Dispose()
    End Sub
    Private Sub btnDetailLinesProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetailLinesProperties.Click
        Dim DetailLinesPropertiesForm As New frmPrintDetailLines
        ' The detail-line pen, its height and the fields-only flag go into the dialog. All three
        ' are written back only on OK, and the label then shows the dialog's description.
        DetailLinesPropertiesForm.PenDetailLine = _rptPensPrinting.PenForDetailLine
        DetailLinesPropertiesForm.PenDetailLineHeight = _rptPensPrinting.PenForDetailLineHeight
        DetailLinesPropertiesForm.PrintDetailLineOnFieldsOnly = _rptPrintLineOnFieldsOnly
        If DetailLinesPropertiesForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            _rptPensPrinting.PenForDetailLine = DetailLinesPropertiesForm.PenDetailLine
            _rptPensPrinting.PenForDetailLineHeight = DetailLinesPropertiesForm.PenDetailLineHeight
            _rptPrintLineOnFieldsOnly = DetailLinesPropertiesForm.PrintDetailLineOnFieldsOnly
            LblDetailLinesProperties.Text = DetailLinesPropertiesForm.PropertiesDescription
        End If
        DetailLinesPropertiesForm.Dispose()
    End Sub

    'Other page properties 
    Private Sub btnOtherPageProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOtherPageProperies.Click
        Dim OtherPagePropertiesForm As New frmOtherPageProperties
        With OtherPagePropertiesForm
            ' Every margin-line, footer-line, pen and space-width setting is copied into the
            ' dialog. Nothing is written back unless the user confirms with OK.
            .RptPrintVLineOnLeftMargin = _rptPrintVLineOnLeftMargin
            .RptPrintVLineOnRightMargin = _rptPrintVLineOnrightMargin
            .RptVLineOnLeftMargin = _rptVLineOnLeftMargin
            .RptVLineOnRightMargin = _rptVLineOnRightMargin
            .RptPenHeadFootLine = _rptPensPrinting.PenForHeadFootLine
            .RptPrintFooterLine = _rptPrintFooterLine
            .RptPrintRemainingVerticalLinesOnMargins = _rptPrintRemainingVerticalLinesOnMargins
            .RptHeadFootLineHeight = _rptPensPrinting.PenForHeadFootLineHeight
            .rptSpaceWidth = _rptSpaceWidth
        End With
        If OtherPagePropertiesForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            With OtherPagePropertiesForm
                _rptPrintVLineOnLeftMargin = .RptPrintVLineOnLeftMargin
                _rptPrintVLineOnrightMargin = .RptPrintVLineOnRightMargin
                _rptVLineOnLeftMargin = .RptVLineOnLeftMargin
                _rptVLineOnRightMargin = .RptVLineOnRightMargin
                _rptPensPrinting.PenForHeadFootLine = .RptPenHeadFootLine
                _rptPensPrinting.PenForHeadFootLineHeight = .RptHeadFootLineHeight
                _rptPrintFooterLine = .RptPrintFooterLine
                _rptPrintRemainingVerticalLinesOnMargins = .RptPrintRemainingVerticalLinesOnMargins
                _rptSpaceWidth = .rptSpaceWidth
            End With
            UpdateSkeleton()
        End If
        OtherPagePropertiesForm.Dispose()
    End Sub

    ''' <summary>
    ''' One handler serves four checkboxes. Each one switches its setting and enables its properties
    ''' button and label together.
    ''' </summary>
    Private Sub chkSettingsTab5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPrintPageNumber.CheckedChanged, chkPrintDate.CheckedChanged, chkDrawLines.CheckedChanged, chkAutoAA.CheckedChanged
        Select Case sender.name
            Case "chkAutoAA"
                _rptAutoAA.Enabled = chkAutoAA.Checked
                btnAutoAAProperties.Enabled = chkAutoAA.Checked
                LblAutoAAProperties.Enabled = chkAutoAA.Checked
            Case "chkDrawLines"
                _rptPrintDetailLine = chkDrawLines.Checked
                btnDetailLinesProperties.Enabled = chkDrawLines.Checked
                LblDetailLinesProperties.Enabled = chkDrawLines.Checked
            Case "chkPrintDate"
                _rptPrintDate.Enabled = chkPrintDate.Checked
                btnPrintDateProperties.Enabled = chkPrintDate.Checked
                LblPrintDateProperties.Enabled = chkPrintDate.Checked
            Case "chkPrintPageNumber"
                _rptPrintPageNumber.Enabled = chkPrintPageNumber.Checked
                btnPrintPageProperties.Enabled = chkPrintPageNumber.Checked
                LblPrintPageProperties.Enabled = chkPrintPageNumber.Checked
        End Select
        ' While _IsFirstTimeLoaded is True, checkbox changes update state but do not redraw.
        If _IsFirstTimeLoaded = False Then UpdateSkeleton()

    End Sub
    ' change orientation
    Private Sub cboOrientation_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOrientation.SelectedIndexChanged
        ' Clearing the combo sets the index to -1, and then the orientation is left as it was.
        If cboOrientation.SelectedIndex < 0 Then Exit Sub
        ' Index 0 means landscape, listed first as the PageOrientation setter expects. Others: portrait.
        _PageOrientation = CInt(IIf(cboOrientation.SelectedIndex = 0, clsPrinting.clsPrinting.PageOrientationEnum.Landscape, clsPrinting.clsPrinting.PageOrientationEnum.Portrait))
        If _IsFirstTimeLoaded = False Then UpdateSkeleton()
    End Sub

    Private Sub btnMargins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMargins.Click
        Dim CurrentMargins As New Margins
        Dim DefaultMargins As New Margins
        ' Margins are kept per orientation. IIf evaluates both branches, so both the portrait and
        ' landscape values are read before one is chosen.
        CurrentMargins = CType(IIf(_PageOrientation = clsPrinting.clsPrinting.PageOrientationEnum.Portrait, _CurrentMargins.Portrait, _CurrentMargins.Landscape), Margins)
        DefaultMargins = CType(IIf(_PageOrientation = clsPrinting.clsPrinting.PageOrientationEnum.Portrait, _DefaultMargins.Portrait, _DefaultMargins.Landscape), Margins)
        ' The dialog gets the current margins and the defaults for the active orientation.
        Dim frmMargins As New frmMargins(CurrentMargins, DefaultMargins)
        If frmMargins.ShowDialog = Windows.Forms.DialogResult.OK Then
            CurrentMargins = New Margins
            CurrentMargins = frmMargins.NewMargins
            ' Only the active orientation's margins are replaced, so the other orientation keeps
            ' its own.
            If _PageOrientation = clsPrinting.clsPrinting.PageOrientationEnum.Portrait Then
                _CurrentMargins.Portrait = New Margins
                _CurrentMargins.Portrait = CurrentMargins
            Else
                _CurrentMargins.Landscape = New Margins
                _CurrentMargins.Landscape = CurrentMargins
            End If
            UpdateSkeleton()

        End If
        frmMargins.Dispose()

    End Sub
#End Region


#Region " Events for navigation buttons "
    'Preview Report button pressed
    Private Sub btnPrintPreviewReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintPreviewReport.Click
        ' Criteria and sort strings are built first so that SelectData uses them. When selection
        ' succeeds, a new clsPrinting replaces the previous one and gets the selected view, a mode
        ' string, an error text and a caption.
        CreateCriteria()
        CreateSorting()
        If SelectData() = True Then
            If _objReport IsNot Nothing Then _objReport = Nothing
            _objReport = New clsPrinting.clsPrinting
            CreateReport(_objReport, _objDataViewSelectedData, "DataReportPreview", "Δεν μπορώ να δημιουργήσω το Report", _
                         "Προεπισκόπηση εκτύπωσης")
        End If
    End Sub
    ' Print report button pressed
    Private Sub btnPrintReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintReport.Click
        ' This is the same sequence as preview. Only the mode string and the caption passed to
        ' CreateReport differ.
        CreateCriteria()
        CreateSorting()
        If SelectData() = True Then
            If _objReport IsNot Nothing Then _objReport = Nothing
            _objReport = New clsPrinting.clsPrinting
            CreateReport(_objReport, _objDataViewSelectedData, "DataReportPrint", "Δεν μπορώ να δημιουργήσω το Report", _
                         "Εκτύπωση report")
        End If
    End Sub
    'Save report
    Private Sub btnSaveReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveReport.Click
        ' A False result from RptSave is passed on to the host through OnErrorRptGenerator.
        If RptSave() = False Then
            RaiseEvent OnErrorRptGenerator()
        End If
    End Sub

    'Close button pressed
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Closing is left to the host, which handles OnCloseRptGenerator.
        RaiseEvent OnCloseRptGenerator()
    End Sub

#End Region

#End Region


#Region " Main functions "

    'Reset report
    Public Function ResetReport() As Boolean
        ' Any exception makes the function return False, and the steps after the failing one do
        ' not run. ReDim keeps one slot, but MaxRptTable = -1 marks the table as empty.
        Try
            'clear report skeleton
            ReDim RptTable(0)
            MaxRptTable = -1
            CurrentPosRptTable = -1
            UpDownPlatos.Minimum = 0
            UpDownPlatos.Maximum = MaxPlatos
            LblDatabaseName.Text = ""
            LblReportFileName.Text = ""
            cboTables.Items.Clear()
            LstTableFields.Items.Clear()
            LstRptFields.Items.Clear()
            LstRptFields2.Items.Clear()
            ' An empty field name clears the property controls.
            DisplayRptFldProperties("")
            rptCriteriaString = ""
            rptSortString = ""
            CriteriaReport.DataTableSource = Nothing
            SortReport.DataTableSource = Nothing
            txtReportTitle.Text = ""
            ' Index 0 is landscape, so a reset designer starts in landscape. The orientation
            ' handler redraws only when _IsFirstTimeLoaded is False.
            cboOrientation.SelectedIndex = 0
            TabRptGenerator.SelectedIndex = 0
            cmdNavigationPrevious.Enabled = False
            PpvSkeletos.Document = Nothing

            ' These objects must already exist. If any of them is Nothing, the call throws and
            ' returns False before the selected-data holders below are recreated.
            _objConn.Dispose()
            _objTablesCatalog.Dispose()
            _objQueriesCatalog.Dispose()
            _objAdapter.Dispose()
            _objDataset.Dispose()
            _objTable.Dispose()
            ' Fresh, empty holders for the next selection replace the previous adapter, dataset
            ' and view.
            _objAdapterSelectedData = New OleDbDataAdapter
            _objDatasetSelectedData = New DataSet
            _objDataViewSelectedData = New DataView
            Return True
        Catch
            Return False

        End Try
    End Function


    'Make tables catalog in _catalogTable
    Private Function MakeTablesCatalog(ByVal DBPath As String) As Boolean
        Try
            ' The Jet OLE DB provider opens the database file at DBPath.
            Dim objConn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DBPath)
            With objConn
                .Open()
                ' The restriction array filters the schema columns catalog, schema, name and type.
                ' "TABLE" returns user tables and "VIEW" returns saved queries, and column 2 of
                ' each row is the name that InitTabsByDatabase reads.
                _objTablesCatalog = .GetOleDbSchemaTable(System.Data.OleDb.OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
                _objQueriesCatalog = .GetOleDbSchemaTable(System.Data.OleDb.OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "VIEW"})
                .Close()
            End With
            ' The connection is stored after it closes. If Open or a schema call throws, the
            ' function returns False and _objConn is not replaced.
            _objConn = objConn
            Return True
        Catch
            Return False
        End Try
    End Function
    'load tables catalog
    Private Function InitTabsByDatabase(ByVal DBPath As String) As Boolean
        ' The two catalogs filled by MakeTablesCatalog must be present. Tables are listed first,
        ' then queries, in one combo.
        Try
            Cursor.Current = Cursors.WaitCursor
            Dim Row As DataRow
            With Me.cboTables.Items
                .Clear()
                For Each Row In _objTablesCatalog.Rows
                    .Add(Row(2).ToString)
                Next
                For Each Row In _objQueriesCatalog.Rows
                    .Add(Row(2).ToString)
                Next
                'Load first table 
                If .Count > 0 Then cboTables.SelectedIndex = 0
            End With
            Return True
        Catch
            Return False
        Finally
            ' The cursor is restored on both the success and the failure path.
            Cursor.Current = Cursors.Default
        End Try
    End Function
#End Region

End Class
