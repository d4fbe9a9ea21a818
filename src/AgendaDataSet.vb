''' <summary>
''' Typed DataSet of Agenda.sdf: the EmploiDuTemps table, one row per day or note with its strokes
''' (ecriture) and their length in chars (longueur).
''' </summary>
Public Class AgendaDataSet
    Inherits DataSet

    ''' <summary>
    ''' The table is created with the dataset, and New adds this same instance to Tables, so the
    ''' typed property and Tables("EmploiDuTemps") reach the same rows.
    ''' </summary>
    Public ReadOnly Property EmploiDuTemps As New EmploiDuTempsDataTable()

    Public Sub New()
        Tables.Add(EmploiDuTemps)
    End Sub

    Public Class EmploiDuTempsDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("EmploiDuTemps")
            ' jour is the whole primary key. FindByjour needs it, a second row with the same date
            ' is refused on add, and Fill merges fetched rows into existing ones by date.
            PrimaryKey = New DataColumn() {Columns.Add("jour", GetType(Date))}
            Columns.Add("ecriture", GetType(String))
            Columns.Add("longueur", GetType(Integer))
        End Sub

        Public Function FindByjour(ByVal jour As Date) As EmploiDuTempsRow
            ' Rows.Find searches the key column and gives Nothing when no row has that date. The
            ' result is typed because NewRowFromBuilder builds every row of this table.
            Return Rows.Find(jour)
        End Function

        ''' <summary>
        ''' Shadows hides DataTable.NewRow so callers get the typed row without a cast. The new row
        ''' stays detached until it is added to Rows.
        ''' </summary>
        Public Shadows Function NewRow() As EmploiDuTempsRow
            Return MyBase.NewRow()
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New EmploiDuTempsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(EmploiDuTempsRow)
        End Function
    End Class

    Public Class EmploiDuTempsRow
        Inherits DataRow

        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public Property jour As Date
            Get
                Return Me("jour")
            End Get
            Set(ByVal value As Date)
                Me("jour") = value
            End Set
        End Property

        Public Property ecriture As String
            Get
                ' The conversion assumes the column was set, since a DBNull value cannot become a
                ' String or Integer. Writers such as Ecrit therefore fill all three columns.
                Return Me("ecriture")
            End Get
            Set(ByVal value As String)
                Me("ecriture") = value
            End Set
        End Property

        Public Property longueur As Integer
            Get
                Return Me("longueur")
            End Get
            Set(ByVal value As Integer)
                Me("longueur") = value
            End Set
        End Property
    End Class
End Class

Namespace AgendaDataSetTableAdapters

    ''' <summary>
    ''' Reads and writes the EmploiDuTemps table of Agenda.sdf, in the program's folder unless the
    ''' AppDomain's "DataDirectory" names another.
    ''' </summary>
    Public Class EmploiDuTempsTableAdapter
        Inherits System.ComponentModel.Component

        ''' <summary>
        ''' One adapter holds the select, insert, update and delete commands, and each Fill or
        ''' Update opens their shared connection anew.
        ''' </summary>
        Private ReadOnly adapter As SqlCeDataAdapter
        Public Property ClearBeforeFill As Boolean

        Public Sub New()
            ' |DataDirectory| is resolved when the connection opens, not here, so a DataDirectory
            ' set on the AppDomain before a Fill or Update applies to that call.
            Dim connection As New SqlCeConnection("Data Source=|DataDirectory|\Agenda.sdf")
            adapter = New SqlCeDataAdapter(New SqlCeCommand("SELECT jour, ecriture, longueur FROM EmploiDuTemps", connection))
            adapter.InsertCommand = New SqlCeCommand("INSERT INTO EmploiDuTemps (jour, ecriture, longueur) VALUES (@jour, @ecriture, @longueur)", connection)
            adapter.InsertCommand.Parameters.Add("@jour", SqlDbType.DateTime, 0, "jour")
            adapter.InsertCommand.Parameters.Add("@ecriture", SqlDbType.NText, 0, "ecriture")
            adapter.InsertCommand.Parameters.Add("@longueur", SqlDbType.Int, 0, "longueur")
            ' The WHERE uses the row's original date, so a row whose jour was changed still
            ' updates the stored row it came from.
            adapter.UpdateCommand = New SqlCeCommand("UPDATE EmploiDuTemps SET jour = @jour, ecriture = @ecriture, longueur = @longueur WHERE jour = @Original_jour", connection)
            adapter.UpdateCommand.Parameters.Add("@jour", SqlDbType.DateTime, 0, "jour")
            adapter.UpdateCommand.Parameters.Add("@ecriture", SqlDbType.NText, 0, "ecriture")
            adapter.UpdateCommand.Parameters.Add("@longueur", SqlDbType.Int, 0, "longueur")
            adapter.UpdateCommand.Parameters.Add("@Original_jour", SqlDbType.DateTime, 0, "jour").SourceVersion = DataRowVersion.Original
            ' A deleted row only keeps its original version, hence Original_jour as the key.
            adapter.DeleteCommand = New SqlCeCommand("DELETE FROM EmploiDuTemps WHERE jour = @Original_jour", connection)
            adapter.DeleteCommand.Parameters.Add("@Original_jour", SqlDbType.DateTime, 0, "jour").SourceVersion = DataRowVersion.Original
        End Sub

        Public Function Fill(ByVal dataTable As AgendaDataSet.EmploiDuTempsDataTable) As Integer
            ' ClearBeforeFill is False unless set, so by default fetched rows merge into the table
            ' by date and rows already there stay.
            If ClearBeforeFill Then dataTable.Clear()
            Return adapter.Fill(dataTable)
        End Function

        ''' <summary>
        ''' Writes the added, changed and deleted rows.
        ''' </summary>
        Public Function Update(ByVal dataTable As AgendaDataSet.EmploiDuTempsDataTable) As Integer
            ' Each row's RowState picks its insert, update or delete command, and the count
            ' returned is the number of rows written.
            Return adapter.Update(dataTable)
        End Function
    End Class
End Namespace
