' Edits page-level print settings in a dialog: vertical lines on the left and right margins, the
' pen for the header/footer line, whether the footer line and any remaining margin lines print,
' and the spacing between columns. The caller sets the Rpt properties before showing the form, and
' Load copies them into the combo boxes, check boxes, text box and preview picture boxes. Each
' control handler writes its change straight back into the backing fields and repaints the
' matching preview. The caller reads the edited values from the same properties once the form
' closes. Handlers shared by several controls pick their target by the sender's Name.
Imports clsPrinting.ColumnPrintItem

Public Class frmOtherPageProperties
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    'Θα χρησιμοποιηθουν για να δωσω τιμες στην εκτυπωση
    'μεσω της κλασης clsPrinting
    Private _rptPrintVLineOnLeftMargin As Boolean
    Private _rptPrintVLineOnRightMargin As Boolean
    Private _rptVLineOnLeftMargin As VerticalLineStruct
    Private _rptVLineOnRightMargin As VerticalLineStruct
    ''' <summary>
    ''' Holds the form's own pen, built by the RptPenHeadFootLine setter, so the width, colour and
    ''' dash-style edits made here land on this pen rather than on the caller's.
    ''' </summary>
    Private _rptPenHeadFootLine As Pen
    ''' <summary>
    ''' Recomputed from the pen width only when the header/footer width combo changes; otherwise the
    ''' value the caller set is returned unchanged.
    ''' </summary>
    Private _rptHeadFootLineHeight As Single
    Private _rptPrintFooterLine As Boolean
    Private _rptPrintRemainingVerticalLinesOnMargins As Boolean
    ''' <summary>
    ''' Column spacing, changed only by txtSpaceWidth_Validating and only with a whole number of
    ''' zero or more.
    ''' </summary>
    Private _rptSpaceWidth As Integer


    Public Property RptPrintVLineOnLeftMargin() As Boolean
        Get
            Return _rptPrintVLineOnLeftMargin
        End Get
        Set(ByVal Value As Boolean)
            _rptPrintVLineOnLeftMargin = Value
        End Set
    End Property
    Public Property RptPrintVLineOnRightMargin() As Boolean
        Get
            Return _rptPrintVLineOnRightMargin
        End Get
        Set(ByVal Value As Boolean)
            _rptPrintVLineOnRightMargin = Value
        End Set
    End Property
    Public Property RptVLineOnLeftMargin() As VerticalLineStruct
        Get
            Return _rptVLineOnLeftMargin
        End Get
        Set(ByVal Value As VerticalLineStruct)
            _rptVLineOnLeftMargin = Value
        End Set
    End Property
    Public Property RptVLineOnRightMargin() As VerticalLineStruct
        Get
            Return _rptVLineOnRightMargin
        End Get
        Set(ByVal Value As VerticalLineStruct)
            _rptVLineOnRightMargin = Value
        End Set
    End Property
    Public Property RptPrintFooterLine() As Boolean
        Get
            Return _rptPrintFooterLine
        End Get
        Set(ByVal Value As Boolean)
            _rptPrintFooterLine = Value
        End Set
    End Property
    Public Property RptPrintRemainingVerticalLinesOnMargins() As Boolean
        Get
            Return _rptPrintRemainingVerticalLinesOnMargins
        End Get
        Set(ByVal Value As Boolean)
            _rptPrintRemainingVerticalLinesOnMargins = Value
        End Set
    End Property
    Public Property RptPenHeadFootLine() As Pen
        Get
            Return _rptPenHeadFootLine
        End Get
        Set(ByVal Value As Pen)
            ' Copies only colour, width and dash style into a new Pen, so later edits on the form
            ' never touch the caller's pen; a Nothing value throws here on Value.Color.
            _rptPenHeadFootLine = New Pen(Value.Color, Value.Width)
            _rptPenHeadFootLine.DashStyle = Value.DashStyle
        End Set
    End Property
    Public Property RptHeadFootLineHeight() As Single
        Get
            Return _rptHeadFootLineHeight
        End Get
        Set(ByVal Value As Single)
            _rptHeadFootLineHeight = Value
        End Set
    End Property
    Public Property rptSpaceWidth() As Integer
        Get
            Return _rptSpaceWidth
        End Get
        Set(ByVal Value As Integer)
            _rptSpaceWidth = Value
        End Set
    End Property

    ''' <summary>
    ''' Needs RptPenHeadFootLine to have been set first, because the calls below read
    ''' _rptPenHeadFootLine's width, colour and dash style and would fail on Nothing.
    ''' </summary>
    Private Sub frmOtherPageProperties_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Συμπληρωση οποιων συνδιασμων και εμφανιση τιμων
        FillComboWithLineWidths(cboWidthLineOnLeftMargin)
        FillComboWithLineWidths(cboWidthLineOnRightMargin)
        FillComboWithLineWidths(cboWidthLineHeaderFooter)
        FillComboWithColorsInGreek(cboColorLineOnLeftMargin)
        FillComboWithColorsInGreek(cboColorLineOnRightMargin)
        FillComboWithColorsInGreek(cboColorLineHeaderFooter)
        FillComboWithLineStylesInGreek(cboLineStylesHeaderFooter)

        ' Combos are filled before their indexes are set so that the items to select exist. Stored
        ' widths are cast to LineWidthEnum to find their entry.
        SetComboIndexWithLineWidths(cboWidthLineOnLeftMargin, CType(_rptVLineOnLeftMargin.Width, LineWidthEnum))
        SetComboIndexWithLineWidths(cboWidthLineOnRightMargin, CType(_rptVLineOnRightMargin.Width, LineWidthEnum))
        SetComboIndexWithLineWidths(cboWidthLineHeaderFooter, CType(_rptPenHeadFootLine.Width, LineWidthEnum))
        SetComboIndexWithColorsInGreek(cboColorLineOnLeftMargin, _rptVLineOnLeftMargin.Color)
        SetComboIndexWithColorsInGreek(cboColorLineOnRightMargin, _rptVLineOnRightMargin.Color)
        SetComboIndexWithColorsInGreek(cboColorLineHeaderFooter, _rptPenHeadFootLine.Color)
        SetComboIndexWithLineStylesInGreek(cboLineStylesHeaderFooter, _rptPenHeadFootLine.DashStyle)

        ' Repaints the previews now that the fields hold the caller's values, since picLine_Paint
        ' draws straight from those fields.
        picLineOnLeftMargin.Refresh()
        picLineOnRightMargin.Refresh()
        picLineHeaderFooter.Refresh()

        chkVerticalLineOnLeftMargin.Checked = _rptPrintVLineOnLeftMargin
        chkVerticalLineOnRightMargin.Checked = _rptPrintVLineOnRightMargin
        ' Called explicitly because CheckedChanged fires only when Checked actually changes, so an
        ' unchanged check box would otherwise leave its width, colour and preview controls with
        ' their designer enable state.
        DefineEnable(_rptPrintVLineOnLeftMargin, cboWidthLineOnLeftMargin, cboColorLineOnLeftMargin, picLineOnLeftMargin)
        DefineEnable(_rptPrintVLineOnRightMargin, cboWidthLineOnRightMargin, cboColorLineOnRightMargin, picLineOnRightMargin)
        ' Shows the current spacing, for example 5 as "5"; a valid edit is stored later by
        ' txtSpaceWidth_Validating.
        txtSpaceWidth.Text = CStr(_rptSpaceWidth)
        chkPrintFooterLine.Checked = _rptPrintFooterLine
        ChkPrintRemaingVerticalLinesOnMargins.Checked = _rptPrintRemainingVerticalLinesOnMargins

        ' Gives the left-margin check box the initial focus.
        chkVerticalLineOnLeftMargin.Select()
    End Sub
    Private Sub cboWidthLine_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboWidthLineOnLeftMargin.SelectedIndexChanged, cboWidthLineOnRightMargin.SelectedIndexChanged, cboWidthLineHeaderFooter.SelectedIndexChanged
        'Ορισμος πλατους γραμμης κατα περιπτωση
        Select Case sender.name
            Case "cboWidthLineOnLeftMargin"
                _rptVLineOnLeftMargin.Width = CType(GetComboValueWithLineWidths(cboWidthLineOnLeftMargin), Integer)
                picLineOnLeftMargin.Refresh()
            Case "cboWidthLineOnRightMargin"
                _rptVLineOnRightMargin.Width = CType(GetComboValueWithLineWidths(cboWidthLineOnRightMargin), Integer)
                picLineOnRightMargin.Refresh()
            Case "cboWidthLineHeaderFooter"
                ' The header/footer width sets the pen's width and also recalculates the line
                ' height that the RptHeadFootLineHeight property returns.
                _rptPenHeadFootLine.Width = CType(GetComboValueWithLineWidths(cboWidthLineHeaderFooter), Integer)
                picLineHeaderFooter.Refresh()
                _rptHeadFootLineHeight = GetLineHeight(CType(_rptPenHeadFootLine.Width, LineWidthEnum))
        End Select
    End Sub
    Private Sub cboColorLine_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboColorLineOnLeftMargin.SelectedIndexChanged, cboColorLineOnRightMargin.SelectedIndexChanged, cboColorLineHeaderFooter.SelectedIndexChanged
        'Ορισμος χρωματος γραμμης κατα περιπτωση
        Select Case sender.name
            Case "cboColorLineOnLeftMargin"
                ' A SelectedIndex of -1 means no selection, so the stored colour is kept rather
                ' than read from an empty choice.
                If cboColorLineOnLeftMargin.SelectedIndex >= 0 Then
                    _rptVLineOnLeftMargin.Color = GetComboValueWithColorsInGreek(cboColorLineOnLeftMargin)
                    picLineOnLeftMargin.Refresh()
                End If
            Case "cboColorLineOnRightMargin"
                If cboColorLineOnRightMargin.SelectedIndex >= 0 Then
                    _rptVLineOnRightMargin.Color = GetComboValueWithColorsInGreek(cboColorLineOnRightMargin)
                    picLineOnRightMargin.Refresh()
                End If
            Case "cboColorLineHeaderFooter"
                If cboColorLineHeaderFooter.SelectedIndex >= 0 Then
                    _rptPenHeadFootLine.Color = GetComboValueWithColorsInGreek(cboColorLineHeaderFooter)
                    picLineHeaderFooter.Refresh()
                End If
        End Select


    End Sub
    Private Sub cboLineStyles_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLineStylesHeaderFooter.SelectedIndexChanged
        'Ορισμος στυλ γραμμης
        If cboLineStylesHeaderFooter.SelectedIndex >= 0 Then
            ' Only the header/footer line has a dash style; the margin lines store just width and
            ' colour.
            _rptPenHeadFootLine.DashStyle = GetComboValueWithLineStylesInGreek(cboLineStylesHeaderFooter)
            picLineHeaderFooter.Refresh()
        End If
    End Sub
    Private Sub picLine_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picLineHeaderFooter.Paint, picLineOnLeftMargin.Paint, picLineOnRightMargin.Paint
        'Εμφανιση γραμμης
        Dim rpt As Pen
        ' Each preview is drawn from the stored fields rather than from the combos, so a Refresh
        ' after any field change shows the new line.
        Select Case sender.name
            Case "picLineOnLeftMargin"
                DrawPicBoxVerticalLine(e.Graphics, _rptVLineOnLeftMargin.Width, _rptVLineOnLeftMargin.Color)
            Case "picLineOnRightMargin"
                DrawPicBoxVerticalLine(e.Graphics, _rptVLineOnRightMargin.Width, _rptVLineOnRightMargin.Color)
            Case "picLineHeaderFooter"
                rpt = _rptPenHeadFootLine
                ' The header/footer preview uses the pen's width, colour and dash style, whereas
                ' the margin previews use width and colour only.
                DrawPicBoxHorizontalLine(e.Graphics, rpt.Width, rpt.Color, rpt.DashStyle)
                ' Clears only the local alias; _rptPenHeadFootLine keeps the pen.
                rpt = Nothing
        End Select
    End Sub
    Private Sub chkOnLeftRightMargin_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVerticalLineOnLeftMargin.CheckedChanged, chkVerticalLineOnRightMargin.CheckedChanged
        'Αποφαση αν θα εκτυπωθει καποια κατακορυφη γραμμη περιθωριου
        Select Case sender.name
            Case "chkVerticalLineOnLeftMargin"
                _rptPrintVLineOnLeftMargin = chkVerticalLineOnLeftMargin.Checked
                DefineEnable(_rptPrintVLineOnLeftMargin, cboWidthLineOnLeftMargin, cboColorLineOnLeftMargin, picLineOnLeftMargin)
            Case "chkVerticalLineOnRightMargin"
                _rptPrintVLineOnRightMargin = chkVerticalLineOnRightMargin.Checked
                DefineEnable(_rptPrintVLineOnRightMargin, cboWidthLineOnRightMargin, cboColorLineOnRightMargin, picLineOnRightMargin)
        End Select
    End Sub
    ''' <summary>
    ''' The footer-line and remaining-margin-line flags have no dependent controls, so only the
    ''' field is updated.
    ''' </summary>
    Private Sub chkPrintFooterLine_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPrintFooterLine.CheckedChanged
        _rptPrintFooterLine = chkPrintFooterLine.Checked
    End Sub
    Private Sub ChkPrintRemaingVerticalLinesOnMargins_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkPrintRemaingVerticalLinesOnMargins.CheckedChanged
        _rptPrintRemainingVerticalLinesOnMargins = ChkPrintRemaingVerticalLinesOnMargins.Checked
    End Sub
    Private Sub txtSpaceWidth_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtSpaceWidth.Validating
        'Ορισμος καποιας θετικης τιμης σαν απόσταση μεταξύ των στηλών
        Dim temp As Integer
        ' Empty text is accepted and leaves _rptSpaceWidth at its previous value.
        If txtSpaceWidth.Text.Length = 0 Then
        Else
            Try
                ' A non-numeric entry such as "abc" makes the conversion throw and lands in the
                ' Catch below; for example, "12" stores 12 and "-3" is refused.
                temp = CType(txtSpaceWidth.Text, Integer)
                ' Zero passes this test and is stored; only negative values are refused.
                If temp < 0 Then
                    MsgBox("Πρέπει να δώσετε θετική τιμή", MsgBoxStyle.Information, "Απόσταση μεταξύ των στηλών")
                    ' Cancelling keeps focus in the text box until a valid entry or empty text is
                    ' given.
                    e.Cancel = True
                    txtSpaceWidth.Select()
                Else
                    _rptSpaceWidth = temp
                End If
            Catch
                MsgBox("Δεν δώσατε έγκυρη τιμή", MsgBoxStyle.Information, "Απόσταση μεταξύ των στηλών")
                e.Cancel = True
                txtSpaceWidth.Select()
            End Try
        End If

    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Closing is all this does; each setting was already written to its field by the control
        ' handlers as it changed.
        Me.Close()
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes the form the same way as OK.
        Me.Close()
    End Sub
    ''' <summary>
    ''' Enables or disables the width combo, colour combo and preview for one margin line together,
    ''' following that margin's check box.
    ''' </summary>
    Private Sub DefineEnable(ByVal IsEnabled As Boolean, _
                            ByRef cboWidthLine As ComboBox, _
                            ByRef cboClrLine As ComboBox, _
                            ByRef picBox As PictureBox)
        'Αφορα την εμφανιση
        cboWidthLine.Enabled = IsEnabled
        cboClrLine.Enabled = IsEnabled
        picBox.Enabled = IsEnabled
    End Sub
End Class
