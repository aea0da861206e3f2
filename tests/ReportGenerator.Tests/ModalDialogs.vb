Imports System.Linq

' The tests touch Windows Forms from one thread at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Keeps modal dialogs and message boxes out of the tests' way: a timer on the test's own
''' thread ticks inside the dialog's modal loop and hands each new modal form to the test.
''' </summary>
Public Module ModalDialogs

    ''' <summary>Runs show; every modal form it opens is passed to handle, which must close it.</summary>
    Public Sub WhileModal(ByVal show As Action, ByVal handle As Action(Of Form))
        Dim seen As New List(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim tmr As New Timer
        tmr.Interval = 50
        AddHandler tmr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                     If f.Modal AndAlso f.Visible AndAlso Not seen.Contains(f) Then
                                         seen.Add(f)
                                         handle(f)
                                     End If
                                 Next
                             End Sub
        tmr.Start()
        Try
            show()
        Finally
            tmr.Stop()
            tmr.Dispose()
        End Try
    End Sub

    ''' <summary>Runs action, closing every modal dialog or message box it opens; returns how many.</summary>
    Public Function DismissAll(ByVal action As Action) As Integer
        Dim count As Integer
        WhileModal(action, Sub(f)
                               count += 1
                               f.Close()
                           End Sub)
        Return count
    End Function

End Module
