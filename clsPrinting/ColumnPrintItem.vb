Option Strict Off
Option Explicit On

''' <summary>
''' Μία στήλη του report: το πεδίο της, η επικεφαλίδα, οι μορφές, ο διαχωριστής και ο τρόπος που
''' μετριέται το πλάτος της.
''' </summary>
Public Class ColumnPrintItem

#Region "Structures and Enumerations"
    Public Structure VerticalLineStruct
        Public Color As System.Drawing.Color
        ''' <summary>The pen width, 1 to 4 as the line widths of the dialogs.</summary>
        Public Width As Single
    End Structure

    Public Structure DelimiterCharacterStruct
        Public Character As String
        Public Color As System.Drawing.Color
    End Structure

    ''' <summary>
    ''' The delimiter printed after the column. The dialogs name the same kinds differently
    ''' (enumNone, enumVerticalLine, enumCharacter, VERLINE, VerticalLineInBeginning,
    ''' CharacterBetweenField), so those names carry the same values.
    ''' </summary>
    Public Enum DelimeterTypeEnum
        None = 0
        VerticalLine = 1
        Character = 2
        Dot = 3
        enumNone = None
        enumVerticalLine = VerticalLine
        enumCharacter = Character
        VERLINE = VerticalLine
        VerticalLineInBeginning = VerticalLine
        CharacterBetweenField = Character
    End Enum

    ''' <summary>
    ''' ByNumberOfCharacters and NumberOfSigns measure NbrOfCharacters signs in the detail font;
    ''' SampleText measures SampleText.
    ''' </summary>
    Public Enum MeasureColumnWidthEnum
        ByNumberOfCharacters = 0
        NumberOfSigns = 1
        SampleText = 2
    End Enum
#End Region

#Region "Fields"
    Public ColumnName As String = ""
    Public HeaderText As String = ""
    Public HeaderFormat As New FormatPrint(New Font("Arial", 9, FontStyle.Bold), Color.Black, clsPrinting.AlignmentEnum.Left)
    Public DetailFormat As New FormatPrint
    Public UseDelimiter As DelimeterTypeEnum = DelimeterTypeEnum.None
    ' Fields and not properties: the report reader sets their members one by one.
    Public DelimiterVerticalLine As VerticalLineStruct
    Public DelimiterCharacter As DelimiterCharacterStruct
    Public MeasureColumnWidth As MeasureColumnWidthEnum = MeasureColumnWidthEnum.NumberOfSigns
    Public NbrOfCharacters As Integer = 10
    Public SampleText As String = ""
    ''' <summary>The width in hundredths of an inch, set on each page that prints the column.</summary>
    Public Width As Single
    ''' <summary>Set on each page: True when the column does not fit before the right margin.</summary>
    Public IsOverRightMargin As Boolean
#End Region

    Public Sub New()
        DelimiterVerticalLine.Color = Color.Black
        DelimiterVerticalLine.Width = 1
        DelimiterCharacter.Character = "|"
        DelimiterCharacter.Color = Color.Black
    End Sub

    ''' <summary>
    ''' Copies every setting of Item into this column, with copies of its two formats.
    ''' </summary>
    Public Sub GetItem(ByVal Item As ColumnPrintItem)
        ColumnName = Item.ColumnName
        HeaderText = Item.HeaderText
        HeaderFormat = New FormatPrint(Item.HeaderFormat)
        DetailFormat = New FormatPrint(Item.DetailFormat)
        UseDelimiter = Item.UseDelimiter
        DelimiterVerticalLine = Item.DelimiterVerticalLine
        DelimiterCharacter = Item.DelimiterCharacter
        MeasureColumnWidth = Item.MeasureColumnWidth
        NbrOfCharacters = Item.NbrOfCharacters
        SampleText = Item.SampleText
        Width = Item.Width
        IsOverRightMargin = Item.IsOverRightMargin
    End Sub

End Class
