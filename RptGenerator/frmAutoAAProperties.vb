' Lets the user edit the auto-numbering column of a report: the header text, start number, width,
' alignment, fonts and colors, and the delimiter. ReportAA's setter copies the caller's settings
' into a private _rptAutoAA. Load fills the controls from that copy, and each control's event
' handler writes its change back into _rptAutoAA. Every change then calls
' UpdatePropertiesDescription, which rebuilds the header or content summary label and restyles the
' matching preview box. SetAutoNumberingInRTFBox writes three sample numbers into the content
' preview, and _FirstLoading keeps the width handler from acting while Load sets up the controls.
Imports clsPrinting
Imports clsPrinting.clsPrinting
Imports clsPrinting.ColumnPrintItem
Imports clsPrinting.FormatPrint
Public Class frmAutoAAProperties
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Δηλώσεις για την ιδιοκτησία ReportAA 
    Private _DelimPropertiesDescription As String = ""
    Private _rptAutoAA As AutoAAStruct
    ''' <summary>
    ''' The getter returns the working copy, including every edit the dialog's handlers have made.
    ''' </summary>
    Public Property ReportAA() As AutoAAStruct
        Get
            Return _rptAutoAA
        End Get
        Set(ByVal Value As AutoAAStruct)
            ' The setter builds a new ColumnPrintItem and new FormatPrint objects and copies the
            ' fields one by one. It never assigns Value.Details itself.
            Dim ColPrint As ColumnPrintItem
            ColPrint = Value.Details
            _rptAutoAA.Details = New ColumnPrintItem()
            _rptAutoAA.Enabled = Value.Enabled
            _rptAutoAA.Details.DetailFormat = New FormatPrint(ColPrint.DetailFormat.Font, ColPrint.DetailFormat.ForeColor, ColPrint.DetailFormat.Alignment)
            _rptAutoAA.Details.HeaderFormat = New FormatPrint(ColPrint.HeaderFormat.Font, ColPrint.HeaderFormat.ForeColor, ColPrint.HeaderFormat.Alignment)
            _rptAutoAA.StartFrom = Value.StartFrom
            _rptAutoAA.Details.UseDelimiter = ColPrint.UseDelimiter
            _rptAutoAA.Details.ColumnName = ColPrint.ColumnName
            _rptAutoAA.Details.HeaderText = ColPrint.HeaderText
            _rptAutoAA.Details.DelimiterVerticalLine = ColPrint.DelimiterVerticalLine
            _rptAutoAA.Details.DelimiterCharacter = ColPrint.DelimiterCharacter
            _rptAutoAA.Details.MeasureColumnWidth = ColPrint.MeasureColumnWidth
            _rptAutoAA.Details.NbrOfCharacters = ColPrint.NbrOfCharacters
            _rptAutoAA.Details.Width = ColPrint.Width
            ColPrint = Nothing
        End Set
    End Property

    Private _HeaderPropertiesDescription As String
    ''' <summary>
    ''' Setting this also updates its label right away. Load shows the stored value again, so a
    ''' value set before the form loads is not lost.
    ''' </summary>
    Public Property HeaderPropertiesDescription() As String
        Get
            Return _HeaderPropertiesDescription
        End Get
        Set(ByVal value As String)
            _HeaderPropertiesDescription = value
            LblHeaderPropertiesDescription.Text = value
        End Set
    End Property
    Private _ContentPropertiesDescription As String
    Public Property ContentPropertiesDescription() As String
        Get
            Return _ContentPropertiesDescription
        End Get
        Set(ByVal value As String)
            _ContentPropertiesDescription = value
            LblContentPropertiesDescription.Text = value
        End Set
    End Property

    ''' <summary>
    ''' The content summary without the delimiter part. UpdatePropertiesDescription fills it, and
    ''' nothing in this form reads it.
    ''' </summary>
    Private _ContentPropertiesDescriptionWithoutDelimiter As String
    Public Property ContentPropertiesDescriptionWithoutDelimiter() As String
        Get
            Return _ContentPropertiesDescriptionWithoutDelimiter
        End Get
        Set(ByVal value As String)
            _ContentPropertiesDescriptionWithoutDelimiter = value
        End Set
    End Property

    ''' <summary>
    ''' True until Load finishes, so the first assignment to UpDownPlatos.Value in Load does not run
    ''' the ValueChanged logic.
    ''' </summary>
    Private _FirstLoading As Boolean = True
    'Methods Events
    Private Sub frmAutoAAProperties_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The labels are filled before the combo is set, because setting SelectedIndex raises
        ' SelectedIndexChanged, which rebuilds both summaries.
        LblHeaderPropertiesDescription.Text = _HeaderPropertiesDescription
        LblContentPropertiesDescription.Text = _ContentPropertiesDescription
        cboAligment.SelectedIndex = GetAlignmentToComboIndex(_rptAutoAA.Details.DetailFormat.Alignment)
        ' Setting txtHeader.Text raises TextChanged, which writes the same text back into
        ' HeaderText and the header preview.
        txtHeader.Text = _rptAutoAA.Details.HeaderText
        txtStartFrom.Text = _rptAutoAA.StartFrom
        UpDownPlatos.Value = _rptAutoAA.Details.NbrOfCharacters
        Dim ColPrint As ColumnPrintItem
        ColPrint = _rptAutoAA.Details
        ' The delimiter description must be ready before the content summary is built below,
        ' because it is joined onto that summary.
        _DelimPropertiesDescription = GetDelimDescriptionPropertiesInGreek(ColPrint.UseDelimiter, ColPrint.DelimiterVerticalLine, ColPrint.DelimiterCharacter)
        ColPrint = Nothing
        ' With no header text, the header preview shows sample text so the chosen font and color
        ' can still be seen.
        If _rptAutoAA.Details.HeaderText.Length = 0 Then
            rtfBoxHeader.Text = "ΑαΒβΓγ"
        Else
            rtfBoxHeader.Text = _rptAutoAA.Details.HeaderText
        End If
        SetAutoNumberingInRTFBox()
        UpdatePropertiesDescription(Me.LblHeaderPropertiesDescription)
        UpdatePropertiesDescription(Me.LblContentPropertiesDescription)
        _FirstLoading = False
    End Sub
    Private Sub txtHeader_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHeader.TextChanged
        With rtfBoxHeader
            ' Clearing the box shows the sample text in the preview and empties HeaderText.
            If txtHeader.Text.Length = 0 Then
                .Text = "ΑαΒβΓγ"
                _rptAutoAA.Details.HeaderText = ""
            Else
                .Text = txtHeader.Text
                _rptAutoAA.Details.HeaderText = txtHeader.Text
            End If
        End With
    End Sub
    Private Sub txtStartFrom_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtStartFrom.Validating
        If txtStartFrom.Text.Length = 0 Then
            ' An empty box is reset to 1. The Try block below then parses that 1 and refreshes the
            ' content summary.
            txtStartFrom.Text = 1
            _rptAutoAA.StartFrom = 1
            SetAutoNumberingInRTFBox()
        End If
        Try
            ' If CInt cannot convert the text (for example "abc"), the message is shown and
            ' e.Cancel keeps the focus in the box until a valid number is typed.
            _rptAutoAA.StartFrom = CInt(txtStartFrom.Text)
            SetAutoNumberingInRTFBox()
            UpdatePropertiesDescription(Me.LblContentPropertiesDescription)
        Catch
            MsgBox("Δεν δώσατε έγκυρο αριθμό για την έναρξη αυτόματης αρίθμησης", MsgBoxStyle.Exclamation, "Έναρξη αυτόματης αρίθμησης από :")
            e.Cancel = True
        End Try
    End Sub
    ''' <summary>
    ''' One handler serves both font buttons and uses the sender's name to choose between the header
    ''' format and the detail format.
    ''' </summary>
    Private Sub btnFontHeader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFontHeader.Click, btnFontContent.Click
        Dim myFont As System.Drawing.Font
        Dim myTextColor As System.Drawing.Color
        Dim myFontDialog As New System.Windows.Forms.FontDialog()
        Select Case sender.name
            Case "btnFontHeader"
                myFont = _rptAutoAA.Details.HeaderFormat.Font
                myTextColor = _rptAutoAA.Details.HeaderFormat.ForeColor
            Case "btnFontContent"
                myFont = _rptAutoAA.Details.DetailFormat.Font
                myTextColor = _rptAutoAA.Details.DetailFormat.ForeColor
        End Select
        With myFontDialog
            .ShowColor = True
            .ShowApply = False
            .ShowEffects = True
            .ShowHelp = False
            .Font = myFont
            .Color = myTextColor
            ' If the dialog is cancelled, myFont and myTextColor keep the current values, so the
            ' same values are written back below and the summary is rebuilt unchanged.
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                myFont = .Font
                myTextColor = .Color
            End If
        End With
        myFontDialog.Dispose()
        Select Case sender.name
            Case "btnFontHeader"
                _rptAutoAA.Details.HeaderFormat.Font = myFont
                _rptAutoAA.Details.HeaderFormat.ForeColor = myTextColor
                UpdatePropertiesDescription(Me.LblHeaderPropertiesDescription)
            Case "btnFontContent"
                _rptAutoAA.Details.DetailFormat.Font = myFont
                _rptAutoAA.Details.DetailFormat.ForeColor = myTextColor
                UpdatePropertiesDescription(Me.LblContentPropertiesDescription)
        End Select
    End Sub
    Private Sub btnDelimiter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelimiter.Click
        Dim myForm As New frmDelimiter()
        Dim _myAutoAA As ColumnPrintItem
        _myAutoAA = _rptAutoAA.Details
        With myForm
            .UseDelimiter = _myAutoAA.UseDelimiter
            .DelimVerticalLine = _myAutoAA.DelimiterVerticalLine
            .DelimCharacter = _myAutoAA.DelimiterCharacter
            If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                With _myAutoAA
                    .UseDelimiter = myForm.UseDelimiter
                    ' Only the field that matches the chosen delimiter type is copied back. For
                    ' any other type, both stored delimiter values stay as they were.
                    Select Case .UseDelimiter
                        Case ColumnPrintItem.DelimeterTypeEnum.VERLINE
                            .DelimiterVerticalLine = myForm.DelimVerticalLine
                        Case ColumnPrintItem.DelimeterTypeEnum.CHARACTER
                            .DelimiterCharacter = myForm.DelimCharacter
                    End Select
                    ' The dialog supplies the delimiter description. The content summary is then
                    ' rebuilt so the new text is joined onto it.
                    _DelimPropertiesDescription = myForm.PropertiesDescription
                    UpdatePropertiesDescription(Me.LblContentPropertiesDescription)
                End With
            End If
            _myAutoAA = Nothing
            .Dispose()
        End With
    End Sub
    Private Sub cboAligment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAligment.SelectedIndexChanged
        With cboAligment
            If .SelectedIndex >= 0 Then
                ' Header and detail alignment always get the same value from the combo. This is
                ' why the header preview can use DetailFormat.Alignment.
                _rptAutoAA.Details.DetailFormat.Alignment = GetAlignmentFromComboIndex(.SelectedIndex)
                _rptAutoAA.Details.HeaderFormat.Alignment = GetAlignmentFromComboIndex(.SelectedIndex)
                UpdatePropertiesDescription(Me.LblHeaderPropertiesDescription)
                UpdatePropertiesDescription(Me.LblContentPropertiesDescription)
            End If
        End With
    End Sub
    Private Sub UpDownPlatos_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpDownPlatos.ValueChanged
        ' Values of zero or less are ignored here, and Validating rejects them. ContentFormat is
        ' rebuilt from the width with FillString and "#".
        If _FirstLoading = False Then
            If UpDownPlatos.Value > 0 Then
                _rptAutoAA.Details.NbrOfCharacters = UpDownPlatos.Value
                _rptAutoAA.Details.DetailFormat.ContentFormat = FillString(UpDownPlatos.Value, "#")
            End If
        End If
    End Sub
    Private Sub UpDownPlatos_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles UpDownPlatos.Validating
        ' A width of zero or less shows a message, cancels validation and puts the focus back on
        ' the control. Any other value is stored as NbrOfCharacters.
        If UpDownPlatos.Value <= 0 Then
            MsgBox("Πρέπει να δώσετε πλάτος πάνω από 0", MsgBoxStyle.Information, "Πλάτος Α/Α")
            e.Cancel = True
            UpDownPlatos.Select()
        Else
            _rptAutoAA.Details.NbrOfCharacters = UpDownPlatos.Value
        End If

    End Sub
    ''' <summary>
    ''' Both buttons only close the form. The caller reads the result through ReportAA.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    'Other Methods. 
    Private Sub UpdatePropertiesDescription(ByRef LblDescription As Label)
        LblDescription.Text = ""
        If LblDescription.Name = "LblHeaderPropertiesDescription" Then 'Πρέπει να γίνει έτσι γιατί το ίδιο event καλείται για το Header και για το Content
            LblDescription.Text = GetDescriptionAutoAAHeaderProperties(_rptAutoAA)
            _HeaderPropertiesDescription = LblDescription.Text
            With rtfBoxHeader
                .Font = _rptAutoAA.Details.HeaderFormat.Font
                .ForeColor = _rptAutoAA.Details.HeaderFormat.ForeColor
                ' The header preview's alignment comes from DetailFormat, which cboAligment keeps
                ' equal to HeaderFormat.
                .SelectionAlignment = ConvertToHorizontalAlignment(_rptAutoAA.Details.DetailFormat.Alignment)
            End With
        Else
            LblDescription.Text = GetDescriptionAutoAAContentProperties(_rptAutoAA)
            _ContentPropertiesDescriptionWithoutDelimiter = LblDescription.Text
            ' The stored content description joins the plain summary, Comma, and the delimiter
            ' description, in that order.
            LblDescription.Text &= Comma & _DelimPropertiesDescription
            _ContentPropertiesDescription = LblDescription.Text
            With rtfBoxContent
                .Font = _rptAutoAA.Details.DetailFormat.Font
                .ForeColor = _rptAutoAA.Details.DetailFormat.ForeColor
                .SelectionAlignment = ConvertToHorizontalAlignment(_rptAutoAA.Details.DetailFormat.Alignment)
            End With
        End If
    End Sub
    Private Sub SetAutoNumberingInRTFBox()
        Dim IntValueI As Integer = _rptAutoAA.StartFrom
        With rtfBoxContent
            .Text = CStr(IntValueI) & ControlChars.NewLine & CStr(IntValueI + 1) & ControlChars.NewLine & CStr(IntValueI + 2)
            ' Everything is selected first so the alignment below applies to all three lines, not
            ' only to the caret's line.
            .SelectAll()
            .SelectionAlignment = ConvertToHorizontalAlignment(_rptAutoAA.Details.DetailFormat.Alignment)
        End With
    End Sub
End Class
