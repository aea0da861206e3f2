Imports Item = CriteriaControl.CriteriaControl.CriteriaArrayListItem

''' <summary>
''' CriteriaControl through the calls RptGenerator makes: DataTableSource, the user's picks in
''' the combos and text boxes, CreateCriteriaStringAndCollection, CriteriaString,
''' CriteriaArrayList (read and set back) and SetFieldVisible.
''' </summary>
Public Class CriteriaControlTests
    Implements IDisposable

    ''' <summary>
    ''' The control sits on a shown form, so that Visible on its child controls reflects their real
    ''' state, which Line relies on.
    ''' </summary>
    Private ReadOnly _frm As New Form
    Private ReadOnly _ctl As New CriteriaControl.CriteriaControl
    ''' <summary>
    ''' One column of each kind the criteria lines treat differently: a number, text, a date and a
    ''' boolean.
    ''' </summary>
    Private ReadOnly _tbl As New DataTable("ΠΡΟΪΟΝΤΑ")

    Public Sub New()
        _tbl.Columns.Add("Price", GetType(Decimal))
        _tbl.Columns.Add("Name", GetType(String))
        _tbl.Columns.Add("Date", GetType(DateTime))
        _tbl.Columns.Add("Active", GetType(Boolean))
        _frm.Controls.Add(_ctl)
        _frm.Show()
        _ctl.DataTableSource = _tbl
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _frm.Dispose()
    End Sub

#Region " The user's picks "
    Private Function Find(ByVal name As String) As Control
        ' Searches all nested controls and takes the first match; it throws if the name is absent.
        Return _ctl.Controls.Find(name, True)(0)
    End Function

    Private Sub Pick(ByVal cboName As String, ByVal text As String)
        Dim cbo As ComboBox = CType(Find(cboName), ComboBox)
        ' FindStringExact returns -1 for an item that is not there, and -1 leaves the combo with
        ' no selection instead of failing.
        cbo.SelectedIndex = cbo.FindStringExact(text)
    End Sub

    ''' <summary>Fills line n: field, operator and value (text box, or Ναι/Όχι for a boolean).</summary>
    Private Sub Line(ByVal n As Integer, ByVal field As String, ByVal op As String, ByVal value As String)
        Pick("cboFields" & n, field)
        Pick("cboOperator" & n, op)
        ' Which value control shows depends on the field's type, so the field must be picked
        ' before this check. A boolean field hides the text box and uses the Ναι/Όχι combo
        ' instead.
        If Find("txtValue" & n).Visible Then
            Find("txtValue" & n).Text = value
        Else
            Pick("cboBoolValue" & n, value)
        End If
    End Sub

    Private Function Describe(ByVal list As ArrayList) As String
        Dim s As String = ""
        For Each it As Item In list
            ' One record per line, as Syndesi|FieldName|Operator|Value;. The first line has an
            ' empty Syndesi, so its record starts with "|".
            s &= it.Syndesi & "|" & it.FieldName & "|" & it.Operator & "|" & it.Value & ";"
        Next
        Return s
    End Function

    ''' <summary>
    ''' Builds the string, then sets a copy of the list back after the table is picked again (as a
    ''' .rep file is loaded) and builds again: the lines must come back the same.
    ''' </summary>
    Private Function BuildAndReload() As String
        _ctl.CreateCriteriaStringAndCollection()
        Dim first As String = _ctl.CriteriaString & " / " & Describe(_ctl.CriteriaArrayList)
        ' A separate list is taken, so what is set back does not depend on what becomes of the
        ' control's own list when the table is picked again.
        Dim saved As New ArrayList(_ctl.CriteriaArrayList)
        ' The table is assigned again, as loading a .rep file does, before the saved lines are
        ' applied.
        _ctl.DataTableSource = _tbl
        _ctl.CriteriaArrayList = saved
        _ctl.CreateCriteriaStringAndCollection()
        ' The rebuilt string and list must match the first build exactly.
        Assert.Equal(first, _ctl.CriteriaString & " / " & Describe(_ctl.CriteriaArrayList))
        Return first
    End Function
#End Region

    <Fact>
    Public Sub NumberTextAndDateLines_JoinedWithAndOr_GiveStringAndList_AndComeBackWhenSetAgain()
        ' The operator and join combos hold Greek labels: "να περιέχει" becomes LIKE with % on
        ' both sides, Και becomes AND and ή becomes OR.
        Line(1, "Price", ">=", "10")
        Pick("cboSyndesi1", "Και")
        Line(2, "Name", "να περιέχει", "O'Brien")
        Pick("cboSyndesi2", "ή")
        Line(3, "Date", "<", "2020-01-02")

        ' The apostrophe in the value is doubled inside the SQL literal, while the list keeps the
        ' raw value and the operator %LIKE%. The typed 2020-01-02 is written #01/02/2020
        ' 00:00:00#, month first.
        Assert.Equal("[Price] >= 10 AND [Name] LIKE '%O''Brien%' OR [Date] < #01/02/2020 00:00:00# / " & _
                     "|Price|>=|10;AND|Name|%LIKE%|O'Brien;OR|Date|<|2020-01-02;", BuildAndReload())
    End Sub

    <Fact>
    Public Sub UnderADayFirstDecimalCommaCulture_NumbersAndDatesAreWrittenAsTheDatabaseReadsThem()
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("el-GR")
        Try
            ' Under el-GR, "10,5" means ten and a half and "2/1/2020" means 2 January. The string
            ' writes them as 10.5 and #01/02/2020 ...#, while the list keeps the text as typed.
            Line(1, "Price", ">=", "10,5")
            Pick("cboSyndesi1", "Και")
            Line(2, "Date", "<", "2/1/2020")

            Assert.Equal("[Price] >= 10.5 AND [Date] < #01/02/2020 00:00:00# / |Price|>=|10,5;AND|Date|<|2/1/2020;", BuildAndReload())
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub SettingAShorterList_ClearsTheLinesItDoesNotFill()
        Line(1, "Price", ">=", "10")
        Pick("cboSyndesi1", "Και")
        Line(2, "Name", "να ισούται με", "A")
        Pick("cboSyndesi2", "ή")
        Line(3, "Active", "=", "Ναι")
        Dim one As New Item
        one.Syndesi = ""
        one.FieldName = "Price"
        one.Operator = "<"
        one.Value = "5"

        _ctl.CriteriaArrayList = New ArrayList From {one}
        _ctl.CreateCriteriaStringAndCollection()

        Assert.Equal("[Price] < 5", _ctl.CriteriaString)
    End Sub

    <Fact>
    Public Sub BooleanLines_GiveTrueAndFalse()
        ' Όχι and Ναι come out as False and True, in both the string and the list.
        Line(1, "Active", "=", "Όχι")
        Pick("cboSyndesi1", "ή")
        Line(2, "Active", "=", "Ναι")

        Assert.Equal("[Active] = False OR [Active] = True / |Active|=|False;OR|Active|=|True;", BuildAndReload())
    End Sub

    <Fact>
    Public Sub NonNumericValueForNumberField_StopsTheBuild()
        ' "δέκα" is not a number. Building shows one message box and leaves both the string and
        ' the list empty.
        Line(1, "Price", "=", "δέκα")

        Assert.Equal(1, ModalDialogs.DismissAll(Sub() _ctl.CreateCriteriaStringAndCollection()))
        Assert.Equal("", _ctl.CriteriaString)
        Assert.Equal(0, _ctl.CriteriaArrayList.Count)
    End Sub

    <Fact>
    Public Sub SetFieldVisible_HidesTheFieldFromTheCombos()
        ' Hiding a field applies to every field combo, not just the first.
        _ctl.SetFieldVisible("Name", False)

        For Each cboName As String In {"cboFields1", "cboFields2", "cboFields3"}
            Dim cbo As ComboBox = CType(Find(cboName), ComboBox)
            Assert.Equal(-1, cbo.FindStringExact("Name"))
            Assert.Equal(4, cbo.Items.Count)
        Next
    End Sub

End Class
