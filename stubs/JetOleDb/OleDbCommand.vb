' A stand-in for OleDbCommand and OleDbParameterCollection of System.Data.OleDb with the Jet OLE
' DB provider (Microsoft.Jet.OLEDB.4.0), which Mono does not implement. It keeps only what
' EvtaRa calls and runs the SQL as given on the connection's SQLite database (OleDbConnection.vb)
' with Jet's parameter rules: parameters are bound by position, and both an @name and a name
' that is no column of the query are parameters.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        ' Runs any statement, a SELECT too (its rows are not returned).
        Public Function ExecuteNonQuery() As Integer
            Return Run(Function(c) c.ExecuteNonQuery())
        End Function

        ' Hands the statement to SQLite with each parameter turned into "?" in text order, and the
        ' n-th "?" bound to the n-th value added. A name SQLite reports as no such column becomes
        ' one more "?", and the statement is tried again.
        Friend Function Run(ByVal work As Func(Of SqliteCommand, Integer)) As Integer
            Const skip As String = "'[^']*'|\[[^\]]*\]"
            Dim sql As String = Regex.Replace(CommandText, skip & "|@\w+", Function(m) If(m.Value.StartsWith("@"), "?", m.Value))
            Do
                Using cmd As New SqliteCommand(sql, Connection.Db)
                    Dim marks As Integer = Regex.Matches(sql, skip & "|\?").Cast(Of Match)().Count(Function(m) m.Value = "?")
                    If marks > Parameters.Count Then Throw New InvalidOperationException("No value given for one or more required parameters.")
                    For Each p As KeyValuePair(Of String, Object) In Parameters.Take(marks)
                        If p.Value Is Nothing Then Throw New InvalidOperationException("Parameter " & p.Key & " has no default value.")
                        cmd.Parameters.Add(New SqliteParameter With {.Value = p.Value})
                    Next
                    Try
                        Return work(cmd)
                    Catch ex As SqliteException When ex.Message.Contains("no such column: ")
                        Dim name As String = ex.Message.Substring(ex.Message.IndexOf("no such column: ") + 16).TrimEnd()
                        Dim asParameter As String = Regex.Replace(sql, skip & If(name = "", "", "|(?<![\w.@])" & Regex.Escape(name) & "(?![\w.])"), _
                            Function(m) If(m.Value.StartsWith("'") OrElse (m.Value.StartsWith("[") AndAlso String.Compare(m.Value, "[" & name & "]", True) <> 0), m.Value, "?"), RegexOptions.IgnoreCase)
                        If asParameter = sql Then Throw
                        sql = asParameter
                    End Try
                End Using
            Loop
        End Function
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of KeyValuePair(Of String, Object))

        Public Overloads Sub Add(ByVal parameterName As String, ByVal value As Object)
            Add(New KeyValuePair(Of String, Object)(parameterName, value))
        End Sub
    End Class

End Namespace
