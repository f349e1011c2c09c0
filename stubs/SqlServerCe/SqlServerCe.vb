' Stand-in for System.Data.SqlServerCe (SQL Server Compact), which needs Windows' native engine: the
' classes and members that the quote calculator calls, handing on to SQLite through Mono.Data.Sqlite.
Imports System.Data
Imports System.IO
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    Public Class SqlCeConnection
        Implements IDisposable

        Friend ReadOnly Inner As SqliteConnection

        ''' <summary>
        ''' |DataDirectory| in the Data Source stands for the program's folder.
        ''' </summary>
        Public Sub New(connectionString As String)
            Dim dossier As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar)
            Inner = New SqliteConnection(connectionString.Replace("|DataDirectory|", dossier).Replace("\", Path.DirectorySeparatorChar))
        End Sub

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class SqlCeParameter
        Public Property ParameterName As String
        Public Property Value As Object

        Public Sub New(name As String, value As Object)
            ParameterName = name
            Me.Value = value
        End Sub
    End Class

    Public Class SqlCeParameterCollection
        Inherits List(Of SqlCeParameter)

        Public Overloads Function Add(parameter As SqlCeParameter) As SqlCeParameter
            MyBase.Add(parameter)
            Return parameter
        End Function
    End Class

    Public Class SqlCeCommand
        Public Property CommandText As String
        Public Property Connection As SqlCeConnection
        Public ReadOnly Property Parameters As New SqlCeParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(commandText As String, connection As SqlCeConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Friend Function Prepare() As SqliteCommand
            Dim commande As New SqliteCommand(CommandText, Connection.Inner)
            For Each p In Parameters
                commande.Parameters.Add(New SqliteParameter(p.ParameterName, p.Value))
            Next
            Return commande
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Prepare().ExecuteNonQuery()
        End Function

        Public Function ExecuteReader() As SqlCeDataReader
            Return New SqlCeDataReader(Prepare().ExecuteReader())
        End Function
    End Class

    Public Class SqlCeDataReader
        Private ReadOnly Inner As SqliteDataReader

        Friend Sub New(reader As SqliteDataReader)
            Inner = reader
        End Sub

        Public Function Read() As Boolean
            Return Inner.Read()
        End Function

        ''' <summary>
        ''' Any value that Convert.ToInt32 accepts passes here, such as a numeric string. The real
        ''' SqlCeDataReader.GetInt32 throws unless the column holds an integer.
        ''' </summary>
        Public Function GetInt32(i As Integer) As Integer
            Return Convert.ToInt32(Inner.GetValue(i))
        End Function

        ''' <summary>
        ''' A null column gives an empty string here, and values of other types are converted rather
        ''' than refused. The real GetString throws in both cases.
        ''' </summary>
        Public Function GetString(i As Integer) As String
            Return Convert.ToString(Inner.GetValue(i))
        End Function

        Public Sub Close()
            Inner.Close()
        End Sub
    End Class

    Public Class SqlCeDataAdapter
        Private ReadOnly Commande As SqlCeCommand

        Public Sub New()
        End Sub

        Public Sub New(selectCommandText As String, connection As SqlCeConnection)
            Commande = New SqlCeCommand(selectCommandText, connection)
        End Sub

        Public Function Fill(dataSet As DataSet, srcTable As String) As Integer
            Return New SqliteDataAdapter(Commande.Prepare()).Fill(dataSet, srcTable)
        End Function
    End Class

End Namespace
