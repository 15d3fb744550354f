''' <summary>
''' Shows two DataSets in grids: the caller passes them, with Eponymia and AFM, to Init_Data, and
''' Load fills the text boxes and binds each set's first table.
''' </summary>
Public Class frm_TorlafenOik_ViewCitizensTransactions

    Private ds_Ofeil As New DataSet
    Private ds_Prom As New DataSet
    Private Eponymia As String = ""
    Private AFM As String = ""

    Private Sub frm_TorlafenOik_ViewCitizensTransactions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txt_Eponymia.Text = Eponymia
        txt_AFM.Text = AFM

        ' The grid is bound and its placeholder label hidden only when a first table exists and
        ' has rows; otherwise the label stays visible.
        If ds_Ofeil.Tables.Count > 0 Then
            If ds_Ofeil.Tables(0).Rows.Count > 0 Then
                lbl_Esoda.Visible = False
                GridEX_Ofeil.DataSource = ds_Ofeil.Tables(0)
            End If
        End If
        If ds_Prom.Tables.Count > 0 Then
            If ds_Prom.Tables(0).Rows.Count > 0 Then
                lbl_Exoda.Visible = False
                GridEX_Prom.DataSource = ds_Prom.Tables(0)
            End If
        End If
    End Sub
    Private Sub frm_TorlafenOik_ViewCitizensTransactions_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Call this before showing the form, because Load reads these fields only once; a Nothing
    ''' DataSet makes Load throw.
    ''' </summary>
    Public Sub Init_Data(ByVal pds_Ofeil As DataSet, ByVal pds_Prom As DataSet, ByVal pEponymia As String, ByVal pAFM As String)
        ds_Ofeil = pds_Ofeil
        ds_Prom = pds_Prom
        Eponymia = pEponymia
        AFM = pAFM
    End Sub
End Class
