''' <summary>
''' Base of the edit windows (users, roles, actions, signatures): the toolbar Toolbar1, whose
''' ButtonClick each window handles, the ImageList1 their buttons use, and the record members each
''' window fills in.
''' </summary>
Public MustInherit Class frm_EditBase

    Public MustOverride Sub EnableFields(ByVal bEnable As Boolean)

    Public MustOverride Function SaveRecord() As Boolean

    ''' <summary>
    ''' Runs before the window leaves the record shown (New, First, Next...): when the record has
    ''' unsaved changes (the window's Changed), it asks whether to save them first.
    ''' </summary>
    Public Sub CheckForChanges()
        Dim frm As Object = Me
        If frm.Changed Then
            If MessageBox.Show("Να αποθηκευτούν οι αλλαγές;", "Αποθήκευση", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                SaveRecord()
            End If
        End If
    End Sub

End Class
