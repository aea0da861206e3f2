Option Explicit On
Imports System.Data.SqlClient
Imports SortControl.SortControl
Imports CriteriaControl.CriteriaControl
Imports System.Drawing.Printing

Partial Public Class RptGenerator


#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Declares the form's controls as private WithEvents fields, so any method in this partial
    ''' class with a Handles clause naming one of them receives that control's events. Each field
    ''' starts as Nothing and raises nothing until a control is assigned to it. Assigning a
    ''' different control later moves those handlers from the old control to the new one.
    ''' </summary>
    Private WithEvents cboTables As System.Windows.Forms.ComboBox
    Private WithEvents TabRptGenerator As System.Windows.Forms.TabControl
    Private WithEvents TabPage2 As System.Windows.Forms.TabPage
    Private WithEvents btnOpenDatabase As System.Windows.Forms.Button
    Private WithEvents btnOpenReport As System.Windows.Forms.Button
    Private WithEvents btnTransferFromReport As System.Windows.Forms.Button
    Private WithEvents btnTransferAllFromReport As System.Windows.Forms.Button
    Private WithEvents btnTransferAllToReport As System.Windows.Forms.Button
    Private WithEvents cmdNavigationPrevious As System.Windows.Forms.Button
    Private WithEvents cmdNavigationNext As System.Windows.Forms.Button
    Private WithEvents cmdClose As System.Windows.Forms.Button
    Private WithEvents btnPriorityDown1 As System.Windows.Forms.Button
    Private WithEvents btnPriorityUp1 As System.Windows.Forms.Button
    Private WithEvents btnPriorityDown2 As System.Windows.Forms.Button
    Private WithEvents btnPriorityUp2 As System.Windows.Forms.Button
    Private WithEvents LstRptFields2 As System.Windows.Forms.ListBox
    Private WithEvents TxtCaptionRptField As System.Windows.Forms.TextBox
    Private WithEvents TxtDecimalsRptField As System.Windows.Forms.TextBox
    Private WithEvents cboAlignField As System.Windows.Forms.ComboBox
    Private WithEvents ChkThousandsDelim As System.Windows.Forms.CheckBox
    Private WithEvents TabPage3 As System.Windows.Forms.TabPage
    Private WithEvents TabPage4 As System.Windows.Forms.TabPage
    Private WithEvents TabPage5 As System.Windows.Forms.TabPage
    Private WithEvents Panel6 As System.Windows.Forms.Panel
    Private WithEvents btnPrintReport As System.Windows.Forms.Button
    Private WithEvents btnSaveReport As System.Windows.Forms.Button
    ''' <summary>
    ''' Unlike the other fields, this one uses the SortControl.SortControl type rather than a
    ''' System.Windows.Forms type. The type is written in full because its namespace and class share
    ''' one name. As a WithEvents field, it can also bind Handles clauses to that control's own
    ''' events.
    ''' </summary>
    Private WithEvents SortReport As SortControl.SortControl
    Private WithEvents btnTransferToReport As System.Windows.Forms.Button
    Private WithEvents PnlFldProperies As System.Windows.Forms.Panel
#End Region


End Class
