''' <summary>
''' Converts report formatting settings between enum values, System.Drawing types and Greek (plus
''' some English) display labels. It fills Windows Forms combo boxes with those labels, and reads or
''' sets their selection. It also builds one-line summary strings of font, color, alignment and line
''' settings. Most reverse lookups map unknown input to a fixed default instead of failing, and
''' several combo helpers treat the selected position as the enum's numeric value, so each Fill
''' routine's item order must stay in step with the matching getter and setter. The summary builders
''' join their parts with the shared Comma field and reuse the label functions, and most of them
''' guard only the color and alignment part with Try, so a failure there truncates the text rather
''' than raising.
''' </summary>
Module RptHelpers
    ''' <summary>
    ''' Separator used by every summary builder below. Because it is a public mutable field,
    ''' changing it changes all generated descriptions at once.
    ''' </summary>
    Public Comma As String = ", "

    ''' <summary>
    ''' Returns the text after the last backslash by walking the string from its end and prepending
    ''' characters until a backslash is met. "C:\Reports\sales.rpt" gives "sales.rpt", a string with
    ''' no backslash comes back whole, and one ending in a backslash gives "". Only the backslash
    ''' counts as a separator, so forward slashes stay in the result.
    ''' </summary>
    Public Function GetFileNameNoPath(ByVal fname As String) As String
        Dim nextword As Boolean = False
        Dim thechar As String
        Dim templine As String = ""
        Dim i As Integer
        Dim linelen As Integer = fname.Length
        If linelen = 0 Then
            GetFileNameNoPath = ""
            Exit Function
        End If
        i = linelen - 1
        ' The loop stops either at the start of the string or when the flag is set by a backslash,
        ' and the backslash itself is never added to the result.
        While i >= 0 And Not nextword
            thechar = fname.Substring(i, 1)
            If Not thechar = "\" Then
                templine = thechar & templine
                i = i - 1
            Else
                nextword = True
            End If
        End While
        GetFileNameNoPath = templine
    End Function
    ''' <summary>
    ''' Concatenates ch nbr times: FillString(3, "-") gives "---" and FillString(2, "ab") gives
    ''' "abab". A zero or negative nbr leaves the loop unrun and returns "".
    ''' </summary>
    Public Function FillString(ByVal nbr As Integer, ByVal ch As String) As String
        Dim i As Integer
        Dim temp As String
        temp = ""
        For i = 1 To nbr
            temp = temp & ch
        Next
        FillString = temp
    End Function
    ''' <summary>
    ''' Clears the list first so that calling this again on the same combo does not duplicate
    ''' entries. The items are added as Integers rather than strings, so code reading the selected
    ''' item gets a boxed Integer.
    ''' </summary>
    Public Sub FillComboZoomValues(ByRef cboZoom As Windows.Forms.ComboBox)
        With cboZoom.Items
            .Clear()
            .Add(25)
            .Add(50)
            .Add(75)
            .Add(100)
            .Add(120)
            .Add(150)
            .Add(200)
        End With
    End Sub

#Region "Align Sub Classes"


    ''' <summary>
    ''' Maps the printing alignment to the WinForms HorizontalAlignment. Any value other than Left,
    ''' Center or Right becomes Left.
    ''' </summary>
    Public Function ConvertToHorizontalAlignment(ByVal Align As clsPrinting.clsPrinting.AlignmentEnum) As Windows.Forms.HorizontalAlignment
        Select Case Align
            Case clsPrinting.clsPrinting.AlignmentEnum.Left
                ConvertToHorizontalAlignment = Windows.Forms.HorizontalAlignment.Left
            Case clsPrinting.clsPrinting.AlignmentEnum.Center
                ConvertToHorizontalAlignment = Windows.Forms.HorizontalAlignment.Center
            Case clsPrinting.clsPrinting.AlignmentEnum.Right
                ConvertToHorizontalAlignment = Windows.Forms.HorizontalAlignment.Right
            Case Else
                ConvertToHorizontalAlignment = Windows.Forms.HorizontalAlignment.Left
        End Select
    End Function
    ''' <summary>
    ''' Gives the combo position for an alignment, which assumes the combo lists Left, Center and
    ''' Right in that order. Any other value uses position 0.
    ''' </summary>
    Public Function GetAlignmentToComboIndex(ByVal value As clsPrinting.clsPrinting.AlignmentEnum) As Integer
        Select Case value
            Case clsPrinting.clsPrinting.AlignmentEnum.Left
                GetAlignmentToComboIndex = 0
            Case clsPrinting.clsPrinting.AlignmentEnum.Center
                GetAlignmentToComboIndex = 1
            Case clsPrinting.clsPrinting.AlignmentEnum.Right
                GetAlignmentToComboIndex = 2
            Case Else
                GetAlignmentToComboIndex = 0
        End Select
    End Function
    ''' <summary>
    ''' Inverse of GetAlignmentToComboIndex. Positions other than 0, 1 and 2, including -1 for no
    ''' selection, give Left.
    ''' </summary>
    Public Function GetAlignmentFromComboIndex(ByVal value As Integer) As clsPrinting.clsPrinting.AlignmentEnum
        Select Case value
            Case 0
                GetAlignmentFromComboIndex = clsPrinting.clsPrinting.AlignmentEnum.Left
            Case 1
                GetAlignmentFromComboIndex = clsPrinting.clsPrinting.AlignmentEnum.Center
            Case 2
                GetAlignmentFromComboIndex = clsPrinting.clsPrinting.AlignmentEnum.Right
            Case Else
                GetAlignmentFromComboIndex = clsPrinting.clsPrinting.AlignmentEnum.Left
        End Select
    End Function
    ''' <summary>
    ''' Produces the Greek label shown to the user. SetAlignmentFromGreekDescription must use
    ''' exactly the same strings, because it matches whole strings with no trimming or case folding.
    ''' </summary>
    Public Function GetAlignmentDescriptionInGreek(ByVal Align As clsPrinting.clsPrinting.AlignmentEnum) As String
        Select Case Align
            Case clsPrinting.clsPrinting.AlignmentEnum.Left
                GetAlignmentDescriptionInGreek = "Στοίχιση: Αριστερά"
            Case clsPrinting.clsPrinting.AlignmentEnum.Center
                GetAlignmentDescriptionInGreek = "Στοίχιση: Κέντρο"
            Case clsPrinting.clsPrinting.AlignmentEnum.Right
                GetAlignmentDescriptionInGreek = "Στοίχιση: Δεξιά"
            Case Else
                GetAlignmentDescriptionInGreek = "Στοίχιση: Αριστερά"
        End Select
    End Function
    ''' <summary>
    ''' Reverse of GetAlignmentDescriptionInGreek. Any text that is not equal to one of the three
    ''' labels, including Nothing or "", yields Left.
    ''' </summary>
    Public Function SetAlignmentFromGreekDescription(ByVal AlignInGreek As String) As clsPrinting.clsPrinting.AlignmentEnum
        Select Case AlignInGreek
            Case "Στοίχιση: Αριστερά"
                SetAlignmentFromGreekDescription = clsPrinting.clsPrinting.AlignmentEnum.Left
            Case "Στοίχιση: Κέντρο"
                SetAlignmentFromGreekDescription = clsPrinting.clsPrinting.AlignmentEnum.Center
            Case "Στοίχιση: Δεξιά"
                SetAlignmentFromGreekDescription = clsPrinting.clsPrinting.AlignmentEnum.Right
            Case Else
                SetAlignmentFromGreekDescription = clsPrinting.clsPrinting.AlignmentEnum.Left
        End Select
    End Function
#End Region

#Region "fontstyle values and description setting"

    ''' <summary>
    ''' Builds a comma-separated Greek list of the set style flags in a fixed order: bold, italic,
    ''' strikeout, underline. Regular is the zero value, so it is tested with equality and appears
    ''' only when no other flag is set. For example, Bold Or Italic gives the bold and italic labels
    ''' joined by ", ".
    ''' </summary>
    Public Function GetFontStyleDescriptionInGreek(ByVal Styles As FontStyle) As String

        Dim fStyle As String = ""
        ' The IIf adds the ", " prefix only when something has already been written, so the list
        ' never starts with a separator.
        If Styles = FontStyle.Regular Then fStyle = fStyle & IIf(fStyle.Length > 0, ", Κανονικά", "Κανονικά")
        ' The And result is nonzero exactly when that bit is set, and VB treats any nonzero result
        ' as True.
        If Styles And FontStyle.Bold Then fStyle = fStyle & IIf(fStyle.Length > 0, ", Έντονα", "Έντονα")
        If Styles And FontStyle.Italic Then fStyle = fStyle & IIf(fStyle.Length > 0, ", Πλάγια", "Πλάγια")
        If Styles And FontStyle.Strikeout Then fStyle = fStyle & IIf(fStyle.Length > 0, ", Διαγραφής", "Διαγραφής")
        If Styles And FontStyle.Underline Then fStyle = fStyle & IIf(fStyle.Length > 0, ", Υπογράμμιση", "Υπογράμμιση")
        GetFontStyleDescriptionInGreek = fStyle

    End Function

    ''' <summary>
    ''' Splits the text on commas, trims each part and accumulates the matching flags, so the output
    ''' of GetFontStyleDescriptionInGreek parses back: the bold and italic labels yield Bold +
    ''' Italic. Flags are added arithmetically. A Regular label or any unrecognized part resets the
    ''' accumulated value to Regular, so only the labels after the last such part count. An empty
    ''' string splits into one empty part and gives Regular.
    ''' </summary>
    Public Function SetFontStyleFromGreekDescription(ByVal Styles As String) As FontStyle

        Dim strs() As String
        Dim y As Integer
        ' Starts at zero, which is FontStyle.Regular, before any part is read.
        Dim fStyle As FontStyle
        strs = Styles.Split(","c)
        For y = 0 To strs.Length - 1
            Select Case strs(y).Trim
                Case "Κανονικά"
                    fStyle = FontStyle.Regular
                Case "Έντονα"
                    fStyle = fStyle + FontStyle.Bold
                Case "Πλάγια"
                    fStyle = fStyle + FontStyle.Italic
                Case "Διαγραφής"
                    fStyle = fStyle + FontStyle.Strikeout
                Case "Υπογράμμιση"
                    fStyle = fStyle + FontStyle.Underline
                Case Else
                    fStyle = FontStyle.Regular
            End Select
        Next y
        SetFontStyleFromGreekDescription = fStyle

    End Function

#End Region

#Region "ReportColors"

    ''' <summary>
    ''' Returns the Greek label for each of the sixteen report colors. Any other value gives "",
    ''' which the reverse lookup turns into Black.
    ''' </summary>
    Public Function GetReportColorInGreekDescription(ByVal ReportColor As ColorsEnum) As String

        Select Case ReportColor
            Case ColorsEnum.Black
                GetReportColorInGreekDescription = "Μαύρο"
            Case ColorsEnum.Maroon
                GetReportColorInGreekDescription = "Καστανό"
            Case ColorsEnum.Green
                GetReportColorInGreekDescription = "Πράσινο"
            Case ColorsEnum.Olive
                GetReportColorInGreekDescription = "Λαδί"
            Case ColorsEnum.Navy
                GetReportColorInGreekDescription = "Σκούρο Μπλε"
            Case ColorsEnum.Purple
                GetReportColorInGreekDescription = "Μοβ"
            Case ColorsEnum.Teal
                GetReportColorInGreekDescription = "Πετρόλ"
            Case ColorsEnum.Gray
                GetReportColorInGreekDescription = "Γκρι"
            Case ColorsEnum.Silver
                GetReportColorInGreekDescription = "Ασημί"
            Case ColorsEnum.Red
                GetReportColorInGreekDescription = "Κόκκινο"
            Case ColorsEnum.Lime
                GetReportColorInGreekDescription = "Ανοιχτό Πράσινο"
            Case ColorsEnum.Yellow
                GetReportColorInGreekDescription = "Κίτρινο"
            Case ColorsEnum.Blue
                GetReportColorInGreekDescription = "Μπλε"
            Case ColorsEnum.Fuchsia
                GetReportColorInGreekDescription = "Φούξια"
            Case ColorsEnum.Aqua
                GetReportColorInGreekDescription = "Θαλασσί"
            Case ColorsEnum.White
                GetReportColorInGreekDescription = "Άσπρο"
            Case Else
                GetReportColorInGreekDescription = ""
        End Select

    End Function
    ''' <summary>
    ''' Compares against the output of GetReportColorInGreekDescription rather than literals, so the
    ''' labels are defined once and both directions stay in step when a label changes. The cases are
    ''' evaluated in order until one matches, and text that matches none falls back to Black.
    ''' </summary>
    Public Function GetReportColorFromGreekDescription(ByVal ColorInGreekDescription As String) As ColorsEnum
        Select Case ColorInGreekDescription
            Case GetReportColorInGreekDescription(ColorsEnum.Black)
                GetReportColorFromGreekDescription = ColorsEnum.Black
            Case GetReportColorInGreekDescription(ColorsEnum.Maroon)
                GetReportColorFromGreekDescription = ColorsEnum.Maroon
            Case GetReportColorInGreekDescription(ColorsEnum.Green)
                GetReportColorFromGreekDescription = ColorsEnum.Green
            Case GetReportColorInGreekDescription(ColorsEnum.Olive)
                GetReportColorFromGreekDescription = ColorsEnum.Olive
            Case GetReportColorInGreekDescription(ColorsEnum.Navy)
                GetReportColorFromGreekDescription = ColorsEnum.Navy
            Case GetReportColorInGreekDescription(ColorsEnum.Purple)
                GetReportColorFromGreekDescription = ColorsEnum.Purple
            Case GetReportColorInGreekDescription(ColorsEnum.Teal)
                GetReportColorFromGreekDescription = ColorsEnum.Teal
            Case GetReportColorInGreekDescription(ColorsEnum.Gray)
                GetReportColorFromGreekDescription = ColorsEnum.Gray
            Case GetReportColorInGreekDescription(ColorsEnum.Silver)
                GetReportColorFromGreekDescription = ColorsEnum.Silver
            Case GetReportColorInGreekDescription(ColorsEnum.Red)
                GetReportColorFromGreekDescription = ColorsEnum.Red
            Case GetReportColorInGreekDescription(ColorsEnum.Lime)
                GetReportColorFromGreekDescription = ColorsEnum.Lime
            Case GetReportColorInGreekDescription(ColorsEnum.Yellow)
                GetReportColorFromGreekDescription = ColorsEnum.Yellow
            Case GetReportColorInGreekDescription(ColorsEnum.Blue)
                GetReportColorFromGreekDescription = ColorsEnum.Blue
            Case GetReportColorInGreekDescription(ColorsEnum.Fuchsia)
                GetReportColorFromGreekDescription = ColorsEnum.Fuchsia
            Case GetReportColorInGreekDescription(ColorsEnum.Aqua)
                GetReportColorFromGreekDescription = ColorsEnum.Aqua
            Case GetReportColorInGreekDescription(ColorsEnum.White)
                GetReportColorFromGreekDescription = ColorsEnum.White
            Case Else
                GetReportColorFromGreekDescription = ColorsEnum.Black
        End Select
    End Function

    ''' <summary>
    ''' Converts a report color to the System.Drawing known color of the same name. A value outside
    ''' the sixteen cases gives a default Color, which equals Color.Empty.
    ''' </summary>
    Public Function GetColorFromReportColors(ByVal ReportColor As ColorsEnum) As Drawing.Color
        Select Case ReportColor
            Case ColorsEnum.Black
                Return System.Drawing.Color.Black
            Case ColorsEnum.Maroon
                Return System.Drawing.Color.Maroon
            Case ColorsEnum.Green
                Return System.Drawing.Color.Green
            Case ColorsEnum.Olive
                Return System.Drawing.Color.Olive
            Case ColorsEnum.Navy
                Return System.Drawing.Color.Navy
            Case ColorsEnum.Purple
                Return System.Drawing.Color.Purple
            Case ColorsEnum.Teal
                Return System.Drawing.Color.Teal
            Case ColorsEnum.Gray
                Return System.Drawing.Color.Gray
            Case ColorsEnum.Silver
                Return System.Drawing.Color.Silver
            Case ColorsEnum.Red
                Return System.Drawing.Color.Red
            Case ColorsEnum.Lime
                Return System.Drawing.Color.Lime
            Case ColorsEnum.Yellow
                Return System.Drawing.Color.Yellow
            Case ColorsEnum.Blue
                Return System.Drawing.Color.Blue
            Case ColorsEnum.Fuchsia
                Return System.Drawing.Color.Fuchsia
            Case ColorsEnum.Aqua
                Return System.Drawing.Color.Aqua
            Case ColorsEnum.White
                Return System.Drawing.Color.White
            Case Else
                Return New System.Drawing.Color
        End Select
    End Function
    ''' <summary>
    ''' Matches on Color.Name, so only colors whose Name is one of these sixteen names map through.
    ''' A color made with Color.FromArgb reports a hexadecimal name and falls to Black even when its
    ''' channels equal a listed color, as does any other named color such as Orange.
    ''' </summary>
    Public Function GetReportColorFromColor(ByVal clr As System.Drawing.Color) As ColorsEnum
        Select Case clr.Name
            Case "Black"
                Return ColorsEnum.Black
            Case "Maroon"
                Return ColorsEnum.Maroon
            Case "Green"
                Return ColorsEnum.Green
            Case "Olive"
                Return ColorsEnum.Olive
            Case "Navy"
                Return ColorsEnum.Navy
            Case "Purple"
                Return ColorsEnum.Purple
            Case "Teal"
                Return ColorsEnum.Teal
            Case "Gray"
                Return ColorsEnum.Gray
            Case "Silver"
                Return ColorsEnum.Silver
            Case "Red"
                Return ColorsEnum.Red
            Case "Lime"
                Return ColorsEnum.Lime
            Case "Yellow"
                Return ColorsEnum.Yellow
            Case "Blue"
                Return ColorsEnum.Blue
            Case "Fuchsia"
                Return ColorsEnum.Fuchsia
            Case "Aqua"
                Return ColorsEnum.Aqua
            Case "White"
                Return ColorsEnum.White
            Case Else
                Return ColorsEnum.Black
        End Select
    End Function

#End Region

#Region "set reportcolors to combos"

    ''' <summary>
    ''' Adds the labels in a fixed order. GetComboValueWithColorsInGreek and
    ''' SetComboIndexWithColorsInGreek treat a combo position as the ColorsEnum numeric value, so
    ''' this order must match that enum's numbering.
    ''' </summary>
    Public Sub FillComboWithColorsInGreek(ByRef cboColorsInGreek As Windows.Forms.ComboBox)
        With cboColorsInGreek.Items
            .Clear()
            .Add(GetReportColorInGreekDescription(ColorsEnum.Black))
            .Add(GetReportColorInGreekDescription(ColorsEnum.Maroon))
            .Add(GetReportColorInGreekDescription(ColorsEnum.Green))
            .Add(GetReportColorInGreekDescription(ColorsEnum.Olive))
            .Add(GetReportColorInGreekDescription(ColorsEnum.Navy))
            .Add(GetReportColorInGreekDescription(ColorsEnum.Purple))
            .Add(GetReportColorInGreekDescription(ColorsEnum.Teal))
            .Add(GetReportColorInGreekDescription(ColorsEnum.Gray))
            .Add(GetReportColorInGreekDescription(ColorsEnum.Silver))
            .Add(GetReportColorInGreekDescription(ColorsEnum.Red))
            .Add(GetReportColorInGreekDescription(ColorsEnum.Lime))
            .Add(GetReportColorInGreekDescription(ColorsEnum.Yellow))
            .Add(GetReportColorInGreekDescription(ColorsEnum.Blue))
            .Add(GetReportColorInGreekDescription(ColorsEnum.Fuchsia))
            .Add(GetReportColorInGreekDescription(ColorsEnum.Aqua))
            .Add(GetReportColorInGreekDescription(ColorsEnum.White))
        End With
    End Sub

    ''' <summary>
    ''' Uses SelectedIndex directly as a ColorsEnum value and converts it to a drawing color. With
    ''' nothing selected (-1) it returns Black.
    ''' </summary>
    Public Function GetComboValueWithColorsInGreek(ByVal cboColorsInGreek As Windows.Forms.ComboBox) As System.Drawing.Color
        With cboColorsInGreek
            If .SelectedIndex >= 0 Then
                Return GetColorFromReportColors(.SelectedIndex)
            Else
                Return Color.Black
            End If
        End With
    End Function

    ''' <summary>
    ''' Converts the color to a ColorsEnum and selects that numeric position, so a color not
    ''' recognized by name selects Black's position. The empty Catch ignores failures, such as an
    ''' index past the item count on a combo that has not been filled, and leaves the selection
    ''' unchanged.
    ''' </summary>
    Public Sub SetComboIndexWithColorsInGreek(ByRef cboColorsInGreek As Windows.Forms.ComboBox, ByVal whatColor As Color)
        Try
            cboColorsInGreek.SelectedIndex = CType(GetReportColorFromColor(whatColor), Integer)
        Catch
        End Try
    End Sub
#End Region

#Region "set linewidths to combos"
    ''' <summary>
    ''' Fills four width labels in the order VeryThin, Thin, Fat, VeryFat. Positions 0 to 3 are
    ''' hard-coded in GetComboValueWithLineWidths and SetComboIndexWithLineWidths, so these three
    ''' methods must change together.
    ''' </summary>
    Public Sub FillComboWithLineWidths(ByRef cboLineWidths As Windows.Forms.ComboBox)
        With cboLineWidths.Items
            .Clear()
            .Add(GetLineWidthInGreekDescription(LineWidthEnum.VeryThin))
            .Add(GetLineWidthInGreekDescription(LineWidthEnum.Thin))
            .Add(GetLineWidthInGreekDescription(LineWidthEnum.Fat))
            .Add(GetLineWidthInGreekDescription(LineWidthEnum.VeryFat))
        End With
    End Sub

    ''' <summary>
    ''' Maps positions 0 to 3 back to widths. A position of -1 (nothing selected) or any other index
    ''' yields Thin.
    ''' </summary>
    Public Function GetComboValueWithLineWidths(ByVal cboLineWidths As Windows.Forms.ComboBox) As LineWidthEnum

        Select Case cboLineWidths.SelectedIndex
            Case 0
                Return LineWidthEnum.VeryThin
            Case 1
                Return LineWidthEnum.Thin
            Case 2
                Return LineWidthEnum.Fat
            Case 3
                Return LineWidthEnum.VeryFat
            Case Else
                Return LineWidthEnum.Thin
        End Select


    End Function

    ''' <summary>
    ''' Selects the position for a width, and a value outside the four cases leaves the current
    ''' selection as it is. The combo must already be filled, because no Try guards the assignment
    ''' and an index beyond the item count throws.
    ''' </summary>
    Public Sub SetComboIndexWithLineWidths(ByRef cboLineWidths As Windows.Forms.ComboBox, ByVal whatWidth As LineWidthEnum)
        With cboLineWidths
            Select Case whatWidth
                Case LineWidthEnum.VeryThin
                    .SelectedIndex = 0
                Case LineWidthEnum.Thin
                    .SelectedIndex = 1
                Case LineWidthEnum.Fat
                    .SelectedIndex = 2
                Case LineWidthEnum.VeryFat
                    .SelectedIndex = 3
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Returns the Greek label for each width, and "" for unknown values. Both the combo fill and
    ''' the summary builders use it.
    ''' </summary>
    Public Function GetLineWidthInGreekDescription(ByVal whatWidth As LineWidthEnum) As String
        Select Case whatWidth
            Case LineWidthEnum.VeryThin
                Return "Πολύ λεπτή"
            Case LineWidthEnum.Thin
                Return "Λεπτή"
            Case LineWidthEnum.Fat
                Return "Παχιά"
            Case LineWidthEnum.VeryFat
                Return "Πολύ παχιά"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Returns a thickness of 2 to 5 that rises with the width setting. Unknown values use 3, the
    ''' same as Thin.
    ''' </summary>
    Public Function GetLineHeight(ByVal whatWidth As LineWidthEnum) As Single

        Select Case whatWidth
            Case LineWidthEnum.VeryThin
                Return 2
            Case LineWidthEnum.Thin
                Return 3
            Case LineWidthEnum.Fat
                Return 4
            Case LineWidthEnum.VeryFat
                Return 5
            Case Else
                Return 3
        End Select

    End Function

    ''' <summary>
    ''' Clears the surface to white and draws one vertical line through the horizontal middle of the
    ''' clip bounds, inset 5 from the top and from the height. With clip bounds 0,0,40,100 the line
    ''' runs from (20,5) to (20,95). The pen is disposed right after drawing because it holds a GDI+
    ''' resource.
    ''' </summary>
    Public Sub DrawPicBoxVerticalLine(ByRef g As System.Drawing.Graphics, ByVal WidthLine As Single, ByVal ClrLine As System.Drawing.Color)
        With g

            .Clear(Drawing.Color.White)
            Dim ptFrom As New System.Drawing.PointF((g.ClipBounds.Width / 2), g.ClipBounds.Y + 5)
            Dim ptTo As New System.Drawing.PointF((g.ClipBounds.Width / 2), g.ClipBounds.Height - 5)
            Dim objPen As New System.Drawing.Pen(ClrLine, WidthLine)
            g.DrawLine(objPen, ptFrom, ptTo)
            objPen.Dispose()
            ptFrom = New System.Drawing.PointF
            ptTo = New System.Drawing.PointF


        End With
    End Sub

    ''' <summary>
    ''' Works the same way as the vertical version but draws a horizontal line, inset 2 at each end
    ''' and drawn with the given dash style so the sample shows the chosen pattern. Clip bounds
    ''' 0,0,200,20 give a line from (2,10) to (198,10).
    ''' </summary>
    Public Sub DrawPicBoxHorizontalLine(ByRef g As System.Drawing.Graphics, ByVal WidthLine As Single, ByVal ClrLine As System.Drawing.Color, ByVal DStyle As Drawing2D.DashStyle)

        With g

            .Clear(Drawing.Color.White)
            Dim ptFrom As New System.Drawing.PointF(.ClipBounds.X + 2, .ClipBounds.Height / 2)
            Dim ptTo As New System.Drawing.PointF(.ClipBounds.Width - 2, .ClipBounds.Height / 2)
            Dim objPen As New System.Drawing.Pen(ClrLine, WidthLine)
            objPen.DashStyle = DStyle
            .DrawLine(objPen, ptFrom, ptTo)
            objPen.Dispose()
            ptFrom = New System.Drawing.PointF
            ptTo = New System.Drawing.PointF

        End With

    End Sub

#End Region

#Region "get descriptions text for propererties"

    ''' <summary>
    ''' Describes a column delimiter as one of three forms: the "none" label; a vertical line with
    ''' its width and color labels; or a character with the character itself and its color label.
    ''' The Single width is rounded by CInt and used as a LineWidthEnum value, so a width that
    ''' matches none of the four cases leaves an empty part between commas. A delimiter type outside
    ''' the three cases assigns nothing, so the function returns Nothing.
    ''' </summary>
    Public Function GetDelimDescriptionPropertiesInGreek( _
        ByVal DelimType As clsPrinting.ColumnPrintItem.DelimeterTypeEnum, _
            ByVal DelimVerticalLine As clsPrinting.ColumnPrintItem.VerticalLineStruct, _
            ByVal DelimCharacter As clsPrinting.ColumnPrintItem.DelimiterCharacterStruct) As String

        Select Case DelimType
            Case clsPrinting.ColumnPrintItem.DelimeterTypeEnum.None
                GetDelimDescriptionPropertiesInGreek = "Διαχωριστής: Κανένας"
            Case clsPrinting.ColumnPrintItem.DelimeterTypeEnum.VerticalLine
                GetDelimDescriptionPropertiesInGreek = "Διαχωριστής: " _
                    & "Κάθετη γραμμή" & ", " _
                    & GetLineWidthInGreekDescription(CInt(DelimVerticalLine.Width)) & _
                    ", " & GetReportColorInGreekDescription(GetReportColorFromColor(DelimVerticalLine.Color))
            Case clsPrinting.ColumnPrintItem.DelimeterTypeEnum.Character
                GetDelimDescriptionPropertiesInGreek = "Διαχωριστής: " _
                    & "Χαρακτήρας" & ", " _
                    & DelimCharacter.Character & ", " & GetReportColorInGreekDescription(GetReportColorFromColor(DelimCharacter.Color))
        End Select
    End Function

    ''' <summary>
    ''' Summarises a title format as font family, size, styles, color and alignment joined by Comma,
    ''' for example "Arial, 12, &lt;style&gt;, &lt;color&gt;, &lt;alignment&gt;". The size is
    ''' converted to Integer with CType, which rounds half to even, so 10.5 shows as 10 and 11.5 as
    ''' 12.
    ''' </summary>
    Public Function GetDescriptionTitleProperties(ByVal _rptTitle As clsPrinting.clsPrinting.TitleStruct) As String

        GetDescriptionTitleProperties = ""
        'titleformat
        With _rptTitle.TitleFormat.Font
            GetDescriptionTitleProperties = _
                .FontFamily.Name & Comma & _
                    CType(.Size, Integer).ToString & _
                    Comma & GetFontStyleDescriptionInGreek(.Style) & Comma
        End With
        ' The font part runs outside this Try, so a missing font raises to the caller. The color
        ' and alignment part is guarded, and if it fails the text keeps the font part with its
        ' trailing separator.
        Try
            GetDescriptionTitleProperties += _
                GetReportColorInGreekDescription(GetReportColorFromColor(_rptTitle.TitleFormat.ForeColor)) & Comma & _
                    GetAlignmentDescriptionInGreek(_rptTitle.TitleFormat.Alignment)
        Catch
        End Try
    End Function
    ''' <summary>
    ''' Uses the same layout for the automatic numbering header, using HeaderFormat and prefixed
    ''' with a fixed Greek label.
    ''' </summary>
    Public Function GetDescriptionAutoAAHeaderProperties(ByVal _rptAutoAA As clsPrinting.clsPrinting.AutoAAStruct) As String

        GetDescriptionAutoAAHeaderProperties = ""
        With _rptAutoAA.Details.HeaderFormat.Font()
            GetDescriptionAutoAAHeaderProperties = _
                "Επικεφαλίδα: " & _
                .FontFamily.Name & Comma & _
                    CType(.Size, Integer).ToString & _
                    Comma & GetFontStyleDescriptionInGreek(.Style) & Comma
        End With
        Try
            GetDescriptionAutoAAHeaderProperties += _
                GetReportColorInGreekDescription(GetReportColorFromColor(_rptAutoAA.Details.HeaderFormat.ForeColor)) & Comma & _
                    GetAlignmentDescriptionInGreek(_rptAutoAA.Details.HeaderFormat.Alignment)
        Catch
        End Try
    End Function
    ''' <summary>
    ''' Content variant of the automatic numbering summary. It uses DetailFormat and appends a
    ''' labelled StartFrom value after the alignment, so a failure in the guarded part drops the
    ''' color, alignment and StartFrom together.
    ''' </summary>
    Public Function GetDescriptionAutoAAContentProperties(ByVal _rptAutoAA As clsPrinting.clsPrinting.AutoAAStruct) As String

        GetDescriptionAutoAAContentProperties = ""
        With _rptAutoAA.Details.DetailFormat.Font()
            GetDescriptionAutoAAContentProperties = _
                "Περιεχόμενο: " & _
                .FontFamily.Name & Comma & _
                    CType(.Size, Integer).ToString & _
                    Comma & GetFontStyleDescriptionInGreek(.Style) & Comma
        End With
        Try
            GetDescriptionAutoAAContentProperties += _
                GetReportColorInGreekDescription(GetReportColorFromColor(_rptAutoAA.Details.DetailFormat.ForeColor)) & Comma & _
                    GetAlignmentDescriptionInGreek(_rptAutoAA.Details.DetailFormat.Alignment) & Comma & _
                            "Έναρξη από: " & _rptAutoAA.StartFrom
        Catch
        End Try
    End Function
    ''' <summary>
    ''' Builds the print-date summary from the font part plus the color only, with no alignment. The
    ''' text therefore ends with the color label, or with the separator if the color step fails.
    ''' </summary>
    Public Function GetDescriptionPrintDateProperties(ByVal _rptPrintDate As clsPrinting.clsPrinting.PrintDateStruct) As String

        GetDescriptionPrintDateProperties = ""
        'DateFormat
        With _rptPrintDate.DateFormat.Font
            GetDescriptionPrintDateProperties = _
                .FontFamily.Name & Comma & _
                    CType(.Size, Integer).ToString & _
                    Comma & GetFontStyleDescriptionInGreek(.Style) & Comma
        End With

        Try
            GetDescriptionPrintDateProperties += GetReportColorInGreekDescription(GetReportColorFromColor( _
                                _rptPrintDate.DateFormat.ForeColor))
        Catch
        End Try
    End Function
    ''' <summary>
    ''' Builds the page-number summary in the same shape as the print-date one: font part, then
    ''' color.
    ''' </summary>
    Public Function GetDescriptionPrintPageNumberProperties(ByVal _rptPrintPageNumber As clsPrinting.clsPrinting.PrintPageNumberStruct) As String

        GetDescriptionPrintPageNumberProperties = ""
        'PageNumberFormat
        With _rptPrintPageNumber.PageNumberFormat.Font
            GetDescriptionPrintPageNumberProperties = _
                .FontFamily.Name & Comma & _
                    CType(.Size, Integer).ToString & _
                    Comma & GetFontStyleDescriptionInGreek(.Style) & Comma
        End With

        Try
            GetDescriptionPrintPageNumberProperties += GetReportColorInGreekDescription(GetReportColorFromColor( _
                        _rptPrintPageNumber.PageNumberFormat.ForeColor))
        Catch
        End Try
    End Function
    ''' <summary>
    ''' Describes a pen as a width label, a color label and a line-style label. The whole expression
    ''' is inside the Try and is assigned only after it completes, so any failure returns "" rather
    ''' than partial text. The pen width goes through CInt into LineWidthEnum, as in the delimiter
    ''' description.
    ''' </summary>
    Public Function GetDescriptionPrintDetailLineProperties(ByVal _PenDetailLine As System.Drawing.Pen) As String

        GetDescriptionPrintDetailLineProperties = ""
        'DetailLine
        With _PenDetailLine
            Try
                GetDescriptionPrintDetailLineProperties = GetLineWidthInGreekDescription(CInt(.Width)) & Comma & _
                            GetReportColorInGreekDescription(GetReportColorFromColor(.Color)) & Comma & _
                                            GetReportLineStyleInGreekDescription(GetReportLineStyleFromDashStyle(.DashStyle))

            Catch
            End Try
        End With

    End Function
    ''' <summary>
    ''' Builds the field header summary from a fixed label, the font part and then the color. Unlike
    ''' the automatic numbering header, it has no alignment.
    ''' </summary>
    Public Function GetDescriptionFieldHeaderProperties(ByVal _rptField As clsPrinting.ColumnPrintItem) As String

        GetDescriptionFieldHeaderProperties = ""
        With _rptField.HeaderFormat.Font()
            GetDescriptionFieldHeaderProperties = _
                "Επικεφαλίδα: " & _
                .FontFamily.Name & Comma & _
                    CType(.Size, Integer).ToString & _
                    Comma & GetFontStyleDescriptionInGreek(.Style) & Comma
        End With
        Try
            GetDescriptionFieldHeaderProperties += _
                GetReportColorInGreekDescription(GetReportColorFromColor(_rptField.HeaderFormat.ForeColor))
        Catch
        End Try
    End Function
    ''' <summary>
    ''' Builds the field content summary. The color part and the delimiter part are appended in two
    ''' separate steps inside the Try, so if the delimiter description throws, the result keeps the
    ''' color and its trailing separator.
    ''' </summary>
    Public Function GetDescriptionFieldContentProperties(ByVal _rptField As clsPrinting.ColumnPrintItem) As String

        GetDescriptionFieldContentProperties = ""
        With _rptField.DetailFormat.Font()
            GetDescriptionFieldContentProperties = _
                "Περιεχόμενο: " & _
                .FontFamily.Name & Comma & _
                    CType(.Size, Integer).ToString & _
                    Comma & GetFontStyleDescriptionInGreek(.Style) & Comma
        End With
        Try


            GetDescriptionFieldContentProperties += _
                GetReportColorInGreekDescription(GetReportColorFromColor(_rptField.DetailFormat.ForeColor)) & Comma

            ' For a delimiter type outside the three known ones, the delimiter description is
            ' Nothing, and VB concatenation treats it as "", so nothing is added.
            GetDescriptionFieldContentProperties += _
                GetDelimDescriptionPropertiesInGreek(_rptField.UseDelimiter, _rptField.DelimiterVerticalLine, _rptField.DelimiterCharacter)

        Catch
        End Try
    End Function
#End Region

#Region "manage BooleanTranslateEnum"

    ''' <summary>
    ''' Adds the six labels in a fixed order. GetBooleanTranslateFromCombo reads a position back as
    ''' the enum's numeric value, so this order must match that numbering.
    ''' </summary>
    Public Sub FillComboWithBooleanTranslations(ByRef cboBool As Windows.Forms.ComboBox)
        With cboBool.Items
            .Clear()
            .Add(GetDescriptionFromBooleanTranslate(clsPrinting.FormatPrint.BooleanTranslateEnum.CheckYesNo))
            .Add(GetDescriptionFromBooleanTranslate(clsPrinting.FormatPrint.BooleanTranslateEnum.NaiOxi))
            .Add(GetDescriptionFromBooleanTranslate(clsPrinting.FormatPrint.BooleanTranslateEnum.YesNo))
            .Add(GetDescriptionFromBooleanTranslate(clsPrinting.FormatPrint.BooleanTranslateEnum.IsxyeiDenIsxyei))
            .Add(GetDescriptionFromBooleanTranslate(clsPrinting.FormatPrint.BooleanTranslateEnum.AlithesPsiefdes))
            .Add(GetDescriptionFromBooleanTranslate(clsPrinting.FormatPrint.BooleanTranslateEnum.TrueFalse))
        End With
    End Sub

    ''' <summary>
    ''' Returns the display label for each boolean rendering. Unknown values get the CheckYesNo
    ''' label.
    ''' </summary>
    Public Function GetDescriptionFromBooleanTranslate(ByVal BoolTranslation As clsPrinting.FormatPrint.BooleanTranslateEnum) As String
        Select Case BoolTranslation
            Case clsPrinting.FormatPrint.BooleanTranslateEnum.CheckYesNo
                GetDescriptionFromBooleanTranslate = "Check (ν)"
            Case clsPrinting.FormatPrint.BooleanTranslateEnum.NaiOxi
                GetDescriptionFromBooleanTranslate = "Ναι/Όχι"
            Case clsPrinting.FormatPrint.BooleanTranslateEnum.YesNo
                GetDescriptionFromBooleanTranslate = "Yes/No"
            Case clsPrinting.FormatPrint.BooleanTranslateEnum.IsxyeiDenIsxyei
                GetDescriptionFromBooleanTranslate = "Ισχύει/Δεν ισχύει"
            Case clsPrinting.FormatPrint.BooleanTranslateEnum.AlithesPsiefdes
                GetDescriptionFromBooleanTranslate = "Aληθές/Ψευδές"
            Case clsPrinting.FormatPrint.BooleanTranslateEnum.TrueFalse
                GetDescriptionFromBooleanTranslate = "True/False"
            Case Else
                GetDescriptionFromBooleanTranslate = "Check (ν)"
        End Select
    End Function

    ''' <summary>
    ''' Builds the reverse lookup from GetDescriptionFromBooleanTranslate, so the labels are defined
    ''' once. Text that matches none of them, including "", gives CheckYesNo.
    ''' </summary>
    Public Function GetBooleanTranslateFromDescription(ByVal BoolDescription As String) As clsPrinting.FormatPrint.BooleanTranslateEnum

        Select Case BoolDescription
            Case GetDescriptionFromBooleanTranslate(clsPrinting.FormatPrint.BooleanTranslateEnum.CheckYesNo)
                GetBooleanTranslateFromDescription = clsPrinting.FormatPrint.BooleanTranslateEnum.CheckYesNo
            Case GetDescriptionFromBooleanTranslate(clsPrinting.FormatPrint.BooleanTranslateEnum.NaiOxi)
                GetBooleanTranslateFromDescription = clsPrinting.FormatPrint.BooleanTranslateEnum.NaiOxi
            Case GetDescriptionFromBooleanTranslate(clsPrinting.FormatPrint.BooleanTranslateEnum.YesNo)
                GetBooleanTranslateFromDescription = clsPrinting.FormatPrint.BooleanTranslateEnum.YesNo
            Case GetDescriptionFromBooleanTranslate(clsPrinting.FormatPrint.BooleanTranslateEnum.IsxyeiDenIsxyei)
                GetBooleanTranslateFromDescription = clsPrinting.FormatPrint.BooleanTranslateEnum.IsxyeiDenIsxyei
            Case GetDescriptionFromBooleanTranslate(clsPrinting.FormatPrint.BooleanTranslateEnum.AlithesPsiefdes)
                GetBooleanTranslateFromDescription = clsPrinting.FormatPrint.BooleanTranslateEnum.AlithesPsiefdes
            Case GetDescriptionFromBooleanTranslate(clsPrinting.FormatPrint.BooleanTranslateEnum.TrueFalse)
                GetBooleanTranslateFromDescription = clsPrinting.FormatPrint.BooleanTranslateEnum.TrueFalse
            Case Else
                GetBooleanTranslateFromDescription = clsPrinting.FormatPrint.BooleanTranslateEnum.CheckYesNo
        End Select
    End Function

    ''' <summary>
    ''' Casts the selected position to the enum, turns it into its label and converts the label
    ''' back. For a known value this returns the same value. For a position outside the enum, the
    ''' label falls back to CheckYesNo's and so does the result. With nothing selected it also gives
    ''' CheckYesNo.
    ''' </summary>
    Public Function GetBooleanTranslateFromCombo(ByRef cboBool As Windows.Forms.ComboBox) As clsPrinting.FormatPrint.BooleanTranslateEnum
        With cboBool
            If .SelectedIndex >= 0 Then
                Return GetBooleanTranslateFromDescription(GetDescriptionFromBooleanTranslate(.SelectedIndex))
            Else
                Return clsPrinting.FormatPrint.BooleanTranslateEnum.CheckYesNo
            End If
        End With

    End Function


#End Region

#Region "manage linestyles"

    ''' <summary>
    ''' Adds five labels with Solid first. The getter and setter below read positions back as
    ''' LineStyleEnum numeric values, so this order must follow that numbering.
    ''' </summary>
    Public Sub FillComboWithLineStylesInGreek(ByRef cboLineStylesInGreek As Windows.Forms.ComboBox)
        With cboLineStylesInGreek.Items
            .Clear()
            .Add(GetReportLineStyleInGreekDescription(LineStyleEnum.Solid))
            .Add(GetReportLineStyleInGreekDescription(LineStyleEnum.Dash))
            .Add(GetReportLineStyleInGreekDescription(LineStyleEnum.DashDot))
            .Add(GetReportLineStyleInGreekDescription(LineStyleEnum.DashDotDot))
            .Add(GetReportLineStyleInGreekDescription(LineStyleEnum.Dot))
        End With
    End Sub

    ''' <summary>
    ''' Only Solid has a Greek label; the dash patterns use their English names. Unknown values give
    ''' "", which the reverse lookup turns into Solid.
    ''' </summary>
    Public Function GetReportLineStyleInGreekDescription(ByVal ReportLineStyle As LineStyleEnum) As String

        Select Case ReportLineStyle
            Case LineStyleEnum.Solid
                GetReportLineStyleInGreekDescription = "Συμπαγής"
            Case LineStyleEnum.Dash
                GetReportLineStyleInGreekDescription = "Dash"
            Case LineStyleEnum.DashDot
                GetReportLineStyleInGreekDescription = "DashDot"
            Case LineStyleEnum.DashDotDot
                GetReportLineStyleInGreekDescription = "DashDotDot"
            Case LineStyleEnum.Dot
                GetReportLineStyleInGreekDescription = "Dot"
            Case Else
                GetReportLineStyleInGreekDescription = ""
        End Select

    End Function
    ''' <summary>
    ''' Builds the reverse lookup from GetReportLineStyleInGreekDescription so the labels stay in
    ''' one place. Unmatched text gives Solid.
    ''' </summary>
    Public Function GetReportLineStyleFromGreekDescription(ByVal LineStyleInGreekDescription As String) As LineStyleEnum
        Select Case LineStyleInGreekDescription
            Case GetReportLineStyleInGreekDescription(LineStyleEnum.Solid)
                GetReportLineStyleFromGreekDescription = LineStyleEnum.Solid
            Case GetReportLineStyleInGreekDescription(LineStyleEnum.Dash)
                GetReportLineStyleFromGreekDescription = LineStyleEnum.Dash
            Case GetReportLineStyleInGreekDescription(LineStyleEnum.DashDot)
                GetReportLineStyleFromGreekDescription = LineStyleEnum.DashDot
            Case GetReportLineStyleInGreekDescription(LineStyleEnum.DashDotDot)
                GetReportLineStyleFromGreekDescription = LineStyleEnum.DashDotDot
            Case GetReportLineStyleInGreekDescription(LineStyleEnum.Dot)
                GetReportLineStyleFromGreekDescription = LineStyleEnum.Dot
            Case Else
                GetReportLineStyleFromGreekDescription = LineStyleEnum.Solid
        End Select
    End Function

    ''' <summary>
    ''' Maps one-to-one onto the GDI+ DashStyle. Unknown values are drawn as Solid.
    ''' </summary>
    Public Function GetDashStyleFromReportLineStyles(ByVal ReportLineStyle As LineStyleEnum) As Drawing2D.DashStyle
        Select Case ReportLineStyle
            Case LineStyleEnum.Solid
                Return Drawing2D.DashStyle.Solid
            Case LineStyleEnum.Dash
                Return Drawing2D.DashStyle.Dash
            Case LineStyleEnum.DashDot
                Return Drawing2D.DashStyle.DashDot
            Case LineStyleEnum.DashDotDot
                Return Drawing2D.DashStyle.DashDotDot
            Case LineStyleEnum.Dot
                Return Drawing2D.DashStyle.Dot
            Case Else
                Return Drawing2D.DashStyle.Solid
        End Select
    End Function
    ''' <summary>
    ''' Inverse of GetDashStyleFromReportLineStyles. DashStyle.Custom or any other value becomes
    ''' Solid, so a custom dash pattern is reported as Solid.
    ''' </summary>
    Public Function GetReportLineStyleFromDashStyle(ByVal DStyle As Drawing2D.DashStyle) As LineStyleEnum
        Select Case DStyle
            Case Drawing2D.DashStyle.Solid
                Return LineStyleEnum.Solid
            Case Drawing2D.DashStyle.Dash
                Return LineStyleEnum.Dash
            Case Drawing2D.DashStyle.DashDot
                Return LineStyleEnum.DashDot
            Case Drawing2D.DashStyle.DashDotDot
                Return LineStyleEnum.DashDotDot
            Case Drawing2D.DashStyle.Dot
                Return LineStyleEnum.Dot
            Case Else
                Return LineStyleEnum.Solid
        End Select
    End Function


    ''' <summary>
    ''' Treats the selected position as a LineStyleEnum and converts it to a DashStyle. With nothing
    ''' selected it returns Solid.
    ''' </summary>
    Public Function GetComboValueWithLineStylesInGreek(ByVal cboLineStylesInGreek As Windows.Forms.ComboBox) As Drawing2D.DashStyle
        With cboLineStylesInGreek
            If .SelectedIndex >= 0 Then
                Return GetDashStyleFromReportLineStyles(.SelectedIndex)
            Else
                Return Drawing2D.DashStyle.Solid
            End If
        End With
    End Function

    ''' <summary>
    ''' Converts the dash style to its LineStyleEnum number and selects that position. The empty
    ''' Catch leaves the selection unchanged when the combo has fewer items than that position
    ''' needs.
    ''' </summary>
    Public Sub SetComboIndexWithLineStylesInGreek(ByRef cboLineStylesInGreek As Windows.Forms.ComboBox, ByVal whatDashStyle As Drawing2D.DashStyle)
        Try
            cboLineStylesInGreek.SelectedIndex = CType(GetReportLineStyleFromDashStyle(whatDashStyle), Integer)
        Catch
        End Try
    End Sub

#End Region

End Module
