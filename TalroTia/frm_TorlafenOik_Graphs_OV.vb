' Shows, for every year listed in MIS_Xriseis, two budget figures as a stacked 3D bar chart that
' can be printed. Load fills the year combo box, then moves its selection through each item so
' that Populate_Data runs once per year. Each run calls two stored procedures and adds one row per
' year to the in-memory table ds_table. getData then reads that table back by row index, building
' one series per figure. The form-level fields ds, ds_table, the three columns and row are shared
' across these calls, so the table must be set up before any row is added.
Imports System.Data.SqlClient
Imports TalroTia.DAL

Public Class frm_TorlafenOik_Graphs_OV
    Dim ds As DataSet = New DataSet
    Dim ds_table As DataTable = New DataTable()
    Dim c1 As DataColumn = New DataColumn("Xrisi", System.type.GetType("System.Int32"), "")
    Dim c2 As DataColumn = New DataColumn("Arxikos", System.type.GetType("System.Decimal"), "")
    Dim c3 As DataColumn = New DataColumn("Anamorfoseis", System.type.GetType("System.Decimal"), "")
    ''' <summary>
    ''' This is reassigned to a fresh row on each Populate_Data call and holds only the row
    ''' currently being filled.
    ''' </summary>
    Dim row As DataRow

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Private Sub frm_TorlafenOik_Graphs_OV_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim dsXriseis As DataSet
            ' If this query returns no rows, the combo stays empty and the SelectedItem use below
            ' throws. The Catch then shows the message and closes the form.
            dsXriseis = Globals.GetDataSet("select * from MIS_Xriseis", "TorlafenOik")
            If dsXriseis.Tables.Count > 0 Then
                If dsXriseis.Tables(0).Rows.Count > 0 Then
                    Me.cmb_Xrisis.DataSource = dsXriseis.Tables(0)
                    Me.cmb_Xrisis.DisplayMember = "Xrisi"

                    System.Windows.Forms.Application.DoEvents()

                    Me.cmb_Xrisis.Text = dsXriseis.Tables(0).Rows(0).Item("Xrisi")
                End If
            End If
            ' The table and its three columns must exist before Populate_Data creates and adds
            ' rows.
            ds.Tables.Add(ds_table)
            ds_table.Columns.Add(c1)
            ds_table.Columns.Add(c2)
            ds_table.Columns.Add(c3)

            ' The first item, selected through the Text set above, is loaded first, and the loop
            ' then steps the selection forward. With 3 years this makes 3 calls, so table rows 0,
            ' 1 and 2 line up with combo items 0, 1 and 2.
            Populate_Data(Me.cmb_Xrisis.SelectedItem.Text)
            For i As Integer = 1 To Me.cmb_Xrisis.Items.Count - 1
                Me.cmb_Xrisis.SelectedIndex += 1
                Populate_Data(Me.cmb_Xrisis.SelectedItem.Text)
            Next i

            ' The chart is built only after every year has a row, because getData reads as many
            ' rows as the combo has items.
            Me.Load_Graph()

        Catch ex As Exception
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & _
                vbCrLf & "[" & ex.Message & "]")
            Me.Close()
        End Try
    End Sub

    Private Sub Load_Graph()
        Me.Chart1.Title = ""
        Me.Chart1.Use3D = True

        Me.Chart1.XAxis.Label.Text = "Χρήση"
        Me.Chart1.YAxis.Label.Text = "Προϋπολογισμός"
        ' With a stacked scale, a year's initial and adjustment values sit in one bar rather than
        ' side by side.
        Me.Chart1.YAxis.Scale = dotnetCHARTING.WinForms.Scale.Stacked

        Me.Chart1.TempDirectory = "temp"

        ' These 32 and 92 pixel margins are repeated in Graphs_Resize, so the two places need to
        ' change together.
        Me.Chart1.Size = New Size(Me.Width - 32, Me.Height - 92)
        Me.Chart1.SeriesCollection.Add(getData())
        Me.Chart1.PrinterOptimizedText = True

    End Sub

    Private Sub Populate_Data(ByVal pXrisi As String)
        Dim cmd As SqlCommand
        Dim dr As SqlDataReader
        Dim conn As SqlConnection = Globals.GetNewConnection("TorlafenOik")
        Try
            Dim prm As SqlParameter

            ' The row starts both figures at 0, so a procedure that fails or returns no row leaves
            ' 0 on the chart.
            row = ds_table.NewRow()
            row("Arxikos") = 0
            row("Anamorfoseis") = 0

            row("Xrisi") = pXrisi

            cmd = New SqlCommand("usp_MIS_Ethsia_Proypol_Exoda", conn)
            cmd.CommandType = CommandType.StoredProcedure

            ' @Xrisi
            prm = New SqlParameter("@Xrisi", SqlDbType.Int)
            ' pXrisi is text converted to Int, so a non-numeric year throws, and that year's
            ' figures stay 0.
            prm.Value = pXrisi
            cmd.Parameters.Add(prm)

            dr = cmd.ExecuteReader()
            ' When the procedure returns no row, the column keeps its default of 0.
            If dr.HasRows AndAlso dr.Read() Then
                If Not dr.Item("Proypol_Exoda") Is DBNull.Value Then
                    ' Rounds to 2 decimals, so 1234.567 becomes 1234.57. Decimal rounding goes to
                    ' even on a midpoint, so 2.345 becomes 2.34.
                    row("Arxikos") = System.Math.Round(dr.Item("Proypol_Exoda"), 2)
                Else
                    row("Arxikos") = 0
                End If
            End If
            ' The first reader must be closed before the second command runs on the same
            ' connection.
            dr.Close()

            cmd = New SqlCommand("usp_MIS_Ethsia_Anamorf_Exoda", conn)
            cmd.CommandType = CommandType.StoredProcedure

            ' @Xrisi
            prm = New SqlParameter("@Xrisi", SqlDbType.Int)
            prm.Value = pXrisi
            cmd.Parameters.Add(prm)

            ' This second reader is not closed directly; closing the connection in Finally ends
            ' it.
            dr = cmd.ExecuteReader()
            If dr.HasRows AndAlso dr.Read() Then
                If Not dr.Item("Anamorf_Exoda") Is DBNull.Value Then
                    row("Anamorfoseis") = System.Math.Round(dr.Item("Anamorf_Exoda"), 2)
                Else
                    row("Anamorfoseis") = 0
                End If
            End If

        Catch ex As Exception
            ' This message is shown once per failing year, so a database outage can raise it many
            ' times in a row.
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." & _
                vbCrLf & "[" & ex.Message & "]")
        Finally

            conn.Close()
            conn.Dispose()
        End Try
        ' The year gets its row whether or not its figures could be read.
        ds_table.Rows.Add(row)

    End Sub

    Private Function getData() As dotnetCHARTING.WinForms.SeriesCollection
        Dim sc As dotnetCHARTING.WinForms.SeriesCollection = New dotnetCHARTING.WinForms.SeriesCollection()
        Dim idx_i, idx_j, idx_k As Integer

        ' The loop runs exactly twice. Pass 0 builds the initial-budget series from Arxikos, and
        ' pass 1 builds the adjustments series from Anamorfoseis.
        idx_i = 0
        Do
            Dim s As dotnetCHARTING.WinForms.Series = New dotnetCHARTING.WinForms.Series()
            ' Starts at the last row and walks back, so bars appear in reverse row order. This
            ' needs exactly one row per combo item; a year whose Populate_Data failed still adds a
            ' row, with its figures left at 0.
            idx_j = Me.cmb_Xrisis.Items.Count - 1
            idx_k = 0
            Select Case idx_i
                Case 1
                    s.Name = "Αναμορφώσεις"
                Case 0
                    s.Name = "Αρχικός"
            End Select
            For idx_k = 0 To Me.cmb_Xrisis.Items.Count - 1
                Dim el1 As dotnetCHARTING.WinForms.Element = New dotnetCHARTING.WinForms.Element()
                Select Case idx_i
                    Case 1
                        el1.Name = ds.Tables(0).Rows(idx_j).Item("Xrisi")
                        el1.YValue = ds.Tables(0).Rows(idx_j).Item("Anamorfoseis")
                    Case 0
                        el1.Name = ds.Tables(0).Rows(idx_j).Item("Xrisi")
                        el1.YValue = ds.Tables(0).Rows(idx_j).Item("Arxikos")
                End Select
                ' This keeps idx_j from going below 0. With 3 rows, idx_j reads rows 2, 1 and 0,
                ' and the clamp only matters after the last element.
                If idx_j = 0 Then
                    idx_j = 0
                Else
                    idx_j = idx_j - 1
                End If
                s.Elements.Add(el1)
            Next

            sc.Add(s)
            idx_i += 1
        Loop Until idx_i = 2
        ' The index follows build order: sc(0) is the initial series and sc(1) the adjustments
        ' series.
        sc(0).DefaultElement.Color = System.Drawing.Color.FromArgb(49, 255, 49)
        sc(1).DefaultElement.Color = System.Drawing.Color.FromArgb(255, 255, 0)

        Return sc
    End Function

    Private Sub frm_TorlafenOik_Graphs_OV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub bt_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Print.Click
        Dim pprint As New Printing.PrintDocument()
        ' The page is printed in landscape only when the chart is wider than it is tall.
        pprint.DefaultPageSettings.Landscape = Me.Chart1.Width > Me.Chart1.Height
        AddHandler pprint.PrintPage, AddressOf PrintImageHandler
        ' This sends the job to the default printer. PrintImageHandler never sets HasMorePages, so
        ' only one page is printed.
        pprint.Print()
    End Sub

    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub

    Private Sub PrintImageHandler(ByVal sender As Object, ByVal ppeArgs As Printing.PrintPageEventArgs)
        Dim oImage As System.Drawing.Image = Nothing
        Dim currentGraphics As Graphics = ppeArgs.Graphics
        ' The chart is drawn as a bitmap at the page's top-left at its own pixel size, and the
        ' bitmap is disposed once drawn.
        oImage = Me.Chart1.GetChartBitmap()
        If Not oImage Is Nothing Then
            currentGraphics.DrawImage(oImage, 0, 0, oImage.Width, oImage.Height)
            oImage.Dispose()
        End If
    End Sub

    Private Sub Graphs_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' This keeps the chart filling the form with the same margins that Load_Graph uses.
        Me.Chart1.Size = New Size(Me.Width - 32, Me.Height - 92)
    End Sub
End Class
