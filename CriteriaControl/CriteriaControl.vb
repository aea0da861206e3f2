' Lets a user build up to three filter conditions over the columns of a DataTable and turns them
' into a bracketed filter expression plus a list of CriteriaArrayListItem values. Setting
' DataTableSource fills the field combos with the captions of simple-typed columns. Picking a
' field loads the operators for its type and shows either a value text box or a yes/no combo, and
' picking a connective unlocks the next line. OK runs CreateCriteriaStringAndCollection, which
' walks the lines in order through AddToCriteria, while assigning CriteriaArrayList runs the
' reverse path through DefineCriteria and FillCriteriaLine. The lines share state through the
' combos themselves, the _firstFill flag, the visibility overrides and the scratch item
' _CriteriaArrayListItem.
Option Explicit On

Imports System.ComponentModel

<System.AttributeUsage(AttributeTargets.All And Not AttributeTargets.GenericParameter)> _
Public Class CriteriaControl

#Region " Create User Controls "
   'User controls are derived from the System.Windows.Forms.UserControl class to 
   'ensure compatibility.

   Public Sub New()
      MyBase.New()

      'This call is required by the Windows Form Designer.
      InitializeComponent()

      'Add any initialization after the InitializeComponent() call
      _DataTableSource = New DataTable
      ' The empty table is not used for filling: _swDataTableEmpty stays True, and the combos
      ' receive items only when DataTableSource is assigned or Clear is pressed.
      _CriteriaString = ""
      _CriteriaArrayList = New ArrayList

      _strAbout = "CriteriaControl Ver 1.3 - by Quabelix Belbenor"

      cboFields2.Enabled = False
      cboFields3.Enabled = False

      'Init color values
      _ForeColorLabels = MyBase.ForeColor
      ' Each appearance field starts from the control's own colours, so its getter has a value
      ' before any setter runs. The child controls are not touched here, and each setter pushes a
      ' value to them only when it differs from the stored one.
      _ForeColorFieldCombos = MyBase.ForeColor
      _ForeColorOperatorCombos = MyBase.ForeColor
      _ForeColorValueTextbox = MyBase.ForeColor
      _ForeColorSyndesiCombos = MyBase.ForeColor
      _ForeColorButtons = MyBase.ForeColor
      _BackColorLabels = MyBase.BackColor
      _BackColorButtons = MyBase.BackColor

      'Init font values
      _FontLabels = New Font(MyBase.Font, MyBase.Font.Style)
      ' Each font field gets its own Font object, built from the base font and its style, so the
      ' setters compare against separate instances.
      _FontFieldCombos = New Font(MyBase.Font, MyBase.Font.Style)
      _FontOperatorCombos = New Font(MyBase.Font, MyBase.Font.Style)
      _FontValueTextbox = New Font(MyBase.Font, MyBase.Font.Style)
      _FontSyndesiCombos = New Font(MyBase.Font, MyBase.Font.Style)
      _FontButtons = New Font(MyBase.Font, MyBase.Font.Style)

      _SortedFieldCombos = False
      _VisibleBtnCancel = True
      _VisibleBtnOK = True
      ' The position OK has at construction is kept, so VisibleBtnCancel can put the button back
      ' after moving it into Cancel's place.
      _btnOKLocation = New Point(btnOK.Location.X, btnOK.Location.Y)

      _swDataTableEmpty = True

   End Sub
#End Region

#Region " Public Variables and Methods of The User Control "
   ''' <summary>
   ''' True until the first ResetAllCriteria finishes. Until then cboFields_SelectedIndexChanged
   ''' returns at once, so filling the combos does not start the enable/disable cascade. After that
   ''' first reset it stays False.
   ''' </summary>
   Private _firstFill As Boolean = True
   ''' <summary>
   ''' _btnOKLocation holds OK's own position while Cancel is hidden and OK sits where Cancel was.
   ''' </summary>
   Private _btnOKLocation, _btnCancelLocation As Point

   ''' <summary>
   ''' One criterion line as stored in CriteriaArrayList and read back by FillCriteriaLine. Syndesi
   ''' is "AND", "OR", or empty on the first line. FieldName is the column name, not the caption.
   ''' Operator is the symbol for numeric, date and boolean fields, and one of "=", "LIKE%",
   ''' "%LIKE", "%LIKE%" or "&lt;&gt;" for text fields. Value is the typed text, or "True"/"False"
   ''' for a boolean field.
   ''' </summary>
   Public Structure CriteriaArrayListItem
      Public Syndesi As String
      Public FieldName As String
      Public [Operator] As String
      Public Value As String
   End Structure

   ''' <summary>
   ''' Scratch item reused by AddToCriteria and DefineCriteria. Being a structure, it is copied
   ''' whenever it is added to or read from the ArrayList, so reusing it never alters items already
   ''' stored.
   ''' </summary>
   Private _CriteriaArrayListItem As CriteriaArrayListItem
   ''' <summary>
   ''' True while no table has been assigned, or after Nothing is assigned. It makes
   ''' ResetAllCriteria put only the placeholder in the field combos instead of reading columns.
   ''' </summary>
   Private _swDataTableEmpty As Boolean

#Region " Property DataTableSource "
   '  * PLEASE NOTE: This property needs to be defined in a more elaborate 
   '  * way in order to persist to the form's designer.  The Property window
   '  * does not display it correctly, and it requires a custom code editor.
   Private _VisibleFields() As _VisibleFieldItemStruct

   ''' <summary>
   ''' Holds the caller's table itself. MakeCaptions and GetCaption write default captions straight
   ''' into its columns.
   ''' </summary>
   Private _DataTableSource As DataTable
   <EditorBrowsable(EditorBrowsableState.Always), _
    Category("Data"), _
    Description("Το DataTable αντικείμενο απ' όπου θα προέλθουν τα πεδία"), _
   Browsable(True)> _
   Public Property DataTableSource() As DataTable
      Get
         Return _DataTableSource
      End Get
      Set(ByVal Value As DataTable)
         ' Clearing the source leaves every field combo holding only the placeholder item, and
         ' this happens in design mode as well.
         If Value Is Nothing Then
            _DataTableSource = Value
            _swDataTableEmpty = True
            ResetAllCriteria()
         Else
            _DataTableSource = Value
            _swDataTableEmpty = False
            ' Blank captions are filled before any combo is built, because the combos list
            ' captions and GetFieldName maps those captions back to column names.
            MakeCaptions()
            ' In design mode a new table gets captions, but the combos are not rebuilt.
            If Not DesignMode Then
               ResetAllCriteria()
            End If
         End If
      End Set
   End Property
#End Region

   ''' <summary>
   ''' Filter text built when OK is pressed, for example "[Price] &gt; 5 AND [Name] LIKE 'Ab%'". It
   ''' is empty until then, and it is emptied again when a build fails with an exception.
   ''' </summary>
   Private _CriteriaString As String
   <EditorBrowsable(EditorBrowsableState.Always), _
       Category("Data"), _
       Description("Το επιστρεφόμενο SortString που θα χρησιμοποιηθεί στο τμήμα ORDER BY μίας SQL πρότασης."), _
       Browsable(False)> _
    Public ReadOnly Property [CriteriaString]() As String
      Get
         Return _CriteriaString
      End Get
   End Property

   ''' <summary>
   ''' Criteria as CriteriaArrayListItem structures, one per used line and in line order. The build
   ''' fills it, and assigning it loads the lines back into the controls.
   ''' </summary>
   Private _CriteriaArrayList As ArrayList
   <EditorBrowsable(EditorBrowsableState.Always), _
       Category("Data"), _
       Description("H συλλογή των κριτηρίων Syndesi-Field-Operator-Value"), _
       Browsable(False)> _
   Public Property [CriteriaArrayList]() As ArrayList

      Get
         Return _CriteriaArrayList
      End Get
      Set(ByVal Value As ArrayList)
         ' Stores the caller's list itself, not a copy, so the next OK clears and refills that
         ' same list.
         _CriteriaArrayList = Value
         'καθορισμός των Controls του criteria
         DefineCriteria()
      End Set
   End Property

   Private _SortedFieldCombos As Boolean
   <EditorBrowsable(EditorBrowsableState.Always), _
   Category("Appearance"), _
   Description("Να είναι ταξινομημένα τα στοιχεία των Field combos;"), _
  Browsable(True)> _
  Property SortedFieldCombos() As Boolean
      Get
         Return _SortedFieldCombos
      End Get
      Set(ByVal Value As Boolean)
         ' The setting goes to all three field combos at once. A ComboBox with Sorted set also
         ' reorders the items it already holds.
         If Value <> _SortedFieldCombos Then
            _SortedFieldCombos = Value
            cboFields1.Sorted = Value
            cboFields2.Sorted = Value
            cboFields3.Sorted = Value
         End If
      End Set
   End Property

#Region " Property ForeColor "
   'ForeColor optionally overridable from derived classes:
   '  * Setting [Browsable(False)] prevents the base class property from
   '  * showing in the VB.NET Properties window, when a Form IDE uses this
   '  * control.
   '  * Also, the Form IDE will not serialize the property if you set 
   '  * [EditorBrowsable(EditorBrowsableState.Never)]
   '  * However, notice that these settings are not used for Windows Forms,
   '  * when you are using VB.NET for extending the class.
   <EditorBrowsable(EditorBrowsableState.Never), Browsable(False)> _
   Public Shadows Event ForeColorChanged(ByVal sender As Object, ByVal e As System.EventArgs)

   <EditorBrowsable(EditorBrowsableState.Never), Browsable(False)> _
   Public Shadows Event FontChanged(ByVal sender As Object, ByVal e As System.EventArgs)
#End Region

#Region " Property ForeColorLabels "
   Private _ForeColorLabels As Color
   <EditorBrowsable(EditorBrowsableState.Always), _
    Category("Appearance"), _
    Description("Το ForeColor χρώμα για τις ετικέτες"), _
  Browsable(True)> _
  Property ForeColorLabels() As Color
      Get
         Return _ForeColorLabels
      End Get
      Set(ByVal Value As Color)
         ' Equals compares colour values, so assigning the current colour again does nothing.
         If Not Value.Equals(_ForeColorLabels) Then
            _ForeColorLabels = Value
            LblField.ForeColor = Value
            LblOperator.ForeColor = Value
            LblValue.ForeColor = Value
         End If
      End Set
   End Property
#End Region

#Region " Property ForeColorFieldCombos "
   Private _ForeColorFieldCombos As Color
   <EditorBrowsable(EditorBrowsableState.Always), _
    Category("Appearance"), _
    Description("Το ForeColor χρώμα για τα comboFields"), _
   Browsable(True)> _
   Property ForeColorFieldCombos() As Color
      Get
         Return _ForeColorFieldCombos
      End Get
      Set(ByVal Value As Color)
         ' Only the three field combos change here. The boolean value combos copy their colour
         ' from the value text boxes instead.
         If Not Value.Equals(_ForeColorFieldCombos) Then
            _ForeColorFieldCombos = Value
            cboFields1.ForeColor = Value
            cboFields2.ForeColor = Value
            cboFields3.ForeColor = Value
         End If
      End Set
   End Property
#End Region

#Region " Property ForeColorOperatorCombos "
   Private _ForeColorOperatorCombos As Color
   <EditorBrowsable(EditorBrowsableState.Always), _
    Category("Appearance"), _
    Description("Το ForeColor χρώμα για τα comboOperators"), _
   Browsable(True)> _
   Property ForeColorOperatorCombos() As Color
      Get
         Return _ForeColorOperatorCombos
      End Get
      Set(ByVal Value As Color)
         ' PutOperators swaps only the items of the operator combos, so the colour set here
         ' survives a change of field.
         If Not Value.Equals(_ForeColorOperatorCombos) Then
            _ForeColorOperatorCombos = Value
            cboOperator1.ForeColor = Value
            cboOperator2.ForeColor = Value
            cboOperator3.ForeColor = Value
         End If
      End Set
   End Property
#End Region

#Region " Property ForeColorValueTextbox "
   Private _ForeColorValueTextbox As Color
   <EditorBrowsable(EditorBrowsableState.Always), _
    Category("Appearance"), _
    Description("Το ForeColor χρώμα για τα ValueTextboxes"), _
  Browsable(True)> _
  Property ForeColorValueTextbox() As Color
      Get
         Return _ForeColorValueTextbox
      End Get
      Set(ByVal Value As Color)
         ' The boolean value combos copy this colour, together with the text box font, each time
         ' DefineVisible lays them over a text box. A change here therefore reaches them at the
         ' next switch.
         If Not Value.Equals(_ForeColorValueTextbox) Then
            _ForeColorValueTextbox = Value
            txtValue1.ForeColor = Value
            txtValue2.ForeColor = Value
            txtValue3.ForeColor = Value
         End If
      End Set
   End Property
#End Region

#Region " Property ForeColorSyndesiCombos "
   Private _ForeColorSyndesiCombos As Color
   <EditorBrowsable(EditorBrowsableState.Always), _
    Category("Appearance"), _
    Description("Το ForeColor χρώμα για τα comboSyndesi"), _
   Browsable(True)> _
   Property ForeColorSyndesiCombos() As Color
      Get
         Return _ForeColorSyndesiCombos
      End Get
      Set(ByVal Value As Color)
         ' Only two connective combos exist, because the first line has no connective before it.
         If Not Value.Equals(_ForeColorSyndesiCombos) Then
            _ForeColorSyndesiCombos = Value
            cboSyndesi1.ForeColor = Value
            cboSyndesi2.ForeColor = Value
         End If
      End Set
   End Property
#End Region

#Region " Property ForeColorButtons "
   Private _ForeColorButtons As Color
   <EditorBrowsable(EditorBrowsableState.Always), _
    Category("Appearance"), _
    Description("Το ForeColor χρώμα για τα Buttons"), _
  Browsable(True)> _
  Property ForeColorButtons() As Color
      Get
         Return _ForeColorButtons
      End Get
      Set(ByVal Value As Color)
         ' Clear shares the colour with OK and Cancel, whether or not those two are visible.
         If Not Value.Equals(_ForeColorButtons) Then
            _ForeColorButtons = Value
            btnOK.ForeColor = Value
            btnCancel.ForeColor = Value
            btnClear.ForeColor = Value
         End If
      End Set
   End Property
#End Region

#Region " Property BackColorLabels "
   Private _BackColorLabels As Color
   <EditorBrowsable(EditorBrowsableState.Always), _
    Category("Appearance"), _
    Description("Το BackColor χρώμα για τα Labels"), _
   Browsable(True)> _
   Property BackColorLabels() As Color
      Get
         Return _BackColorLabels
      End Get
      Set(ByVal Value As Color)
         ' The three labels get the new back colour only when it differs from the stored one.
         If Not Value.Equals(_BackColorLabels) Then
            _BackColorLabels = Value
            LblField.BackColor = Value
            LblOperator.BackColor = Value
            LblValue.BackColor = Value
         End If
      End Set
   End Property
#End Region

#Region " Property BackColorButtons "
   Private _BackColorButtons As Color
   <EditorBrowsable(EditorBrowsableState.Always), _
    Category("Appearance"), _
    Description("Το BackColor χρώμα για τα buttons"), _
   Browsable(True)> _
   Property BackColorButtons() As Color
      Get
         Return _BackColorButtons
      End Get
      Set(ByVal Value As Color)
         If Not Value.Equals(_BackColorButtons) Then
            _BackColorButtons = Value
            btnOK.BackColor = Value
            btnCancel.BackColor = Value
            btnClear.BackColor = Value
         End If
      End Set
   End Property
#End Region

#Region " Property FontLabels "
   Private _FontLabels As Font
   <EditorBrowsable(EditorBrowsableState.Always), Category("Appearance"), Description("Το Font για τα Labels"), Browsable(True)> Property FontLabels() As Font
      Get
         Return _FontLabels
      End Get
      Set(ByVal Value As Font)
         ' Equals is called on the incoming font, so assigning Nothing to any of the font
         ' properties throws a NullReferenceException instead of clearing the font.
         If Not Value.Equals(_FontLabels) Then
            _FontLabels = Value
            LblField.Font = Value
            LblOperator.Font = Value
            LblValue.Font = Value
         End If
      End Set
   End Property
#End Region

#Region " Property FontFieldCombos "
   Private _FontFieldCombos As Font
   <EditorBrowsable(EditorBrowsableState.Always), _
    Category("Appearance"), _
    Description("Το Font για τα FieldCombos"), _
   Browsable(True)> _
   Property FontFieldCombos() As Font
      Get
         Return _FontFieldCombos
      End Get
      Set(ByVal Value As Font)
         If Not Value.Equals(_FontFieldCombos) Then
            _FontFieldCombos = Value
            cboFields1.Font = Value
            cboFields2.Font = Value
            cboFields3.Font = Value
         End If
      End Set
   End Property
#End Region

#Region " Property FontOperatorCombos "
   Private _FontOperatorCombos As Font
   <EditorBrowsable(EditorBrowsableState.Always), _
    Category("Appearance"), _
    Description("Το Font για τα OperatorCombos "), _
  Browsable(True)> _
  Property FontOperatorCombos() As Font
      Get
         Return _FontOperatorCombos
      End Get
      Set(ByVal Value As Font)
         If Not Value.Equals(_FontOperatorCombos) Then
            _FontOperatorCombos = Value
            cboOperator1.Font = Value
            cboOperator2.Font = Value
            cboOperator3.Font = Value
         End If
      End Set
   End Property
#End Region

#Region " Property FontValueTextbox "
   Private _FontValueTextbox As Font
   <EditorBrowsable(EditorBrowsableState.Always), _
    Category("Appearance"), _
    Description("Το Font για τα ValueTextboxes "), _
  Browsable(True)> _
  Property FontValueTextbox() As Font
      Get
         Return _FontValueTextbox
      End Get
      Set(ByVal Value As Font)
         ' The boolean combos pick up this font when DefineVisible places them over a text box.
         If Not Value.Equals(_FontValueTextbox) Then
            _FontValueTextbox = Value
            txtValue1.Font = Value
            txtValue2.Font = Value
            txtValue3.Font = Value
         End If
      End Set
   End Property
#End Region

#Region " Property FontSyndesiCombos "
   Private _FontSyndesiCombos As Font
   <EditorBrowsable(EditorBrowsableState.Always), _
    Category("Appearance"), _
    Description("Το Font για τα SyndesiCombos "), _
  Browsable(True)> _
  Property FontSyndesiCombos() As Font
      Get
         Return _FontSyndesiCombos
      End Get
      Set(ByVal Value As Font)
         If Not Value.Equals(_FontSyndesiCombos) Then
            _FontSyndesiCombos = Value
            cboSyndesi1.Font = Value
            cboSyndesi2.Font = Value
         End If
      End Set
   End Property
#End Region

#Region " Property FontButtons "
   Private _FontButtons As Font
   <EditorBrowsable(EditorBrowsableState.Always), _
    Category("Appearance"), _
    Description("Το Font για τα buttons"), _
  Browsable(True)> _
  Property FontButtons() As Font
      Get
         Return _FontButtons
      End Get
      Set(ByVal Value As Font)
         ' Clear, OK and Cancel always share one font.
         If Not Value.Equals(_FontButtons) Then
            _FontButtons = Value
            btnOK.Font = Value
            btnCancel.Font = Value
            btnClear.Font = Value
         End If
      End Set
   End Property
#End Region

#Region " Property VisibleBtnCancel "
   Private _VisibleBtnCancel As Boolean
   <EditorBrowsable(EditorBrowsableState.Always), _
   Category("Appearance"), _
    Description("Να εμφανίζεται ή όχι το button Cancel;"), _
  Browsable(True)> _
    Public Property VisibleBtnCancel() As Boolean
      Get
         Return _VisibleBtnCancel
      End Get
      Set(ByVal Value As Boolean)
         ' Example: with OK at (10,50) and Cancel at (90,50), hiding Cancel stores (10,50) and
         ' moves OK to (90,50), and showing Cancel puts OK back at (10,50). The stored point is
         ' refreshed only when Cancel is being hidden.
         If Value <> _VisibleBtnCancel Then
            _VisibleBtnCancel = Value
            If _VisibleBtnCancel Then
               btnOK.Location = _btnOKLocation
               btnCancel.Visible = True
            Else ' not _VisibleBtnCancel
               btnCancel.Visible = False
               _btnOKLocation = btnOK.Location
               btnOK.Location = New Point(btnCancel.Location.X, btnCancel.Location.Y)
            End If
         End If
      End Set
   End Property
#End Region

#Region " Property VisibleBtnOK "
   Private _VisibleBtnOK As Boolean
   <EditorBrowsable(EditorBrowsableState.Always), _
    Category("Appearance"), _
    Description("Να εμφανίζεται ή όχι το button OK;"), _
  Browsable(True)> _
  Public Property VisibleBtnOK() As Boolean
      Get
         Return _VisibleBtnOK
      End Get
      Set(ByVal Value As Boolean)
         ' Only OK's visibility changes here. Its position is handled by VisibleBtnCancel alone.
         If Value <> _VisibleBtnOK Then
            _VisibleBtnOK = Value
            If _VisibleBtnOK Then
               btnOK.Visible = True
            Else ' not _VisibleBtnOK
               btnOK.Visible = False
            End If
         End If
      End Set
   End Property
#End Region
   ''' <summary>
   ''' Passes straight through to the base control and is hidden from the Properties window and code
   ''' completion. The per-part colour properties set the child colours instead.
   ''' </summary>
   <EditorBrowsable(EditorBrowsableState.Never), Browsable(False)> _
   Public Shadows Property ForeColor() As Color
      Get
         Return MyBase.ForeColor
      End Get
      Set(ByVal Value As Color)
         MyBase.ForeColor = Value
      End Set
   End Property

   ''' <summary>
   ''' Same pass-through for the font. Per-part fonts come from the Font… properties.
   ''' </summary>
   <EditorBrowsable(EditorBrowsableState.Never), Browsable(False)> _
   Public Shadows Property Font() As Font
      Get
         Return MyBase.Font
      End Get
      Set(ByVal Value As Font)
         MyBase.Font = Value
      End Set
   End Property

   Private _strAbout As String
   ''' <summary>
   ''' Returns the fixed text set in the constructor.
   ''' </summary>
   Public ReadOnly Property About() As String
      Get
         Return _strAbout
      End Get
   End Property
#End Region

   ''' <summary>
   ''' Placeholder items kept at index 0 of the field, operator and connective combos. A line counts
   ''' as used only when its combo texts differ from these. The connective placeholder is a single
   ''' space.
   ''' </summary>
   Const FirstComboFieldNullValue As String = "<κανένα>"
   Const FirstComboOperatorNullValue As String = "<καμία>"
   Const FirstComboSyndesiNullValue As String = " "

   ''' <summary>
   ''' Declared as Object, but the shown code only ever assigns strings, and the property converts
   ''' back with CStr. Every path that raises OnErrorCriteria sets this first, so a handler can read
   ''' the text.
   ''' </summary>
   Private _ErrorMsg As Object
   <EditorBrowsable(EditorBrowsableState.Always), _
    Category("Data"), _
    Description("Το μήνυμα λάθους"), _
   Browsable(False)> _
   Public Property ErrorMsg() As String
      Get
         Return CStr(_ErrorMsg)
      End Get
      Set(ByVal Value As String)
         _ErrorMsg = Value
      End Set
   End Property

   ''' <summary>
   ''' OnOKPressed follows every OK click, even when the build stopped on an invalid value or an
   ''' error.
   ''' </summary>
   Public Event OnOKPressed()
   Public Event OnCancelPressed()
   Public Event OnClearPressed()
   Public Event OnErrorCriteria()
   ''' <summary>
   ''' Only the on-screen lines are reset. CriteriaString and CriteriaArrayList keep what the last
   ''' OK built until the next build.
   ''' </summary>
   Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
      'αρχικοποίηση κριτηρίων
      ResetAllCriteria()
      RaiseEvent OnClearPressed()
   End Sub
   ''' <summary>
   ''' Renames a column's caption and the matching entry in all three field combos. Nothing happens
   ''' when no table is set.
   ''' </summary>
   Public Sub SetCaption(ByVal FieldName As String, ByVal newCaption As String)
      'για το συγκεκριμένο FieldName θα αντικατασταθεί το caption του με newCaption
      If _DataTableSource Is Nothing Then Exit Sub

      Dim oldCaption As String
      Dim dc As DataColumn

      'πρέπει να δω μήπως υπάρχει ήδη το NewCaption
      For Each dc In _DataTableSource.Columns
         ' The check covers every column, the target one included, so giving a field its own
         ' current caption (in any letter case) is rejected with OnErrorCriteria.
         If dc.Caption.ToUpper = newCaption.ToUpper Then
            _ErrorMsg = "Το caption υπάρχει ήδη για το πεδίο " & dc.ColumnName
            RaiseEvent OnErrorCriteria()
            Exit Sub
         End If
      Next

      ' Column names match case-insensitively. When no column matches, no caption changes and
      ' oldCaption stays Nothing.
      For Each dc In _DataTableSource.Columns
         If dc.ColumnName.ToUpper = FieldName.ToUpper Then
            oldCaption = dc.Caption
            dc.Caption = newCaption
         End If
      Next dc
      'Change Text in Field Combos
      ChangeComboText(cboFields1, oldCaption, newCaption)
      ChangeComboText(cboFields2, oldCaption, newCaption)
      ChangeComboText(cboFields3, oldCaption, newCaption)
   End Sub

   ''' <summary>
   ''' Name/visibility override for one field. Fields without an entry count as visible.
   ''' </summary>
   Private Structure _VisibleFieldItemStruct
      Public FldName As String
      Public IsVisible As Boolean
   End Structure
   ''' <summary>
   ''' Records whether a field may appear in the field combos, adding an entry the first time a name
   ''' is seen and updating it afterwards. For example, SetFieldVisible("Id", False) followed by a
   ''' reset leaves Id's caption out of the combos. Any exception is swallowed.
   ''' </summary>
   Public Sub SetFieldVisible(ByVal fldName As String, ByVal IsVisible As Boolean)
      'μόλις το visible ά invisible
      Try
         If _VisibleFields Is Nothing Then
            ReDim _VisibleFields(0)
            _VisibleFields(0).FldName = fldName
            _VisibleFields(0).IsVisible = IsVisible
         Else
            Dim i As Integer = GetIndexInFieldsVisibleArray(fldName)
            If i < 0 Then 'δεν το βρήκαμε στο array
               Dim EntryCount As Integer = _VisibleFields.GetLength(0)
               ' ReDim Preserve grows the array by exactly one slot, and the new name goes at the
               ' end.
               ReDim Preserve _VisibleFields(EntryCount)
               _VisibleFields(EntryCount).FldName = fldName
               _VisibleFields(EntryCount).IsVisible = IsVisible
            Else
               _VisibleFields(i).IsVisible = IsVisible
            End If
         End If

         ' Rebuilding the combos also clears whatever lines the user had already picked.
         If Not DesignMode Then
            ResetAllCriteria()
         End If
      Catch
      End Try

   End Sub
   ''' <summary>
   ''' Fields default to visible: with no overrides, with a name that has no entry, or on any error,
   ''' the answer is True.
   ''' </summary>
   Private Function IsFieldVisible(ByVal fldName As String) As Boolean
      Try
         If _VisibleFields Is Nothing Then 'δεν έχει γίνει κάποιο versible ή invisible
            Return True
         End If
         Dim i As Integer = GetIndexInFieldsVisibleArray(fldName)
         If i < 0 Then 'δεν το βρήκαμε στο array
            Return True 'αν δεν το βρούμε τότε το πεδίο είναι visible
         End If
         Return _VisibleFields(i).IsVisible
      Catch
         Return True
      End Try
   End Function

   ''' <summary>
   ''' Linear search with an exact, case-sensitive name comparison, unlike the case-insensitive
   ''' caption and column lookups elsewhere. Returns the first matching index, or -1.
   ''' </summary>
   Private Function GetIndexInFieldsVisibleArray(ByVal fldName As String) As Integer
      Try
         If _VisibleFields Is Nothing Then 'δεν έχει γίνει κάποιο versible ή invisible
            Return -1
         End If
         Dim EntryCount As Integer = _VisibleFields.GetLength(0)
         Dim i As Integer

         For i = 0 To EntryCount - 1
            If _VisibleFields(i).FldName = fldName Then
               Return i
            End If
         Next
         Return -1
      Catch
         Return -1
      End Try

   End Function

   ''' <summary>
   ''' Only columns of a type IsCriteriaField accepts get their column name as caption. Other
   ''' columns keep a blank caption, and they never reach the combos anyway.
   ''' </summary>
   Private Sub MakeCaptions()
      'δίνω προκαθορισμένο caption του Column ColumnName αν δεν υπάρχει
      Dim dc As DataColumn
      For Each dc In _DataTableSource.Columns
         If IsCriteriaField(dc) And (dc.Caption.Length = 0) Then
            dc.Caption = dc.ColumnName
         End If
      Next dc
   End Sub
   ''' <summary>
   ''' FindStringExact ignores letter case. The index must be above 0, so the placeholder at index 0
   ''' is never renamed.
   ''' </summary>
   Private Sub ChangeComboText(ByRef cboField As ComboBox, ByVal oldCaption As String, ByVal newCaption As String)
      Dim idxInList As Integer = 0
      idxInList = cboField.FindStringExact(oldCaption, 1)
      If idxInList > 0 Then 'δεν έχει την επαναφέρουσα τιμή
         cboField.Items.Item(idxInList) = newCaption
      End If
   End Sub
   ''' <summary>
   ''' Maps a caption back to its column name, ignoring case. When two columns share a caption, the
   ''' first in table order wins. The placeholder or any unknown caption gives "", and
   ''' Columns.Item("") then finds no column.
   ''' </summary>
   Private Function GetFieldName(ByVal theCaption As String) As String
      Dim dc As DataColumn

      For Each dc In _DataTableSource.Columns
         If dc.Caption.ToUpper = theCaption.ToUpper Then
            'για όλα τα πεδία που είναι criteria fields 
            'φέρνω τα captions του DataTableSource στο combo
            Return dc.ColumnName
         End If
      Next dc
      Return ""
   End Function

   ''' <summary>
   ''' Reverse of GetFieldName, looking the column up by name, ignoring case. A blank caption is
   ''' filled with the column name as a side effect. An unknown name gives "", which
   ''' FillCriteriaLine treats as a failed line.
   ''' </summary>
   Private Function GetCaption(ByVal FieldName As String) As String
      Dim dc As DataColumn

      For Each dc In _DataTableSource.Columns
         If dc.ColumnName.ToUpper = FieldName.ToUpper Then
            'για όλα τα πεδία που είναι criteria fields 
            'φέρνω τα captions του DataTableSource στο combo
            If dc.Caption.Length = 0 Then 'Αν είναι "" τότε του βάζω caption το fieldName
               dc.Caption = dc.ColumnName
            End If
            Return dc.Caption
         End If
      Next dc
      Return ""
   End Function
   ''' <summary>
   ''' A column is offered only when its full type name, upper-cased, is one of the listed numeric,
   ''' character, string, date or boolean types. SByte, Guid, TimeSpan and byte arrays, for example,
   ''' are left out.
   ''' </summary>
   Private Function IsCriteriaField(ByRef col As DataColumn) As Boolean
      Dim colDataType As String

      colDataType = UCase(col.DataType.ToString)
      If colDataType = "SYSTEM.BYTE" Or _
         colDataType = "SYSTEM.INT16" Or _
         colDataType = "SYSTEM.INT32" Or _
         colDataType = "SYSTEM.INT64" Or _
         colDataType = "SYSTEM.UINT16" Or _
         colDataType = "SYSTEM.UINT32" Or _
         colDataType = "SYSTEM.UINT64" Or _
         colDataType = "SYSTEM.SINGLE" Or _
         colDataType = "SYSTEM.DECIMAL" Or _
         colDataType = "SYSTEM.DOUBLE" Or _
         colDataType = "SYSTEM.CHAR" Or _
         colDataType = "SYSTEM.STRING" Or _
         colDataType = "SYSTEM.DATETIME" Or _
         colDataType = "SYSTEM.BOOLEAN" Then
         Return True
      Else
         Return False
      End If
   End Function

   ''' <summary>
   ''' Tells whether the named field combo shares its selected index with another enabled field
   ''' combo. And binds tighter than Or, so each half pairs an Enabled test with an index
   ''' comparison. A name outside the three cases returns False.
   ''' </summary>
   Private Function SelectedFieldTwice(ByVal cboFieldName As Object) As Boolean

      Select Case cboFieldName
         Case "cboFields1"
            Return (cboFields2.Enabled And cboFields1.SelectedIndex = cboFields2.SelectedIndex Or _
                     cboFields3.Enabled And cboFields1.SelectedIndex = cboFields3.SelectedIndex)

         Case "cboFields2"
            Return (cboFields1.Enabled And cboFields2.SelectedIndex = cboFields1.SelectedIndex Or _
                     cboFields3.Enabled And cboFields2.SelectedIndex = cboFields3.SelectedIndex)

         Case "cboFields3"
            Return (cboFields1.Enabled And cboFields3.SelectedIndex = cboFields1.SelectedIndex Or _
                     cboFields2.Enabled And cboFields3.SelectedIndex = cboFields2.SelectedIndex)
      End Select
   End Function

   Private Sub ResetAllCriteria()
      'αρχικοποίηση κριτηρίων
      'δίνει τιμές στα boxes ώστε να αρχικοποιηθούν

      'για τα Textboxes
      'PleaseNoteίδιος σκοπός δύο διαφορετικές μεθόδους γιατί πλέον τα class variables είναι private. 
      'FillcboCriteriaField:  Γεμίζει το Combo Field κατάλληλα (μόνο ό,τι θέλει ο χρήστης)
      'FillEmptycboCriteriaField: Το βάζει κανένα.
      If _swDataTableEmpty Then
         FillEmptycboCriteriaField(cboFields1, True)
         FillEmptycboCriteriaField(cboFields2, False)
         FillEmptycboCriteriaField(cboFields3, False)
      Else
         FillcboCriteriaField(cboFields1, True)
         FillcboCriteriaField(cboFields2, False)
         FillcboCriteriaField(cboFields3, False)
      End If

      'για τα comboOperators
      FillcboOperator(cboOperator1, False)
      FillcboOperator(cboOperator2, False)
      FillcboOperator(cboOperator3, False)

      'για Value TextBoxes
      ResetTextbox(txtValue1, False)
      ResetTextbox(txtValue2, False)
      ResetTextbox(txtValue3, False)

      'για BooleanValue ComboBoxes
      DefineVisible(txtValue1, cboBoolValue1, True)
      DefineVisible(txtValue2, cboBoolValue2, True)
      DefineVisible(txtValue3, cboBoolValue3, True)

      'για τα comboSyndesi
      FillcboSyndesi(cboSyndesi1, False)
      FillcboSyndesi(cboSyndesi2, False)

      'αροποίηση θέσης κέρσορα
      cboFields1.SelectedIndex = 0
      cboOperator1.SelectedIndex = 0
      cboSyndesi1.SelectedIndex = 0
      ' From here on, field changes run the cascade in cboFields_SelectedIndexChanged, including
      ' the ones made by later resets.
      _firstFill = False

   End Sub
   ''' <summary>
   ''' Item order matters: index 1 becomes AND and index 2 becomes OR in GetSyndesi.
   ''' FillCriteriaLine selects the same indices when loading a line.
   ''' </summary>
   Private Sub FillcboSyndesi(ByRef cboSyndesi As ComboBox, ByVal isEnabled As Boolean)
      With cboSyndesi.Items
         .Clear()
         .Add(FirstComboSyndesiNullValue)
         .Add("Και")
         .Add("ή")
      End With
      cboSyndesi.Enabled = isEnabled
   End Sub
   ''' <summary>
   ''' Used when no table is set, so the combo holds only the placeholder, already selected.
   ''' </summary>
   Private Sub FillEmptycboCriteriaField(ByRef cboCriteriaField As ComboBox, ByVal IsEnabled As Boolean)
      Try
         With cboCriteriaField
            .Items.Clear()
            .Items.Add(FirstComboFieldNullValue)
            .SelectedIndex = 0
            .Enabled = IsEnabled
         End With
      Catch
         _ErrorMsg = "Δεν μπορώ να μηδενίσω τα Field Comboboxes"
         RaiseEvent OnErrorCriteria()
      End Try
   End Sub

   ''' <summary>
   ''' Puts the placeholder first, then the caption of every visible, simple-typed column in table
   ''' order. Any error is reported through OnErrorCriteria.
   ''' </summary>
   Private Sub FillcboCriteriaField(ByRef cboCriteriaField As ComboBox, ByVal IsEnabled As Boolean)
      Dim dc As DataColumn

      Try
         With cboCriteriaField
            .Items.Clear()
            ' πρέπει να βάλω και μία πρώτη τιμή
            .Items.Add(FirstComboFieldNullValue)
            ' Hidden fields and other types are skipped, so a combo position does not match a
            ' column position. Every later lookup therefore goes through the caption text.
            For Each dc In _DataTableSource.Columns
               If IsCriteriaField(dc) And IsFieldVisible(dc.ColumnName) Then
                  'για όλα τα πεδία που είναι criteria fields 
                  'φέρνω τα captions του DataTableSource στο combo
                  .Items.Add(dc.Caption)
               End If
            Next dc
            'απλά για να διαμορφωθεί όργανο
            .SelectedIndex = 0
            .Enabled = IsEnabled
         End With
      Catch
         _ErrorMsg = "Δεν μπορώ να γεμίσω τα Field Comboboxes"
         RaiseEvent OnErrorCriteria()
      End Try
   End Sub

   ''' <summary>
   ''' Default symbol list for a line with no field yet. PutOperators replaces it with the list for
   ''' the field's type once a field is chosen.
   ''' </summary>
   Private Sub FillcboOperator(ByRef cboOperator As ComboBox, ByVal isEnabled As Boolean)
      With cboOperator.Items
         .Clear()
         .Add(FirstComboOperatorNullValue)
         .Add("=")
         .Add(">")
         .Add(">=")
         .Add("<")
         .Add("<=")
         .Add("<>")
      End With
      cboOperator.Enabled = isEnabled
   End Sub


   Private Sub ResetTextbox(ByRef txtBox As TextBox, ByVal isEnabled As Boolean)
      With txtBox
         .Text = ""
         .Enabled = isEnabled
      End With
   End Sub

   ''' <summary>
   ''' Shows either the text box, hiding the boolean combo, or the boolean combo laid exactly over
   ''' the text box. Only one of the two is ever visible on a line.
   ''' </summary>
   Private Sub DefineVisible(ByRef txtBox As TextBox, ByRef cboBoolValue As ComboBox, ByVal IstxtBoxVisible As Boolean)

      'αν δεν φαίνμεται το txtBox αλλιώς
      If IstxtBoxVisible Then
         'δείχνει το txtbox και σβήνει το Combo
         cboBoolValue.Visible = False
         txtBox.Visible = True
         'αφού έγινε δώσε το σωστό tabindex
         Select Case txtBox.Name
            ' Only these three names get a fixed tab position. A text box with any other name
            ' keeps its current index.
            Case "txtValue1"
               txtBox.TabIndex = 3
            Case "txtValue2"
               txtBox.TabIndex = 7
            Case "txtValue3"
               txtBox.TabIndex = 11
         End Select
      Else
         ' The boolean combo starts on its first item, which FillCriteriaLine also treats as the
         ' true value.
         txtBox.Visible = False
         With cboBoolValue
            .Visible = True  'Δείξτο
            .Enabled = True  'ενεργοποίησέ το
            .TabIndex = txtBox.TabIndex
            'του παίρνει τα στοιχεία του txtBox
            .Location = txtBox.Location
            .Size = txtBox.Size
            .ForeColor = txtBox.ForeColor
            .Font = txtBox.Font
            .SelectedIndex = 0
         End With
      End If
   End Sub

   ''' <summary>
   ''' Handles all three field combos. Clearing a field locks everything after it on the screen, and
   ''' picking a field prepares that line's operator and value controls.
   ''' </summary>
   Private Sub cboFields_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFields3.SelectedIndexChanged, cboFields2.SelectedIndexChanged, cboFields1.SelectedIndexChanged

      ' Skipped until the first ResetAllCriteria completes, so that reset can fill the combos
      ' without running the cascade below.
      If _firstFill Then
         Exit Sub
      End If

      Select Case sender.name
         Case "cboFields1"
            If cboFields1.SelectedIndex <= 0 Then
               'ένα πεδίο δεν έχει επιλειγεί
               cboOperator1.SelectedIndex = 0
               cboOperator1.Enabled = False

               ResetTextbox(txtValue1, False)
               DefineVisible(txtValue1, cboBoolValue1, True)

               ' Putting a connective back on its blank item also runs
               ' cboSyndesi_SelectedIndexChanged when the index changes. That handler returns the
               ' later field combos to the placeholder.
               cboSyndesi1.SelectedIndex = 0
               cboSyndesi1.Enabled = False
               cboSyndesi2.SelectedIndex = 0
               cboSyndesi2.Enabled = False

               cboFields2.Enabled = False
               cboFields3.Enabled = False

               cboOperator2.Enabled = False
               cboOperator3.Enabled = False

               If txtValue2.Visible Then
                  txtValue2.Enabled = False
               Else
                  cboBoolValue2.Enabled = False
               End If
               If txtValue3.Visible Then
                  txtValue3.Enabled = False
               Else
                  cboBoolValue3.Enabled = False
               End If

            Else 'με το που επιλέξεις κάποιο πεδίο, γίνονται αυτά
               ' Loading the operators for the field's type also selects a default operator. The
               ' matching value control is shown next, and the connective is enabled so another
               ' line can follow.
               PutOperators(cboFields1, cboOperator1, True)
               SetTextValueOrcboBoolValue(cboFields1, txtValue1, cboBoolValue1)
               cboSyndesi1.Enabled = True
            End If

         Case "cboFields2"
            If cboFields2.SelectedIndex <= 0 Then
               cboOperator2.SelectedIndex = 0
               cboOperator2.Enabled = False
               ResetTextbox(txtValue2, False)
               DefineVisible(txtValue2, cboBoolValue2, True)
               cboSyndesi2.SelectedIndex = 0
               cboSyndesi2.Enabled = False
               cboFields3.Enabled = False
               cboOperator3.Enabled = False
               If txtValue3.Visible Then
                  txtValue3.Enabled = False
               Else
                  cboBoolValue3.Enabled = False
               End If
            Else 'με το που επιλέξεις κάποιο πεδίο, γίνονται αυτά:
               PutOperators(cboFields2, cboOperator2, True)
               SetTextValueOrcboBoolValue(cboFields2, txtValue2, cboBoolValue2)
               cboSyndesi2.Enabled = True
            End If


         Case "cboFields3"
            If cboFields3.SelectedIndex <= 0 Then
               cboOperator3.SelectedIndex = 0  'το κάνει η πρώτη τιμή
               cboOperator3.Enabled = False
               ResetTextbox(txtValue3, False)
               DefineVisible(txtValue3, cboBoolValue3, True)
            Else
               PutOperators(cboFields3, cboOperator3, True)
               SetTextValueOrcboBoolValue(cboFields3, txtValue3, cboBoolValue3)
            End If
      End Select

   End Sub

   ''' <summary>
   ''' Fills the operator combo to suit the type of the field picked in cboField and selects a
   ''' default. Selecting an item runs cboOperator_SelectedIndexChanged, which enables a visible
   ''' value box.
   ''' </summary>
   Private Sub PutOperators(ByRef cboField As ComboBox, ByRef cboOperator As ComboBox, ByVal isEnabled As Boolean)

      Try

         Dim colDataType As String
         ' The field is found through its caption. For the placeholder text GetFieldName returns
         ' "", no column is found, and the DataType access falls into the catch below.
         colDataType = UCase(_DataTableSource.Columns.Item(GetFieldName(cboField.Text)).DataType.ToString)
         If colDataType = "SYSTEM.BYTE" Or _
            colDataType = "SYSTEM.INT16" Or _
            colDataType = "SYSTEM.INT32" Or _
            colDataType = "SYSTEM.INT64" Or _
            colDataType = "SYSTEM.UINT16" Or _
            colDataType = "SYSTEM.UINT32" Or _
            colDataType = "SYSTEM.UINT64" Or _
            colDataType = "SYSTEM.SINGLE" Or _
            colDataType = "SYSTEM.DECIMAL" Or _
            colDataType = "SYSTEM.DOUBLE" Or _
            colDataType = "SYSTEM.DATETIME" Then
            'πρέπει να αδιασθερίσεις τον Operator combo
            'για να βάλεις = > >= < <= <>
            'δεν συγκρίνει γράμματα με μια ημερομηνία
            With cboOperator.Items
               .Clear()
               .Add(FirstComboOperatorNullValue)
               .Add("=")
               .Add(">")
               .Add(">=")
               .Add("<")
               .Add("<=")
               .Add("<>")
            End With
            ' Numeric and date fields default to "=".
            cboOperator.SelectedIndex = 1
         ElseIf colDataType = "SYSTEM.CHAR" Or _
            colDataType = "SYSTEM.STRING" Then
            'να σχηματιστεί ένα combo ως εξής:
            With cboOperator.Items
               .Clear()
               .Add(FirstComboOperatorNullValue)
               .Add("να ισούται με")
               .Add("να αρχίζει από")
               .Add("να τελειώνει σε")
               .Add("να περιέχει")
               .Add("διάφορο του")
            End With
            ' Text fields default to the second phrase, which GetOperatorAndValue turns into a
            ' starts-with LIKE. This item order must match the indices FillCriteriaLine selects
            ' and the texts GetOperator and GetOperatorAndValue compare.
            cboOperator.SelectedIndex = 2
         ElseIf colDataType = "SYSTEM.BOOLEAN" Then
            'να σχηματιστεί ένα combo ως εξής:
            With cboOperator.Items
               .Clear()
               .Add(FirstComboOperatorNullValue)
               .Add("=")
            End With
            ' Boolean fields allow "=" only.
            cboOperator.SelectedIndex = 1
         End If

         cboOperator.Enabled = isEnabled

      Catch ex As Exception
         ' On failure the message is only written to ErrorMsg, and the operator box is locked.
         ErrorMsg = "Δεν μπορώ να βάλω τους τελεστές του πεδίου " & GetFieldName(cboField.Text) & vbCrLf & ex.Message
         cboOperator.Enabled = False
      End Try

   End Sub

   ''' <summary>
   ''' A boolean field gets the yes/no combo, and every other type gets the text box.
   ''' </summary>
   Private Sub SetTextValueOrcboBoolValue(ByRef cboField As ComboBox, ByRef txtValue As TextBox, ByRef cboBoolValue As ComboBox)

      'θέσει visible το txtbox ή όχι
      Dim colDataType As String = UCase(_DataTableSource.Columns.Item(GetFieldName(cboField.Text)).DataType.ToString)
      If colDataType = "SYSTEM.BOOLEAN" Then
         DefineVisible(txtValue, cboBoolValue, False)
      Else
         DefineVisible(txtValue, cboBoolValue, True)
      End If

   End Sub

   ''' <summary>
   ''' Every operator change re-checks all three lines, whichever combo raised it.
   ''' </summary>
   Private Sub cboOperator_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOperator3.SelectedIndexChanged, cboOperator2.SelectedIndexChanged, cboOperator1.SelectedIndexChanged

      'αν επέλεξε κάτι από το combo τότε ενεργοποίησε το value textbox
      'αν επέλεξε την πρώτη κιεν τιμή απαγόρευσε το

      cboOperatorSelected(cboOperator1, txtValue1, cboBoolValue1)
      cboOperatorSelected(cboOperator2, txtValue2, cboBoolValue2)
      cboOperatorSelected(cboOperator3, txtValue3, cboBoolValue3)

   End Sub

   ''' <summary>
   ''' A real operator enables a visible text box. The boolean combo needs no enabling here because
   ''' DefineVisible enabled it when it was shown. The placeholder disables whichever value control
   ''' is showing.
   ''' </summary>
   Private Sub cboOperatorSelected(ByRef cboOperator As ComboBox, ByRef txtbox As TextBox, ByRef cboBoolValue As ComboBox)
      If cboOperator.SelectedIndex > 0 Then
         If txtbox.Visible Then
            txtbox.Enabled = True
         End If
      Else
         If txtbox.Visible Then
            txtbox.Enabled = False
         Else
            cboBoolValue.Enabled = False
         End If
      End If

   End Sub

   ''' <summary>
   ''' Choosing a connective unlocks the next field combo. Blanking it pushes the later lines back
   ''' to the placeholder and locks them.
   ''' </summary>
   Private Sub cboSyndesi_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles cboSyndesi2.SelectedIndexChanged, cboSyndesi1.SelectedIndexChanged
      'αν επέλεξε κάτι από το combo τότε ενεργοποίησε το επόμενο
      'αν επέλεξε την πρώτη κενή τιμή απαγόρευσε το
      'απαγόρευσε το επόμενο και όλα τα παρακάτω

      'ανάλογα αλλάζουν τα πεδία

      Select Case sender.name
         Case "cboSyndesi1"
            If cboSyndesi1.SelectedIndex <= 0 Then
               ' Returning fields 2 and 3 to the placeholder runs cboFields_SelectedIndexChanged
               ' for them when the index actually changes, which clears their operators and
               ' values.
               cboFields2.SelectedIndex = 0
               cboFields3.SelectedIndex = 0
               cboFields2.Enabled = False
               cboFields3.Enabled = False
            Else
               cboFields2.Enabled = True
            End If

         Case "cboSyndesi2"
            If cboSyndesi2.SelectedIndex <= 0 Then
               cboFields3.SelectedIndex = 0
               cboFields3.Enabled = False
            Else
               cboFields3.Enabled = True
            End If
      End Select

   End Sub

   ''' <summary>
   ''' The build runs first, so CriteriaString and CriteriaArrayList are up to date when OnOKPressed
   ''' handlers run.
   ''' </summary>
   Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
      'Δημιουργία του CriteriaString & CriteriaArrayList όταν πατηθεί το ΟΚ
      CreateCriteriaStringAndCollection()

      'Raise events
      RaiseEvent OnOKPressed()
   End Sub

   Public Sub CreateCriteriaStringAndCollection()
      'δημιουργεί την Criteria String σύμφωνα με τα επιλεγμένα κριτήρια
      Try
         ' The list is cleared in place, so a list handed in through CriteriaArrayList is emptied
         ' as well.
         If Not _CriteriaArrayList Is Nothing And _CriteriaArrayList.Count > 0 Then
            _CriteriaArrayList.Clear()
         End If

         _CriteriaString = ""
         'δεν μας αφορά αναν η Field είναι <καμία>
        If cboFields1.Text <> FirstComboFieldNullValue And _
            cboOperator1.Text <> FirstComboOperatorNullValue Then

            ' When a line fails, the build stops, and the lines after it are not read.
            If AddToCriteria("", cboFields1, cboOperator1, txtValue1, cboBoolValue1) = False Then Exit Sub

            If cboSyndesi1.Enabled And _
               cboFields2.Enabled And _
               cboFields2.Text <> FirstComboFieldNullValue And _
               cboOperator2.Text <> FirstComboOperatorNullValue Then

               If AddToCriteria(cboSyndesi1.Text, cboFields2, cboOperator2, txtValue2, cboBoolValue2) = False Then Exit Sub

               If cboSyndesi2.Enabled And _
                  cboFields3.Enabled And _
                  cboFields3.Text <> FirstComboFieldNullValue And _
                  cboOperator3.Text <> FirstComboOperatorNullValue Then

                  If AddToCriteria(cboSyndesi2.Text, cboFields3, cboOperator3, txtValue3, cboBoolValue3) = False Then Exit Sub

               End If
            End If

         End If
      Catch ex As Exception
         _ErrorMsg = "Δεν μπορώ να δημιουργήσω την CriteriaString και CriteriaArrayList" & vbCrLf & ex.Message
         _CriteriaString = ""
         RaiseEvent OnErrorCriteria()
      End Try

   End Sub

   ''' <summary>
   ''' Validates one line, appends its text to _CriteriaString behind its connective, and adds a
   ''' matching item to _CriteriaArrayList. It returns False after a message box for an invalid
   ''' value, or after OnErrorCriteria for an exception.
   ''' </summary>
   Private Function AddToCriteria(ByVal SyndesiText As String, _
                                  ByRef cboField As ComboBox, _
                                  ByRef cboOperator As ComboBox, _
                                  ByRef txtValue As TextBox, _
                                  ByVal cboBoolValue As ComboBox) As Boolean
      Dim strCriteriaAND As String = "", fieldName As String
      Dim Syndesi As String, strBooleanValue As String, colDataType As String

      Try
         fieldName = GetFieldName(cboField.Text)
         ' The on-screen connective text becomes AND or OR. The first line passes "" and gets no
         ' connective.
         Syndesi = IIf(SyndesiText.Length > 0, GetSyndesi(SyndesiText), "")

         ' The column type chooses the text form: bare number, #-delimited date, quoted string, or
         ' True/False.
         colDataType = UCase(_DataTableSource.Columns.Item(fieldName).DataType.ToString)
         If colDataType = "SYSTEM.BYTE" Or _
            colDataType = "SYSTEM.INT16" Or _
            colDataType = "SYSTEM.INT32" Or _
            colDataType = "SYSTEM.INT64" Or _
            colDataType = "SYSTEM.UINT16" Or _
            colDataType = "SYSTEM.UINT32" Or _
            colDataType = "SYSTEM.UINT64" Or _
            colDataType = "SYSTEM.SINGLE" Or _
            colDataType = "SYSTEM.DECIMAL" Or _
            colDataType = "SYSTEM.DOUBLE" Then
            ' An empty box passes CheckValid, but CDbl of empty text throws, so the catch below
            ' clears CriteriaString and raises OnErrorCriteria. CDate does the same for an empty
            ' date box.
            If CheckValid(cboField, txtValue) Then
               ' Numbers are read in the current culture, as IsNumeric accepts them, and written
               ' with a decimal point. For example, field Price, operator ">=" and text 10,5 under
               ' a culture with a decimal comma give "[Price] >= 10.5".
               strCriteriaAND = "[" & fieldName & "] " & cboOperator.Text & " " & CDbl(txtValue.Text).ToString(Globalization.CultureInfo.InvariantCulture)
               'συμπληρώνονται οι τιμές για να γίνει αποθήκευση στο _CriteriaArrayList
               _CriteriaArrayListItem.Operator = cboOperator.Text
               _CriteriaArrayListItem.Value = txtValue.Text
            Else
               ' An invalid value stops the build. Lines already added stay in the string and the
               ' list, and focus returns to the offending box when it can take it.
               MsgBox("Δεν δώσατε έγκυρη τιμή για το πεδίο " & cboField.Text, MsgBoxStyle.Exclamation, "Λάθος τιμή")
               If txtValue.CanSelect Then txtValue.Select()
               Return False
            End If
         ElseIf colDataType = "SYSTEM.DATETIME" Then
            If CheckValid(cboField, txtValue) Then
               ' The typed text is parsed with CDate in the current culture. The date inside the
               ' # marks is written month first, as the database reads it, whatever the culture.
               strCriteriaAND = "[" & fieldName & "] " & cboOperator.Text & " #" & CDate(txtValue.Text).ToString("MM/dd/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "#"
               'συμπληρώνονται οι τιμές για να γίνει αποθήκευση στο _CriteriaArrayList
               _CriteriaArrayListItem.Operator = cboOperator.Text
               _CriteriaArrayListItem.Value = txtValue.Text
            Else
               MsgBox("Δεν δώσατε έγκυρη τιμή για το πεδίο " & cboField.Text, MsgBoxStyle.Exclamation, "Λάθος τιμή")
               If txtValue.CanSelect Then txtValue.Select()
               Return False
            End If
         ElseIf colDataType = "SYSTEM.CHAR" Or _
            colDataType = "SYSTEM.STRING" Then
            ' For text fields the stored Operator is the short code from GetOperator, not the
            ' on-screen phrase, and Value is the raw text without quote doubling.
            strCriteriaAND = "[" & fieldName & "] " & GetOperatorAndValue(cboOperator, txtValue)
            'συμπληρώνονται οι τιμές για να γίνει αποθήκευση στο _CriteriaArrayList
            _CriteriaArrayListItem.Operator = GetOperator(cboOperator)
            _CriteriaArrayListItem.Value = txtValue.Text

         ElseIf colDataType = "SYSTEM.BOOLEAN" Then
            ' The chosen yes/no item becomes True or False. With field Active and the item mapped
            ' to True, the line reads "[Active] = True".
            strBooleanValue = GetBooleanValue(cboBoolValue.Text)
            strCriteriaAND = "[" & fieldName & "] " & cboOperator.Text & " " & strBooleanValue
            'συμπληρώνονται οι τιμές για να γίνει αποθήκευση στο _CriteriaArrayList
            _CriteriaArrayListItem.Operator = cboOperator.Text
            _CriteriaArrayListItem.Value = strBooleanValue
         End If

         'Construct _CriteriaString
         _CriteriaString = _CriteriaString + IIf(Syndesi.Length > 0, " " & Syndesi & " " & strCriteriaAND, strCriteriaAND)

         'Πριν ξαναγύρισει πρέπει να πας το object στο Collection
         _CriteriaArrayListItem.FieldName = fieldName
         ' FieldName and Syndesi are filled last for every type. Syndesi holds the same AND, OR or
         ' empty value that was written into the string.
         _CriteriaArrayListItem.Syndesi = Syndesi
         ' Adding the structure stores a boxed copy, so the next line can reuse
         ' _CriteriaArrayListItem safely.
         _CriteriaArrayList.Add(_CriteriaArrayListItem)

         Return True
      Catch ex As Exception
         _ErrorMsg = "Δεν μπορώ να δημιουργήσω την CriteriaString και CriteriaArrayList" & vbCrLf & ex.Message
         _CriteriaString = ""
         RaiseEvent OnErrorCriteria()
         Return False
      End Try

   End Function

   ''' <summary>
   ''' Any other text, the blank item included, gives "".
   ''' </summary>
   Private Function GetSyndesi(ByVal SyndesiText As String) As String
      Select Case SyndesiText
         Case "Και"
            Return "AND"
         Case "ή"
            Return "OR"
         Case Else
            Return ""
      End Select
   End Function
   ''' <summary>
   ''' Maps the yes/no item text to "True" or "False". Any other text returns Nothing.
   ''' </summary>
   Private Function GetBooleanValue(ByVal BooleanText As String) As String
      Select Case BooleanText
         Case "Ναι"
            Return "True"
         Case "Όχι"
            Return "False"
      End Select
   End Function
   ''' <summary>
   ''' Maps each text-field phrase to the code stored in CriteriaArrayListItem.Operator. The % marks
   ''' show where the wildcard goes. An unknown phrase returns Nothing.
   ''' </summary>
   Private Function GetOperator(ByRef cboOperator As ComboBox) As String
      Select Case cboOperator.Text
         Case "να ισούται με"
            Return "="
         Case "να αρχίζει από"
            Return "LIKE%"
         Case "να τελειώνει σε"
            Return "%LIKE"
         Case "να περιέχει"
            Return "%LIKE%"
         Case "διάφορο του"
            Return "<>"
      End Select
   End Function

   ''' <summary>
   ''' Builds the operator and the quoted value for a text field, doubling each single quote so the
   ''' text stays one literal. Example: the starts-with phrase with O'Neil gives "LIKE 'O''Neil%'".
   ''' </summary>
   Private Function GetOperatorAndValue(ByRef cboOperator As ComboBox, ByRef txtValue As TextBox) As String
      Select Case cboOperator.Text
         Case "να ισούται με"
            Return "= '" & txtValue.Text.Replace("'", "''") & "'"
         Case "να αρχίζει από"
            Return "LIKE '" & txtValue.Text.Replace("'", "''") & "%'"
         Case "να τελειώνει σε"
            Return "LIKE '%" & txtValue.Text.Replace("'", "''") & "'"
         Case "να περιέχει"
            Return "LIKE '%" & txtValue.Text.Replace("'", "''") & "%'"
         Case "διάφορο του"
            Return "<> '" & txtValue.Text.Replace("'", "''") & "'"
      End Select

   End Function
   ''' <summary>
   ''' Runs when focus leaves a value box. An invalid value shows a message and cancels the focus
   ''' change, so the user stays in the box until the text passes CheckValid.
   ''' </summary>
   Private Sub txtValue_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtValue3.Validating, txtValue2.Validating, txtValue1.Validating
      Dim fieldName As String
      Dim IsTextValid As Boolean = False

      Select Case sender.name
         Case "txtValue1"
            IsTextValid = CheckValid(cboFields1, txtValue1)
            fieldName = cboFields1.Text
         Case "txtValue2"
            IsTextValid = CheckValid(cboFields2, txtValue2)
            fieldName = cboFields2.Text
         Case "txtValue3"
            IsTextValid = CheckValid(cboFields3, txtValue3)
            fieldName = cboFields3.Text
      End Select
      If IsTextValid Then
         e.Cancel = False
      Else
         MsgBox("Δεν δώσατε έγκυρη τιμή στο πεδίο " & fieldName, MsgBoxStyle.Exclamation, "Λάθος τιμή")
         e.Cancel = True
      End If

   End Sub

   ''' <summary>
   ''' Checks the typed text against the type of the field selected on the same line. IsNumeric and
   ''' IsDate read the text in the current culture, so "12,5" passes under a culture that uses a
   ''' decimal comma.
   ''' </summary>
   Private Function CheckValid(ByRef cboField As ComboBox, ByRef txtValue As TextBox) As Boolean
      Dim colDataType As String

      ' An empty box always counts as valid here, for every type.
      If txtValue.Text.Length = 0 Then
         Return True
      End If

      Try
         colDataType = UCase(_DataTableSource.Columns.Item(GetFieldName(cboField.Text)).DataType.ToString)
         ' Any text is valid for text fields. A type not matched by these branches, such as
         ' Boolean, falls through and the function returns False.
         If colDataType = "SYSTEM.STRING" OrElse colDataType = "SYSTEM.CHAR" Then
            Return True
         ElseIf colDataType = "SYSTEM.BYTE" Or _
            colDataType = "SYSTEM.INT16" Or _
            colDataType = "SYSTEM.INT32" Or _
            colDataType = "SYSTEM.INT64" Or _
            colDataType = "SYSTEM.UINT16" Or _
            colDataType = "SYSTEM.UINT32" Or _
            colDataType = "SYSTEM.UINT64" Or _
            colDataType = "SYSTEM.SINGLE" Or _
            colDataType = "SYSTEM.DECIMAL" Or _
            colDataType = "SYSTEM.DOUBLE" Then
            'πρέπει να είναι αριθμός
            If IsNumeric(txtValue.Text) Then
               Return True
            Else
               Return False
            End If
         ElseIf colDataType = "SYSTEM.DATETIME" Then
            If IsDate(txtValue.Text) Then
               Return True
            Else
               Return False
            End If
         End If
      Catch
         ' A field that cannot be resolved, such as the placeholder caption, counts as invalid.
         Return False
      End Try

   End Function

   ''' <summary>
   ''' Only raises the event. The criteria and the controls are left unchanged.
   ''' </summary>
   Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
         RaiseEvent OnCancelPressed()
    End Sub

   ''' <summary>
   ''' Loads up to three CriteriaArrayListItem values into the lines. It works only when the list
   ''' has items and a table is set. If any line fails, an error is raised and everything is reset.
   ''' </summary>
   Private Sub DefineCriteria()
      'καθορισμός των Controls του criteria

      Dim i As Integer

      Try
         ' Items beyond the third are ignored. An item that is not a CriteriaArrayListItem makes
         ' CType throw, and the catch resets every line. Lines the list does not fill are cleared.
         If Not _CriteriaArrayList Is Nothing And _CriteriaArrayList.Count > 0 And _DataTableSource IsNot Nothing Then
            ' Starting from a reset means each line is filled on top of placeholder items, with
            ' the cascade active.
            ResetAllCriteria()
            For i = 0 To Me._CriteriaArrayList.Count - 1
               ' CType unboxes a copy of the stored item into the shared scratch field.
               Me._CriteriaArrayListItem = CType(Me._CriteriaArrayList.Item(i), CriteriaArrayListItem)

                Select Case i
                 Case 0
                    If FillCriteriaLine(i + 1, _CriteriaArrayListItem, Nothing, _
                                        cboFields1, cboOperator1, txtValue1, cboBoolValue1) = False Then
                        _ErrorMsg = "Δεν μπορούν να διαμορφωθούν τα κριτήρια στη γραμμή 1"
                        RaiseEvent OnErrorCriteria()
                        ResetAllCriteria()
                        Exit Sub
                    End If

                 Case 1
                    If FillCriteriaLine(i + 1, _CriteriaArrayListItem, cboSyndesi1, _
                                        cboFields2, cboOperator2, txtValue2, cboBoolValue2) = False Then
                        _ErrorMsg = "Δεν μπορούν να διαμορφωθούν τα κριτήρια στη γραμμή 2"
                        RaiseEvent OnErrorCriteria()
                        ResetAllCriteria()
                        Exit Sub
                    End If

                 Case 2
                    If FillCriteriaLine(i + 1, _CriteriaArrayListItem, cboSyndesi2, _
                                       cboFields3, cboOperator3, txtValue3, cboBoolValue3) = False Then
                        _ErrorMsg = "Δεν μπορούν να διαμορφωθούν τα κριτήρια στη γραμμή 3"
                        RaiseEvent OnErrorCriteria()
                        ResetAllCriteria()
                        Exit Sub
                    End If

                End Select
            Next
         End If
      Catch ex As Exception
         _ErrorMsg = "Δεν μπορούν να διαμορφωθούν τα κριτήρια" & vbCrLf & ex.Message
         ResetAllCriteria()
         RaiseEvent OnErrorCriteria()
      End Try

   End Sub

   ''' <summary>
   ''' Puts one stored item onto a line in a fixed order: connective, then field, then operator,
   ''' then value. Each step depends on the one before: the connective unlocks the field combo, the
   ''' field loads the operator list and the value control, and the value goes to whichever control
   ''' is then visible. Returns False for a missing connective, an unknown field, or an operator the
   ''' type does not allow.
   ''' </summary>
   Private Function FillCriteriaLine(ByVal nbrLine As Integer, _
                                     ByRef ArrListItem As CriteriaArrayListItem, _
                                     ByRef cboSyndesi As ComboBox, _
                                     ByRef cboField As ComboBox, _
                                     ByRef cboOperator As ComboBox, _
                                     ByRef txtValue As TextBox, _
                                     ByRef cboBoolValue As ComboBox) As Boolean

      Dim tmpSyndesi As String, tmpFieldName As String, tmpCaption As String, tmpOperator As String, colDataType As String
      Dim tmpBoolean As Boolean

        Try
            '1.αν nbrLine > 1 τότε να τα ελέγξεις
            tmpSyndesi = ArrListItem.Syndesi
            'αν είναι η δεύτερη η περισσότερες γραμμές κριτηρίων τότε πρέπει να 
            'ελέγξεις ότι δε λείπει η σύνδεση, αλλιώς έχει γίνει λάθος.
            If nbrLine > 1 And tmpSyndesi.Length = 0 Then
                Return False
            End If
            If nbrLine > 1 Then 'Αν είναι >1 τότε έλεγξε αν έχει συμπληρωθεί
                Select Case tmpSyndesi.ToUpper
                    Case "AND"
                        ' Selecting the connective unlocks the next field combo through
                        ' cboSyndesi_SelectedIndexChanged. This runs before the field is set, so
                        ' that combo is already enabled when it receives its caption.
                        cboSyndesi.SelectedIndex = 1
                    Case "OR"
                        cboSyndesi.SelectedIndex = 2
                    Case Else
                        cboSyndesi.SelectedIndex = 0
                        'Λάθος στο Syndesi
                        Return False
                End Select
            End If

            '2. ΦτιάΧνει το cboField

            ' Φέρε το caption που πρέπει να είναι στο cboField
            tmpFieldName = ArrListItem.FieldName
            tmpCaption = GetCaption(tmpFieldName)

            'Αν το caption είναι "" τότε το field δεν υπάρχει ή αλλιώς το caption θα μπει
            'αυτόματα αλλού
            'Χαλαρό code - δεν έχει γίνει έλεγχος αν το Caption που έχω υπάρχει στο combo
            If tmpCaption.Length = 0 Then
                Return False
            End If
            ' Setting the Text of a ComboBox to a listed caption selects that item. This runs
            ' cboFields_SelectedIndexChanged, which loads the operators for the field's type and
            ' shows the right value control.
            cboField.Text = tmpCaption

            '3. Φτιάχνει το Operator
            tmpOperator = ArrListItem.Operator
            If tmpOperator.Length = 0 Then
                Return False
            End If

            ' The type is read by column name, so it agrees with the caption just placed in the
            ' combo.
            colDataType = UCase(_DataTableSource.Columns.Item(tmpFieldName).DataType.ToString)
            If colDataType = "SYSTEM.BYTE" Or _
               colDataType = "SYSTEM.INT16" Or _
               colDataType = "SYSTEM.INT32" Or _
               colDataType = "SYSTEM.INT64" Or _
               colDataType = "SYSTEM.UINT16" Or _
               colDataType = "SYSTEM.UINT32" Or _
               colDataType = "SYSTEM.UINT64" Or _
               colDataType = "SYSTEM.SINGLE" Or _
               colDataType = "SYSTEM.DECIMAL" Or _
               colDataType = "SYSTEM.DOUBLE" Or _
               colDataType = "SYSTEM.DATETIME" Then
                ' These indices follow the symbol list PutOperators loads for numeric and date
                ' fields. A symbol outside that list fails the line.
                Select Case tmpOperator
                    Case "="
                        cboOperator.SelectedIndex = 1
                    Case ">"
                        cboOperator.SelectedIndex = 2
                    Case ">="
                        cboOperator.SelectedIndex = 3
                    Case "<"
                        cboOperator.SelectedIndex = 4
                    Case "<="
                        cboOperator.SelectedIndex = 5
                    Case "<>"
                        cboOperator.SelectedIndex = 6
                    Case Else
                        Return False
                End Select
            ElseIf colDataType = "SYSTEM.CHAR" Or _
               colDataType = "SYSTEM.STRING" Then
                ' Codes match regardless of letter case, so "like%" is accepted. Indices 1 to 5
                ' follow the phrase list in PutOperators.
                Select Case tmpOperator.ToUpper
                    Case "="
                        cboOperator.SelectedIndex = 1
                    Case "LIKE%"
                        cboOperator.SelectedIndex = 2
                    Case "%LIKE"
                        cboOperator.SelectedIndex = 3
                    Case "%LIKE%"
                        cboOperator.SelectedIndex = 4
                    Case "<>"
                        cboOperator.SelectedIndex = 5
                    Case Else
                        Return False
                End Select
            ElseIf colDataType = "SYSTEM.BOOLEAN" Then
                Select Case tmpOperator
                    Case "="
                        cboOperator.SelectedIndex = 1
                    Case Else
                        Return False
                End Select
            End If

            ' Visibility was set by the field cascade, so a boolean field gets the combo path, and
            ' every other type gets the text.
            If txtValue.Visible Then
                txtValue.Text = ArrListItem.Value
            Else
                ' CBool accepts "True" or "False" in any case, and True selects index 0. Text that
                ' CBool cannot read throws and ends in the catch.
                tmpBoolean = CBool(ArrListItem.Value)
                cboBoolValue.SelectedIndex = CInt(IIf(tmpBoolean, 0, 1))
            End If

            Return True

        Catch ex As Exception

            ' An exception on any line resets every line and raises OnErrorCriteria before
            ' returning False to DefineCriteria.
            _ErrorMsg = "Δεν μπορούν να διαμορφωθούν τα κριτήρια" & vbCrLf & ex.Message
            ResetAllCriteria()
            RaiseEvent OnErrorCriteria()
            Return False

        End Try

    End Function

End Class
