' Stand-in for the package ExcelDataReader.DataSet, which the package registry here does not serve:
' the one member the program calls, AsDataSet, reading every sheet of an ExcelDataReader reader into
' a DataTable of its own (columns Column0, Column1, ...; empty cells are DBNull).
Imports System.Runtime.CompilerServices

Namespace ExcelDataReader
    Public Module ExcelDataReaderDataSetStandIn
        <Extension>
        Public Function AsDataSet(reader As IExcelDataReader) As DataSet
            Dim result As New DataSet
            Do
                Dim table As New DataTable(reader.Name)
                While reader.Read()
                    While table.Columns.Count < reader.FieldCount
                        table.Columns.Add("Column" & table.Columns.Count, GetType(Object))
                    End While
                    Dim values(table.Columns.Count - 1) As Object
                    For i = 0 To reader.FieldCount - 1
                        values(i) = If(reader.GetValue(i), DBNull.Value)
                    Next
                    For i = reader.FieldCount To values.Length - 1
                        values(i) = DBNull.Value
                    Next
                    table.Rows.Add(values)
                End While
                result.Tables.Add(table)
            Loop While reader.NextResult()
            Return result
        End Function
    End Module
End Namespace
