#Region "Namespaces"
Imports System
Imports System.Collections
Imports System.ComponentModel
Imports System.Drawing
Imports System.Data
Imports System.Windows.Forms
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

#End Region

''' <summary>
''' Design-time dialog that lists each field with its caption and lets only the captions be edited.
''' </summary>
Public Class frmCaptionsEditor

    Private _tblFieldsCaptions As DataTable 'Holds the field names and the respective captions
    Private _tblDataView As DataView     'A DataView to display in the datagrid
    'The current captions ARrayList
    Private _CaptionsArrList As ArrayList
    'The property should contan the new captions if the user presses OK or the original 
    'captions arraylist if the user presses cancel
    Public Property CaptionsArrList() As ArrayList
        Get
            Return _CaptionsArrList
        End Get
        Set(ByVal Value As ArrayList)
            _CaptionsArrList = Value
        End Set
    End Property

    'Constructor
    Public Sub New(ByVal currentCaptionsArrList As ArrayList)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        _CaptionsArrList = New ArrayList
        'ASSIGN THE CurrentCaptionsArrayList of the custom control to the
        'current captions arraylist of the captions designer.
        _CaptionsArrList = currentCaptionsArrList
        'Create a DataTable to hold the captions list
        _tblFieldsCaptions = New DataTable("FieldsCaptions")
        'Create a DataView
        _tblDataView = New DataView

    End Sub

    Private Sub frmCaptionsEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Check whether the current arraylist holding the captions is missing or 0. If yes close the form
        If _CaptionsArrList Is Nothing OrElse _CaptionsArrList.Count = 0 Then
            Me.Close()
        Else
            'Generate the datagrid
            'If we cannot generate the datagrid close the form
            If Not Me.CreateGrid() Then
                'Cannot create grid
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' btnOK has DialogResult OK in the designer, so closing here still reports OK to the caller.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'The User Clicked the OK Button Get the captions to the arraylist
        _CaptionsArrList = Me.GetCaptionsArrListFromGrid
        Me.Close()
    End Sub

    Private Function CreateGrid() As Boolean
        Try
            Dim colField As New DataColumn
            With colField
                .DataType = Type.GetType("System.String")
                .ColumnName = "Field"
                'ReadOnly column
                .ReadOnly = True
            End With
            _tblFieldsCaptions.Columns.Add(colField)
            colField = Nothing
            Dim colCaption As New DataColumn
            With colCaption
                .DataType = Type.GetType("System.String")
                .ColumnName = "Caption"
            End With
            _tblFieldsCaptions.Columns.Add(colCaption)
            colCaption = Nothing
            'Populate the datatable
            Dim i As Integer
            Dim row As DataRow
            ' One row per caption entry; an empty list never gets here because Load closes the
            ' form first.
            For i = 0 To _CaptionsArrList.Count - 1 Step 1
                row = _tblFieldsCaptions.NewRow
                'Each entry is a field's DataColumn: its name and its caption
                row("Field") = CType(_CaptionsArrList(i), DataColumn).ColumnName
                row("Caption") = CType(_CaptionsArrList(i), DataColumn).Caption
                _tblFieldsCaptions.Rows.Add(row)
            Next

            ' New and delete are switched off so the grid always keeps exactly one row per list
            ' entry.
            _tblDataView = _tblFieldsCaptions.DefaultView
            _tblDataView.AllowNew = False
            _tblDataView.AllowDelete = False

            ' The table style below is applied only because its MappingName matches the table name
            ' "FieldsCaptions" set in the constructor.
            Me.grdCaptions.DataSource = _tblDataView

            'Create a new grdTableStyles() object
            Dim grdTableStyles As New DataGridTableStyle
            'Generate the columns
            grdTableStyles.MappingName = "FieldsCaptions"
            grdTableStyles.HeaderBackColor = Color.Aquamarine
            grdTableStyles.HeaderFont = New Font("Arial", 8, FontStyle.Bold)

            Dim grdTxtColumn As DataGridTextBoxColumn

            'Create a new sort order column
            grdTxtColumn = New DataGridTextBoxColumn
            With grdTxtColumn
                ' MappingName values must match the DataTable column names exactly, or the grid
                ' does not show the column.
                .MappingName = "Field"
                .HeaderText = "Πεδίο"
                .Width = 180
                ' Field names are read-only in both the DataColumn and the grid column, so only
                ' captions can change.
                .ReadOnly = True
            End With
            'Add the column to the gridcolumns collection
            grdTableStyles.GridColumnStyles.Add(grdTxtColumn)
            grdTxtColumn.Dispose()

            grdTxtColumn = New DataGridTextBoxColumn
            With grdTxtColumn
                .MappingName = "Caption"
                .HeaderText = "Περιγραφή"
                .Width = 180
            End With
            'Add the column to the gridcolumns collection
            grdTableStyles.GridColumnStyles.Add(grdTxtColumn)
            grdTxtColumn.Dispose()

            'Add the grdTableStyles() object to the grid's psTableStyles
            Me.grdCaptions.TableStyles.Add(grdTableStyles)
            grdTableStyles.Dispose()

            ' A False result makes Load close the dialog.
            CreateGrid = True
        Catch ex As Exception
            MsgBox("Δεν μπορώ να δημιουργήσω το DataGrid" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Σφάλμα")
            Return False
        End Try

    End Function

    Private Function GetCaptionsArrListFromGrid() As ArrayList
        Dim CaptionsArrListTmp As New ArrayList
        Dim iRowCount As Object = Me._CaptionsArrList.Count()
        Try
            Dim i As Integer
            For i = 0 To iRowCount - 1 Step 1
                'The same field carries the caption edited in the grid
                CType(_CaptionsArrList(i), DataColumn).Caption = CStr(Me.grdCaptions.Item(i, 1))
                CaptionsArrListTmp.Add(_CaptionsArrList(i))
            Next
            GetCaptionsArrListFromGrid = CaptionsArrListTmp
        Catch ex As Exception
            MsgBox("Δεν μπορώ να δημιουργήσω το ArrayList" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Σφάλμα")
            CaptionsArrListTmp = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Cancelling Validating keeps focus in the grid, so the user cannot leave it while the current
    ''' row's caption is DBNull, empty or only spaces, or while two rows share a caption. A grid with
    ''' no current row (index below 0) is not checked.
    ''' </summary>
    Private Sub grdCaptions_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grdCaptions.Validating
        'If the user did not supply a name for each field we issue a warning
        With Me.grdCaptions
            'Check whether the current row is valid e.g. there is no empty string as a caption
            If .CurrentRowIndex < 0 Then Return
            ' Column 1 is the Caption column, because CreateGrid adds the Field style first and
            ' the Caption style second.
            If IsDBNull(.Item(.CurrentRowIndex, 1)) OrElse Trim(CStr(.Item(.CurrentRowIndex, 1))) = "" Then
                MsgBox("Πρέπει να δώσετε μία περιγραφή για το πεδίο", MsgBoxStyle.Exclamation, "Προειδοποίηση")
                e.Cancel = True
            Else
                e.Cancel = False
                'No two fields may share a caption: name the field of the pair the user is not on
                Dim i, j As Integer
                For i = 0 To _tblFieldsCaptions.Rows.Count - 1
                    For j = i + 1 To _tblFieldsCaptions.Rows.Count - 1
                        If UCase(.Item(i, 1).ToString) = UCase(.Item(j, 1).ToString) Then
                            MsgBox("Το caption υπάρχει ήδη για το πεδίο " & .Item(If(i = .CurrentRowIndex, j, i), 0), MsgBoxStyle.Exclamation, "Προειδοποίηση")
                            e.Cancel = True
                            Return
                        End If
                    Next
                Next
            End If
        End With
    End Sub

End Class

''' <summary>
''' Opens frmCaptionsEditor through the property grid's editor service, and the returned list
''' becomes the property's value.
''' </summary>
Public Class CaptionsTypeEditor
    Inherits UITypeEditor

    Public Overloads Overrides Function EditValue(ByVal context As _
    ITypeDescriptorContext, ByVal provider As IServiceProvider, _
    ByVal value As Object) As Object

        Try
            'EDITORSERVICE is of type WindowsFormsEditorService
            Dim editorService As System.Windows.Forms.Design.IWindowsFormsEditorService = _
            CType(provider.GetService(GetType(System.Windows.Forms.Design.IWindowsFormsEditorService)),  _
            IWindowsFormsEditorService)
            'frmCaptions us the customDialogBox
            'The arraylist contains the captions for the columns of the view
            Dim frmCaptions As New frmCaptionsEditor(CType(value, ArrayList))
            'Use the editor's show dialog method to display the custom dialog
            editorService.ShowDialog(frmCaptions)
            If frmCaptions.DialogResult = DialogResult.OK Then
                'The user has pressed the OK button get the values
            End If
            'Return the New value from the dialog box to the property grid
            EditValue = frmCaptions.CaptionsArrList
            frmCaptions.Dispose()
        Catch ex As Exception
            MsgBox(ex.ToString)
            'On an error the property keeps its value
            Return value
        End Try

    End Function

    Public Overloads Overrides Function GetEditStyle(ByVal context _
    As ITypeDescriptorContext) As UITypeEditorEditStyle

        ' Modal makes the property grid show an ellipsis button that calls EditValue.
        Return UITypeEditorEditStyle.Modal

    End Function


End Class
