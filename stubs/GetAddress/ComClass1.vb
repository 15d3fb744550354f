' Stand-in for the GetAddress address look-up component's ComClass1: reads the streets of
' Torlafen_eltaaddress that match street, area and prefecture through System.Data.SqlClient.

Public Class ComClass1

    ''' <summary>
    ''' The rows whose street, area and prefecture are LIKE the given patterns, each row an array of
    ''' street, no, zip, area, nomos, perif; Nothing when none matches. The OLE DB "Provider=" part
    ''' of the connection string is left out for SqlClient.
    ''' </summary>
    Public Function GetData(ByVal ConnString As String, ByVal Street As String, ByVal Area As String, ByVal Nomos As String) As Object()
        Dim parts As New List(Of String)
        For Each p As String In ConnString.Split(";"c)
            If p.Trim() <> "" AndAlso Not p.Trim().StartsWith("Provider", StringComparison.OrdinalIgnoreCase) Then parts.Add(p)
        Next

        Dim rows As New List(Of Object)
        Using cn As New SqlConnection(String.Join(";", parts))
            cn.Open()
            Dim cmd As New SqlCommand("SELECT street, no, zip, area, nomos, perif FROM Torlafen_eltaaddress " & _
                                      "WHERE street LIKE @street AND area LIKE @area AND nomos LIKE @nomos ORDER BY street, no", cn)
            cmd.Parameters.AddWithValue("@street", Street)
            cmd.Parameters.AddWithValue("@area", Area)
            cmd.Parameters.AddWithValue("@nomos", Nomos)
            Using r As SqlDataReader = cmd.ExecuteReader()
                While r.Read()
                    Dim values(r.FieldCount - 1) As Object
                    r.GetValues(values)
                    rows.Add(values)
                End While
            End Using
        End Using

        If rows.Count = 0 Then Return Nothing
        Return rows.ToArray()
    End Function

    ''' <summary>An EltaDS whose Torlafen_eltaaddress table holds the rows GetData returned.</summary>
    Public Shared Function ConvertArrayDataToDS(ByVal arrData() As Object) As EltaDS
        Dim ds As New EltaDS
        For Each row As Object() In arrData
            ds.Tables("Torlafen_eltaaddress").Rows.Add(row)
        Next
        Return ds
    End Function

End Class
