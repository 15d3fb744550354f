' Stand-in for the GetAddress address look-up component's EltaDS: a DataSet with the one table
' Torlafen_eltaaddress (street, no, zip, area, nomos, perif) that ComClass1 fills.

Public Class EltaDS
    Inherits DataSet

    Public Sub New()
        DataSetName = "EltaDS"
        Dim t As DataTable = Tables.Add("Torlafen_eltaaddress")
        For Each c As String In New String() {"street", "no", "zip", "area", "nomos", "perif"}
            t.Columns.Add(c)
        Next
    End Sub

End Class
