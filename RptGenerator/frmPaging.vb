' Provides a dialog for editing the page-number settings of a report: the label text, the font and
' color, and whether total pages are shown. The caller assigns RptPrintPageNumber and
' PropertiesDescription before showing the form, and Load copies them into the controls. Each
' control event writes back into the private structure and refreshes the preview box, so the
' edited settings can be read back from RptPrintPageNumber afterwards.
Option Strict On
Option Explicit On

Imports clsPrinting
Public Class frmPaging

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "VARIABLES"
    '//   type containing page number info
    Private _rptPrintPageNumber As clsPrinting.clsPrinting.PrintPageNumberStruct
    '//   Properties Description
    Private _PropertiesDescription As String
#End Region

#Region "PROPERTIES"
    Public Property RptPrintPageNumber() As clsPrinting.clsPrinting.PrintPageNumberStruct
        Get
            Return _rptPrintPageNumber
        End Get
        Set(ByVal Value As clsPrinting.clsPrinting.PrintPageNumberStruct)
            ' Assigning the structure copies its fields, and PageNumberFormat is then replaced by
            ' a new FormatPrint built from the incoming one, so font and color changes made here
            ' act on that new object.
            _rptPrintPageNumber = Value
            '//    we must copy field by field
            '////// PageNumberFormat 
            _rptPrintPageNumber.PageNumberFormat = New clsPrinting.FormatPrint(Value.PageNumberFormat)
        End Set
    End Property

    Public Property PropertiesDescription() As String
        Get
            Return _PropertiesDescription
        End Get
        Set(ByVal Value As String)
            _PropertiesDescription = Value
            ' Keeps the label in step when the caller sets the description after the form is
            ' created.
            Me.LblPropertiesDescription.Text = Value
        End Set
    End Property
#End Region

#Region "EVENTS METHODS"
    Private Sub frmPaging_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '//
        '//     set controls values
        '//
        Me.txtPageNumberLabel.Text = _rptPrintPageNumber.PageLabel
        ' Setting these values can raise TextChanged and CheckedChanged, which write the same
        ' values back and may recompute the description and preview.
        Me.chkDisplayTotalPages.Checked = _rptPrintPageNumber.DisplayTotalPages
        Me.rtfBoxPageNumber.Text = GetPageLabelAndNumber()
        ' Restores the stored description, which by now may already have been recomputed by the
        ' TextChanged handler.
        Me.LblPropertiesDescription.Text = Me._PropertiesDescription
        '//
        '//   set focus to current control   
        '//
        Me.btnFontPaging.Select()
    End Sub

    Private Sub btnFontPaging_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFontPaging.Click
        ' The dialog opens showing the current font and color, and nothing changes unless the user
        ' confirms with OK.
        Dim oFont As New FontDialog
        With oFont
            .ShowColor = True
            .ShowApply = False
            .ShowEffects = True
            .ShowHelp = False
            .Font = _rptPrintPageNumber.PageNumberFormat.Font
            .Color = _rptPrintPageNumber.PageNumberFormat.ForeColor
            '//     user click the yes button
            If .ShowDialog() = DialogResult.OK Then
                '///   get Page Number Font definitions      
                _rptPrintPageNumber.PageNumberFormat.Font = .Font
                _rptPrintPageNumber.PageNumberFormat.ForeColor = .Color
                ' Refreshes the description label and applies the new font and color to the
                ' preview box.
                UpdatePropertiesDescription()
            End If
        End With
        oFont.Dispose()
    End Sub

    ''' <summary>
    ''' Closing leaves the edited settings in RptPrintPageNumber for the caller to read.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub txtPageNumberLabel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPageNumberLabel.TextChanged
        _rptPrintPageNumber.PageLabel = Me.txtPageNumberLabel.Text
        UpdatePropertiesDescription()
    End Sub

    ''' <summary>
    ''' Only the preview text is refreshed here; the description label and the preview font are left
    ''' unchanged.
    ''' </summary>
    Private Sub chkDisplayTotalPages_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisplayTotalPages.CheckedChanged
        _rptPrintPageNumber.DisplayTotalPages = chkDisplayTotalPages.Checked
        Me.rtfBoxPageNumber.Text = GetPageLabelAndNumber()
    End Sub
#End Region

#Region "PRIVATE METHODS"
    '//
    '//  update properties  description
    '//
    Private Sub UpdatePropertiesDescription()
        Me.LblPropertiesDescription.Text = ""
        Me.LblPropertiesDescription.Text = RptHelpers.GetDescriptionPrintPageNumberProperties(_rptPrintPageNumber)
        Me._PropertiesDescription = Me.LblPropertiesDescription.Text
        With Me.rtfBoxPageNumber
            .Font = _rptPrintPageNumber.PageNumberFormat.Font
            .ForeColor = _rptPrintPageNumber.PageNumberFormat.ForeColor
            Me.rtfBoxPageNumber.Text = GetPageLabelAndNumber()
        End With
    End Sub
    '//
    '//    return page label and number
    '//
    Private Function GetPageLabelAndNumber() As String
        Dim rtnstring As String
        ' For example, PageLabel "Page", PageNumber 3 and ContentFormat "00" give "Page [ 03 ] ".
        rtnstring = _rptPrintPageNumber.PageLabel + " [ " + Format(_rptPrintPageNumber.PageNumber, _rptPrintPageNumber.PageNumberFormat.ContentFormat) + " ] "
        If _rptPrintPageNumber.DisplayTotalPages = True Then
            '//   print ΣΥΝΟΛΟΝ ΣΕΛΙΔΩΝ page number
            rtnstring = rtnstring + " /  [ Σ ] "
        End If

        ' When total pages are shown, the result ends with a fixed total-pages marker after the
        ' page number.
        Return rtnstring
    End Function
#End Region

End Class
