' Shows, for one Xrisi picked from the combo box, a set of totals and percentages read from stored
' procedures on the TorlafenOik connection. Load binds the combo to the MIS_Xriseis rows. Each
' change of selection copies the chosen text into the Xrisi field and calls Fill_Xrisi. Fill_Xrisi
' clears every box and label, then runs eight procedures in a fixed order on one connection. The
' Decimal fields carry results from one section to the next, since several percentages divide by a
' figure set earlier in the same call. The Prev and Next buttons move the selection by one index
' and keep their enabled state matched to the ends of the list.
Imports TalroTia.DAL
Imports TalroTia.Objects
Imports System.Data.SqlClient

Public Class frm_TorlafenOik_OverallView

    ''' <summary>
    ''' Figures shared across the sections of Fill_Xrisi, each rounded to two decimals. They are not
    ''' cleared at its start, so when a procedure returns no row, the value from the previously
    ''' shown Xrisi stays in place for later sums and percentages.
    ''' </summary>
    Dim Anamorf_Exoda As Decimal
    Dim Proypol_Exoda As Decimal
    Dim SynVevaiotheda As Decimal
    Dim Diagrafes As Decimal
    Dim Eispraxtheda As Decimal
    Dim ParastatikaDap As Decimal
    Dim Endalmatop As Decimal
    Dim Plirotheda As Decimal
    Dim AplirotaTim As Decimal
    Dim Xrisi As String = ""


#Region "Form Cycle"
    Private Sub frm_TorlafenOik_OverallView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frm_TorlafenOik_OverallView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Every row of MIS_Xriseis becomes an entry in cmb_Xrisis. No ORDER BY is given, so
            ' the list order, and with it which row is index 0, is whatever the server returns.
            Dim ds_Xrisis As DataSet = Globals.GetDataSet("select * from MIS_Xriseis", "TorlafenOik")

            ' When the query yields no table at all, neither branch runs and the form stays open
            ' with an empty list.
            If ds_Xrisis.Tables.Count > 0 Then
                If ds_Xrisis.Tables(0).Rows.Count > 0 Then
                    ' The display member goes first: binding already selects row 0, and the year
                    ' handler reads the selected item's text.
                    cmb_Xrisis.DisplayMember = "Xrisi"
                    ' Assigning the data source raises SelectedIndexChanged, so Fill_Xrisi first
                    ' runs from inside this Try; a failure there lands in the Catch below and
                    ' closes the form.
                    cmb_Xrisis.DataSource = ds_Xrisis.Tables(0)
                    ' Lets pending window messages from the binding be processed before the text
                    ' is set.
                    System.Windows.Forms.Application.DoEvents()
                    cmb_Xrisis.Text = ds_Xrisis.Tables(0).Rows(0)("Xrisi")
                    ' Index 0 is selected and bt_Next moves to lower indices, so it starts
                    ' disabled.
                    bt_Next.Enabled = False
                Else
                    MessageBox.Show("Αδύνατη ανάκτηση δεδομένων. Δεν υπάρχει Χρήση.")
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & ControlChars.CrLf & "[" & ex.Message & "]")
            ' BeginInvoke queues Close so that it runs after Load has returned rather than from
            ' inside it.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End Try
    End Sub
#End Region

#Region "Etoumo Edo"


    ''' <summary>
    ''' Runs each stored procedure with the current Xrisi, uses only the first row, rounds the value
    ''' to two decimals and shows it with the "#,#0.00" format. For example, 1234.5 becomes 1,234.50
    ''' under a culture with comma grouping. A DBNull value becomes 0 and is shown as a plain 0.
    ''' Each reader is closed before the next ExecuteReader, so only one reader is open on the
    ''' shared connection at a time.
    ''' </summary>
    Private Sub Fill_Xrisi()

        ' GetNewConnection returns the connection already open, so ExecuteReader can run on it.
        Dim conn As SqlConnection = Globals.GetNewConnection("TorlafenOik")
        Dim Com As New SqlCommand
        Dim Com_Params As SqlParameter
        Dim dr As SqlDataReader = Nothing

        Try
            ' Everything is blanked first, so a section that finds no row or a zero divisor leaves
            ' its output empty rather than showing the previous Xrisi's text.
            txt_Num_Anamorf.Num_Text = ""
            txt_Num_AplirotaTimolog.Num_Text = ""
            txt_Num_Arxikos.Num_Text = ""
            txt_Num_Diagraf.Num_Text = ""
            txt_Num_Edalmatopoii.Num_Text = ""
            txt_Num_EisprakYpoloipo.Num_Text = ""
            txt_Num_Eispraxth.Num_Text = ""
            txt_Num_ParastatDapanon.Num_Text = ""
            txt_Num_Plirotheda.Num_Text = ""
            txt_Num_SynVevaiotheda.Num_Text = ""
            txt_Num_Telikos.Num_Text = ""

            lbl_Pososto_Anamorf.Text = ""
            lbl_Pososto_AplirotaTim.Text = ""
            lbl_Pososto_EisprakteoYpol.Text = ""
            lbl_Pososto_Endalmatopii.Text = ""
            lbl_Pososto_Plirotheda.Text = ""
            lbl_Pososto_Diagrafeda.Text = ""


            ' Exit Try still reaches the disposal and close steps in Finally, leaving every
            ' field blank.
            If Xrisi = "" Then Exit Try

            '**** Υπολογισμός Αρχικού Προϋπ ****
            Com = New SqlCommand("usp_MIS_Ethsia_Proypol_Exoda", conn)
            Com.CommandType = CommandType.StoredProcedure
            Com_Params = New SqlParameter("@Xrisi", SqlDbType.Int)
            ' Xrisi is text but the parameter is typed Int, so the value must convert to an
            ' integer when the command executes, or ExecuteReader throws.
            Com_Params.Value = Xrisi
            Com.Parameters.Add(Com_Params)
            dr = Com.ExecuteReader
            ' HasRows and then Read guard against an empty result; a second row, if any, is
            ' ignored.
            If dr.HasRows Then
                If dr.Read Then
                    If dr("Proypol_Exoda") IsNot DBNull.Value Then
                        Proypol_Exoda = Math.Round(dr("Proypol_Exoda"), 2)
                        txt_Num_Arxikos.Num_Text = Proypol_Exoda.ToString("#,#0.00")
                    Else
                        Proypol_Exoda = 0
                        txt_Num_Arxikos.Num_Text = 0
                    End If
                End If
            End If
            dr.Close()

            '**** Υπολογισμός Αναμορφώσεων Έξοδα****
            Com = New SqlCommand("usp_MIS_Ethsia_Anamorf_Exoda", conn)
            Com.CommandType = CommandType.StoredProcedure
            Com_Params = New SqlParameter("@Xrisi", SqlDbType.Int)
            Com_Params.Value = Xrisi
            Com.Parameters.Add(Com_Params)
            dr = Com.ExecuteReader
            If dr.HasRows Then
                If dr.Read Then
                    If dr("Anamorf_Exoda") IsNot DBNull.Value Then
                        Anamorf_Exoda = Math.Round(dr("Anamorf_Exoda"), 2)
                        txt_Num_Anamorf.Num_Text = Anamorf_Exoda.ToString("#,#0.00")
                    Else
                        Anamorf_Exoda = 0
                        txt_Num_Anamorf.Num_Text = 0
                    End If
                End If
            End If

            '**** Υπολογισμός Τελικού Προϋπ ****
            If Not Proypol_Exoda = 0 Then
                txt_Num_Telikos.Num_Text = Math.Round(Proypol_Exoda + Anamorf_Exoda, 2)
                lbl_Pososto_Anamorf.Text = Math.Round((Anamorf_Exoda / Proypol_Exoda) * 100, 0) & "%"
                ' A minus sign anywhere in the label text marks a negative percentage and paints
                ' it red; a result that rounds to 0 shows as 0% in black.
                If InStr(lbl_Pososto_Anamorf.Text, "-") > 0 Then
                    lbl_Pososto_Anamorf.ForeColor = Color.Red
                Else
                    lbl_Pososto_Anamorf.ForeColor = Color.Black
                End If
            Else
                txt_Num_Telikos.Num_Text = Math.Round(Proypol_Exoda + Anamorf_Exoda, 2)
                lbl_Pososto_Anamorf.Text = ""
            End If
            ' This reader stays open through the calculation above and is closed only here, before
            ' the next command.
            dr.Close()

            '**** Υπολογισμεός Συν. Βεβαιωθέντων ****
            Com = New SqlCommand("usp_MIS_Ethsia_Tripl_Beb", conn)
            Com.CommandType = CommandType.StoredProcedure
            Com_Params = New SqlParameter("@Xrisi", SqlDbType.Int)
            Com_Params.Value = Xrisi
            Com.Parameters.Add(Com_Params)
            dr = Com.ExecuteReader
            If dr.HasRows Then
                If dr.Read Then
                    If dr("Tripl_Beb") IsNot DBNull.Value Then
                        SynVevaiotheda = Math.Round(dr("Tripl_Beb"), 2)
                        txt_Num_SynVevaiotheda.Num_Text = SynVevaiotheda.ToString("#,#0.00")
                    Else
                        SynVevaiotheda = 0
                        txt_Num_SynVevaiotheda.Num_Text = 0
                    End If
                End If
            End If
            dr.Close()

            '**** Υπολογισμός Διαγραφές ****
            Com = New SqlCommand("usp_MIS_Ethsia_Diagrafes", conn)
            Com.CommandType = CommandType.StoredProcedure
            Com_Params = New SqlParameter("@Xrisi", SqlDbType.Int)
            Com_Params.Value = Xrisi
            Com.Parameters.Add(Com_Params)
            dr = Com.ExecuteReader
            If dr.HasRows Then
                If dr.Read Then
                    If dr("Diagrafes") IsNot DBNull.Value Then
                        Diagrafes = Math.Round(dr("Diagrafes"), 2)
                        txt_Num_Diagraf.Num_Text = Diagrafes.ToString("#,#0.00")
                        ' Divides by SynVevaiotheda from the previous section, so the two sections
                        ' must keep their order. With a DBNull Diagrafes, the label stays blank.
                        If Not SynVevaiotheda = 0 Then
                            lbl_Pososto_Diagrafeda.Text = Math.Round((Diagrafes / SynVevaiotheda) * 100, 0) & "%"
                            If InStr(lbl_Pososto_Diagrafeda.Text, "-") > 0 Then
                                lbl_Pososto_Diagrafeda.ForeColor = Color.Red
                            Else
                                lbl_Pososto_Diagrafeda.ForeColor = Color.Black
                            End If
                        Else
                            lbl_Pososto_Diagrafeda.Text = ""
                        End If
                    Else
                        Diagrafes = 0
                        txt_Num_Diagraf.Num_Text = 0
                    End If
                End If
            End If
            dr.Close()

            '**** Υπολογισμός Γρ.Εισπ. ****
            Com = New SqlCommand("usp_MIS_Ethsia_Gr_Eispr", conn)
            Com.CommandType = CommandType.StoredProcedure
            Com_Params = New SqlParameter("@Xrisi", SqlDbType.Int)
            Com_Params.Value = Xrisi
            Com.Parameters.Add(Com_Params)
            dr = Com.ExecuteReader
            If dr.HasRows Then
                If dr.Read Then
                    If dr("Gr_Eispr") IsNot DBNull.Value Then
                        Eispraxtheda = Math.Round(dr("Gr_Eispr"), 2)
                        txt_Num_Eispraxth.Num_Text = Eispraxtheda.ToString("#,#0.00")
                    Else
                        Eispraxtheda = 0
                        txt_Num_Eispraxth.Num_Text = 0
                    End If
                End If
            End If
            dr.Close()

            ' The remainder is SynVevaiotheda - Diagrafes - Eispraxtheda, so it depends on all
            ' three earlier sections. For example, 10,000 - 500 - 7,000 = 2,500, shown as 25%. The
            ' box gets the rounded Decimal without the "#,#0.00" format used elsewhere.
            If Not SynVevaiotheda = 0 Then
                txt_Num_EisprakYpoloipo.Num_Text = Math.Round(SynVevaiotheda - Diagrafes - Eispraxtheda, 2)
                lbl_Pososto_EisprakteoYpol.Text = Math.Round((Math.Round(SynVevaiotheda - Diagrafes - Eispraxtheda, 2) / SynVevaiotheda) * 100, 0) & "%"
                If InStr(lbl_Pososto_EisprakteoYpol.Text, "-") > 0 Then
                    lbl_Pososto_EisprakteoYpol.ForeColor = Color.Red
                Else
                    lbl_Pososto_EisprakteoYpol.ForeColor = Color.Black
                End If
            Else
                txt_Num_EisprakYpoloipo.Num_Text = Math.Round(SynVevaiotheda - Diagrafes - Eispraxtheda, 2)
                lbl_Pososto_EisprakteoYpol.Text = ""
            End If

            '***** Υπολογισμός Παρ. Δαπανών ****
            Com = New SqlCommand("usp_MIS_Timol_Sum", conn)
            Com.CommandType = CommandType.StoredProcedure
            Com_Params = New SqlParameter("@Xrisi", SqlDbType.Int)
            Com_Params.Value = Xrisi
            Com.Parameters.Add(Com_Params)
            dr = Com.ExecuteReader
            If dr.HasRows Then
                If dr.Read Then
                    ' Both columns must be non-null; if either is DBNull, the whole figure becomes
                    ' 0. Each is rounded before adding, so 1000.126 and 240.034 give 1000.13 +
                    ' 240.03 = 1240.16.
                    If Not dr("Katharo") Is DBNull.Value AndAlso Not dr("FPA") Is DBNull.Value Then
                        ParastatikaDap = Math.Round(CDec(dr("Katharo")), 2) + Math.Round(CDec(dr("FPA")), 2)
                        txt_Num_ParastatDapanon.Num_Text = ParastatikaDap.ToString("#,#0.00")
                    Else
                        ParastatikaDap = 0
                        txt_Num_ParastatDapanon.Num_Text = 0
                    End If
                End If
            End If
            dr.Close()

            '***** Υπολογιμός Εντ/sμένων ****
            Com = New SqlCommand("usp_MIS_Ethsia_XEP", conn)
            Com.CommandType = CommandType.StoredProcedure
            Com_Params = New SqlParameter("@Xrisi", SqlDbType.Int)
            Com_Params.Value = Xrisi
            Com.Parameters.Add(Com_Params)
            dr = Com.ExecuteReader
            If dr.HasRows Then
                If dr.Read Then
                    If dr("Entalthenta") IsNot DBNull.Value Then
                        Endalmatop = Math.Round(dr("Entalthenta"), 2)
                        txt_Num_Edalmatopoii.Num_Text = Endalmatop.ToString("#,#0.00")
                        ' Divides by ParastatikaDap from the section above, so moving this section
                        ' earlier would use the value left from a previous call.
                        If Not ParastatikaDap = 0 Then
                            lbl_Pososto_Endalmatopii.Text = Math.Round((Endalmatop / ParastatikaDap) * 100, 0) & "%"
                            If InStr(lbl_Pososto_Endalmatopii.Text, "-") > 0 Then
                                lbl_Pososto_Endalmatopii.ForeColor = Color.Red
                            Else
                                lbl_Pososto_Endalmatopii.ForeColor = Color.Black
                            End If
                        Else
                            lbl_Pososto_Endalmatopii.Text = ""
                        End If
                    Else
                        Endalmatop = 0
                        txt_Num_Edalmatopoii.Num_Text = 0
                    End If
                End If
            End If
            dr.Close()


            '***** Υπολογιμός Πληρωθέντων ****
            Com = New SqlCommand("usp_MIS_Ethsia_Plirothenta", conn)
            Com.CommandType = CommandType.StoredProcedure
            Com_Params = New SqlParameter("@Xrisi", SqlDbType.Int)
            Com_Params.Value = Xrisi
            Com.Parameters.Add(Com_Params)
            dr = Com.ExecuteReader
            If dr.HasRows Then
                If dr.Read Then
                    ' Reads the column named Entalthenta, as the XEP section does, and divides by
                    ' Endalmatop from that section. For example, 30,000 over 40,000 shows 75%.
                    If dr("Entalthenta") IsNot DBNull.Value Then
                        Plirotheda = Math.Round(dr("Entalthenta"), 2)
                        txt_Num_Plirotheda.Num_Text = Plirotheda.ToString("#,#0.00")
                        If Not Endalmatop = 0 Then
                            lbl_Pososto_Plirotheda.Text = Math.Round((Plirotheda / Endalmatop) * 100, 0) & "%"
                            If InStr(lbl_Pososto_Plirotheda.Text, "-") > 0 Then
                                lbl_Pososto_Plirotheda.ForeColor = Color.Red
                            Else
                                lbl_Pososto_Plirotheda.ForeColor = Color.Black
                            End If
                        Else
                            lbl_Pososto_Plirotheda.Text = ""
                        End If
                    Else
                        Plirotheda = 0
                        txt_Num_Plirotheda.Num_Text = 0
                    End If
                End If
            End If
            dr.Close()

            '**** Απληρωτα Τιμολόγια ****
            AplirotaTim = Math.Round(ParastatikaDap - Plirotheda, 2)
            txt_Num_AplirotaTimolog.Num_Text = AplirotaTim.ToString("#,#0.00")

            If Not ParastatikaDap = 0 Then
                lbl_Pososto_AplirotaTim.Text = Math.Round((AplirotaTim / ParastatikaDap * 100), 0) & "%"
                If InStr(lbl_Pososto_AplirotaTim.Text, "-") > 0 Then
                    lbl_Pososto_AplirotaTim.ForeColor = Color.Red
                Else
                    lbl_Pososto_AplirotaTim.ForeColor = Color.Black
                End If
            Else
                lbl_Pososto_AplirotaTim.Text = ""
            End If

        Catch ex As Exception
            ' The exception goes back to the caller; SelectedIndexChanged does not catch it.
            Throw (ex)
        Finally
            ' dr stays Nothing when no reader was opened, hence the check below. Closing and
            ' disposing the connection here means every call gets its own from GetNewConnection.
            Com.Dispose()

            If Not dr Is Nothing Then dr.Close()
            conn.Close()
            conn.Dispose()
        End Try
    End Sub

    Private Sub bt_Close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub

    Private Sub cmb_Xrisis_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb_Xrisis.SelectedIndexChanged
        ' Runs on every selection change, including the one raised by binding in Load, and then
        ' matches the buttons to the new index. With a single item, the first test wins: bt_Next
        ' is enabled and bt_Prev disabled.
        Xrisi = cmb_Xrisis.SelectedItem.Text
        Fill_Xrisi()

        If cmb_Xrisis.Items.Count - 1 = cmb_Xrisis.SelectedIndex Then
            bt_Next.Enabled = True
            bt_Prev.Enabled = False
        ElseIf cmb_Xrisis.SelectedIndex = 0 Then
            bt_Next.Enabled = False
            bt_Prev.Enabled = True
        Else
            bt_Next.Enabled = True
            bt_Prev.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' bt_Prev moves to the next higher index. Setting SelectedIndex raises SelectedIndexChanged,
    ''' which reloads the figures and sets the buttons before this handler sets them again to the
    ''' same result.
    ''' </summary>
    Private Sub bt_Prev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_Prev.Click
        If Not cmb_Xrisis.SelectedIndex = cmb_Xrisis.Items.Count - 1 Then
            cmb_Xrisis.SelectedIndex = cmb_Xrisis.SelectedIndex + 1
            If cmb_Xrisis.SelectedIndex = cmb_Xrisis.Items.Count - 1 Then
                bt_Next.Enabled = True
                bt_Prev.Enabled = False
            Else
                bt_Next.Enabled = True
                bt_Prev.Enabled = True
            End If
        Else
            bt_Next.Enabled = True
            bt_Prev.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' bt_Next moves to the next lower index, with the same reload through SelectedIndexChanged as
    ''' bt_Prev.
    ''' </summary>
    Private Sub bt_Next_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_Next.Click
        If Not cmb_Xrisis.SelectedIndex = 0 Then
            cmb_Xrisis.SelectedIndex = cmb_Xrisis.SelectedIndex - 1
            If cmb_Xrisis.SelectedIndex = 0 Then
                bt_Next.Enabled = False
                bt_Prev.Enabled = True
            Else
                bt_Next.Enabled = True
                bt_Prev.Enabled = True
            End If
        Else
            bt_Next.Enabled = False
            bt_Prev.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Swallowing every key press keeps typed text out of the combo, so Xrisi can only come from a
    ''' listed item.
    ''' </summary>
    Private Sub cmb_Xrisis_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmb_Xrisis.KeyPress
        e.Handled = True
    End Sub

    Private Sub bt_Compare_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_Compare.Click
        ' The comparison dialog is blocked in demo mode. Otherwise it is shown modally, centred on
        ' this form, and disposed once closed.
        If Globals.Mode_Demo = False Then
            Dim frm As New frm_TorlafenOik_CompareXrisis
            frm.StartPosition = FormStartPosition.CenterParent
            frm.ShowDialog(Me)
            frm.Dispose()
        Else
            MessageBox.Show("Demo Version", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
    End Sub

    Private Sub bt_Graphs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_Graphs.Click
        ' Opened without the Mode_Demo check that bt_Compare makes.
        Dim frm As New frm_TorlafenOik_Graphs_OV
        frm.StartPosition = FormStartPosition.CenterParent
        frm.ShowDialog(Me)
        frm.Dispose()
    End Sub
#End Region

End Class
