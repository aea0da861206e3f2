' Dialog for choosing how report columns are separated: no delimiter, a vertical line with a width
' and color, or a character with a color. The caller sets UseDelimiter, DelimVerticalLine and
' DelimCharacter before showing it. On Load the combos are filled and the matching radio button is
' checked, and its CheckedChanged handler enables the relevant panel and loads that panel's
' controls from the stored values. Each control edit writes straight back into the private fields.
' OK builds PropertiesDescription and closes.
Option Strict Off
Option Explicit On

Imports clsPrinting.ColumnPrintItem
Public Class frmDelimiter
    Inherits System.Windows.Forms.Form

    Private _DelimVerticalLine As VerticalLineStruct
    Private _DelimCharacter As DelimiterCharacterStruct
    Private _UseDelimiter As DelimeterTypeEnum
    Private _PropertiesDescription As String

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Property DelimVerticalLine() As VerticalLineStruct
        Get
            DelimVerticalLine = _DelimVerticalLine
        End Get
        Set(ByVal Value As VerticalLineStruct)
            _DelimVerticalLine = Value
        End Set
    End Property
    Public Property DelimCharacter() As DelimiterCharacterStruct
        Get
            DelimCharacter = _DelimCharacter
        End Get
        Set(ByVal Value As DelimiterCharacterStruct)
            _DelimCharacter = Value
        End Set
    End Property
    Public Property UseDelimiter() As DelimeterTypeEnum
        Get
            UseDelimiter = _UseDelimiter
        End Get
        Set(ByVal Value As DelimeterTypeEnum)
            _UseDelimiter = Value
        End Set
    End Property

    Public ReadOnly Property PropertiesDescription() As String
        Get
            PropertiesDescription = _PropertiesDescription
        End Get
    End Property

    Private Sub frmDelimiter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The combos must be filled before a radio is checked, because checking one runs
        ' DefineDelimiterType, which sets combo indexes from the stored values.
        FillComboWithLineWidths(cboWidthLine)
        FillComboWithColorsInGreek(cboColorLine)
        FillComboWithColorsInGreek(cboColorCharacter)

        'ftiaxnw to manipulation me vasi to why
        Select Case _UseDelimiter
            Case DelimeterTypeEnum.enumNone    'kanenas
                rdNone.Checked = True
            Case DelimeterTypeEnum.enumVerticalLine    'pragmatikh katheth grammh
                rdLine.Checked = True
            Case DelimeterTypeEnum.enumCharacter    'xarakthras
                rdCharacter.Checked = True
        End Select
    End Sub

    Private Sub rdTypeDelimiter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdLine.CheckedChanged, rdCharacter.CheckedChanged, rdNone.CheckedChanged
        ' Checked is never tested, so _UseDelimiter ends up matching whichever radio raised the
        ' event last. Reading sender.name is late-bound and relies on Option Strict Off.
        Select Case sender.name
            Case "rdLine"
                _UseDelimiter = DelimeterTypeEnum.enumVerticalLine
            Case "rdCharacter"
                _UseDelimiter = DelimeterTypeEnum.enumCharacter
            Case "rdNone"
                _UseDelimiter = DelimeterTypeEnum.enumNone
        End Select
        DefineDelimiterType()
    End Sub

    Private Sub cboWidthLine_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboWidthLine.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is selected; exiting here keeps the previous width.
        If cboWidthLine.SelectedIndex < 0 Then Exit Sub
        _DelimVerticalLine.Width = GetComboValueWithLineWidths(cboWidthLine)
        ' Refresh raises picLine_Paint so the preview redraws with the new width.
        picLine.Refresh()
    End Sub

    Private Sub cboColorLineOrCharacter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboColorLine.SelectedIndexChanged, cboColorCharacter.SelectedIndexChanged
        Select Case sender.name
            Case "cboColorLine"
                If cboColorLine.SelectedIndex < 0 Then Exit Sub
                _DelimVerticalLine.Color = GetComboValueWithColorsInGreek(cboColorLine)
                picLine.Refresh()
            Case "cboColorCharacter"
                If cboColorCharacter.SelectedIndex < 0 Then Exit Sub
                _DelimCharacter.Color = GetComboValueWithColorsInGreek(cboColorCharacter)
                ' The text box's own fore color serves as the preview for the character color.
                txtCharacter.ForeColor = _DelimCharacter.Color
        End Select

    End Sub

    Private Sub txtCharacter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCharacter.TextChanged
        ' The entire text is stored as typed, whether it is empty or longer than one character.
        _DelimCharacter.Character = txtCharacter.Text
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' DelimCharacter returns _DelimCharacter, so this matches the field. The description is
        ' only rebuilt here, on OK.
        _PropertiesDescription = GetDelimDescriptionPropertiesInGreek(_UseDelimiter, _DelimVerticalLine, DelimCharacter)
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' PropertiesDescription keeps its earlier value, but edits already written to the
        ' delimiter fields remain readable by the caller.
        Me.Close()
    End Sub

    Private Sub picLine_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picLine.Paint
        ' The preview is drawn from the stored width and color, so every change to them needs a
        ' picLine.Refresh to show.
        DrawPicBoxVerticalLine(e.Graphics, _DelimVerticalLine.Width, _DelimVerticalLine.Color)
    End Sub

    ''' <summary>
    ''' Enables only the panel of the chosen type and pushes the stored values into its controls.
    ''' </summary>
    Private Sub DefineDelimiterType()
        Select Case _UseDelimiter
            Case DelimeterTypeEnum.enumNone   ' Kanenas
                ' Both panels are disabled, but the stored line and character values are kept, so
                ' choosing a type again restores them.
                PanelCharacter.Enabled = False
                PanelLine.Enabled = False

            Case DelimeterTypeEnum.enumVerticalLine   'Kathetih grammh
                PanelCharacter.Enabled = False
                PanelLine.Enabled = True
                'delimVerticalLine
                SetComboIndexWithLineWidths(cboWidthLine, _DelimVerticalLine.Width)
                SetComboIndexWithColorsInGreek(cboColorLine, _DelimVerticalLine.Color)
                picLine.Refresh()

            Case DelimeterTypeEnum.enumCharacter    'Xarakthras
                PanelCharacter.Enabled = True
                PanelLine.Enabled = False
                'delimCharacter
                txtCharacter.Text = _DelimCharacter.Character
                txtCharacter.ForeColor = _DelimCharacter.Color
                SetComboIndexWithColorsInGreek(cboColorCharacter, _DelimCharacter.Color)
        End Select
    End Sub

End Class
