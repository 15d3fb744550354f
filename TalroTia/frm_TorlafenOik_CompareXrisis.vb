''' <summary>
''' Compares two financial years side by side: it shows a set of figures for each year and the
''' percentage change of each figure from one year to the other. Fill_Xrisi_01 and Fill_Xrisi_02
''' each load one year into their own column of boxes. Each runs a fixed series of stored procedures
''' and keeps the numbers in its own set of Decimal fields. Compute_Pososta then reads those fields
''' and two derived boxes and writes one percentage label per figure, so it must run after both Fill
''' routines. On load the years in MIS_Xriseis fill the combo and the first two are compared. The
''' Prev and Next buttons slide the pair one year along the list, using the selected index and the
''' group-box captions to tell which column the selection is on.
''' </summary>
Public Class frm_TorlafenOik_CompareXrisis

#Region "Variables"
    ''' <summary>
    ''' Values last loaded by Fill_Xrisi_01: eight come from stored procedures and AplirotaTim is
    ''' derived. Each is rounded to two decimals and is 0 when the year is blank, has no row or
    ''' returns DBNull. Compute_Pososta uses them as the base of each percentage, so a 0 here leaves
    ''' that percentage blank. The final budget and the receivable balance have no field and are
    ''' read back from their boxes.
    ''' </summary>
    Private Anamorf_Exoda As Decimal
    Private Proypol_Exoda As Decimal
    Private SynVevaiotheda As Decimal
    Private Diagrafes As Decimal
    Private Eispraxtheda As Decimal
    Private ParastatikaDap As Decimal
    Private Endalmatop As Decimal
    Private Plirotheda As Decimal
    Private AplirotaTim As Decimal
    ''' <summary>
    ''' The same nine values for the year loaded by Fill_Xrisi_02, which Compute_Pososta compares
    ''' against the base set above. They change only when Fill_Xrisi_02 runs again.
    ''' </summary>
    Private Anamorf_Exoda_02 As Decimal
    Private Proypol_Exoda_02 As Decimal
    Private SynVevaiotheda_02 As Decimal
    Private Diagrafes_02 As Decimal
    Private Eispraxtheda_02 As Decimal
    Private ParastatikaDap_02 As Decimal
    Private Endalmatop_02 As Decimal
    Private Plirotheda_02 As Decimal
    Private AplirotaTim_02 As Decimal
#End Region

#Region "Custom Functions"

    Private Sub Fill_Xrisi_01(ByVal pXrisi As String)
        ' Each call gets its own connection, which the Finally block closes and disposes, so the
        ' two columns' loads share nothing but the connection name.
        Dim local_connection As SqlClient.SqlConnection = DAL.Globals.GetNewConnection("TorlafenOik")
        Dim local_command As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim local_reader As SqlClient.SqlDataReader = Nothing
        Dim parameter As SqlClient.SqlParameter

        Try
            ' The boxes are cleared and the Decimal fields reset first, so a year with no data
            ' shows blanks and counts as 0.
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
            Proypol_Exoda = 0
            Anamorf_Exoda = 0
            SynVevaiotheda = 0
            Diagrafes = 0
            Eispraxtheda = 0
            ParastatikaDap = 0
            Endalmatop = 0
            Plirotheda = 0
            AplirotaTim = 0

            ' An empty year skips all queries. Exit Try still runs the Finally block, so the
            ' connection is released and the column stays blank with every field at 0.
            If pXrisi = "" Then Exit Try

            'Αρχικός προϋπολογισμός εξόδων
            local_command = New SqlClient.SqlCommand("usp_MIS_Ethsia_Proypol_Exoda", local_connection)
            local_command.CommandType = CommandType.StoredProcedure
            parameter = New SqlClient.SqlParameter("@Xrisi", SqlDbType.Int)
            ' The year text is converted to an integer when the command runs, so text that is not
            ' a number raises an exception, which goes on to the caller.
            parameter.Value = pXrisi
            local_command.Parameters.Add(parameter)
            local_reader = local_command.ExecuteReader
            ' With no row the field stays 0 and the box stays blank. A DBNull value
            ' sets both the field and the box to 0.
            If local_reader.HasRows AndAlso local_reader.Read Then
                If Not local_reader("Proypol_Exoda") Is DBNull.Value Then
                    ' The value is rounded to two decimals with halves going to the even digit
                    ' (for a decimal column 10.125 gives 10.12). The box then shows it with group
                    ' separators and two decimals, e.g. 1234.5 as 1,234.50, using the current
                    ' culture's separators.
                    Proypol_Exoda = Math.Round(local_reader("Proypol_Exoda"), 2)
                    txt_Num_Arxikos.Num_Text = Proypol_Exoda.ToString("#,#0.00")
                Else
                    Proypol_Exoda = 0
                    txt_Num_Arxikos.Num_Text = 0
                End If
            End If
            local_reader.Close()

            'Αναμορφώσεις εξόδων 
            local_command = New SqlClient.SqlCommand("usp_MIS_Ethsia_Anamorf_Exoda", local_connection)
            local_command.CommandType = CommandType.StoredProcedure
            parameter = New SqlClient.SqlParameter("@Xrisi", SqlDbType.Int)
            parameter.Value = pXrisi
            local_command.Parameters.Add(parameter)
            local_reader = local_command.ExecuteReader
            If local_reader.HasRows AndAlso local_reader.Read Then
                If Not local_reader("Anamorf_Exoda") Is DBNull.Value Then
                    Anamorf_Exoda = Math.Round(local_reader("Anamorf_Exoda"), 2)
                    txt_Num_Anamorf.Num_Text = Anamorf_Exoda.ToString("#,#0.00")
                Else
                    Anamorf_Exoda = 0
                    txt_Num_Anamorf.Num_Text = 0
                End If
            End If
            ' The final budget adds the revisions, negative ones too, as the overall view does.
            ' Example: 1,000.00 with -50.00 gives 950.00.
            'Τελικός προϋπολογισμός εξόδων
            txt_Num_Telikos.Num_Text = Math.Round(Proypol_Exoda + Anamorf_Exoda, 2)
            local_reader.Close()

            'Τριμηνιαία Βεβαιωμένα 
            local_command = New SqlClient.SqlCommand("usp_MIS_Ethsia_Tripl_Beb", local_connection)
            local_command.CommandType = CommandType.StoredProcedure
            parameter = New SqlClient.SqlParameter("@Xrisi", SqlDbType.Int)
            parameter.Value = pXrisi
            local_command.Parameters.Add(parameter)
            local_reader = local_command.ExecuteReader
            If local_reader.HasRows AndAlso local_reader.Read Then
                If Not local_reader("Tripl_Beb") Is DBNull.Value Then
                    SynVevaiotheda = Math.Round(local_reader("Tripl_Beb"), 2)
                    txt_Num_SynVevaiotheda.Num_Text = SynVevaiotheda.ToString("#,#0.00")
                Else
                    SynVevaiotheda = 0
                    txt_Num_SynVevaiotheda.Num_Text = 0
                End If
            End If
            local_reader.Close()

            'Διαγραφές
            local_command = New SqlClient.SqlCommand("usp_MIS_Ethsia_Diagrafes", local_connection)
            local_command.CommandType = CommandType.StoredProcedure
            parameter = New SqlClient.SqlParameter("@Xrisi", SqlDbType.Int)
            parameter.Value = pXrisi
            local_command.Parameters.Add(parameter)
            local_reader = local_command.ExecuteReader
            If local_reader.HasRows AndAlso local_reader.Read Then
                If Not local_reader("Diagrafes") Is DBNull.Value Then
                    Diagrafes = Math.Round(local_reader("Diagrafes"), 2)
                    txt_Num_Diagraf.Num_Text = Diagrafes.ToString("#,#0.00")
                Else
                    Diagrafes = 0
                    txt_Num_Diagraf.Num_Text = 0
                End If
            End If
            local_reader.Close()

            'Ενταλθέντα Γραμμ.Εισπρ.
            local_command = New SqlClient.SqlCommand("usp_MIS_Ethsia_Gr_Eispr", local_connection)
            local_command.CommandType = CommandType.StoredProcedure
            parameter = New SqlClient.SqlParameter("@Xrisi", SqlDbType.Int)
            parameter.Value = pXrisi
            local_command.Parameters.Add(parameter)
            local_reader = local_command.ExecuteReader
            If local_reader.HasRows AndAlso local_reader.Read Then
                If Not local_reader("Gr_Eispr") Is DBNull.Value Then
                    Eispraxtheda = Math.Round(local_reader("Gr_Eispr"), 2)
                    txt_Num_Eispraxth.Num_Text = Eispraxtheda.ToString("#,#0.00")
                Else
                    Eispraxtheda = 0
                    txt_Num_Eispraxth.Num_Text = 0
                End If
            End If
            local_reader.Close()

            ' The receivable balance is confirmed minus write-offs minus collected, from the
            ' fields just set, e.g. 1,000.00 - 50.00 - 700.00 = 250.00. A negative result is shown
            ' as is. It is written without the thousands format and has no field, so
            ' Compute_Pososta reads it back from this box.
            If SynVevaiotheda > 0 Then
                txt_Num_EisprakYpoloipo.Num_Text = Math.Round(SynVevaiotheda - Diagrafes - Eispraxtheda, 2)
            Else
                txt_Num_EisprakYpoloipo.Num_Text = Math.Round(SynVevaiotheda - Diagrafes - Eispraxtheda, 2)
            End If

            'Τιμολόγια Άθροισμα Καθαρό και Φπα
            local_command = New SqlClient.SqlCommand("usp_MIS_Timol_Sum", local_connection)
            local_command.CommandType = CommandType.StoredProcedure
            parameter = New SqlClient.SqlParameter("@Xrisi", SqlDbType.Int)
            parameter.Value = pXrisi
            local_command.Parameters.Add(parameter)
            local_reader = local_command.ExecuteReader
            If local_reader.HasRows AndAlso local_reader.Read Then
                If Not local_reader("Katharo") Is DBNull.Value AndAlso Not local_reader("FPA") Is DBNull.Value Then
                    ParastatikaDap = Math.Round(CDec(local_reader("Katharo")), 2) + Math.Round(CDec(local_reader("FPA")), 2)
                    txt_Num_ParastatDapanon.Num_Text = ParastatikaDap.ToString("#,#0.00")
                Else
                    ParastatikaDap = 0
                    txt_Num_ParastatDapanon.Num_Text = 0
                End If
            End If
            local_reader.Close()

            'Ενταλθέντα Χ.Ε.Π.
            local_command = New SqlClient.SqlCommand("usp_MIS_Ethsia_XEP", local_connection)
            local_command.CommandType = CommandType.StoredProcedure
            parameter = New SqlClient.SqlParameter("@Xrisi", SqlDbType.Int)
            parameter.Value = pXrisi
            local_command.Parameters.Add(parameter)
            local_reader = local_command.ExecuteReader
            If local_reader.HasRows AndAlso local_reader.Read Then
                If Not local_reader("Entalthenta") Is DBNull.Value Then
                    Endalmatop = Math.Round(local_reader("Entalthenta"), 2)
                    txt_Num_Edalmatopoii.Num_Text = Endalmatop.ToString("#,#0.00")
                Else
                    Endalmatop = 0
                    txt_Num_Edalmatopoii.Num_Text = 0
                End If
            End If
            local_reader.Close()

            'Πληρωθέντα
            local_command = New SqlClient.SqlCommand("usp_MIS_Ethsia_Plirothenta", local_connection)
            local_command.CommandType = CommandType.StoredProcedure
            parameter = New SqlClient.SqlParameter("@Xrisi", SqlDbType.Int)
            parameter.Value = pXrisi
            local_command.Parameters.Add(parameter)
            local_reader = local_command.ExecuteReader
            If local_reader.HasRows AndAlso local_reader.Read Then
                If Not local_reader("Entalthenta") Is DBNull.Value Then
                    Plirotheda = Math.Round(local_reader("Entalthenta"), 2)
                    txt_Num_Plirotheda.Num_Text = Plirotheda.ToString("#,#0.00")
                Else
                    Plirotheda = 0
                    txt_Num_Plirotheda.Num_Text = 0
                End If
            End If
            local_reader.Close()

            'Απλήρωτα Παραστατικά
            AplirotaTim = Math.Round(ParastatikaDap - Plirotheda, 2)
            txt_Num_AplirotaTimolog.Num_Text = AplirotaTim
        Catch ex As Exception
            ' Any failure goes on to the caller. The Load handler shows it in a message box, while
            ' the Prev and Next handlers have no catch of their own.
            Throw ex
        Finally
            ' This runs after success, after an error and after the empty-year exit. The reader is
            ' closed again in case an exception left it open, and closing an already closed reader
            ' does nothing.
            local_command.Dispose()
            If Not local_reader Is Nothing Then
                local_reader.Close()
            End If
            local_connection.Close()
            local_connection.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same stored procedures as Fill_Xrisi_01 for the UiGroupBox5 column, writing to the
    ''' _02 boxes and fields. Compute_Pososta treats these as the values compared against the base.
    ''' It differs only in formatting the receivable balance with two decimals and group separators,
    ''' and in passing the unpaid amount through formatted text before storing it.
    ''' </summary>
    Private Sub Fill_Xrisi_02(ByVal pXrisi As String)
        Dim local_connection As SqlClient.SqlConnection = DAL.Globals.GetNewConnection("TorlafenOik")
        Dim local_command As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim local_reader As SqlClient.SqlDataReader = Nothing
        Dim parameter As SqlClient.SqlParameter

        Try
            txt_Num_Anamorf_02.Num_Text = ""
            txt_Num_AplirotaTimolog_02.Num_Text = ""
            txt_Num_Arxikos_02.Num_Text = ""
            txt_Num_Diagraf_02.Num_Text = ""
            txt_Num_Edalmatopoii_02.Num_Text = ""
            txt_Num_EisprakYpoloipo_02.Num_Text = ""
            txt_Num_Eispraxth_02.Num_Text = ""
            txt_Num_ParastatDapanon_02.Num_Text = ""
            txt_Num_Plirotheda_02.Num_Text = ""
            txt_Num_SynVevaiotheda_02.Num_Text = ""
            txt_Num_Telikos_02.Num_Text = ""
            Proypol_Exoda_02 = 0
            Anamorf_Exoda_02 = 0
            SynVevaiotheda_02 = 0
            Diagrafes_02 = 0
            Eispraxtheda_02 = 0
            ParastatikaDap_02 = 0
            Endalmatop_02 = 0
            Plirotheda_02 = 0
            AplirotaTim_02 = 0

            ' As in the other column, an empty year leaves the boxes blank and the fields at 0 and
            ' still releases the connection.
            If pXrisi = "" Then Exit Try

            'Αρχικός προϋπολογισμός εξόδων
            local_command = New SqlClient.SqlCommand("usp_MIS_Ethsia_Proypol_Exoda", local_connection)
            local_command.CommandType = CommandType.StoredProcedure
            parameter = New SqlClient.SqlParameter("@Xrisi", SqlDbType.Int)
            parameter.Value = pXrisi
            local_command.Parameters.Add(parameter)
            local_reader = local_command.ExecuteReader
            If local_reader.HasRows AndAlso local_reader.Read Then
                If Not local_reader("Proypol_Exoda") Is DBNull.Value Then
                    Proypol_Exoda_02 = Math.Round(local_reader("Proypol_Exoda"), 2)
                    txt_Num_Arxikos_02.Num_Text = Proypol_Exoda_02.ToString("#,#0.00")
                Else
                    Proypol_Exoda_02 = 0
                    txt_Num_Arxikos_02.Num_Text = 0
                End If
            End If
            local_reader.Close()

            'Αναμορφώσεις εξόδων 
            local_command = New SqlClient.SqlCommand("usp_MIS_Ethsia_Anamorf_Exoda", local_connection)
            local_command.CommandType = CommandType.StoredProcedure
            parameter = New SqlClient.SqlParameter("@Xrisi", SqlDbType.Int)
            parameter.Value = pXrisi
            local_command.Parameters.Add(parameter)
            local_reader = local_command.ExecuteReader
            If local_reader.HasRows AndAlso local_reader.Read Then
                If Not local_reader("Anamorf_Exoda") Is DBNull.Value Then
                    Anamorf_Exoda_02 = Math.Round(local_reader("Anamorf_Exoda"), 2)
                    txt_Num_Anamorf_02.Num_Text = Anamorf_Exoda_02.ToString("#,#0.00")
                Else
                    Anamorf_Exoda_02 = 0
                    txt_Num_Anamorf_02.Num_Text = 0
                End If
            End If
            'Τελικός προϋπολογισμός εξόδων
            txt_Num_Telikos_02.Num_Text = Math.Round(Proypol_Exoda_02 + Anamorf_Exoda_02, 2)
            local_reader.Close()

            'Τριμηνιαία Βεβαιωμένα 
            local_command = New SqlClient.SqlCommand("usp_MIS_Ethsia_Tripl_Beb", local_connection)
            local_command.CommandType = CommandType.StoredProcedure
            parameter = New SqlClient.SqlParameter("@Xrisi", SqlDbType.Int)
            parameter.Value = pXrisi
            local_command.Parameters.Add(parameter)
            local_reader = local_command.ExecuteReader
            If local_reader.HasRows AndAlso local_reader.Read Then
                If Not local_reader("Tripl_Beb") Is DBNull.Value Then
                    SynVevaiotheda_02 = Math.Round(local_reader("Tripl_Beb"), 2)
                    txt_Num_SynVevaiotheda_02.Num_Text = SynVevaiotheda_02.ToString("#,#0.00")
                Else
                    SynVevaiotheda_02 = 0
                    txt_Num_SynVevaiotheda_02.Num_Text = 0
                End If
            End If
            local_reader.Close()

            'Διαγραφές
            local_command = New SqlClient.SqlCommand("usp_MIS_Ethsia_Diagrafes", local_connection)
            local_command.CommandType = CommandType.StoredProcedure
            parameter = New SqlClient.SqlParameter("@Xrisi", SqlDbType.Int)
            parameter.Value = pXrisi
            local_command.Parameters.Add(parameter)
            local_reader = local_command.ExecuteReader
            If local_reader.HasRows AndAlso local_reader.Read Then
                If Not local_reader("Diagrafes") Is DBNull.Value Then
                    Diagrafes_02 = Math.Round(local_reader("Diagrafes"), 2)
                    txt_Num_Diagraf_02.Num_Text = Diagrafes_02.ToString("#,#0.00")
                Else
                    Diagrafes_02 = 0
                    txt_Num_Diagraf_02.Num_Text = 0
                End If
            End If
            local_reader.Close()

            'Ενταλθέντα Γραμμ.Εισπρ.
            local_command = New SqlClient.SqlCommand("usp_MIS_Ethsia_Gr_Eispr", local_connection)
            local_command.CommandType = CommandType.StoredProcedure
            parameter = New SqlClient.SqlParameter("@Xrisi", SqlDbType.Int)
            parameter.Value = pXrisi
            local_command.Parameters.Add(parameter)
            local_reader = local_command.ExecuteReader
            If local_reader.HasRows AndAlso local_reader.Read Then
                If Not local_reader("Gr_Eispr") Is DBNull.Value Then
                    Eispraxtheda_02 = Math.Round(local_reader("Gr_Eispr"), 2)
                    txt_Num_Eispraxth_02.Num_Text = Eispraxtheda_02.ToString("#,#0.00")
                Else
                    Eispraxtheda_02 = 0
                    txt_Num_Eispraxth_02.Num_Text = 0
                End If
            End If
            local_reader.Close()

            ' The receivable balance for this column is formatted with two decimals and group
            ' separators, unlike the other column, and Compute_Pososta reads it back through CDec.
            txt_Num_EisprakYpoloipo_02.Num_Text = Math.Round(SynVevaiotheda_02 - Diagrafes_02 - Eispraxtheda_02, 2).ToString("#,#0.00")

            'Τιμολόγια Άθροισμα Καθαρό και Φπα
            local_command = New SqlClient.SqlCommand("usp_MIS_Timol_Sum", local_connection)
            local_command.CommandType = CommandType.StoredProcedure
            parameter = New SqlClient.SqlParameter("@Xrisi", SqlDbType.Int)
            parameter.Value = pXrisi
            local_command.Parameters.Add(parameter)
            local_reader = local_command.ExecuteReader
            If local_reader.HasRows AndAlso local_reader.Read Then
                If Not local_reader("Katharo") Is DBNull.Value AndAlso Not local_reader("FPA") Is DBNull.Value Then
                    ParastatikaDap_02 = Math.Round(CDec(local_reader("Katharo")), 2) + Math.Round(CDec(local_reader("FPA")), 2)
                    txt_Num_ParastatDapanon_02.Num_Text = ParastatikaDap_02.ToString("#,#0.00")
                Else
                    ParastatikaDap_02 = 0
                    txt_Num_ParastatDapanon_02.Num_Text = 0
                End If
            End If
            local_reader.Close()

            'Ενταλθέντα Χ.Ε.Π.
            local_command = New SqlClient.SqlCommand("usp_MIS_Ethsia_XEP", local_connection)
            local_command.CommandType = CommandType.StoredProcedure
            parameter = New SqlClient.SqlParameter("@Xrisi", SqlDbType.Int)
            parameter.Value = pXrisi
            local_command.Parameters.Add(parameter)
            local_reader = local_command.ExecuteReader
            If local_reader.HasRows AndAlso local_reader.Read Then
                If Not local_reader("Entalthenta") Is DBNull.Value Then
                    Endalmatop_02 = Math.Round(local_reader("Entalthenta"), 2)
                    txt_Num_Edalmatopoii_02.Num_Text = Endalmatop_02.ToString("#,#0.00")
                Else
                    Endalmatop_02 = 0
                    txt_Num_Edalmatopoii_02.Num_Text = 0
                End If
            End If
            local_reader.Close()

            'Πληρωθέντα
            local_command = New SqlClient.SqlCommand("usp_MIS_Ethsia_Plirothenta", local_connection)
            local_command.CommandType = CommandType.StoredProcedure
            parameter = New SqlClient.SqlParameter("@Xrisi", SqlDbType.Int)
            parameter.Value = pXrisi
            local_command.Parameters.Add(parameter)
            local_reader = local_command.ExecuteReader
            If local_reader.HasRows AndAlso local_reader.Read Then
                If Not local_reader("Entalthenta") Is DBNull.Value Then
                    Plirotheda_02 = Math.Round(local_reader("Entalthenta"), 2)
                    txt_Num_Plirotheda_02.Num_Text = Plirotheda_02.ToString("#,#0.00")
                Else
                    Plirotheda_02 = 0
                    txt_Num_Plirotheda_02.Num_Text = 0
                End If
            End If
            local_reader.Close()

            'Απλήρωτα Παραστατικά
            AplirotaTim_02 = Math.Round(ParastatikaDap_02 - Plirotheda_02, 2).ToString("#,#0.00")
            txt_Num_AplirotaTimolog_02.Num_Text = AplirotaTim_02
        Catch ex As Exception
            Throw ex
        Finally
            local_command.Dispose()
            If Not local_reader Is Nothing Then
                local_reader.Close()
            End If
            local_connection.Close()
            local_connection.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Reads all years from MIS_Xriseis in the order the query returns them. Row 0 goes to the _02
    ''' column (UiGroupBox5) and row 1 to the other column (UiGroupBox1). With one row only the _02
    ''' column is filled and no percentages are computed. Any failure, including one thrown by the
    ''' Fill routines, is shown with its message and the form stays open.
    ''' </summary>
    Private Sub frm_TorlafenOik_CompareXrisis_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ds As DataSet
        Try
            ds = DAL.Globals.GetDataSet("select * from MIS_Xriseis", "TorlafenOik")
            ' If no table comes back, nothing is filled and no message is shown.
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    cmb_Xrisis.DataSource = ds.Tables(0)
                    cmb_Xrisis.DisplayMember = "Xrisi"
                    Fill_Xrisi_02(ds.Tables(0).Rows(0).Item("Xrisi"))
                    UiGroupBox5.Text = "ΧΡΗΣΗ " & ds.Tables(0).Rows(0).Item("Xrisi")
                    ' Next is disabled because the selection starts at index 0, the end of the
                    ' list that Next moves toward.
                    bt_Next.Enabled = False
                    ' The selection starts on the year in the _02 column, which is where the Prev
                    ' and Next handlers expect it on their first click.
                    cmb_Xrisis.Text = ds.Tables(0).Rows(0).Item("Xrisi")
                    If ds.Tables(0).Rows.Count > 1 Then
                        Fill_Xrisi_01(ds.Tables(0).Rows(1).Item("Xrisi"))
                        UiGroupBox1.Text = "ΧΡΗΣΗ " & ds.Tables(0).Rows(1).Item("Xrisi")
                        Compute_Pososta()
                    End If
                    ' With two years or fewer both are already shown, so there is nothing older to
                    ' move to.
                    If ds.Tables(0).Rows.Count < 3 Then bt_Prev.Enabled = False
                Else
                    MessageBox.Show("Αδύνατη ανάκτηση δεδομένων. Δεν υπάρχει Χρήση.")
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." + ControlChars.CrLf + "[" + ex.Message + "]")
        End Try
    End Sub

    ''' <summary>
    ''' Moves the compared pair one step toward higher combo indexes. Example with four years at
    ''' indexes 0 to 3: after Load the pair is 0 in _02 and 1 in the other column, with the
    ''' selection on 0. Prev takes the second branch, giving (1, 2) with the selection on 2. Prev
    ''' again takes the first branch, giving (2, 3), lands on 3 and disables Prev.
    ''' </summary>
    Private Sub bt_Prev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Prev.Click
        If cmb_Xrisis.SelectedIndex <> cmb_Xrisis.Items.Count - 1 Then
            ' This branch runs when the selection is on the year in the UiGroupBox1 column, as
            ' after an earlier Prev. That year moves to the _02 column and the next index fills
            ' the other one, so the pair shifts by one.
            If bt_Next.Enabled AndAlso UiGroupBox5.Text <> "ΧΡΗΣΗ " + cmb_Xrisis.SelectedItem.Text Then
                Fill_Xrisi_02(cmb_Xrisis.SelectedItem.Text)
                UiGroupBox5.Text = "ΧΡΗΣΗ " + cmb_Xrisis.SelectedItem.Text
                cmb_Xrisis.SelectedIndex = cmb_Xrisis.SelectedIndex + 1
                Fill_Xrisi_01(cmb_Xrisis.SelectedItem.Text)
                UiGroupBox1.Text = "ΧΡΗΣΗ " + cmb_Xrisis.SelectedItem.Text
                Compute_Pososta()
            Else
                ' Here the selection is on the year already in the right column (at index 0, or
                ' after Next). The index therefore steps twice: once for the new right year and
                ' once for the new left year.
                cmb_Xrisis.SelectedIndex = cmb_Xrisis.SelectedIndex + 1
                Fill_Xrisi_02(cmb_Xrisis.SelectedItem.Text)
                UiGroupBox5.Text = "ΧΡΗΣΗ " + cmb_Xrisis.SelectedItem.Text
                cmb_Xrisis.SelectedIndex = cmb_Xrisis.SelectedIndex + 1
                Fill_Xrisi_01(cmb_Xrisis.SelectedItem.Text)
                UiGroupBox1.Text = "ΧΡΗΣΗ " + cmb_Xrisis.SelectedItem.Text
                Compute_Pososta()
            End If
            ' The last index has nothing beyond it, so Prev turns off there. Next is possible
            ' after any step.
            If cmb_Xrisis.SelectedIndex = cmb_Xrisis.Items.Count - 1 Then
                bt_Next.Enabled = True
                bt_Prev.Enabled = False
            Else
                bt_Next.Enabled = True
                bt_Prev.Enabled = True
            End If
        Else
            ' The selection is already at the last index, so nothing is reloaded and only the
            ' buttons are set.
            bt_Next.Enabled = True
            bt_Prev.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Mirror of bt_Prev_Click toward lower indexes. Continuing the example from the selection on 3
    ''' with the pair (2, 3): Prev is disabled, so the second branch gives (1, 2) with the selection
    ''' on 1. Next again takes the first branch, giving (0, 1), lands on 0 and disables Next.
    ''' </summary>
    Private Sub bt_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Next.Click
        If cmb_Xrisis.SelectedIndex <> 0 Then
            ' This branch runs when the selection is on the year in the _02 column, as after an
            ' earlier Next. That year moves to the UiGroupBox1 column and the lower index fills
            ' the _02 one.
            If bt_Prev.Enabled AndAlso UiGroupBox1.Text <> "ΧΡΗΣΗ " + cmb_Xrisis.SelectedItem.Text Then
                Fill_Xrisi_01(cmb_Xrisis.SelectedItem.Text)
                UiGroupBox1.Text = "ΧΡΗΣΗ " + cmb_Xrisis.SelectedItem.Text
                cmb_Xrisis.SelectedIndex = cmb_Xrisis.SelectedIndex - 1
                Fill_Xrisi_02(cmb_Xrisis.SelectedItem.Text)
                UiGroupBox5.Text = "ΧΡΗΣΗ " + cmb_Xrisis.SelectedItem.Text
                Compute_Pososta()
            Else
                ' Here the selection is on the year already in the left column (after Prev).
                ' The index therefore steps twice: once for the new left year and once for the new
                ' right year.
                cmb_Xrisis.SelectedIndex = cmb_Xrisis.SelectedIndex - 1
                Fill_Xrisi_01(cmb_Xrisis.SelectedItem.Text)
                UiGroupBox1.Text = "ΧΡΗΣΗ " + cmb_Xrisis.SelectedItem.Text
                cmb_Xrisis.SelectedIndex = cmb_Xrisis.SelectedIndex - 1
                Fill_Xrisi_02(cmb_Xrisis.SelectedItem.Text)
                UiGroupBox5.Text = "ΧΡΗΣΗ " + cmb_Xrisis.SelectedItem.Text
                Compute_Pososta()
            End If
            ' Index 0 is the end of the list in this direction, so Next turns off there.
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
    ''' Shows for each figure the change from the UiGroupBox1 column's value to the _02 column's
    ''' value as (new - base) / base * 100, rounded to a whole number. For example, base 200.00 and
    ''' new 250.00 give 25%, and base 200.00 and new 150.00 give -25%. The labels are cleared first,
    ''' so a zero base leaves its label blank instead of an old percentage and no division by zero
    ''' happens.
    ''' </summary>
    Private Sub Compute_Pososta()

        lbl_Anamorf.Text = ""
        lbl_AplirotaTim.Text = ""
        lbl_Arxikos.Text = ""
        lbl_Diagrafeda.Text = ""
        lbl_EisprakYpoloipo.Text = ""
        lbl_Eispraxth.Text = ""
        lbl_Endalmatopoii.Text = ""
        lbl_ParastDap.Text = ""
        lbl_Plirotheda.Text = ""
        lbl_SynVevaiotheda.Text = ""
        lbl_Telikos.Text = ""

        If Anamorf_Exoda <> 0 Then
            ' Rounding to 0 decimals sends halves to the even number, e.g. 12.5 gives 12% and 13.5
            ' gives 14%. The label turns red when its text holds a minus sign, that is, when the
            ' value fell, and black otherwise.
            lbl_Anamorf.Text = Math.Round(((Anamorf_Exoda_02 - Anamorf_Exoda) / Anamorf_Exoda) * 100, 0) & "%"
            If InStr(lbl_Anamorf.Text, "-") > 0 Then
                lbl_Anamorf.ForeColor = Color.Red
            Else
                lbl_Anamorf.ForeColor = Color.Black
            End If
        End If
        If AplirotaTim <> 0 Then
            lbl_AplirotaTim.Text = Math.Round(((AplirotaTim_02 - AplirotaTim) / AplirotaTim) * 100, 0) & "%"
            If InStr(lbl_AplirotaTim.Text, "-") > 0 Then
                lbl_AplirotaTim.ForeColor = Color.Red
            Else
                lbl_AplirotaTim.ForeColor = Color.Black
            End If
        End If
        If Proypol_Exoda <> 0 Then
            lbl_Arxikos.Text = Math.Round(((Proypol_Exoda_02 - Proypol_Exoda) / Proypol_Exoda) * 100, 0) & "%"
            If InStr(lbl_Arxikos.Text, "-") > 0 Then
                lbl_Arxikos.ForeColor = Color.Red
            Else
                lbl_Arxikos.ForeColor = Color.Black
            End If
        End If
        If Diagrafes <> 0 Then
            lbl_Diagrafeda.Text = Math.Round(((Diagrafes_02 - Diagrafes) / Diagrafes) * 100, 0) & "%"
            If InStr(lbl_Diagrafeda.Text, "-") > 0 Then
                lbl_Diagrafeda.ForeColor = Color.Red
            Else
                lbl_Diagrafeda.ForeColor = Color.Black
            End If
        End If
        ' The receivable balance has no field, so both values are read from the boxes and
        ' converted with CDec. The check on the base box guards the division.
        If txt_Num_EisprakYpoloipo.Num_Text <> 0 Then
            lbl_EisprakYpoloipo.Text = Math.Round((CDec(txt_Num_EisprakYpoloipo_02.Num_Text) - CDec(txt_Num_EisprakYpoloipo.Num_Text)) / CDec(txt_Num_EisprakYpoloipo.Num_Text) * 100, 0) & "%"
            If InStr(lbl_EisprakYpoloipo.Text, "-") > 0 Then
                lbl_EisprakYpoloipo.ForeColor = Color.Red
            Else
                lbl_EisprakYpoloipo.ForeColor = Color.Black
            End If
        End If
        If Eispraxtheda <> 0 Then
            lbl_Eispraxth.Text = Math.Round(((Eispraxtheda_02 - Eispraxtheda) / Eispraxtheda) * 100, 0) & "%"
            If InStr(lbl_Eispraxth.Text, "-") > 0 Then
                lbl_Eispraxth.ForeColor = Color.Red
            Else
                lbl_Eispraxth.ForeColor = Color.Black
            End If
        End If
        If Endalmatop <> 0 Then
            lbl_Endalmatopoii.Text = Math.Round(((Endalmatop_02 - Endalmatop) / Endalmatop) * 100, 0) & "%"
            If InStr(lbl_Endalmatopoii.Text, "-") > 0 Then
                lbl_Endalmatopoii.ForeColor = Color.Red
            Else
                lbl_Endalmatopoii.ForeColor = Color.Black
            End If
        End If
        If ParastatikaDap <> 0 Then
            lbl_ParastDap.Text = Math.Round(((ParastatikaDap_02 - ParastatikaDap) / ParastatikaDap) * 100, 0) & "%"
            If InStr(lbl_ParastDap.Text, "-") > 0 Then
                lbl_ParastDap.ForeColor = Color.Red
            Else
                lbl_ParastDap.ForeColor = Color.Black
            End If
        End If
        If Plirotheda <> 0 Then
            lbl_Plirotheda.Text = Math.Round(((Plirotheda_02 - Plirotheda) / Plirotheda) * 100, 0) & "%"
            If InStr(lbl_Plirotheda.Text, "-") > 0 Then
                lbl_Plirotheda.ForeColor = Color.Red
            Else
                lbl_Plirotheda.ForeColor = Color.Black
            End If
        End If
        If SynVevaiotheda <> 0 Then
            lbl_SynVevaiotheda.Text = Math.Round(((SynVevaiotheda_02 - SynVevaiotheda) / SynVevaiotheda) * 100, 0) & "%"
            If InStr(lbl_SynVevaiotheda.Text, "-") > 0 Then
                lbl_SynVevaiotheda.ForeColor = Color.Red
            Else
                lbl_SynVevaiotheda.ForeColor = Color.Black
            End If
        End If
        ' The final budget is also read from the boxes. For example, a base of 950.00 (1,000.00
        ' with -50.00 of revisions) and a new value of 1,045.00 give 10%.
        If txt_Num_Telikos.Num_Text <> 0 Then
            lbl_Telikos.Text = Math.Round((CDec(txt_Num_Telikos_02.Num_Text) - CDec(txt_Num_Telikos.Num_Text)) / CDec(txt_Num_Telikos.Num_Text) * 100, 0) & "%"
            If InStr(lbl_Telikos.Text, "-") > 0 Then
                lbl_Telikos.ForeColor = Color.Red
            Else
                lbl_Telikos.ForeColor = Color.Black
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closes the form; Escape does the same in the handler below.
    ''' </summary>
    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub

#End Region

#Region "Form Events"
    ''' <summary>
    ''' Keys pressed while a control has focus reach this handler only if the form's KeyPreview is
    ''' on.
    ''' </summary>
    Private Sub frm_TorlafenOik_CompareXrisis_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
#End Region

End Class
