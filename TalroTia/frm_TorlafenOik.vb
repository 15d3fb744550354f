Imports TalroTia.DAL

''' <summary>
''' Menu window where every click creates a fresh screen. Income and overall view open in demo mode
''' too, while the other screens show only a notice. The cash desk button is disabled and has no
''' handler.
''' </summary>
Public Class frm_TorlafenOik

    ''' <summary>
    ''' Wired to bt_Esoda through Handles, so the method name does not decide which button triggers
    ''' it.
    ''' </summary>
    Private Sub bt_Esoda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Esoda.Click
        'Creates a new form named myForm
        Dim myForm As New frm_TorlafenOik_Esoda
        ' On any exception the cursor is reset, the message shown and the new form closed.
        Try

            'Set the cursor to an hourglass to indicate
            'that the application is busy.
            Me.Cursor = Cursors.WaitCursor

            'Shows the form as a dialog
            myForm.StartPosition = FormStartPosition.CenterParent
            ' ShowDialog returns only when the dialog closes, so this form keeps the wait cursor
            ' for as long as the dialog is open.
            myForm.ShowDialog(Me)
            myForm.Dispose()

            'Sets the cursor to default
            Me.Cursor = Cursors.Default

        Catch ex As Exception

            'Sets the cursor to default
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

            'Close the form
            myForm.Close()

        End Try

    End Sub

    Private Sub bt_OverallView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_OverallView.Click
        'Creates a new form named myForm
        Dim myForm As New frm_TorlafenOik_OverallView
        Try

            'Set the cursor to an hourglass to indicate
            'that the application is busy.
            Me.Cursor = Cursors.WaitCursor

            'Show the form as MDI child
            myForm.MdiParent = Me.Parent.Parent
            ' Me.Parent.Parent must be the MDI container form. If this form has no parent, or its
            ' grandparent is not such a form, the error is shown and nothing opens. Show does
            ' not block, so the cursor resets at once.
            myForm.Show()

            'Sets the cursor to default
            Me.Cursor = Cursors.Default

        Catch ex As Exception

            'Sets the cursor to default
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

            'Close the form
            myForm.Close()

        End Try

    End Sub

    Private Sub frm_TorlafenOik_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' KeyPreview is set on the form, so Escape arrives here even when a button has the focus.
        If e.KeyCode = Keys.Escape Then

            'Close the form
            Me.Close()

        End If
    End Sub

    Private Sub bt_Exoda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Exoda.Click
        ' In demo mode this screen is never created; only the notice is shown.
        If Globals.Mode_Demo = False Then
            'Creates a new form named myForm
            Dim myForm As New frm_TorlafenOik_Exoda
            Try

                'Set the cursor to an hourglass to indicate
                'that the application is busy.
                Me.Cursor = Cursors.WaitCursor

                'Shows the form as a dialog
                myForm.StartPosition = FormStartPosition.CenterParent
                ' Opened modally like the income screen, unlike the screens shown as MDI children.
                myForm.ShowDialog(Me)
                myForm.Dispose()

                'Sets the cursor to default
                Me.Cursor = Cursors.Default

            Catch ex As Exception

                'Sets the cursor to default
                Me.Cursor = Cursors.Default
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

                'Close the form
                myForm.Close()

            End Try

        Else
            MessageBox.Show("Demo Version", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub bt_Vevaioseis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Vevaioseis.Click
        If Globals.Mode_Demo = False Then
            'Creates a new form named myForm
            Dim myForm As New frm_TorlafenOik_Vevaioseis
            Try

                'Set the cursor to an hourglass to indicate
                'that the application is busy.
                Me.Cursor = Cursors.WaitCursor

                'Show the form as MDI child
                myForm.MdiParent = Me.Parent.Parent
                ' Same MDI parent rule as the overall view: without that grandparent form the
                ' screen shows the error and does not open.
                myForm.Show()

                'Sets the cursor to default
                Me.Cursor = Cursors.Default

            Catch ex As Exception

                'Sets the cursor to default
                Me.Cursor = Cursors.Default
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

                'Close the form
                myForm.Close()

            End Try

        Else
            MessageBox.Show("Demo Version", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub bt_Eispraxeis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Eispraxeis.Click
        If Globals.Mode_Demo = False Then
            'Creates a new form named myForm
            Dim myForm As New frm_TorlafenOik_Eispraxeis
            Try

                'Set the cursor to an hourglass to indicate
                'that the application is busy.
                Me.Cursor = Cursors.WaitCursor

                'Show the form as MDI child
                myForm.MdiParent = Me.Parent.Parent
                myForm.Show()

                'Sets the cursor to default
                Me.Cursor = Cursors.Default

            Catch ex As Exception

                'Sets the cursor to default
                Me.Cursor = Cursors.Default
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

                'Close the form
                myForm.Close()

            End Try

        Else
            MessageBox.Show("Demo Version", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub frm_TorlafenOik_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Repeats the designer position so the window always sits at the top-left of its container
        ' under the Manual start position.
        Me.Location = New Point(1, 1)
    End Sub

    Private Sub bt_Plirotheda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Plirotheda.Click
        If Globals.Mode_Demo = False Then
            'Creates a new form named myForm
            Dim myForm As New frm_TorlafenOik_Plirotheda
            Try

                'Set the cursor to an hourglass to indicate
                'that the application is busy.
                Me.Cursor = Cursors.WaitCursor

                'Show the form as MDI child
                myForm.MdiParent = Me.Parent.Parent
                myForm.Show()

                'Sets the cursor to default
                Me.Cursor = Cursors.Default

            Catch ex As Exception

                'Sets the cursor to default
                Me.Cursor = Cursors.Default
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

                'Close the form
                myForm.Close()

            End Try

        Else
            MessageBox.Show("Demo Version", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub bt_Endalmatopii_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Endalmatopii.Click
        If Globals.Mode_Demo = False Then
            'Creates a new form named myForm
            Dim myForm As New frm_TorlafenOik_Endalmatop
            Try

                'Set the cursor to an hourglass to indicate
                'that the application is busy.
                Me.Cursor = Cursors.WaitCursor

                'Show the form as MDI child
                myForm.MdiParent = Me.Parent.Parent
                myForm.Show()

                'Sets the cursor to default
                Me.Cursor = Cursors.Default

            Catch ex As Exception

                'Sets the cursor to default
                Me.Cursor = Cursors.Default
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

                'Close the form
                myForm.Close()

            End Try

        Else
            MessageBox.Show("Demo Version", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Taxpayer transaction card, blocked in demo mode like the other screens except income and
    ''' overall view.
    ''' </summary>
    Private Sub ubt_CitizensTransactions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ubt_CitizensTransactions.Click
        If Globals.Mode_Demo = False Then
            'Creates a new form named myForm
            Dim myForm As New frm_TorlafenOik_SearchCitizensTransactions
            Try

                'Set the cursor to an hourglass to indicate
                'that the application is busy.
                Me.Cursor = Cursors.WaitCursor

                'Show the form as MDI child
                myForm.MdiParent = Me.Parent.Parent
                myForm.Show()

                'Sets the cursor to default
                Me.Cursor = Cursors.Default

            Catch ex As Exception

                'Sets the cursor to default
                Me.Cursor = Cursors.Default
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

                'Close the form
                myForm.Close()

            End Try

        Else
            MessageBox.Show("Demo Version", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
End Class
