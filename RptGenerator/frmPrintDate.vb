Imports clsPrinting.FormatPrint

Public Class frmPrintDate
    Inherits System.Windows.Forms.Form

    Public Sub New()

        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Ιδιότητες

    Private _rptPrintDate As clsPrinting.clsPrinting.PrintDateStruct
    Public Property RptPrintDate() As clsPrinting.clsPrinting.PrintDateStruct

        Get

            Return _rptPrintDate

        End Get

        Set(ByVal Value As clsPrinting.clsPrinting.PrintDateStruct)

            _rptPrintDate = Value
            ' A new FormatPrint object is built from the passed one, and font and colour edits in
            ' this dialog go into that object, so callers read RptPrintDate back after the dialog
            ' closes.
            _rptPrintDate.DateFormat = New clsPrinting.FormatPrint(Value.DateFormat)

        End Set
    End Property

    Private _PropertiesDescription As String
    Public Property PropertiesDescription() As String
        Get

            Return _PropertiesDescription

        End Get

        Set(ByVal Value As String)

            _PropertiesDescription = Value
            LblPropertiesDescription.Text = Value

        End Set

    End Property

    Private Sub frmPrintDate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Αρχικοποίηση μεταβλητών
        txtDateLabel.Text = _rptPrintDate.DateLabel
        ' Setting Text here fires TextChanged whenever the text differs, which writes it back and
        ' refreshes the preview and summary.
        txtDateString.Text = _rptPrintDate.DateString
        'Αρχικοποίηση RichTextBox
        If IsEmptyDateLabelAndString() Then
            ' Sample text keeps the preview showing the chosen font when there is nothing to
            ' print. No TextChanged has run, so the font, colour and summary are applied here.
            rtfBoxPrintDate.Text = "ΑαΒβΓγ"
            UpdatePropertiesDescription()
        Else
            rtfBoxPrintDate.Text = GetDateLabelAndString()
        End If

        ' The summary built above, by the TextChanged handlers or UpdatePropertiesDescription,
        ' is shown.
        LblPropertiesDescription.Text = _PropertiesDescription
        btnFontDate.Select()

    End Sub
    'Μάσκα για την ημερομηνία
    Private Sub txtDateString_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDateString.Validating

        Try
            Dim newDate As DateTime

            ' Text that CDate cannot convert under the current culture is rejected and focus stays
            ' in the box. Empty text prints the date of printing, and Ακύρωση, which does not
            ' validate, takes the focus whatever the box holds. Only the text is stored, never the
            ' parsed value.
            If txtDateString.Text.Length > 0 And ActiveControl.CausesValidation Then newDate = CDate(txtDateString.Text)
        Catch
            MsgBox("Δεν δώσατε έγκυρη ημερομηνία", MsgBoxStyle.Information, "Ημερομηνία εκτύπωσης")
            e.Cancel = True
            'Επαναφορά του focus
            txtDateString.Select()
        End Try

    End Sub

    Private Sub btnFontDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFontDate.Click

        Dim fdlg As New FontDialog()

        With fdlg

            .ShowColor = True
            .ShowApply = False
            .ShowEffects = True
            .ShowHelp = False

            .Font = _rptPrintDate.DateFormat.Font
            .Color = _rptPrintDate.DateFormat.ForeColor

            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then

                _rptPrintDate.DateFormat.Font = .Font
                _rptPrintDate.DateFormat.ForeColor = .Color

                'Ενημέρωση περιγραφής ιδιοτήτων
                UpdatePropertiesDescription()

            End If

        End With

        fdlg.Dispose()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Me.Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub

    'Ενημέρωση property

    Private Sub txtDateLabel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDateLabel.TextChanged

        _rptPrintDate.DateLabel = txtDateLabel.Text

        'Ενημέρωση περιγραφής ιδιοτήτων
        UpdatePropertiesDescription()

    End Sub

    Private Sub txtDateString_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDateString.TextChanged

        _rptPrintDate.DateString = txtDateString.Text

        'Ενημέρωση περιγραφής ιδιοτήτων
        UpdatePropertiesDescription()

    End Sub

    Private Sub UpdatePropertiesDescription()
        'Ενημέρωση περιγραφής ιδιοτήτων

        LblPropertiesDescription.Text = ""
        LblPropertiesDescription.Text = GetDescriptionPrintDateProperties(_rptPrintDate)
        ' This keeps PropertiesDescription matching the label shown.
        Me._PropertiesDescription = LblPropertiesDescription.Text

        With rtfBoxPrintDate

            .Font = _rptPrintDate.DateFormat.Font
            .ForeColor = _rptPrintDate.DateFormat.ForeColor

            If IsEmptyDateLabelAndString() Then

                rtfBoxPrintDate.Text = "ΑαΒβΓγ"

            Else

                rtfBoxPrintDate.Text = GetDateLabelAndString()

            End If
        End With

    End Sub

    Private Function GetDateLabelAndString() As String
        ' No separator is added, so the label must carry its own trailing space or colon.
        Return _rptPrintDate.DateLabel + _rptPrintDate.DateString
    End Function

    Private Function IsEmptyDateLabelAndString() As Boolean
        ' Both DateLabel and DateString must be non-Nothing, because And evaluates both sides.
        Return _rptPrintDate.DateLabel.Length = 0 And _rptPrintDate.DateString.Length = 0
    End Function

End Class
