' Stand-in for System.Data.OleDb.OleDbDataAdapter (Mono's Fill from an ADODB recordset throws
' NotImplementedException), written for this program. It is compiled into the program, so it takes
' precedence over System.Data's type; it reads the ADODB stand-in (ADODB over SQLite).
Namespace Global.System.Data.OleDb

    Public Class OleDbDataAdapter

        ' Copies the recordset's rows, from the current one to EOF, into the table named srcTable
        ' (created, with a column per field, when missing), as unchanged rows. Gives the rows added.
        Public Function Fill(dataSet As Global.System.Data.DataSet, ADODBRecordSet As Object, srcTable As String) As Integer
            Dim rs As Global.ADODB.Recordset = ADODBRecordSet
            Dim t = If(dataSet.Tables.Contains(srcTable), dataSet.Tables(srcTable), dataSet.Tables.Add(srcTable))
            Dim used As New Global.System.Collections.Generic.List(Of Integer) ' first field of each name
            For i = 0 To rs.Fields.Count - 1
                Dim f = rs.Fields(i)
                If used.Exists(Function(k) String.Equals(rs.Fields(k).Name, f.Name, StringComparison.OrdinalIgnoreCase)) Then Continue For
                used.Add(i)
                If Not t.Columns.Contains(f.Name) Then t.Columns.Add(f.Name, If(f.NetType, GetType(Object)))
            Next
            Dim n = 0
            Do While Not rs.EOF
                Dim row = t.NewRow()
                For Each i In used
                    row(rs.Fields(i).Name) = rs.Fields(i).Value
                Next
                t.Rows.Add(row)
                row.AcceptChanges()
                n += 1
                rs.MoveNext()
            Loop
            Return n
        End Function

    End Class

End Namespace
