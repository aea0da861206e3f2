Imports Item = SortControl.SortControl.SortFieldsArrayListItem

''' <summary>
''' SortControl through the calls RptGenerator makes: DataTableSource, the user's picks in the
''' combos and ASC/DESC buttons, CreateSortStringAndCollection, SortString, SortFieldsArrayList
''' and SetCaption.
''' </summary>
Public Class SortControlTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own form, control and
    ''' two-column table.
    ''' </summary>
    Private ReadOnly _frm As New Form
    Private ReadOnly _ctl As New SortControl.SortControl
    Private ReadOnly _tbl As New DataTable("ΠΕΛΑΤΕΣ")

    Public Sub New()
        _tbl.Columns.Add("Name", GetType(String))
        _tbl.Columns.Add("Date", GetType(DateTime))
        _frm.Controls.Add(_ctl)
        _frm.Show()
        _ctl.DataTableSource = _tbl
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _frm.Dispose()
    End Sub

#Region " The user's picks "
    Private Function Combo(ByVal n As Integer) As ComboBox
        ' The combos are named cboFields followed by the number, found anywhere inside the
        ' control; n=2 finds cboFields2.
        Return CType(_ctl.Controls.Find("cboFields" & n, True)(0), ComboBox)
    End Function

    Private Sub Pick(ByVal n As Integer, ByVal caption As String)
        ' FindStringExact returns -1 when no item has that exact text, which leaves the combo with
        ' no selection.
        Combo(n).SelectedIndex = Combo(n).FindStringExact(caption)
    End Sub

    Private Function Describe(ByVal list As ArrayList) As String
        Dim s As String = ""
        ' Each item becomes FieldName|OrderBy; so Name ascending then Date descending gives
        ' "Name|ASC;Date|DESC;".
        For Each it As Item In list
            s &= it.FieldName & "|" & it.OrderBy & ";"
        Next
        Return s
    End Function
#End Region

    <Fact>
    Public Sub TwoFields_AscendingAndDescending_GiveSortStringAndList()
        ' The combo is picked by the caption, yet the sort string and list expect [Name], so
        ' captions only change the shown text and never the field name used for sorting.
        _ctl.SetCaption("Name", "Επωνυμία")
        Pick(1, "Επωνυμία")
        Pick(2, "Date")
        CType(_ctl.Controls.Find("optDesc2", True)(0), RadioButton).Checked = True

        _ctl.CreateSortStringAndCollection()

        Assert.Equal("[Name] ASC,[Date] DESC", _ctl.SortString)
        Assert.Equal("Name|ASC;Date|DESC;", Describe(_ctl.SortFieldsArrayList))
    End Sub

    <Fact>
    Public Sub FieldPickedTwice_IsRefused()
        Pick(1, "Name")

        ' The second pick of Name brings up one message box and sets combo 2 back to index 0, so
        ' combo 3 stays disabled and only Name is sorted.
        Assert.Equal(1, ModalDialogs.DismissAll(Sub() Pick(2, "Name")))
        Assert.Equal(0, Combo(2).SelectedIndex)
        Assert.False(Combo(3).Enabled)
        _ctl.CreateSortStringAndCollection()
        Assert.Equal("[Name] ASC", _ctl.SortString)
    End Sub

    <Fact>
    Public Sub FieldOfADisabledCombo_PickedInComboOne_IsNotSortedTwice()
        Pick(1, "Name")
        Pick(2, "Date")
        ' Combo 1 goes back to index 0 while combo 2 still holds Date; picking Date in combo 1
        ' then shows no message, and Date appears only once in the result.
        Combo(1).SelectedIndex = 0

        Assert.Equal(0, ModalDialogs.DismissAll(Sub() Pick(1, "Date")))
        _ctl.CreateSortStringAndCollection()
        Assert.Equal("[Date] ASC", _ctl.SortString)
        Assert.Equal("Date|ASC;", Describe(_ctl.SortFieldsArrayList))
    End Sub

    <Fact>
    Public Sub SetCaption_RefusesACaptionAnotherColumnHas()
        Dim errors As Integer
        AddHandler _ctl.OnErrorSorting, Sub() errors += 1

        ' "DATE" matches the caption of column Date in every letter but case and is still refused,
        ' so the caption check ignores case.
        _ctl.SetCaption("Name", "DATE")

        Assert.Equal(1, errors)
        Assert.Equal("Το caption υπάρχει ήδη για το πεδίο Date", _ctl.ErrorMsg)
        Assert.Equal("Name", _tbl.Columns("Name").Caption)
        ' After the refusal, the Name column keeps its caption, and Name is still the item at
        ' index 1 of combo 1.
        Assert.Equal(1, Combo(1).FindStringExact("Name"))
    End Sub

End Class
