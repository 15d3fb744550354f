Public Class API
#Region "Variables"
    Public Shared UserActions As Objects.ActionCollection
    Public Shared UserID As Integer = -1
#End Region
    Public Enum ButtonTag
        tagClose = 0
        tagNew = 1
        tagEdit = 2
        tagDelete = 3
        tagFirst = 4
        tagPrevious = 5
        tagNext = 6
        tagLast = 7
        tagSave = 8
        tagPrint = 9
        tagSearch = 10
        tagHelp = 11
        ' Names the edit windows test, joined to what TorlafenEditToolbar raises: Close closes,
        ' Search closes and sends F8, which brings the search window back to its criteria tab.
        tagExit = tagClose
        tagCancel = tagClose
        tagCopy = tagSearch
        tagInsertBetween = tagSearch
        tagNextRecord = tagSearch
        tagCloseWindow = tagSearch
        ' No toolbar button raises this one.
        tagRefresh = 12
    End Enum
    Public Shared ConnectionMode As String = "DATABASE"
    Public Shared Sub FillFields()
        
    End Sub

    Public Shared Function HasAction(ByVal ActionID As Integer) As Boolean
        ' No actions loaded means every action is denied, not allowed.
        If UserActions Is Nothing Then Return False
        Dim i As Integer
        For i = 0 To UserActions.Count - 1
            If UserActions.Item(i).ActionID = ActionID Then Return True
        Next
        Return False
    End Function

    'Help 
    Public Shared Sub ShowHelp(ByVal FormName As String)
        Try
            Dim workingDir As String = (System.IO.Path.GetDirectoryName(Application.ExecutablePath))
            ' A form without a matching Help\<FormName>.htm beside the executable gets no help and
            ' no message.
            If System.IO.File.Exists(workingDir & "\Help\" & FormName & ".htm") Then
                System.Diagnostics.Process.Start(workingDir & "\Help\" & FormName & ".htm")
            End If
        Catch ex As Exception
            ' Launch failures, such as no program for .htm files, are shown to the user instead of
            ' raised.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
