' Lets the user edit the header and content formatting and the delimiter settings of one report
' column, working on a private copy of the column item and previewing the result in two rich text
' boxes. The caller must set RptFieldFormatDetails and Signs before the form loads, because Load
' reads both. Load then builds the delimiter description, fills the previews and refreshes both
' description labels. The font buttons and the delimiter button each change the working copy and
' call UpdatePropertiesDescription, which refreshes a label, the stored description text and the
' styling of the matching preview.
Imports clsPrinting

Public Class frmFieldProperties
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Holds the delimiter description, first built in Load and then replaced with the text
    ''' returned by the delimiter dialog.
    ''' </summary>
    Private _DelimPropertiesDescription As String = ""
    Private _rptField As clsPrinting.ColumnPrintItem
    Private _HeaderPropertiesDescription As String
    Private _ContentPropertiesDescription As String
    Private _ContentPropertiesDescriptionWithoutDelimiter As String
    Private _Signs As String

    Public Property RptFieldFormatDetails() As clsPrinting.ColumnPrintItem
        Get
            Return _rptField
        End Get
        Set(ByVal Value As clsPrinting.ColumnPrintItem)
            With Value
                ' Builds a new item with new FormatPrint objects, so font, colour and delimiter
                ' edits made in this form go into this copy and not into the caller's format
                ' objects.
                _rptField = New clsPrinting.ColumnPrintItem

                _rptField.ColumnName = .ColumnName
                _rptField.HeaderFormat = New clsPrinting.FormatPrint(.HeaderFormat.Font, .HeaderFormat.ForeColor, .HeaderFormat.Alignment)
                _rptField.DetailFormat = New clsPrinting.FormatPrint(.DetailFormat.Font, .DetailFormat.ForeColor, .DetailFormat.Alignment)
                _rptField.HeaderText = .HeaderText
                _rptField.UseDelimiter = .UseDelimiter
                _rptField.DelimiterVerticalLine = .DelimiterVerticalLine
                _rptField.DelimiterCharacter = .DelimiterCharacter
                _rptField.MeasureColumnWidth = .MeasureColumnWidth
                _rptField.IsOverRightMargin = .IsOverRightMargin
                _rptField.NbrOfCharacters = .NbrOfCharacters
                _rptField.SampleText = .SampleText
                ' The content format settings are copied after construction because the
                ' FormatPrint constructor used above takes only font, colour and alignment.
                _rptField.DetailFormat.ContentFormatType = .DetailFormat.ContentFormatType
                _rptField.DetailFormat.ContentFormat = .DetailFormat.ContentFormat
                _rptField.DetailFormat.BooleanTranslateFormat = .DetailFormat.BooleanTranslateFormat
            End With
        End Set
    End Property

    Public Property HeaderPropertiesDescription() As String
        Get
            HeaderPropertiesDescription = _HeaderPropertiesDescription
        End Get
        Set(ByVal Value As String)
            _HeaderPropertiesDescription = Value
            ' The label shown here is overwritten in Load by UpdatePropertiesDescription, which
            ' builds its text from the current item.
            LblHeaderPropertiesDescription.Text = Value
        End Set
    End Property
    Public Property ContentPropertiesDescription() As String
        Get
            Return _ContentPropertiesDescription
        End Get
        Set(ByVal Value As String)
            _ContentPropertiesDescription = Value
            LblContentPropertiesDescription.Text = Value
        End Set
    End Property
    Public Property ContentPropertiesDescriptionWithoutDelimiter() As String
        Get
            Return _ContentPropertiesDescriptionWithoutDelimiter
        End Get
        Set(ByVal Value As String)
            ' Only stored; no label shows this value.
            _ContentPropertiesDescriptionWithoutDelimiter = Value
        End Set
    End Property

    ''' <summary>
    ''' Text shown in the content preview box; Load reads its Length, so it must be set before the
    ''' form is shown.
    ''' </summary>
    Public WriteOnly Property Signs() As String
        Set(ByVal Value As String)
            _Signs = Value
        End Set
    End Property

    Private Sub frmFieldProperties_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With _rptField
            ' Needs _rptField, so RptFieldFormatDetails must be assigned before Load runs.
            _DelimPropertiesDescription = GetDelimDescriptionPropertiesInGreek(.UseDelimiter, .DelimiterVerticalLine, .DelimiterCharacter)
        End With

        ' An empty header text falls back to a fixed sample string, so the preview still shows the
        ' chosen font and colour.
        If _rptField.HeaderText.Length = 0 Then
            rtfBoxHeader.Text = "ΑαΒβΓγ"
        Else
            rtfBoxHeader.Text = _rptField.HeaderText
        End If
        If _Signs.Length = 0 Then
            rtfBoxContent.Text = "ΑαΒβΓγ"
        Else
            rtfBoxContent.Text = _Signs
        End If

        ' Both labels are refreshed here so that the previews take the item's fonts, colours and
        ' alignments from the start.
        Me.UpdatePropertiesDescription(Me.LblHeaderPropertiesDescription)
        Me.UpdatePropertiesDescription(Me.LblContentPropertiesDescription)
    End Sub

    Private Sub btnFont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFontContent.Click, btnFontHeader.Click
        Dim fd As New FontDialog()
        Dim fnt As Font
        Dim col As Color

        ' One handler serves both font buttons and picks the format by the control's Name, so
        ' renaming either button would leave fnt and col unset.
        Select Case sender.name
            Case "btnFontHeader"
                fnt = _rptField.HeaderFormat.Font
                col = _rptField.HeaderFormat.ForeColor
            Case "btnFontContent"
                fnt = _rptField.DetailFormat.Font
                col = _rptField.DetailFormat.ForeColor
        End Select

        With fd
            .ShowColor = True
            .ShowApply = False
            .ShowEffects = True
            .ShowHelp = False
            .Font = fnt
            .Color = col
            ' If the dialog is cancelled, fnt and col keep the item's current values, so writing
            ' them back below leaves the format unchanged.
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                fnt = .Font
                col = .Color
            End If
        End With
        fd.Dispose()

        ' Dispatches by button name again to write the result into the matching format and refresh
        ' only that label and preview.
        Select Case sender.name
            Case "btnFontHeader"
                _rptField.HeaderFormat.Font = fnt
                _rptField.HeaderFormat.ForeColor = col
                Me.UpdatePropertiesDescription(Me.LblHeaderPropertiesDescription)
            Case "btnFontContent"
                _rptField.DetailFormat.Font = fnt
                _rptField.DetailFormat.ForeColor = col
                Me.UpdatePropertiesDescription(Me.LblContentPropertiesDescription)
        End Select
    End Sub

    Private Sub btnDelimiter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelimiter.Click
        Dim frmDelimiter As New frmDelimiter()

        With _rptField
            frmDelimiter.UseDelimiter = .UseDelimiter
            frmDelimiter.DelimVerticalLine = .DelimiterVerticalLine
            frmDelimiter.DelimCharacter = .DelimiterCharacter
        End With
        ' Changes are copied back only when the delimiter dialog returns OK.
        If frmDelimiter.ShowDialog() = Windows.Forms.DialogResult.OK Then
            With _rptField
                .UseDelimiter = frmDelimiter.UseDelimiter
                ' Only the setting that matches the chosen delimiter type is copied. For example,
                ' choosing a character between fields updates DelimiterCharacter and keeps the
                ' earlier vertical line setting.
                Select Case .UseDelimiter
                    Case ColumnPrintItem.DelimeterTypeEnum.VerticalLineInBeginning
                        .DelimiterVerticalLine = frmDelimiter.DelimVerticalLine
                    Case ColumnPrintItem.DelimeterTypeEnum.CharacterBetweenField
                        .DelimiterCharacter = frmDelimiter.DelimCharacter
                End Select
            End With

            _DelimPropertiesDescription = frmDelimiter.PropertiesDescription
            Me.UpdatePropertiesDescription(Me.LblContentPropertiesDescription)
        End If

        frmDelimiter.Dispose()
    End Sub

    ''' <summary>
    ''' OK and Cancel both just close the form. Edits were already written into the working copy as
    ''' each dialog returned.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Picks the branch by label Name. Any label not named LblHeaderPropertiesDescription gets the
    ''' content description.
    ''' </summary>
    Private Sub UpdatePropertiesDescription(ByRef LblDescription As Label)
        LblDescription.Text = ""
        If LblDescription.Name = "LblHeaderPropertiesDescription" Then
            LblDescription.Text = GetDescriptionFieldHeaderProperties(_rptField)
            _HeaderPropertiesDescription = LblDescription.Text
            With rtfBoxHeader
                .Font = _rptField.HeaderFormat.Font
                .ForeColor = _rptField.HeaderFormat.ForeColor
                .SelectionAlignment = ConvertToHorizontalAlignment(_rptField.HeaderFormat.Alignment)
            End With
        Else
            LblDescription.Text = GetDescriptionFieldContentProperties(_rptField)
            ' Both content description fields receive the same text here.
            _ContentPropertiesDescriptionWithoutDelimiter = LblDescription.Text

            _ContentPropertiesDescription = LblDescription.Text
            With rtfBoxContent
                .Font = _rptField.DetailFormat.Font
                .ForeColor = _rptField.DetailFormat.ForeColor
                .SelectionAlignment = ConvertToHorizontalAlignment(_rptField.DetailFormat.Alignment)
            End With
        End If
    End Sub

End Class
