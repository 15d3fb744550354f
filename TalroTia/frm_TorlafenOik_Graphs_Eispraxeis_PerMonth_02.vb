' A form that charts amounts per "Xrisi" for one chosen month. The caller passes the month to
' Init_Data before the form loads. Load then runs Populate_Data, which fills the shared
' PerMonth_DS from a stored procedure. Next, Load_Graph sets up Chart1 and adds the single series
' that getData builds from the first table. Print draws the chart bitmap on one page, and Resize
' keeps the chart sized to the form.
Imports TalroTia.DAL
Imports dotnetCHARTING.WinForms

Public Class frm_TorlafenOik_Graphs_Eispraxeis_PerMonth_02
    '---------------------------------------------------------------------------------------------
    'Object that will hold the data returned from our Stored Procedure
    '---------------------------------------------------------------------------------------------    
    Dim PerMonth_DS As New DataSet

    ''' <summary>
    ''' Set only by Init_Data; Load reads it, so Init_Data has to run before the form is shown.
    ''' </summary>
    Dim pMonth As String = ""
    '------------------------------------------------------------------------------------------------------------------------

    Private Sub bt_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Close.Click
        Me.Close()
    End Sub

    '=========================================================================================================================
    'Φόρτωσε το γράφημα
    '=========================================================================================================================
    Private Sub Load_Graph(ByVal pType As String)

        Me.Chart1.Title = ""

        ' Three layouts: "Line" gives a thick line with markers, "Normal" gives flat clustered
        ' columns, and any other value, including the "Bar" that Load passes and "Stacked", gives
        ' 3D clustered columns.
        If pType = "Line" Then
            Me.Chart1.Depth = 15
            Me.Chart1.Use3D = False
            Me.Chart1.XAxis.ClusterColumns = False
            Me.Chart1.DefaultSeries.DefaultElement.Transparency = 0
            Me.Chart1.DefaultSeries.Type = CType(3, SeriesType)
            Me.Chart1.DefaultSeries.Line.Width = 4
            Me.Chart1.DefaultSeries.DefaultElement.Marker.Type = CType(3, ElementMarkerType)
        Else
            If pType = "Normal" Then
                Me.Chart1.Use3D = False
                Me.Chart1.XAxis.ClusterColumns = True
                Me.Chart1.DefaultSeries.DefaultElement.Transparency = 0
                Me.Chart1.DefaultSeries.Type = CType(7, SeriesType)
            Else
                Me.Chart1.Use3D = True
                Me.Chart1.XAxis.ClusterColumns = True
                Me.Chart1.DefaultSeries.DefaultElement.Transparency = 0
                Me.Chart1.DefaultSeries.Type = CType(7, SeriesType)
            End If
        End If

        Me.Chart1.XAxis.Label.Text = "Χρήση"
        Me.Chart1.YAxis.Label.Text = "Ποσό"

        ' Only "Stacked" picks a different Y-axis scale; every other type falls back to the scale
        ' used for plain values.
        If pType = "Stacked" Then
            Me.Chart1.YAxis.Scale = CType(4, dotnetCHARTING.WinForms.Scale)
        Else
            Me.Chart1.YAxis.Scale = CType(0, dotnetCHARTING.WinForms.Scale)
        End If

        Me.Chart1.TempDirectory = "temp"

        ' The chart is the form size less a fixed margin: an 800x600 form gives a 768x488 chart.
        ' Graphs_Resize repeats the same formula.
        Me.Chart1.Size = New Size((Me.Width - 32), (Me.Height - 112))

        Me.Chart1.SeriesCollection.Add(getData(pType))

    End Sub

    Private Function getData(ByVal pType As String) As SeriesCollection
        '---------------------------------------------------------------------------------------------------------------------
        Dim SeriesCollection1 As New SeriesCollection

        Dim i As Integer = 0
        Dim y As Integer = 0

        ' i starts at 0 and becomes 1 after the first pass, so the body runs exactly once and
        ' builds one series. y is therefore 0 when it indexes that series.
        Do Until i > 0
            Dim Series1 As New Series()

            Dim r As Integer = 0
            ' c is the last row index. With no rows it is -1, the For body is skipped and the
            ' series is added empty.
            Dim c As Integer = PerMonth_DS.Tables(0).Rows.Count - 1

            Dim z As Integer
            For z = 0 To c
                Dim newElement As New Element()

                ' Each row becomes one element, with "Xrisi" as its label and "Poso" as its bar
                ' height, kept in row order.
                newElement.Name = PerMonth_DS.Tables(0).Rows(z).Item("Xrisi")
                newElement.YValue = PerMonth_DS.Tables(0).Rows(z).Item("Poso")

                Series1.Elements.Add(newElement)

            Next

            SeriesCollection1.Add(Series1)
            ' The colour is set through the collection after the Add, so it applies to the default
            ' element of the series just added.
            SeriesCollection1(y).DefaultElement.Color = System.Drawing.Color.FromArgb(49, 255, 49)

            i += 1
            y += 1
        Loop

        Return SeriesCollection1
    End Function

    Public Sub Init_Data(ByVal pF_Mon As String, ByVal pMon As String)
        ' pF_Mon is only shown, quoted, in the caption after "ΟΣ" is replaced with "ΟΥ". pMon is
        ' the value actually sent to the procedure.
        Me.Text = Me.Text + "'" + pF_Mon.Replace("ΟΣ", "ΟΥ") + "'"
        pMonth = pMon

    End Sub

    Private Sub frm_TorlafenOik_Graphs_Eispraxeis_PerMonth_02_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            'Φέρε τα δεδομένα για τον επιλεγμένο μήνα
            Populate_Data(pMonth)
            ' No table means the fill failed or the procedure returned no result set. Return stops
            ' Load_Graph from running on a form that is closing.
            If PerMonth_DS.Tables.Count = 0 Then
                Me.Close()
                Return
            End If
            '---------------------------------------------------------------------------------------------------------------------
            'Ετοίμασε το γράφημα
            Load_Graph("Bar")
        Catch ex As Exception
            ' Errors raised while building the chart in Load_Graph or getData end up here.
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." + vbNewLine + "[" + ex.Message + "]", "Φόρτωση Γραφήματος...", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End Try

    End Sub

    '---------------------------------------------------------------------------------------------
    'Χρησιμοποίησε την Stored Procedure για να φέρεις τα δεδομένα του γραφήματος
    '---------------------------------------------------------------------------------------------
    Private Sub Populate_Data(ByVal pMon As String)

        ' The connection is never opened here. SqlDataAdapter.Fill opens a closed connection and
        ' closes it again itself.
        Dim conn As SqlClient.SqlConnection = DAL.Globals.GetNewConnection("TorlafenOik")
        Dim SqlCmd As New SqlClient.SqlCommand

        Try
            '----------------------------------------------------------------------------------
            'Define command
            SqlCmd = New SqlClient.SqlCommand("usp_MIS_Eispraxeis_MperXrisis", conn)

            'Define command type
            SqlCmd.CommandType = CommandType.StoredProcedure

            '------------------------------------------------------------------------------
            'Parameter definitions
            Dim Month As New SqlClient.SqlParameter("@Month", SqlDbType.VarChar)
            '------------------------------------------------------------------------------
            Month.Value = pMon

            ' @Month is sent as VarChar with no explicit size, holding the pMon text unchanged.
            SqlCmd.Parameters.Add(Month)
            '----------------------------------------------------------------------------------
            'Create data adapter
            Dim da As New SqlClient.SqlDataAdapter(SqlCmd)

            '----------------------------------------------------------------------------------
            'Populate dataset with data
            da.Fill(PerMonth_DS)

        Catch ex As Exception
            ' Errors here are only shown, not rethrown. The dataset then has no table, so Load
            ' closes the form without a second message.
            MessageBox.Show("Παρουσιάστηκε πρόβλημα κατά την ανάκτηση των δεδομένων." + vbNewLine + "[" + ex.Message + "]")
        Finally
            ' Finally runs on success and on failure, so the command and connection are always
            ' released.
            SqlCmd.Dispose()
            conn.Close()
            conn.Dispose()
        End Try
    End Sub

    Private Sub frm_TorlafenOik_Graphs_Eispraxeis_PerMonth_02_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        '----------------------------------------------------------------------------------
        'Αν πατηθεί Esc τότε κλείσε την φόρμα
        '----------------------------------------------------------------------------------
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub bt_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Print.Click
        '---------------------------------------------------------------------------------------------
        Dim pd As New System.Drawing.Printing.PrintDocument()
        ' The page orientation follows the chart shape: a 768x488 chart prints in landscape.
        pd.DefaultPageSettings.Landscape = (Me.Chart1.Width > Me.Chart1.Height)
        ' PrintPage is raised by Print. HasMorePages is never set, so only one page prints.
        AddHandler pd.PrintPage, AddressOf PrintImageHandler
        pd.Print()

    End Sub
    Private Sub PrintImageHandler(ByVal sender As Object, ByVal ppeArgs As System.Drawing.Printing.PrintPageEventArgs)
        '---------------------------------------------------------------------------------------------
        Dim pic As Image = Nothing
        Dim g As Graphics = ppeArgs.Graphics

        ' A fresh bitmap is taken for each page and drawn unscaled at the page origin. It is
        ' disposed right after drawing.
        pic = Me.Chart1.GetChartBitmap()

        If pic IsNot Nothing Then
            g.DrawImage(pic, 0, 0, pic.Width, pic.Height)
            pic.Dispose()
        End If

    End Sub

    Private Sub Graphs_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' Uses the same margins as Load_Graph, so the chart follows the form as it is resized.
        Me.Chart1.Size = New Size((Me.Width - 32), (Me.Height - 112))

    End Sub

End Class
