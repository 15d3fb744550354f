''' <summary>
''' A launcher form, shown as an MDI child, that opens other application windows in the same MDI
''' parent. Load enables each launch button only when DAL.Globals.App_ConStrings contains that
''' button's key, and MouseEnter re-runs Load so these states follow later changes to that
''' dictionary. Each click handler first calls Form_Open, which focuses an existing child with the
''' same Name; a new child is created only when none is found. Clicks and focus on the form or its
''' group boxes send it behind the other MDI children.
''' </summary>
Public Class frm_App_Groups
    Private M_Drag As Boolean
    Private Start As Point




    ''' <summary>
    ''' Fits the form inside its MDI parent, minus 30 pixels of width and 130 of height. For
    ''' example, a 1024x768 parent gives 994x638. Without a parent the size is left as it is.
    ''' </summary>
    Private Sub frm_App_Groups_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If Not Me.MdiParent Is Nothing Then
            Me.Size = New System.Drawing.Size(Me.MdiParent.Size.Width - 30, Me.MdiParent.Size.Height - 130)

        End If
    End Sub

    Private Sub bt_Torlafen_Gardetro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Torlafen_Gardetro.Click
        ' The handler does nothing while this form's cursor is Hand.
        If Me.Cursor.Equals(Cursors.Hand) = True Then Exit Sub
        ' Gives a single instance per window: an open child with this Name is focused instead. The
        ' string must equal the child form's Name property.
        If Form_Open("frm_Torlafen_Gardetro") = True Then Exit Sub
        ' The wait cursor and Refresh repaint the form before the child is constructed and shown,
        ' which may take time.
        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()
        Dim child As New frm_Torlafen_Gardetro
        ' Attaches the child to this form's MDI parent, so Form_Open can find it on later clicks.
        child.MdiParent = Me.MdiParent
        child.Show()

        Me.Refresh()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Same launch sequence as the other buttons: cursor guard, single-instance check, then create
    ''' and show.
    ''' </summary>
    Private Sub bt_Protocol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Protocol.Click
        If Me.Cursor.Equals(Cursors.Hand) = True Then Exit Sub
        If Form_Open("frm_Protocol") = True Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()
        Dim child As New frm_Protocol
        child.MdiParent = Me.MdiParent
        child.Show()
        Me.Refresh()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub bt_TorlafenOik_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_TorlafenOik.Click
        If Me.Cursor.Equals(Cursors.Hand) = True Then Exit Sub
        If Form_Open("frm_TorlafenOik") = True Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()
        Dim child As New frm_TorlafenOik
        child.MdiParent = Me.MdiParent
        child.Show()
        Me.Refresh()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub grp_01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grp_01.Click
        ' Keeps the launcher behind other MDI children when the user clicks or enters it.
        Me.SendToBack()
    End Sub

    Private Sub grp_01_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grp_01.Enter
        Me.SendToBack()
    End Sub

    Private Sub grp_02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grp_02.Click
        Me.SendToBack()
    End Sub

    Private Sub grp_02_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grp_02.Enter
        Me.SendToBack()
    End Sub

    Private Sub grp_03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grp_03.Click
        Me.SendToBack()
    End Sub

    Private Sub grp_03_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grp_03.Enter
        Me.SendToBack()
    End Sub

    Private Sub frm_App_Groups_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Click
        Me.SendToBack()
    End Sub

    Private Sub frm_App_Groups_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter
        Me.SendToBack()
    End Sub

    Private Sub frm_App_Groups_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load also runs on every MouseEnter, so this check adds the menu item only once.
        If Me.C_M.MenuItems.Count = 0 Then
            Me.C_M.MenuItems.Add("Αποθήκευση Εμφάνισης", AddressOf DAL.Globals.Save_Group_Settings)
        End If

        ' Only the presence of the key is tested; its value is not read here.
        If DAL.Globals.App_ConStrings.ContainsKey("Torlafen_Gardetro") = True Then
            Me.bt_Torlafen_Gardetro.Enabled = True
        Else
            Me.bt_Torlafen_Gardetro.Enabled = False
        End If

        If DAL.Globals.App_ConStrings.ContainsKey("Protocol") = True Then
            Me.bt_Protocol.Enabled = True
        Else
            Me.bt_Protocol.Enabled = False
        End If
        ' The key name differs from the form opened by this button, frm_Fleet_SynolikiEikona.
        If DAL.Globals.App_ConStrings.ContainsKey("Fleet_Manage") = True Then
            Me.bt_Fleet_Manage.Enabled = True
        Else
            Me.bt_Fleet_Manage.Enabled = False
        End If
        If DAL.Globals.App_ConStrings.ContainsKey("Misth") = True Then
            Me.bt_Misth.Enabled = True
        Else
            Me.bt_Misth.Enabled = False
        End If
        If DAL.Globals.App_ConStrings.ContainsKey("TorlafenOik") = True Then
            Me.bt_TorlafenOik.Enabled = True
        Else
            Me.bt_TorlafenOik.Enabled = False
        End If
        If DAL.Globals.App_ConStrings.ContainsKey("TorlafenOTA") = True Then
            Me.ubt_TorlafenOTA.Enabled = True
        Else
            Me.ubt_TorlafenOTA.Enabled = False
        End If
        If DAL.Globals.App_ConStrings.ContainsKey("Kliseis") = True Then
            Me.ubt_Kliseis.Enabled = True
        Else
            Me.ubt_Kliseis.Enabled = False
        End If
    End Sub

    Private Sub frm_App_Groups_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter
        ' Repeats the Load logic with no sender or event arguments. This refreshes the enabled
        ' state of the buttons each time the mouse enters the form.
        frm_App_Groups_Load(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Scans the parent's MDI children in order and compares each Name with pName. At the first
    ''' match it focuses that window and returns True. Otherwise it returns False. It relies on
    ''' MdiParent being set.
    ''' </summary>
    Public Function Form_Open(ByVal pName As String) As Boolean
        For ix As Integer = 0 To Me.MdiParent.MdiChildren.Length - 1
            If Me.MdiParent.MdiChildren(ix).Name = pName Then
                Me.MdiParent.MdiChildren(ix).Focus()
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub bt_Fleet_Manage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Fleet_Manage.Click
        If Me.Cursor.Equals(Cursors.Hand) = True Then Exit Sub
        ' The string checked must match the Name of the class created below, or a second copy
        ' would open.
        If Form_Open("frm_Fleet_SynolikiEikona") = True Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()
        Dim child As New frm_Fleet_SynolikiEikona
        child.MdiParent = Me.MdiParent
        child.Show()
        Me.Refresh()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same launch sequence, opening frm_Kliseis_OverallView.
    ''' </summary>
    Private Sub ubt_Kliseis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_Kliseis.Click
        If Me.Cursor.Equals(Cursors.Hand) = True Then Exit Sub
        If Form_Open("frm_Kliseis_OverallView") = True Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()
        Dim child As New frm_Kliseis_OverallView
        child.MdiParent = Me.MdiParent
        child.Show()
        Me.Refresh()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same launch sequence, opening frm_TorlafenOTA.
    ''' </summary>
    Private Sub ubt_TorlafenOTA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubt_TorlafenOTA.Click
        If Me.Cursor.Equals(Cursors.Hand) = True Then Exit Sub
        If Form_Open("frm_TorlafenOTA") = True Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()
        Dim child As New frm_TorlafenOTA
        child.MdiParent = Me.MdiParent
        child.Show()
        Me.Refresh()
        Me.Cursor = Cursors.Default
    End Sub
End Class
