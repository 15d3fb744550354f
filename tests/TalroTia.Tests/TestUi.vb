Imports System.Windows.Forms

''' <summary>Helpers for driving the program's windows in tests.</summary>
Public Module TestUi

    ''' <summary>The MDI child of type T of the main window, or Nothing.</summary>
    Public Function Child(Of T As Form)(main As Form) As T
        For Each f As Form In main.MdiChildren
            If TypeOf f Is T Then Return DirectCast(f, T)
        Next
        Return Nothing
    End Function

    ''' <summary>Presses a button that opens a modal window, hands that window to look at, then closes it.</summary>
    Public Sub OnModal(button As Janus.Windows.EditControls.UIButton, look As Action(Of Form))
        Dim seen As Form = Nothing
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms
                                    If f.Modal AndAlso seen Is Nothing Then
                                        tm.Stop()
                                        seen = f
                                        Application.DoEvents()
                                        look(f)
                                        f.Close()
                                        Exit For
                                    End If
                                Next
                            End Sub
        tm.Start()
        button.PerformClick()
        tm.Dispose()
        Assert.NotNull(seen)
    End Sub

End Module
