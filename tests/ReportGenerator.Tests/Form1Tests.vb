Imports System.IO
Imports System.Linq

''' <summary>
''' The program itself: Form1, as its Sub Main starts it, hosting the RptGenerator control.
''' </summary>
Public Class Form1Tests

    ''' <summary>
    ''' Controls.Find with True searches every nested control and the first match is taken, so a
    ''' missing name fails on the (0) index and a control of another type fails on the cast.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(ByVal frm As Form, ByVal name As String) As T
        Return CType(frm.Controls.Find(name, True)(0), T)
    End Function

    ' Job 1
    <Fact>
    Public Sub Start_OpensTheWindowWithTheControlAndFourButtons()
        Using frm As New ReportGenerator.Form1
            frm.Show()
            ' DoEvents lets the newly shown form work through its pending messages before its
            ' controls are read.
            Application.DoEvents()
            Dim tabs As TabControl = Find(Of TabControl)(frm, "TabRptGenerator")
            Dim nextButton As Button = Find(Of Button)(frm, "cmdNavigationNext")

            Assert.Equal("Rpt Generator 2.2 Test", frm.Text)
            ' OfType over frm.Controls looks only at the form's direct children, in collection
            ' order, so the buttons inside the hosted control are not counted.
            Assert.Equal({"Μηδενισμός Report", "Πίνακας από κώδικα", "Report αρχείο από κώδικα", "ΒΔ από κώδικα"}, _
                         frm.Controls.OfType(Of Button)().Select(Function(b) b.Text).ToArray())
            Assert.Equal(5, tabs.TabPages.Count)
            ' With five pages, four Next clicks move from index 0 to 4, where Next must be
            ' disabled; Previous then returns to index 3.
            For page As Integer = 1 To 4
                nextButton.PerformClick()
                Assert.Equal(page, tabs.SelectedIndex)
            Next
            Assert.False(nextButton.Enabled)
            Find(Of Button)(frm, "cmdNavigationPrevious").PerformClick()
            Assert.Equal(3, tabs.SelectedIndex)
        End Using
    End Sub

    ' Job 17: the control's error event comes up in Form1's message box.
    <Fact>
    Public Sub ControlError_ShowsItsMessageInAMessageBox()
        Dim oldDirectory As String = Environment.CurrentDirectory
        ' A working folder without the sample database.
        Environment.CurrentDirectory = Path.GetTempPath()
        Try
            Using frm As New ReportGenerator.Form1
                frm.Show()
                Application.DoEvents()

                ' DismissAll closes whatever modal box the click opens while its loop runs, so a
                ' count of 1 shows Form1 raised exactly one message for the control's error.
                Dim shown As Integer = ModalDialogs.DismissAll(Sub() Find(Of Button)(frm, "btnOpenDBFromCode").PerformClick())

                Assert.Equal(1, shown)
                Assert.Equal("Δεν μπορώ να δημιουργήσω τη λίστα των πινάκων/queries της Βάσης Δεδομένων", _
                             Find(Of RptGenerator.RptGenerator)(frm, "RptGenerator1").ErrorMsg)
            End Using
        Finally
            ' Restoring in Finally keeps the changed directory from reaching later tests even when
            ' an assertion fails.
            Environment.CurrentDirectory = oldDirectory
        End Try
    End Sub

End Class
