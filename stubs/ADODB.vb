' Stands in for ADODB (ActiveX Data Objects, reached by COM interop): Connection, Recordset, Fields
' and Field with the members the program calls. The work goes to the program's SQLite database
' through Mono.Data.Sqlite, the same database that the OleDb stand-in serves.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace ADODB

    Public Class Connection
        Friend Database As SqliteConnection

        Public Property ConnectionString As String

        ''' <summary>Opens the file named by Data Source (backslashes read as '/'); a missing file is an error, as it is to Jet.</summary>
        Public Sub Open()
            Dim given As New DbConnectionStringBuilder With {.ConnectionString = ConnectionString}
            Dim target As New SqliteConnectionStringBuilder With {
                .DataSource = CStr(given("Data Source")).Replace("\"c, "/"c), .FailIfMissing = True}
            Database = New SqliteConnection(target.ConnectionString)
            Database.Open()
        End Sub

        Public Sub Close()
            Database.Close()
        End Sub
    End Class

    ''' <summary>A forward-only recordset over the rows of a query.</summary>
    Public Class Recordset
        Private _reader As SqliteDataReader

        Public ReadOnly Property Fields As Fields

        Public Sub Open(Source As String, ActiveConnection As Connection)
            _reader = New SqliteCommand(Source, ActiveConnection.Database).ExecuteReader()
            _Fields = New Fields(_reader)
        End Sub

        Public Sub Close()
            _reader.Close()
        End Sub
    End Class

    Public Class Fields
        Private ReadOnly _fields As New List(Of Field)

        Friend Sub New(reader As SqliteDataReader)
            For i As Integer = 0 To reader.FieldCount - 1
                _fields.Add(New Field(reader.GetName(i)))
            Next
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _fields.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Integer) As Field
            Get
                Return _fields(Index)
            End Get
        End Property
    End Class

    Public Class Field
        Friend Sub New(name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String
    End Class

End Namespace
