Imports System.Drawing.Printing

''' <summary>
''' Edits the four margins (left, right, top, bottom, in hundredths of an inch) of the current
''' page orientation: btnMargins_Click passes that orientation's current and default margins.
''' NewMargins is a new Margins built from the boxes on OK; until then it is the current margins
''' as passed, so Cancel changes nothing.
''' </summary>
Public Class frmMargins

    Private _DefaultMargins As Margins
    Private _NewMargins As Margins

    Public Sub New(ByVal CurrentMargins As Margins, ByVal DefaultMargins As Margins)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        _DefaultMargins = DefaultMargins
        _NewMargins = CurrentMargins
        ShowMargins(CurrentMargins)
    End Sub

    Public ReadOnly Property NewMargins() As Margins
        Get
            Return _NewMargins
        End Get
    End Property

    Private Sub ShowMargins(ByVal PageMargins As Margins)
        UpDownLeft.Value = PageMargins.Left
        UpDownRight.Value = PageMargins.Right
        UpDownTop.Value = PageMargins.Top
        UpDownBottom.Value = PageMargins.Bottom
    End Sub

    Private Sub btnDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefaults.Click
        ' Only the boxes change; nothing is kept until OK.
        ShowMargins(_DefaultMargins)
    End Sub

    ''' <summary>
    ''' The designer sets DialogResult.OK on this button, so closing returns OK.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        _NewMargins = New Margins(UpDownLeft.Value, UpDownRight.Value, UpDownTop.Value, UpDownBottom.Value)
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
