' Stand-in for SQL Server Compact's SqlCeDataAdapter: Fill and Update open the connection and run
' the commands through Mono's SQLite provider.

Public Class SqlCeDataAdapter
    Private ReadOnly selectCommand As SqlCeCommand
    Public Property InsertCommand As SqlCeCommand
    Public Property UpdateCommand As SqlCeCommand
    Public Property DeleteCommand As SqlCeCommand

    Public Sub New(ByVal selectCommand As SqlCeCommand)
        Me.selectCommand = selectCommand
    End Sub

    Public Function Fill(ByVal dataTable As DataTable) As Integer
        Using connection As SqliteConnection = selectCommand.Connection.OpenSqlite()
            Return New SqliteDataAdapter(selectCommand.ToSqlite(connection)).Fill(dataTable)
        End Using
    End Function

    ''' <summary>
    ''' Writes the added, changed and deleted rows of the table.
    ''' </summary>
    Public Function Update(ByVal dataTable As DataTable) As Integer
        Using connection As SqliteConnection = selectCommand.Connection.OpenSqlite()
            Dim adapter As New SqliteDataAdapter(selectCommand.ToSqlite(connection)) With {
                .InsertCommand = InsertCommand.ToSqlite(connection),
                .UpdateCommand = UpdateCommand.ToSqlite(connection),
                .DeleteCommand = DeleteCommand.ToSqlite(connection)}
            Return adapter.Update(dataTable)
        End Using
    End Function
End Class
