' A dialog for editing a report title's text, font, color and alignment. ReportTitle must be set
' before the form loads, because Load reads the stored title and alignment to fill the combo and
' the rich text box. Font and alignment changes write into the private title copy and then call
' UpdatePropertiesDescription. That method refreshes the label, the cached description and the
' preview box from the copy.
Imports clsPrinting
Imports clsPrinting.clsPrinting

Public Class frmTitleProperies

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private _rptTitle As TitleStruct
    Private _PropertiesDescription As String
    Public Property ReportTitle() As TitleStruct
        Get
            Return _rptTitle
        End Get
        Set(ByVal Value As TitleStruct)
            With Value.TitleFormat
                ' Builds a new FormatPrint from the incoming font, color and alignment instead of
                ' keeping Value.TitleFormat, so later edits go to this form's own instance.
                _rptTitle.TitleFormat = New clsPrinting.FormatPrint(.Font, .ForeColor, .Alignment)
            End With
            _rptTitle.Title = Value.Title
        End Set
    End Property
    Public Property PropertiesDescription() As String
        Get
            Return _PropertiesDescription
        End Get
        Set(ByVal Value As String)
            _PropertiesDescription = Value
            ' Updates the label immediately as well, so a value set after Load still appears.
            LblPropertiesDescription.Text = Value
        End Set
    End Property
    Private Sub frmTitleProperies_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LblPropertiesDescription.Text = _PropertiesDescription
        ' Changing SelectedIndex raises SelectedIndexChanged. That handler runs
        ' UpdatePropertiesDescription, which replaces the label text set on the line above.
        Me.cboAligment.SelectedIndex = GetAlignmentToComboIndex(Me._rptTitle.TitleFormat.Alignment)
        If Me._rptTitle.Title.Length = 0 Then
            ' An empty title puts fixed sample text in the preview box.
            rtfBox.Text = "ΑαΒβΓγ"
        Else
            rtfBox.Text = Me._rptTitle.Title
        End If
        rtfBox.SelectionAlignment = ConvertToHorizontalAlignment(Me._rptTitle.TitleFormat.Alignment)
    End Sub
    Private Sub btnFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFont.Click
        Dim ofont As New System.Windows.Forms.FontDialog
        With ofont
            .ShowColor = True
            .ShowApply = False
            .ShowEffects = True
            .ShowHelp = False
            .Font = Me._rptTitle.TitleFormat.Font
            .Color = Me._rptTitle.TitleFormat.ForeColor
            ' Font and color are copied back only on OK, so cancelling the dialog leaves the title
            ' format unchanged.
            If .ShowDialog = DialogResult.OK Then
                Me._rptTitle.TitleFormat.Font = .Font
                Me._rptTitle.TitleFormat.ForeColor = .Color
                UpdatePropertiesDescription()
            End If
        End With
        ofont.Dispose()
    End Sub


    Private Sub cboAligment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAligment.SelectedIndexChanged
        With Me.cboAligment
            ' SelectedIndex is -1 when the selection is cleared, and that value has no alignment
            ' to map to.
            If .SelectedIndex >= 0 Then
                Me._rptTitle.TitleFormat.Alignment = GetAlignmentFromComboIndex(.SelectedIndex)
                UpdatePropertiesDescription()
            End If
        End With
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    Private Sub UpdatePropertiesDescription()
        With Me
            .LblPropertiesDescription.Text = ""
            .LblPropertiesDescription.Text = GetDescriptionTitleProperties(Me._rptTitle)
            ' Keeps the field in step with the label, so PropertiesDescription returns the latest
            ' text.
            ._PropertiesDescription = .LblPropertiesDescription.Text
            With Me.rtfBox
                .Font = Me._rptTitle.TitleFormat.Font
                .ForeColor = Me._rptTitle.TitleFormat.ForeColor
                .SelectionAlignment = ConvertToHorizontalAlignment(Me._rptTitle.TitleFormat.Alignment)
            End With
        End With
    End Sub
End Class
