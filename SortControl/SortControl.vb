' Shows three chained combo boxes, each with ascending and descending radio buttons, so a user can
' pick up to three sort columns from a DataTable; the choice is turned into a sort clause. Setting
' DataTableSource fills every combo with a placeholder entry, followed by the captions of columns
' whose type IsSortField accepts and that SetFieldVisible has not hidden. The SelectedIndexChanged
' handler enables each next combo only after the previous one holds a field, and it rejects a
' field already chosen in another combo. Pressing OK builds SortString and SortFieldsArrayList
' from the combos. Assigning SortFieldsArrayList runs the reverse path and puts those fields back
' into the combos. Failures caught while filling, building or restoring set ErrorMsg and raise
' OnErrorSorting instead of throwing.
Option Explicit On 

Imports System
Imports System.Data
Imports System.ComponentModel
Imports System.ComponentModel.Design

<AttributeUsage(AttributeTargets.All And Not AttributeTargets.GenericParameter)> Public Class SortControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raised right after btnOK_Click has rebuilt SortString and SortFieldsArrayList, so handlers
    ''' can read both at once.
    ''' </summary>
    Public Event OnOKPressed()
    Public Event OnCancelPressed()
    Public Event OnClearPressed()
    ''' <summary>
    ''' Carries no arguments; handlers read the ErrorMsg property, which is assigned just before
    ''' every raise.
    ''' </summary>
    Public Event OnErrorSorting()

    ''' <summary>
    ''' Placeholder item added first to every combo. A combo showing it means no field is chosen at
    ''' that level, and the sort builder stops at the first such combo.
    ''' </summary>
    Private Const FirstComboNullValue As String = "<κανένα>"
    ''' <summary>
    ''' Stays True until the end of the first FillCombos call. The selection handler therefore
    ''' ignores the index changes from that first fill; later refills do go through the handler.
    ''' </summary>
    Private _firstFill As Boolean = True
    ''' <summary>
    ''' Position of the OK button, saved when VisibleBtnCancel moves OK into Cancel's spot and
    ''' restored when Cancel is shown again.
    ''' </summary>
    Private _btnOKLocation As Point
    Private _btnCancelLocation As Point

    ''' <summary>
    ''' Scratch value shared by AddInSortFieldsArrayList and DefineCombos. Because it is a
    ''' structure, adding it to the ArrayList boxes a copy, so later writes to it leave stored items
    ''' unchanged.
    ''' </summary>
    Private _SortFldsArrayListItem As SortFieldsArrayListItem
    ''' <summary>
    ''' True while no DataTable is assigned; in that state FillCombos gives each combo only the
    ''' placeholder.
    ''' </summary>
    Private _swDataTableEmpty As Boolean
    ''' <summary>
    ''' Per-column visibility overrides keyed by column name, grown one slot per new name by
    ''' SetFieldVisible; a column not listed here counts as visible.
    ''' </summary>
    Private _VisibleFields As _VisibleFieldItemStruct()

#Region " Private Fields "
    Private _DataTableSource As DataTable = New DataTable
    Private _SortString As String = ""
    ''' <summary>
    ''' Ordered list of SortFieldsArrayListItem values, one per chosen level, with index 0 as the
    ''' primary sort key.
    ''' </summary>
    Private _SortFieldsArrayList As ArrayList = New ArrayList
    Private _ErrorMsg As Object
    Private _SortedCombos As Boolean
    Private _ForeColorLabels, _ForeColorCombos As Color
    Private _ForeColorAscDesc, _ForeColorButtons As Color
    Private _BackColorLabels, _BackColorAscDesc As Color
    Private _BackColorButtons As Color
    Private _FontLabels, _FontCombos As Font
    Private _FontAscDesc, _FontButtons As Font
    Private _VisibleBtnOK, _VisibleBtnCancel As Boolean
    Private _strAbout As String = "SortControl Ver 1.5 - by Alex Sample"

#End Region

    ''' <summary>
    ''' Pairs a column name, not its caption, with "ASC" or "DESC". It is the element type of
    ''' SortFieldsArrayList whether the list is built from the combos or fed back into them.
    ''' </summary>
    Public Structure SortFieldsArrayListItem
        Public FieldName As String
        Public OrderBy As String
    End Structure

    Private Structure _VisibleFieldItemStruct
        Public FldName As String
        Public IsVisible As Boolean
    End Structure

    ''' <summary>
    ''' Leaves only the first combo enabled. Copies the base control's colors and fonts into the
    ''' per-part appearance fields, so each appearance setter starts from the current look.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        'disable combos 2,3 i.e. until a user selects an item from a combo
        '------------------------------------------------------------
        cboFields2.Enabled = False
        cboFields3.Enabled = False

        _swDataTableEmpty = True
        _ForeColorLabels = MyBase.ForeColor
        _ForeColorCombos = MyBase.ForeColor
        _ForeColorAscDesc = MyBase.ForeColor
        _ForeColorButtons = MyBase.ForeColor
        _BackColorLabels = MyBase.BackColor
        _BackColorAscDesc = MyBase.BackColor
        _BackColorButtons = MyBase.BackColor
        ' Each part gets its own Font instance built from the base font, so the four fonts start
        ' equal in value but are separate objects.
        _FontLabels = New Font(MyBase.Font, MyBase.Font.Style)
        _FontCombos = New Font(MyBase.Font, MyBase.Font.Style)
        _FontAscDesc = New Font(MyBase.Font, MyBase.Font.Style)
        _FontButtons = New Font(MyBase.Font, MyBase.Font.Style)

        ' _SortedCombos is already False, so this assignment fails the changed-value test and
        ' leaves the combos' Sorted setting as the designer made it.
        Me.SortedCombos = False

        _VisibleBtnCancel = True
        _VisibleBtnOK = True
        ' Records the designer-placed OK position before VisibleBtnCancel can move the button.
        _btnOKLocation = New Point(btnOK.Location.X, btnOK.Location.Y)
    End Sub

    ''' <summary>
    ''' Sets a new caption on the column whose name matches FieldName, ignoring case, and replaces
    ''' the old caption text in all three combos. Captions must stay unique because GetFieldName
    ''' maps a combo's text back to a column by caption.
    ''' </summary>
    Public Sub SetCaption(ByVal FieldName As String, ByVal newCaption As String)
        Dim col As DataColumn
        Dim oldCaption As String

        If (_DataTableSource Is Nothing) Then
            Return
        End If

        'avoid duplicate captions
        '-----------------------------
        For Each col In _DataTableSource.Columns
            ' Every column is checked, the target included, so a caption equal to any existing one
            ' (ignoring case), even the column's own, is rejected with OnErrorSorting.
            If col.Caption.ToUpper = newCaption.ToUpper Then
                _ErrorMsg = "Το caption υπάρχει ήδη για το πεδίο " + col.ColumnName
                RaiseEvent OnErrorSorting()
                Return
            End If
        Next

        For Each col In _DataTableSource.Columns
            If col.ColumnName.ToUpper = FieldName.ToUpper Then
                oldCaption = col.Caption
                col.Caption = newCaption
            End If
        Next

        'rename the captions in the combos
        '------------------------------------
        ChangeComboText(cboFields1, oldCaption, newCaption)
        ChangeComboText(cboFields2, oldCaption, newCaption)
        ChangeComboText(cboFields3, oldCaption, newCaption)
    End Sub


    ''' <summary>
    ''' Records whether a column should be offered in the combos. Outside design mode it refills
    ''' them at once, which also puts every combo back on the placeholder. A new name is appended
    ''' and a known name is updated in place, so repeated calls do not add duplicate entries.
    ''' </summary>
    Public Sub SetFieldVisible(ByVal fldName As String, ByVal IsVisible As Boolean)
        Try
            If (_VisibleFields Is Nothing) Then
                ReDim _VisibleFields(0)
                _VisibleFields(0).FldName = fldName
                _VisibleFields(0).IsVisible = IsVisible
            Else
                Dim indx As Integer = GetIndexInFieldsVisibleArray(fldName)

                If (indx < 0) Then
                    ' GetLength(0) is the current count, so ReDim Preserve to that bound adds
                    ' exactly one slot. For example, with 2 entries the array grows to indexes
                    ' 0..2 and the new name goes into slot 2.
                    Dim Upper As Integer = _VisibleFields.GetLength(0)
                    ReDim Preserve _VisibleFields(Upper)
                    _VisibleFields(Upper).FldName = fldName
                    _VisibleFields(Upper).IsVisible = IsVisible
                Else
                    _VisibleFields(indx).IsVisible = IsVisible
                End If
            End If

            ' In design mode only the visibility list changes; the combos pick it up on their next
            ' fill.
            If Not MyClass.DesignMode Then
                FillCombos()
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Answers True when there is no list, when the name is not listed or when the lookup fails, so
    ''' a column is hidden only after an explicit SetFieldVisible False.
    ''' </summary>
    Private Function IsFieldVisible(ByVal fldName As String) As Boolean
        Try
            If _VisibleFields Is Nothing Then Return True

            Dim indx As Integer = GetIndexInFieldsVisibleArray(fldName)
            If indx < 0 Then Return True

            Return _VisibleFields(indx).IsVisible
        Catch
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Linear scan for an exact name match; -1 means not found.
    ''' </summary>
    Private Function GetIndexInFieldsVisibleArray(ByVal fldName As String) As Integer
        Try
            If (_VisibleFields Is Nothing) Then Return -1

            Dim Upper As Integer = _VisibleFields.GetLength(0)
            Dim i As Integer
            For i = 0 To Upper - 1
                If (_VisibleFields(i).FldName = fldName) Then _
                    Return i
            Next
            Return -1
        Catch
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Runs when a table is assigned, so every sortable column has a non-empty caption before
    ''' FillSortCombo lists captions and GetFieldName maps them back. Columns of other types keep
    ''' their captions as they are.
    ''' </summary>
    Private Sub MakeCaptions()
        Dim col As DataColumn

        For Each col In _DataTableSource.Columns

            'give to a sort field a default caption if empty
            '------------------------------------------------
            If IsSortField(col) And col.Caption.Length = 0 Then
                col.Caption = col.ColumnName
            End If
        Next
    End Sub

    ''' <summary>
    ''' ComboBox.FindStringExact ignores case and starts searching after the given index, wrapping
    ''' around. Only a hit above index 0 is replaced, so the placeholder entry is never renamed.
    ''' </summary>
    Private Sub ChangeComboText(ByRef cboField As ComboBox, ByVal oldCaption As String, _
                                                                        ByVal newCaption As String)

        Dim indx As Integer = 0

        indx = cboField.FindStringExact(oldCaption, 1)
        If indx > 0 Then
            cboField.Items(indx) = newCaption
        End If
    End Sub

    ''' <summary>
    ''' Reverses a caption shown in a combo to its column name with a case-insensitive scan. For
    ''' example, caption "Surname" on column "LastName" gives "LastName". When no caption matches,
    ''' the function ends without a Return and yields Nothing.
    ''' </summary>
    Private Function GetFieldName(ByVal theCaption As String) As String
        Dim col As DataColumn

        For Each col In _DataTableSource.Columns
            If col.Caption.ToUpper = theCaption.ToUpper Then
                Return col.ColumnName
            End If
        Next
    End Function

    ''' <summary>
    ''' The inverse of GetFieldName, used by DefineCombos. It also gives an empty caption the column
    ''' name, so the returned text matches what FillSortCombo put in the list.
    ''' </summary>
    Private Function GetCaption(ByVal FieldName As String) As String
        Dim col As DataColumn

        For Each col In _DataTableSource.Columns
            If col.ColumnName.ToUpper = FieldName.ToUpper Then

                'give to a sort field a default caption
                '--------------------------------------
                If col.Caption.Length = 0 Then
                    col.Caption = col.ColumnName
                End If
                Return col.Caption
            End If
        Next
    End Function

    ''' <summary>
    ''' Rebuilds all three combos from scratch, and each one ends on its first item.
    ''' </summary>
    Private Sub FillCombos()

        If _swDataTableEmpty Then

            'fill every combo with an empty entry
            '-------------------------------------
            FillEmptySortCombo(cboFields1)
            FillEmptySortCombo(cboFields2)
            FillEmptySortCombo(cboFields3)

        Else

            'fill every combo with sort fields
            '--------------------------------------   
            FillSortCombo(cboFields1)
            FillSortCombo(cboFields2)
            FillSortCombo(cboFields3)

        End If

        ' From here on the selection handler reacts to index changes, including those caused by
        ' later refills.
        _firstFill = False

    End Sub

    ''' <summary>
    ''' Used while no table is assigned, so each combo holds nothing but the placeholder.
    ''' </summary>
    Private Sub FillEmptySortCombo(ByRef cboSortField As ComboBox)
        Try
            With cboSortField
                'fill a combo with an empty entry
                '-------------------------------------
                .Items.Clear()
                .Items.Add(FirstComboNullValue)
                .SelectedIndex = 0
            End With

        Catch
            _ErrorMsg = "Δεν μπορώ να γεμίσω τα comboboxes"
            RaiseEvent OnErrorSorting()
        End Try
    End Sub

    ''' <summary>
    ''' Lists the sortable, visible columns by caption in column order. All three combos are filled
    ''' the same way, which SelectedFieldTwice relies on when it compares indexes.
    ''' </summary>
    Private Sub FillSortCombo(ByRef cboSortField As ComboBox)
        Try

            Dim col As DataColumn
            With cboSortField

                'fill a sort combo
                '-------------------------------------
                .Items.Clear()
                .Items.Add(FirstComboNullValue)
                For Each col In _DataTableSource.Columns
                    ' The column must pass both the type test and the visibility test.
                    If (IsSortField(col) And IsFieldVisible(col.ColumnName)) Then
                        .Items.Add(col.Caption)
                    End If
                Next
                ' After the first fill, this index change fires the selection handler, which
                ' disables the combos after this one.
                .SelectedIndex = 0
            End With

        Catch
            _ErrorMsg = "Δεν μπορώ να γεμίσω τα comboboxes"
            RaiseEvent OnErrorSorting()
        End Try
    End Sub

    ''' <summary>
    ''' Compares the upper-cased full type name against a fixed list of numeric, character, string,
    ''' date and boolean types. For example, a System.Guid column or a System.Byte[] column
    ''' ("SYSTEM.BYTE[]") is never offered.
    ''' </summary>
    Private Function IsSortField(ByRef col As DataColumn) As Boolean
        Dim sType As String
        sType = UCase(col.DataType.ToString)
        If sType = "SYSTEM.BYTE" OrElse sType = "SYSTEM.INT16" OrElse sType = "SYSTEM.INT32" OrElse _
        sType = "SYSTEM.INT64" OrElse sType = "SYSTEM.UINT16" OrElse sType = "SYSTEM.UINT32" OrElse _
        sType = "SYSTEM.UINT64" OrElse sType = "SYSTEM.SINGLE" OrElse sType = "SYSTEM.DECIMAL" OrElse _
        sType = "SYSTEM.DOUBLE" OrElse sType = "SYSTEM.CHAR" OrElse sType = "SYSTEM.STRING" OrElse _
        sType = "SYSTEM.DATETIME" OrElse sType = "SYSTEM.BOOLEAN" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Clears the choices on screen only; SortString and the list keep their last values until OK
    ''' is pressed again.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnClear.Click
        ResetSortCombos()
        RaiseEvent OnClearPressed()
    End Sub

    ''' <summary>
    ''' Setting index 0 fires the selection handler, which already disables later combos.
    ''' </summary>
    Private Sub ResetSortCombos()
        cboFields1.SelectedIndex = 0
        cboFields2.SelectedIndex = 0
        cboFields3.SelectedIndex = 0

        ' The explicit disables cover combos that were already on index 0, where no change event
        ' fires.
        cboFields2.Enabled = False
        cboFields3.Enabled = False

        optAsc1.Checked = True
        optDesc1.Checked = False

        optAsc2.Checked = True
        optDesc2.Checked = False

        optAsc3.Checked = True
        optDesc3.Checked = False
    End Sub

    ''' <summary>
    ''' The sort is rebuilt before the event, so OnOKPressed handlers see the new values.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnOK.Click
        CreateSortStringAndCollection()
        RaiseEvent OnOKPressed()
    End Sub

    ''' <summary>
    ''' Leaves SortString and SortFieldsArrayList exactly as they were.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btnCancel.Click
        RaiseEvent OnCancelPressed()
    End Sub

    ''' <summary>
    ''' Builds the sort clause from column names, not captions, and stops at the first combo
    ''' left on the placeholder. For example, with "LastName" ascending and "BirthDate"
    ''' descending it gives "[LastName] ASC,[BirthDate] DESC". If nothing is chosen, SortString
    ''' becomes "". On any exception SortString is emptied and OnErrorSorting is raised with
    ''' ErrorMsg set.
    ''' </summary>
    Public Sub CreateSortStringAndCollection()
        Dim sFieldName As String
        Dim sSortStringLocal As Object = ""

        Try
            ' The existing list is cleared in place rather than replaced, so a host holding the
            ' same ArrayList reference sees the new contents.
            If Not (_SortFieldsArrayList Is Nothing) AndAlso _SortFieldsArrayList.Count > 0 Then
                _SortFieldsArrayList.Clear()
            End If

            If (cboFields1.Text <> FirstComboNullValue) Then
                sFieldName = GetFieldName(cboFields1.Text)
                sSortStringLocal = "[" & sFieldName & "] " & IIf(optAsc1.Checked, "ASC", "DESC")
                AddInSortFieldsArrayList(sFieldName, CStr(IIf(optAsc1.Checked, "ASC", "DESC")))

                ' Enabled is tested as well as the text, so a later level counts only while the
                ' chain before it is intact.
                If cboFields2.Enabled And Not (cboFields2.Text = FirstComboNullValue) Then
                    sFieldName = GetFieldName(cboFields2.Text)
                    sSortStringLocal = sSortStringLocal & ",[" & sFieldName & "] " & _
                                                    IIf(optAsc2.Checked, "ASC", "DESC")
                    AddInSortFieldsArrayList(sFieldName, CStr(IIf(optAsc2.Checked, "ASC", "DESC")))

                    If cboFields3.Enabled And Not (cboFields3.Text = FirstComboNullValue) Then
                        sFieldName = GetFieldName(cboFields3.Text)
                        sSortStringLocal = sSortStringLocal & ",[" & sFieldName & "] " & _
                                                        IIf(optAsc3.Checked, "ASC", "DESC")
                        AddInSortFieldsArrayList(sFieldName, CStr(IIf(optAsc3.Checked, "ASC", "DESC")))
                    End If
                End If
            End If
            ' Stored only after every chosen level has been appended.
            _SortString = CStr(sSortStringLocal)
        Catch ex As Exception
            _ErrorMsg = "Δεν μπορώ να δημιουργήσω τη SortString και SortFieldsArrayList" & vbNewLine & ex.Message
            _SortString = ""
            RaiseEvent OnErrorSorting()
        End Try

    End Sub

    ''' <summary>
    ''' Fills the shared scratch structure and adds it; Add boxes a copy, so each list element stays
    ''' independent of later calls.
    ''' </summary>
    Private Sub AddInSortFieldsArrayList(ByVal FieldName As String, ByVal OrderBy As String)
        _SortFldsArrayListItem.FieldName = FieldName
        _SortFldsArrayListItem.OrderBy = OrderBy
        _SortFieldsArrayList.Add(_SortFldsArrayListItem)
    End Sub

    ''' <summary>
    ''' Keeps the chain of combos: combo N+1 is enabled only while combo N holds a real field.
    ''' Picking the placeholder disables every combo after it and sets it back to the placeholder,
    ''' so no field is left in a combo that the duplicate check skips. Picking a field already chosen in
    ''' another enabled combo warns the user and resets this combo to the placeholder. That
    ''' reset raises this event again, which then disables the combos after it.
    ''' </summary>
    Private Sub cboField_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cboFields1.SelectedIndexChanged, _
                cboFields2.SelectedIndexChanged, _
                cboFields3.SelectedIndexChanged

        ' Ignores events caused by the first FillCombos call.
        If _firstFill Then
            Return
        End If

        ' sender is typed Object, so .name is resolved late-bound at run time, and the case labels
        ' must match the combo control names exactly.
        Select Case sender.name
            Case "cboFields1"
                If cboFields1.SelectedIndex <= 0 Then
                    cboFields2.Enabled = False
                    cboFields3.Enabled = False
                    ' Resetting combo 2 fires this handler again for combo 2, which disables and
                    ' resets combo 3, so clearing the first level clears the whole chain.
                    cboFields2.SelectedIndex = 0
                Else
                    If SelectedFieldTwice(sender.name) Then
                        MsgBox("Το πεδίο " & cboFields1.Text & " ήδη έχει επιλεγεί.", _
                        MsgBoxStyle.Exclamation, "Ταξινόμηση")
                        ' This reset re-enters the handler through the placeholder branch, which
                        ' disables combos 2 and 3.
                        cboFields1.SelectedIndex = 0
                    Else
                        cboFields2.Enabled = True
                    End If

                End If

            Case "cboFields2"
                If cboFields2.SelectedIndex <= 0 Then
                    cboFields3.Enabled = False
                    cboFields3.SelectedIndex = 0
                Else
                    If SelectedFieldTwice(sender.name) Then
                        MsgBox("Το πεδίο " & cboFields2.Text & " ήδη έχει επιλεγεί.", _
                        MsgBoxStyle.Exclamation, "Ταξινόμηση")
                        cboFields2.SelectedIndex = 0
                    Else
                        cboFields3.Enabled = True
                    End If

                End If

            Case "cboFields3"
                ' Combo 3 is last in the chain, so picking the placeholder there has nothing
                ' further to disable.
                If cboFields3.SelectedIndex > 0 Then
                    If SelectedFieldTwice(sender.name) Then
                        MsgBox("Το πεδίο " & cboFields3.Text & " ήδη έχει επιλεγεί.", _
                        MsgBoxStyle.Exclamation, "Ταξινόμηση")
                        cboFields3.SelectedIndex = 0
                    End If

                End If

        End Select
    End Sub

    ''' <summary>
    ''' Compares list indexes rather than texts, which works because all three combos hold the same
    ''' items in the same order; only enabled combos count. For example, combo 1 at index 2 and an
    ''' enabled combo 2 at index 2 show the same caption, so the result is True.
    ''' </summary>
    Private Function SelectedFieldTwice(ByVal cboName As String) As Boolean
        Select Case cboName
            Case "cboFields1"
                Return (cboFields2.Enabled And cboFields1.SelectedIndex = cboFields2.SelectedIndex) Or _
                          (cboFields3.Enabled And cboFields1.SelectedIndex = cboFields3.SelectedIndex)

            Case "cboFields2"
                Return (cboFields1.Enabled And cboFields2.SelectedIndex = cboFields1.SelectedIndex) Or _
                         (cboFields3.Enabled And cboFields2.SelectedIndex = cboFields3.SelectedIndex)

            Case "cboFields3"
                Return (cboFields1.Enabled And cboFields3.SelectedIndex = cboFields1.SelectedIndex) Or _
                           (cboFields2.Enabled And cboFields3.SelectedIndex = cboFields2.SelectedIndex)
        End Select
    End Function

    ''' <summary>
    ''' Feeds a saved sort back into the combos. Element 0 goes to combo 1, element 1 to combo 2 and
    ''' element 2 to combo 3; further elements are ignored. Setting Text to a listed caption selects
    ''' that item, which fires the selection handler and enables the next combo before the next
    ''' element is applied.
    ''' </summary>
    Private Sub DefineCombos()
        Dim intIndex As Integer
        Try
            If Not (_SortFieldsArrayList Is Nothing) AndAlso _SortFieldsArrayList.Count > 0 Then

                For intIndex = 0 To _SortFieldsArrayList.Count - 1
                    ' DirectCast needs each element to be a boxed SortFieldsArrayListItem.
                    ' Anything else throws into the Catch, leaving the levels already applied in
                    ' place.
                    _SortFldsArrayListItem = DirectCast(_SortFieldsArrayList(intIndex), _
                                                                                  SortFieldsArrayListItem)
                    ' Any OrderBy other than exactly "ASC" checks the descending button.
                    Select Case intIndex
                        Case 0
                            cboFields1.Text = GetCaption(_SortFldsArrayListItem.FieldName)
                            If _SortFldsArrayListItem.OrderBy = "ASC" Then
                                optAsc1.Checked = True
                            Else
                                optDesc1.Checked = True
                            End If

                        Case 1
                            cboFields2.Text = GetCaption(_SortFldsArrayListItem.FieldName)
                            If _SortFldsArrayListItem.OrderBy = "ASC" Then
                                optAsc2.Checked = True
                            Else
                                optDesc2.Checked = True
                            End If

                        Case 2
                            cboFields3.Text = GetCaption(_SortFldsArrayListItem.FieldName)
                            If _SortFldsArrayListItem.OrderBy = "ASC" Then
                                optAsc3.Checked = True
                            Else
                                optDesc3.Checked = True
                            End If
                    End Select
                Next
            End If
        Catch
            _ErrorMsg = "Δεν μπορούν να διαμορφωθούν τα combos"
            RaiseEvent OnErrorSorting()
        End Try
    End Sub

#Region " Events exposed to End User "


#Region " Events defined by me "
    ''' <summary>
    ''' Shadows the inherited events and hides them from the property grid and IntelliSense, in step
    ''' with the hidden ForeColor and Font properties below.
    ''' </summary>
    <Browsable(False), EditorBrowsable(EditorBrowsableState.Never)> _
    Public Shadows Event ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    <Browsable(False), EditorBrowsable(EditorBrowsableState.Never)> _
    Public Shadows Event FontChanged(ByVal sender As Object, ByVal e As System.EventArgs)
#End Region

#End Region

#Region " Properties exposed to End User "

    'hide/EditorBrowsable etc - what ever it takes
    '----------------------------------------------

    <Category("Data"), Description("Το μήνυμα λάθους"), Browsable(False), EditorBrowsable(EditorBrowsableState.Always)> _
    Public Property ErrorMsg() As String
        Get
            Return CStr(_ErrorMsg)
        End Get
        Set(ByVal Value As String)
            _ErrorMsg = Value
        End Set
    End Property

    ''' <summary>
    ''' The table is kept by reference, so caption changes made by MakeCaptions and SetCaption show
    ''' up in the caller's table.
    ''' </summary>
    <Category("Data"), Description("Το DataTable αντικείμενο απ' όπου θα προέλθουν τα πεδία"), _
     EditorBrowsable(EditorBrowsableState.Always), _
    Browsable(True)> _
    Public Property DataTableSource() As DataTable
        Get
            Return _DataTableSource
        End Get
        Set(ByVal Value As DataTable)
            ' Assigning Nothing marks the source empty and leaves only the placeholder in each
            ' combo.
            If (Value Is Nothing) Then
                _DataTableSource = Value
                _swDataTableEmpty = True
                FillCombos()
            Else
                _DataTableSource = Value
                _swDataTableEmpty = False
                MakeCaptions()
                If (Not Me.DesignMode) Then
                    FillCombos()
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Changes only when CreateSortStringAndCollection runs, for example "[LastName]
    ''' ASC,[BirthDate] DESC".
    ''' </summary>
    <Browsable(False), EditorBrowsable(EditorBrowsableState.Always), Category("Data"), _
    Description("Το επιστρεφόμενο SortString που θα χρησιμοποιηθεί στο τμήμα ORDER BY μίας SQL πρότασης.")> _
    Public ReadOnly Property SortString() As String
        Get
            Return _SortString
        End Get
    End Property

    ''' <summary>
    ''' Setting this replaces the list reference and at once pushes up to three entries into the
    ''' combos. Captions are matched against items already in the combos, so DataTableSource must be
    ''' set first. Getting it returns the live list that OK clears and refills.
    ''' </summary>
    <Browsable(False), EditorBrowsable(EditorBrowsableState.Always), Category("Data"), _
    Description("H συλλογή των Sort πεδίων με τα order τους που θα γεμίσουν τα combos ή προέρχονται " & _
                "από αυτά")> Public Property SortFieldsArrayList() As ArrayList
        Get
            Return _SortFieldsArrayList
        End Get
        Set(ByVal Value As ArrayList)
            _SortFieldsArrayList = Value
            DefineCombos()
        End Set
    End Property

#Region " Appearance properties "
    ''' <summary>
    ''' Applies Sorted to all three combos together, so their item orders stay identical for the
    ''' index comparison in SelectedFieldTwice.
    ''' </summary>
    <Category("Appearance"), Browsable(True), EditorBrowsable(EditorBrowsableState.Always), _
     Description("Να είναι ταξινομημένα τα στοιχεία των combos;")> _
    Public Property SortedCombos() As Boolean
        Get
            Return _SortedCombos
        End Get
        Set(ByVal Value As Boolean)
            If Value <> _SortedCombos Then
                _SortedCombos = Value
                cboFields1.Sorted = Value
                cboFields2.Sorted = Value
                cboFields3.Sorted = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Like every appearance setter below, this one updates its stored value and all controls of
    ''' its group only when the new value differs from the stored one.
    ''' </summary>
    <Category("Appearance"), Browsable(True), EditorBrowsable(EditorBrowsableState.Always), _
     Description("Το ForeColor χρώμα για τις ετικέτες των combos")> _
    Public Property ForeColorLabels() As Color
        Get
            Return _ForeColorLabels
        End Get
        Set(ByVal Value As Color)
            If (Not Value.Equals(_ForeColorLabels)) Then
                _ForeColorLabels = Value
                LblCombo1.ForeColor = Value
                LblCombo2.ForeColor = Value
                LblCombo3.ForeColor = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Applies to all three field combos together.
    ''' </summary>
    <Category("Appearance"), Browsable(True), EditorBrowsable(EditorBrowsableState.Always), _
    Description("Το ForeColor χρώμα για τα comboFields")> _
    Public Property ForeColorCombos() As Color
        Get
            Return _ForeColorCombos
        End Get
        Set(ByVal Value As Color)
            If (Not Value.Equals(_ForeColorCombos)) Then
                _ForeColorCombos = Value
                cboFields1.ForeColor = Value
                cboFields2.ForeColor = Value
                cboFields3.ForeColor = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Covers both radio buttons of all three levels.
    ''' </summary>
    <Category("Appearance"), Browsable(True), EditorBrowsable(EditorBrowsableState.Always), _
     Description("Το ForeColor χρώμα για τις ετικέτες των radio buttons ASC, DESC")> _
    Public Property ForeColorAscDesc() As Color
        Get
            Return _ForeColorAscDesc
        End Get
        Set(ByVal Value As Color)
            If (Not Value.Equals(_ForeColorAscDesc)) Then
                _ForeColorAscDesc = Value
                optAsc1.ForeColor = Value
                optDesc1.ForeColor = Value
                optAsc2.ForeColor = Value
                optDesc2.ForeColor = Value
                optAsc3.ForeColor = Value
                optDesc3.ForeColor = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' OK, Cancel and Clear are always styled together, even while OK or Cancel is hidden.
    ''' </summary>
    <Category("Appearance"), Browsable(True), EditorBrowsable(EditorBrowsableState.Always), _
     Description("Το ForeColor χρώμα για τα Buttons")> _
    Public Property ForeColorButtons() As Color
        Get
            Return _ForeColorButtons
        End Get
        Set(ByVal Value As Color)
            If (Not Value.Equals(_ForeColorButtons)) Then
                _ForeColorButtons = Value
                btnOK.ForeColor = Value
                btnCancel.ForeColor = Value
                btnClear.ForeColor = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Labels only; the label texts themselves are not changed here.
    ''' </summary>
    <Category("Appearance"), Browsable(True), EditorBrowsable(EditorBrowsableState.Always), _
     Description("Το BackColor χρώμα για τα Labels")> _
     Public Property BackColorLabels() As Color
        Get
            Return _BackColorLabels
        End Get
        Set(ByVal Value As Color)
            If (Not Value.Equals(_BackColorLabels)) Then
                _BackColorLabels = Value
                LblCombo1.BackColor = Value
                LblCombo2.BackColor = Value
                LblCombo3.BackColor = Value
            End If
        End Set
    End Property

    <Category("Appearance"), Browsable(True), EditorBrowsable(EditorBrowsableState.Always), _
    Description("Το BackColor χρώμα για τις ετικέτες των ASC,DESC")> _
    Public Property BackColorAscDesc() As Color
        Get
            Return _BackColorAscDesc
        End Get
        Set(ByVal Value As Color)
            If (Not Value.Equals(_BackColorAscDesc)) Then
                _BackColorAscDesc = Value
                optAsc1.BackColor = Value
                optDesc1.BackColor = Value
                optAsc2.BackColor = Value
                optDesc2.BackColor = Value
                optAsc3.BackColor = Value
                optDesc3.BackColor = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same three buttons as ForeColorButtons.
    ''' </summary>
    <Category("Appearance"), Browsable(True), EditorBrowsable(EditorBrowsableState.Always), _
    Description("Το BackColor χρώμα για τα buttons")> _
    Public Property BackColorButtons() As Color
        Get
            Return _BackColorButtons
        End Get
        Set(ByVal Value As Color)
            If (Not Value.Equals(_BackColorButtons)) Then
                _BackColorButtons = Value
                btnOK.BackColor = Value
                btnCancel.BackColor = Value
                btnClear.BackColor = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Font.Equals compares by value, so an equal font built separately counts as unchanged and is
    ''' not reapplied.
    ''' </summary>
    <Category("Appearance"), Browsable(True), EditorBrowsable(EditorBrowsableState.Always), _
     Description("Το Font για τα Labels")> _
   Public Property FontLabels() As Font
        Get
            Return _FontLabels
        End Get
        Set(ByVal Value As Font)
            If (Not Value.Equals(_FontLabels)) Then
                _FontLabels = Value
                LblCombo1.Font = Value
                LblCombo2.Font = Value
                LblCombo3.Font = Value
            End If
        End Set
    End Property

    <Category("Appearance"), Browsable(True), EditorBrowsable(EditorBrowsableState.Always), _
     Description("Το Font για τα Combos")> _
    Public Property FontCombos() As Font
        Get
            Return _FontCombos
        End Get
        Set(ByVal Value As Font)
            If (Not Value.Equals(_FontCombos)) Then
                _FontCombos = Value
                cboFields1.Font = Value
                cboFields2.Font = Value
                cboFields3.Font = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Shared by all six ASC and DESC radio buttons.
    ''' </summary>
    <Category("Appearance"), Browsable(True), EditorBrowsable(EditorBrowsableState.Always), _
    Description("Το Font για τις ετικέτες των ASC,DESC")> _
    Public Property FontAscDesc() As Font
        Get
            Return _FontAscDesc
        End Get
        Set(ByVal Value As Font)
            If (Not Value.Equals(_FontAscDesc)) Then
                _FontAscDesc = Value
                optAsc1.Font = Value
                optDesc1.Font = Value
                optAsc2.Font = Value
                optDesc2.Font = Value
                optAsc3.Font = Value
                optDesc3.Font = Value
            End If
        End Set
    End Property

    <Category("Appearance"), Browsable(True), EditorBrowsable(EditorBrowsableState.Always), _
     Description("Το Font για τα buttons")> _
    Public Property FontButtons() As Font
        Get
            Return _FontButtons
        End Get
        Set(ByVal Value As Font)
            If (Not Value.Equals(_FontButtons)) Then
                _FontButtons = Value
                btnOK.Font = Value
                btnCancel.Font = Value
                btnClear.Font = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Hiding Cancel saves OK's current position and moves OK into Cancel's spot. Showing Cancel
    ''' puts OK back at the saved position.
    ''' </summary>
    <Category("Appearance"), Browsable(True), EditorBrowsable(EditorBrowsableState.Always), _
    Description("Να εμφανίζεται ή όχι το button Cancel;")> _
    Public Property VisibleBtnCancel() As Boolean
        Get
            Return _VisibleBtnCancel
        End Get
        Set(ByVal Value As Boolean)
            If (Value <> _VisibleBtnCancel) Then
                _VisibleBtnCancel = Value
                If (_VisibleBtnCancel) Then
                    btnOK.Location = _btnOKLocation
                    btnCancel.Visible = True
                Else
                    btnCancel.Visible = False
                    ' The position is taken at hide time, so the restore returns OK to wherever it
                    ' was just before Cancel was hidden.
                    _btnOKLocation = btnOK.Location
                    btnOK.Location = New Point(btnCancel.Location.X, btnCancel.Location.Y)
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Only toggles OK's visibility; unlike VisibleBtnCancel, it moves no button.
    ''' </summary>
    <Category("Appearance"), Browsable(True), EditorBrowsable(EditorBrowsableState.Always), _
     Description("Να εμφανίζεται ή όχι το button OK;")> _
   Public Property VisibleBtnOK() As Boolean
        Get
            Return _VisibleBtnOK
        End Get
        Set(ByVal Value As Boolean)
            If (Value <> _VisibleBtnOK) Then
                _VisibleBtnOK = Value
                If (_VisibleBtnOK) Then
                    btnOK.Visible = True
                Else
                    btnOK.Visible = False
                End If
            End If
        End Set
    End Property
#End Region

#Region " Properties inherited from UserControl - redefine some attributes "
    ''' <summary>
    ''' Re-declares the inherited property only to hide it from the designer and IntelliSense. It
    ''' passes straight through to the base, while per-part colors go through the appearance
    ''' properties.
    ''' </summary>
    <Browsable(False), EditorBrowsable(EditorBrowsableState.Never)> _
    Public Overloads Property ForeColor() As Color
        Get
            Return MyBase.ForeColor
        End Get
        Set(ByVal Value As Color)
            MyBase.ForeColor = Value
        End Set
    End Property

    ''' <summary>
    ''' Same hiding as ForeColor. The per-part fonts were copied from this font only once, in the
    ''' constructor.
    ''' </summary>
    <Browsable(False), EditorBrowsable(EditorBrowsableState.Never)> _
    Public Overloads Property Font() As Font
        Get
            Return MyBase.Font
        End Get
        Set(ByVal Value As Font)
            MyBase.Font = Value
        End Set
    End Property
#End Region

#End Region
    ''' <summary>
    ''' Returns the fixed text set at construction; no member of the control changes it.
    ''' </summary>
    Public ReadOnly Property About() As String
        Get
            Return _strAbout
        End Get
    End Property
End Class
