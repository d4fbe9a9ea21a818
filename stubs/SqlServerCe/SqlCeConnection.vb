' Stand-in for SQL Server Compact's SqlCeConnection: it keeps the connection string and opens the
' database file it names with Mono's SQLite provider.

Public Class SqlCeConnection
    Private ReadOnly connectionString As String

    Public Sub New(ByVal connectionString As String)
        Me.connectionString = connectionString
    End Sub

    ''' <summary>
    ''' Opens the file of "Data Source". |DataDirectory| stands for the AppDomain's "DataDirectory"
    ''' data when set, else the program's folder.
    ''' </summary>
    Friend Function OpenSqlite() As SqliteConnection
        Dim builder As New DbConnectionStringBuilder() With {.ConnectionString = connectionString}
        Dim source As String = CStr(builder("Data Source"))
        Const DataDirectory As String = "|DataDirectory|"
        If source.StartsWith(DataDirectory, StringComparison.OrdinalIgnoreCase) Then
            Dim folder As String = TryCast(AppDomain.CurrentDomain.GetData("DataDirectory"), String)
            If String.IsNullOrEmpty(folder) Then folder = AppDomain.CurrentDomain.BaseDirectory
            source = Path.Combine(folder, source.Substring(DataDirectory.Length).TrimStart("\"c, "/"c))
        End If
        Dim connection As New SqliteConnection("Data Source=" & source.Replace("\"c, Path.DirectorySeparatorChar))
        connection.Open()
        Return connection
    End Function
End Class
