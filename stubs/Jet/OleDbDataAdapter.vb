' Stands in for System.Data.OleDb.OleDbDataAdapter (SelectCommand and Fill into a DataTable or DataSet)
' and OleDbCommandBuilder (declared by the code, never used) over the Jet stand-in (OleDbCommand.vb).
Imports System.Collections.Generic

Namespace Global.System.Data.OleDb

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand

        ''' <summary>Adds the rows of SelectCommand to the table (and the columns it lacks); returns the row count.</summary>
        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim res As JetResult = SelectCommand.Run(True)
            Dim cols(res.Names.Count - 1) As DataColumn
            For i As Integer = 0 To res.Names.Count - 1
                Dim name As String = res.Names(i)
                If name = "" Then name = "Column" & (i + 1).ToString
                Dim c As DataColumn = Nothing
                If dataTable.Columns.Contains(name) AndAlso Not ColumnTaken(cols, dataTable.Columns(name)) Then
                    c = dataTable.Columns(name)
                Else
                    ' A second column of the same name becomes name1, name2, … as OleDb names it.
                    Dim unique As String = name
                    Dim k As Integer = 1
                    While dataTable.Columns.Contains(unique)
                        unique = name & k.ToString
                        k += 1
                    End While
                    c = dataTable.Columns.Add(unique, res.Types(i))
                End If
                cols(i) = c
            Next
            dataTable.BeginLoadData()
            For Each row As Object() In res.Rows
                Dim r As DataRow = dataTable.NewRow
                For i As Integer = 0 To cols.Length - 1
                    Dim v As Object = row(i)
                    If Not (TypeOf v Is DBNull) AndAlso cols(i).DataType IsNot v.GetType AndAlso cols(i).DataType IsNot GetType(Object) Then v = JetResult.ConvertTo(v, cols(i).DataType)
                    r(cols(i)) = v
                Next
                dataTable.Rows.Add(r)
            Next
            dataTable.EndLoadData()
            dataTable.AcceptChanges()
            Return res.Rows.Count
        End Function

        Private Shared Function ColumnTaken(ByVal cols As DataColumn(), ByVal c As DataColumn) As Boolean
            For Each x As DataColumn In cols
                If x Is c Then Return True
            Next
            Return False
        End Function

        ''' <summary>Fills the DataSet's table "Table" (created if missing).</summary>
        Public Function Fill(ByVal dataSet As DataSet) As Integer
            If Not dataSet.Tables.Contains("Table") Then dataSet.Tables.Add("Table")
            Return Fill(dataSet.Tables("Table"))
        End Function
    End Class

    Public Class OleDbCommandBuilder
    End Class

End Namespace
