' Declares the fields of the RptGenerator partial user control: its Windows Forms controls, two
' public events, size and format constants, and the report state that its members share. The
' controls are declared WithEvents, so handler methods in the class can attach to them through
' Handles clauses. The state held here includes the OLE DB adapter, DataSet and DataView for the
' selected rows, a clsPrinting skeleton object with its table, the title, date, page-number and
' pen settings, and the criteria and sort strings.
Option Strict Off
Option Explicit On

'clsPrint es clase para facilitar imprimir.
Imports System.Data
Imports System.Drawing.Font
Imports System.Drawing.Printing
Imports CriteriaControl

<AttributeUsage(AttributeTargets.All And Not AttributeTargets.GenericParameter)> _
Partial Public Class RptGenerator
    Inherits System.Windows.Forms.UserControl

    Private WithEvents LblDatabaseName As System.Windows.Forms.Label
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents tabPage1 As System.Windows.Forms.TabPage
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents LstTableFields As System.Windows.Forms.ListBox
    Private WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' Friend, unlike Private, lets other code in the same assembly reach this label directly.
    ''' </summary>
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Private WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents LstRptFields As System.Windows.Forms.ListBox
    Private WithEvents UpDownPlatos As System.Windows.Forms.NumericUpDown
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents Panel2 As System.Windows.Forms.Panel
    Private WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents LblDecimals As System.Windows.Forms.Label
    Private WithEvents LblDetailLinesProperties As System.Windows.Forms.Label
    Friend WithEvents btnDetailLinesProperties As System.Windows.Forms.Button
    Private WithEvents Label10 As System.Windows.Forms.Label
    Private WithEvents Panel9 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Public events are how a host form learns of this control's errors and closing; the delegate
    ''' types define the handler signatures.
    ''' </summary>
    Public Event OnErrorRptGenerator As OnErrorRptGeneratorEventHandler
    Friend WithEvents btnTitleProperties As System.Windows.Forms.Button
    Public Event OnCloseRptGenerator As OnCloseRptGeneratorEventHandler
    Friend WithEvents chkPrintDate As System.Windows.Forms.CheckBox
    Friend WithEvents btnAutoAAProperties As System.Windows.Forms.Button
    Friend WithEvents btnPrintDateProperties As System.Windows.Forms.Button
    Private WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents LblPrintDateProperties As System.Windows.Forms.Label
    Private WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents LblPrintPageProperties As System.Windows.Forms.Label
    Friend WithEvents LblAutoAAProperties As System.Windows.Forms.Label
    Private WithEvents LblReportFileName As System.Windows.Forms.Label
    Friend WithEvents chkDrawLines As System.Windows.Forms.CheckBox
    Private WithEvents LblBooleanTranslate As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents cboBooleanTranslate As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnPrintPageProperties As System.Windows.Forms.Button
    Friend WithEvents chkAutoAA As System.Windows.Forms.CheckBox
    Friend WithEvents cboZoomSkeleton As System.Windows.Forms.ComboBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LblFieldProperties As System.Windows.Forms.Label
    Friend WithEvents LblTitleProperties As System.Windows.Forms.Label
    ''' <summary>
    ''' Because this is a PrintPreviewControl, it renders a PrintDocument on screen rather than
    ''' sending it to a printer.
    ''' </summary>
    Friend WithEvents PpvSkeletos As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents chkPrintPageNumber As System.Windows.Forms.CheckBox
    Private WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnUpdateGrid As System.Windows.Forms.Button
    Friend WithEvents btnFormat As System.Windows.Forms.Button
    Private WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents LblOtherPageProperties As System.Windows.Forms.Label
    Private WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnOtherPageProperies As System.Windows.Forms.Button
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents txtReportTitle As System.Windows.Forms.TextBox
    Friend WithEvents btnMargins As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnPrintPreviewReport As System.Windows.Forms.Button
    ''' <summary>
    ''' Because the field is WithEvents, assigning a new PrintDocument to it moves any
    ''' Handles-clause handlers, such as one for PrintPage, to the new instance.
    ''' </summary>
    Friend WithEvents PrintDoc As System.Drawing.Printing.PrintDocument
    Friend WithEvents cboOrientation As System.Windows.Forms.ComboBox
    Private WithEvents Panel3 As System.Windows.Forms.Panel

    ' constants
    Const MaxLezanta = 60   '60 chars wide is the theorical maximum a report can have in 8 1/2 x 11 inches paper
    ''' <summary>
    ''' The next three constants are hard limits, while the def_ constants are starting values by
    ''' field kind: Integer 6, Real 9, Memo 30 and Boolean 6.
    ''' </summary>
    Const MaxPlatos = 60
    Const MaxDecimals = 4
    Const def_IntegerPlatos = 6
    Const def_RealPlatos = 9
    Const def_MemoPlatos = 30
    Const def_BooleanPlatos = 6
    ''' <summary>
    ''' These are single-character string constants. Their use depends on the code that reads them,
    ''' and changing either one changes every place that uses it.
    ''' </summary>
    Const delim As String = "|"
    Const EmptyLineString As String = "'"

    'vars var
    Private _objAdapterSelectedData As System.Data.OleDb.OleDbDataAdapter
    Private _objDatasetSelectedData As DataSet
    Private _objDataViewSelectedData As DataView
    ''' <summary>
    ''' This field has no As clause. With Option Strict Off it is typed Object and starts as
    ''' Nothing, so arithmetic on it is late-bound.
    ''' </summary>
    Private _NbrOfSelectedDataRows
    ''' <summary>
    ''' A Boolean field starts as False and an Integer field starts at 0 until assigned.
    ''' </summary>
    Private _swDatabaseRptRead As Boolean
    Private _CurrentTableListIndex As Integer

    ''' <summary>
    ''' A class-level Dim is Private. This array is Nothing until ReDim gives it bounds, so indexing
    ''' it earlier throws a NullReferenceException.
    ''' </summary>
    Dim _VisibleFields() As _VisibleFieldItemStruct
    ''' <summary>
    ''' These fields hold the shared report settings. They are reset only by explicit assignment, so
    ''' values persist between reports built by the same control instance.
    ''' </summary>
    Private _objSkeleton As clsPrinting.clsPrinting
    Private _objSkeletonTable As Data.DataTable
    Dim _rptTitle As clsPrinting.clsPrinting.TitleStruct
    Dim _rptAutoAA As clsPrinting.clsPrinting.AutoAAStruct
    Dim _rptPrintDate As clsPrinting.clsPrinting.PrintDateStruct
    Dim _rptPrintPageNumber As clsPrinting.clsPrinting.PrintPageNumberStruct
    Dim _rptPensPrinting As clsPrinting.clsPrinting.PensPrintingStruct
    Dim _rptPrintVLineOnLeftMargin As Boolean
    Dim _rptPrintVLineOnrightMargin As Boolean
    Dim _rptVLineOnLeftMargin As clsPrinting.ColumnPrintItem.VerticalLineStruct
    Dim _rptVLineOnRightMargin As clsPrinting.ColumnPrintItem.VerticalLineStruct


    ''' <summary>
    ''' The Boolean flags default to False, and _rptSpaceWidth defaults to 0, until code sets them.
    ''' </summary>
    Dim _rptPrintDetailLine As Boolean
    Dim _rptPrintFooterLine As Boolean
    Dim _rptSpaceWidth As Integer
    Dim _rptPrintLineOnFieldsOnly As Boolean
    Dim _rptPrintRemainingVerticalLinesOnMargins As Boolean

    Dim _objColumn As DataColumn
    'REPORT CRITERIA
    Dim rptCriteriaString As String
    'REPORT ORDER
    Dim rptSortString As String
    ''' <summary>
    ''' Like _VisibleFields, RptTable stays Nothing until its first ReDim.
    ''' </summary>
    Dim RptTable() As RptFieldRec 'dinamic arrays needs the () for define the array
    ''' <summary>
    ''' These two Integer counters start at 0.
    ''' </summary>
    Dim MaxRptTable As Integer
    Dim CurrentPosRptTable As Integer

    'prop var
    Private _ErrorMsg As String
    ''' <summary>
    ''' This flag starts as False, so code that tests it does nothing until it is set to True.
    ''' </summary>
    Private _DisplayMessageWhenFieldIsOverMargin As Boolean

    ''' <summary>
    ''' This is an IContainer field that is Nothing until assigned.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

End Class
