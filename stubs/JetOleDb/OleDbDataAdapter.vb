' A stand-in for OleDbDataAdapter of System.Data.OleDb with the Jet OLE DB provider
' (Microsoft.Jet.OLEDB.4.0), which Mono does not implement. It keeps only what EvtaRa calls:
' Fill reads the SelectCommand's rows (see OleDbCommand.vb) into a DataSet or DataTable through
' Mono.Data.Sqlite, opening a closed connection and closing it again afterwards, as ADO.NET does.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbDataAdapter
        Public ReadOnly Property SelectCommand As OleDbCommand

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            Me.New(New OleDbCommand(selectCommandText, selectConnection))
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return Run(Function(a) a.Fill(dataSet, srcTable))
        End Function

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Return Run(Function(a) a.Fill(dataTable))
        End Function

        Private Function Run(ByVal work As Func(Of SqliteDataAdapter, Integer)) As Integer
            Dim closed As Boolean = SelectCommand.Connection.Db Is Nothing
            If closed Then SelectCommand.Connection.Open()
            Try
                Return SelectCommand.Run(Function(c)
                                             Using a As New SqliteDataAdapter(c)
                                                 Return work(a)
                                             End Using
                                         End Function)
            Finally
                If closed Then SelectCommand.Connection.Close()
            End Try
        End Function
    End Class

End Namespace
