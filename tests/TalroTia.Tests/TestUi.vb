Imports System.Windows.Forms

''' <summary>Helpers for driving the program's windows in tests.</summary>
Public Module TestUi

    ''' <summary>Makes main the launcher's MDI main window and opens a module's hub T in it, as the program does.</summary>
    Public Function OpenHub(Of T As {Form, New})(main As Form) As T
        main.IsMdiContainer = True
        main.Show()
        Dim hub As New T With {.MdiParent = main}
        hub.Show()
        Application.DoEvents()
        Return hub
    End Function

    ''' <summary>The MDI child of type T of the main window, or Nothing.</summary>
    Public Function Child(Of T As Form)(main As Form) As T
        For Each f As Form In main.MdiChildren
            If TypeOf f Is T Then Return DirectCast(f, T)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Runs act (a button press that opens a modal window); the first window it opens, MDI children
    ''' aside, must be a T (Form: any window, a message box too). That window is handed to look once
    ''' it shows, then closed unless look gave it a DialogResult. Another window fails the test and
    ''' is closed, so that nothing waits for an answer.
    ''' </summary>
    Public Sub OnModal(Of T As Form)(act As Action, look As Action(Of T))
        Dim before As New List(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim seen As Boolean = False
        Dim failure As Exception = Nothing
        Using tm As New Timer With {.Interval = 100}
            AddHandler tm.Tick, Sub()
                                    Dim f As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso Not x.IsMdiChild AndAlso Not before.Contains(x))
                                    If f Is Nothing Then Return
                                    tm.Stop()
                                    Try
                                        If Not TypeOf f Is T Then Throw New Exception("unexpected window: " & f.Text & " " & MessageText(f))
                                        seen = True
                                        look(DirectCast(f, T))
                                    Catch ex As Exception
                                        failure = ex
                                    End Try
                                    If f.Visible AndAlso f.DialogResult = DialogResult.None Then f.Close()
                                End Sub
            tm.Start()
            act()
        End Using
        If failure IsNot Nothing Then Throw failure
        Assert.True(seen, GetType(T).Name & " did not open")
    End Sub

    ''' <summary>The text of a message box: Mono's MessageBox draws it from a private field.</summary>
    Public Function MessageText(box As Form) As String
        Dim field As Reflection.FieldInfo = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(field Is Nothing, "", CStr(field.GetValue(box)))
    End Function

    ''' <summary>Pumps the window messages until done answers True (30 seconds at most).</summary>
    Public Sub WaitFor(done As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(30)
        Do Until done() OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Selects the first row of the grid whose cell key holds value and returns it, or Nothing.</summary>
    Public Function RowOf(grid As Janus.Windows.GridEX.GridEX, key As String, value As Object) As Janus.Windows.GridEX.GridEXRow
        For i As Integer = 0 To grid.RowCount - 1
            If Convert.ToString(grid.GetRow(i).Cells(key).Value) = Convert.ToString(value) Then
                grid.Row = i
                Return grid.GetRow(i)
            End If
        Next
        Return Nothing
    End Function

End Module
