Option Strict Off
Option Explicit On

''' <summary>
''' Η μορφή ενός στοιχείου της εκτύπωσης: γραμματοσειρά, χρώμα, στοίχιση και, για τα περιεχόμενα
''' των στηλών, η μορφή αριθμών, ημερομηνιών και λογικών τιμών.
''' </summary>
Public Class FormatPrint

#Region "Enumerations"
    ''' <summary>
    ''' ShortDate and DATEFORMAT are one kind under two names: the field list gives date columns
    ''' ShortDate and the width rule tests DATEFORMAT.
    ''' </summary>
    Public Enum ContentFormatTypeEnum
        NoProperty = 0
        ShortDate = 1
        DATEFORMAT = 1
        [Boolean] = 2
    End Enum

    ''' <summary>
    ''' The numbers follow the order of the boolean translation combo, which reads its index as
    ''' this enum.
    ''' </summary>
    Public Enum BooleanTranslateEnum
        CheckYesNo = 0
        NaiOxi = 1
        YesNo = 2
        IsxyeiDenIsxyei = 3
        AlithesPsiefdes = 4
        TrueFalse = 5
    End Enum
#End Region

    ''' <summary>
    ''' Dates with no ContentFormat of their own print as ΗΗ/ΜΜ/ΕΕΕΕ.
    ''' </summary>
    Friend Const ShortDateFormat As String = "dd/MM/yyyy"

#Region "Properties"
    Public Property Font As Font
    Public Property ForeColor As Color
    Public Property Alignment As clsPrinting.AlignmentEnum
    Public Property ContentFormatType As ContentFormatTypeEnum
    ''' <summary>
    ''' A Format pattern for numbers (e.g. "###,###.##") and dates (e.g. "dd/MM/yyyy").
    ''' </summary>
    Public Property ContentFormat As String
    Public Property BooleanTranslateFormat As BooleanTranslateEnum
#End Region

#Region "Construction"
    Public Sub New()
        Me.New(New Font("Arial", 9), Color.Black, clsPrinting.AlignmentEnum.Left)
    End Sub

    ''' <summary>
    ''' A copy of TheFormat, so later edits of the one do not reach the other.
    ''' </summary>
    Public Sub New(ByVal TheFormat As FormatPrint)
        Me.New(TheFormat.Font, TheFormat.ForeColor, TheFormat.Alignment)
        ContentFormatType = TheFormat.ContentFormatType
        ContentFormat = TheFormat.ContentFormat
        BooleanTranslateFormat = TheFormat.BooleanTranslateFormat
    End Sub

    Public Sub New(ByVal TheFont As Font, ByVal TheForeColor As Color, ByVal TheAlignment As clsPrinting.AlignmentEnum)
        Font = TheFont
        ForeColor = TheForeColor
        Alignment = TheAlignment
        ContentFormatType = ContentFormatTypeEnum.NoProperty
        ContentFormat = ""
        BooleanTranslateFormat = BooleanTranslateEnum.YesNo
    End Sub
#End Region

#Region "Text of a value"
    ''' <summary>
    ''' The text printed for Value in this format. Booleans go through BooleanTranslateFormat,
    ''' dates through ContentFormat (or ΗΗ/ΜΜ/ΕΕΕΕ), numbers through ContentFormat when one is
    ''' given; text, such as the sign masks of the skeleton, prints as it is.
    ''' </summary>
    Friend Function GetText(ByVal Value As Object) As String
        If Value Is Nothing OrElse IsDBNull(Value) Then Return ""
        If TypeOf Value Is Boolean Then Return GetBooleanText(CBool(Value))
        If TypeOf Value Is Date Then
            Return Format(CDate(Value), IIf(String.IsNullOrEmpty(ContentFormat), ShortDateFormat, ContentFormat))
        End If
        If Not String.IsNullOrEmpty(ContentFormat) AndAlso Not TypeOf Value Is String AndAlso IsNumeric(Value) Then
            Return Format(Value, ContentFormat)
        End If
        Return Value.ToString
    End Function

    Private Function GetBooleanText(ByVal Value As Boolean) As String
        Select Case BooleanTranslateFormat
            Case BooleanTranslateEnum.TrueFalse
                Return IIf(Value, "True", "False")
            Case BooleanTranslateEnum.YesNo
                Return IIf(Value, "Yes", "No")
            Case BooleanTranslateEnum.NaiOxi
                Return IIf(Value, "Ναι", "Όχι")
            Case BooleanTranslateEnum.AlithesPsiefdes
                Return IIf(Value, "Αληθές", "Ψευδές")
            Case BooleanTranslateEnum.IsxyeiDenIsxyei
                Return IIf(Value, "Ισχύει", "Δεν ισχύει")
            Case Else
                ' CheckYesNo: a check mark for True, nothing for False.
                Return IIf(Value, ChrW(&H2713), "")
        End Select
    End Function
#End Region

End Class
