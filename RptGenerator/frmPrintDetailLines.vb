Option Strict On
Option Explicit On 

Imports System.Drawing.Printing
Imports clsPrinting.clsPrinting


''' <summary>
''' Dialog that edits a private copy of the detail line pen. PenDetailLine must be set before the
''' form loads, because Load and Paint read _PenDetailLine without a null check.
''' </summary>
Public Class frmPrintDetailLines
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Private Const Comma As String = ", "

#Region " Public Property Procedure to get the values of the line\box for the part "

    'To get them outside

    Public Property PenDetailLine() As Pen
        Get
            PenDetailLine = _PenDetailLine
        End Get
        Set(ByVal Value As Pen)
            'Create a new pen instance (in order to thave a new pen with the width
            'in pixels. The value of PenBox.Width will be the width in mm for the
            'specific part. In order to to that we create a new instance of pen
            'with the width in pixels

            _PenDetailLine = New Pen(Value.Color, Value.Width)
            ' The Pen constructor takes only colour and width, so the dash style is copied
            ' separately. Without it the sample and the style combo start from Solid. The caller's
            ' pen is never changed; read the property back to get the edits.
            _PenDetailLine.DashStyle = Value.DashStyle
        End Set
    End Property
    Private _PenDetailLine As Pen

    Public Property PenDetailLineHeight() As Single
        Get
            PenDetailLineHeight = _PenDetailLineHeight
        End Get
        Set(ByVal Value As Single)
            _PenDetailLineHeight = Value
        End Set
    End Property
    Private _PenDetailLineHeight As Single

    Public Property PrintDetailLineOnFieldsOnly() As Boolean
        Get
            PrintDetailLineOnFieldsOnly = _PrintDetailLineOnFieldsOnly
        End Get
        Set(ByVal Value As Boolean)
            _PrintDetailLineOnFieldsOnly = Value
        End Set
    End Property
    Private _PrintDetailLineOnFieldsOnly As Boolean

    Public Property PropertiesDescription() As String
        Get
            PropertiesDescription = _PropertiesDescription
        End Get
        Set(ByVal Value As String)
            _PropertiesDescription = Value
        End Set
    End Property
    Private _PropertiesDescription As String
#End Region

#Region " Form Load "

    Private Sub frmPrintDetailLines_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Fill the Lines Width combo
        FillComboWithLineWidths(cboWidthLine)

        'Fill the color combo
        FillComboWithColorsInGreek(cboColorLine)

        'Fill the line styles combo
        FillComboWithLineStylesInGreek(cboLineStyles)

        'Set the combos selectedindex for the speceific part
        SetComboIndexWithLineWidths(cboWidthLine, CType(_PenDetailLine.Width, LineWidthEnum))
        SetComboIndexWithColorsInGreek(cboColorLine, _PenDetailLine.Color)
        SetComboIndexWithLineStylesInGreek(cboLineStyles, _PenDetailLine.DashStyle)

        picLine.Refresh()

        ' Runs after the pen combos are filled. Its CheckedChanged just writes the same value
        ' back.
        ChkPrintDetailLineOnFieldsOnly.Checked = _PrintDetailLineOnFieldsOnly
    End Sub

#End Region

#Region " Line\Box Width Combo"

    Private Sub cboWidthLine_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboWidthLine.SelectedIndexChanged
        'Wait if the selectedindex of the width line combo is changed for the specific part
        'and refresh the Line picture box
        If cboWidthLine.SelectedIndex >= 0 Then
            'Set the Pen width of the specific part
            _PenDetailLine.Width = CType(GetComboValueWithLineWidths(cboWidthLine), Single)
            'Set the line height for the specific part
            _PenDetailLineHeight = GetLineHeight(CType(_PenDetailLine.Width, LineWidthEnum))

            picLine.Refresh()
        End If
    End Sub

#End Region

#Region " Color Combo"

    Private Sub cboColorLine_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboColorLine.SelectedIndexChanged
        'Wait if the selectedindex of the color combo is changed
        'for the specific part and refresh the sample line(picture box)
        If cboColorLine.SelectedIndex >= 0 Then
            'Set the Pen color of the specific part
            _PenDetailLine.Color = GetComboValueWithColorsInGreek(cboColorLine)
            picLine.Refresh()
        End If
    End Sub

#End Region

#Region " Line Styles Combo "

    Private Sub cboLineStyles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLineStyles.SelectedIndexChanged
        'Wait if the selectedindex of the Line Styles combo is changed
        'for the specific part and refresh the sample line(picture box)
        If cboLineStyles.SelectedIndex >= 0 Then
            'Set the Pen line styles of the specific part
            _PenDetailLine.DashStyle = GetComboValueWithLineStylesInGreek(cboLineStyles)
            picLine.Refresh()
        End If
    End Sub

#End Region

#Region " Picture Box Line paint"

    Private Sub picLine_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picLine.Paint
        'Draw the sample line of the specific part
        With _PenDetailLine
            ' Paint always draws from the live pen, so every handler that changes the pen calls
            ' Refresh afterwards.
            DrawPicBoxHorizontalLine(e.Graphics, .Width, .Color, .DashStyle)
        End With
    End Sub

#End Region

#Region " Check "

    Private Sub ChkPrintDetailLineOnFieldsOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkPrintDetailLineOnFieldsOnly.CheckedChanged
        ' Written as soon as the box is ticked, so Cancel leaves the new value in place. Callers
        ' should apply the result only when ShowDialog returns OK.
        _PrintDetailLineOnFieldsOnly = ChkPrintDetailLineOnFieldsOnly.Checked
    End Sub

#End Region

#Region " OK Button "

    ''' <summary>
    ''' btnOK's DialogResult is OK, so Close ends ShowDialog with OK. The description is built only
    ''' here, so after Cancel it keeps whatever the caller set.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'Set the ToolTip Box(RichedtBox line properties description) for the specific part
        _PropertiesDescription = GetDescriptionPrintDetailLineProperties(_PenDetailLine)

        'Close the frmPrintDetailLines
        Me.Close()
    End Sub

#End Region

#Region " Cancel Button "

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'Close the frmPrintDetailLines
        Me.Close()
    End Sub

#End Region

End Class
