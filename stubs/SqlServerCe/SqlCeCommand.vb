' Stand-in for SQL Server Compact's SqlCeCommand and its parameters: the text and the parameters
' that SqlCeDataAdapter hands to Mono's SQLite provider.

Public Class SqlCeCommand
    Private ReadOnly commandText As String
    Friend ReadOnly Connection As SqlCeConnection

    Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection)
        Me.commandText = commandText
        Me.Connection = connection
    End Sub

    Public ReadOnly Property Parameters As New SqlCeParameterCollection()

    Friend Function ToSqlite(ByVal connection As SqliteConnection) As SqliteCommand
        Dim command As New SqliteCommand(commandText, connection)
        For Each parameter As SqlCeParameter In Parameters
            command.Parameters.Add(New SqliteParameter(parameter.ParameterName) With {
                .SourceColumn = parameter.SourceColumn, .SourceVersion = parameter.SourceVersion})
        Next
        Return command
    End Function
End Class

Public Class SqlCeParameterCollection
    Inherits List(Of SqlCeParameter)

    ''' <summary>
    ''' SQLite binds each value by its own type, so the SqlDbType and size are not kept.
    ''' </summary>
    Public Overloads Function Add(ByVal parameterName As String, ByVal type As SqlDbType, ByVal size As Integer, ByVal sourceColumn As String) As SqlCeParameter
        Dim parameter As New SqlCeParameter With {.ParameterName = parameterName, .SourceColumn = sourceColumn}
        Add(parameter)
        Return parameter
    End Function
End Class

Public Class SqlCeParameter
    Friend ParameterName As String
    Friend SourceColumn As String
    Public Property SourceVersion As DataRowVersion = DataRowVersion.Current
End Class
