' Stands in for the Jet OLE DB provider (System.Data.OleDb with Microsoft.Jet.OLEDB.4.0 on
' Data\GI.mdb), which Mono does not implement: the same class names, in the global namespace so
' that they are found before a file's Imports System.Data.OleDb, handing the work to SQLite through
' Mono.Data.Sqlite. The file named by Data Source is a SQLite database; when it is missing it is
' created from the schema script beside it (GI.sql for GI.mdb), as a shipped empty database would be.
Imports System.Collections.ObjectModel
Imports System.Data.Common
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

''' <summary>
''' The parameter types the program names. SQLite stores each value with its own type, so the
''' type given to Parameters.Add does not change how the value is bound.
''' </summary>
Public Enum OleDbType
    Binary = 128
    VarWChar = 202
End Enum

''' <summary>
''' Thrown for every error the database reports, as Jet's provider does.
''' </summary>
Public Class OleDbException
    Inherits DbException

    Public Sub New(ByVal message As String, ByVal innerException As Exception)
        MyBase.New(message, innerException)
    End Sub

    ''' <summary>
    ''' Runs a database call and turns a SQLite error into an OleDbException with its message.
    ''' </summary>
    Friend Shared Function Wrap(Of T)(ByVal work As Func(Of T)) As T
        Try
            Return work()
        Catch ex As SqliteException
            Throw New OleDbException(ex.Message, ex)
        End Try
    End Function
End Class

Public Class OleDbConnection
    Friend Sqlite As SqliteConnection
    Private ReadOnly _connectionString As String

    Public Sub New(ByVal connectionString As String)
        _connectionString = connectionString
    End Sub

    Public ReadOnly Property State As ConnectionState
        Get
            If Sqlite Is Nothing Then Return ConnectionState.Closed
            Return Sqlite.State
        End Get
    End Property

    ''' <summary>
    ''' Opens the file named by Data Source, with "\" turned into "/". A missing file is created
    ''' from the schema script of the same name ending in .sql; without that script, the missing
    ''' file is an error, as it is for Jet.
    ''' </summary>
    Public Sub Open()
        Dim file As String = DataSource()
        Dim schema As String = Path.ChangeExtension(file, ".sql")
        Dim create As Boolean = Not IO.File.Exists(file)
        If create And Not IO.File.Exists(schema) Then
            Throw New OleDbException("Could not find file '" & file & "'.", Nothing)
        End If
        ' Jet lets a connection write while a reader of another one is still open (the program
        ' leaves some open); SQLite does so in WAL mode.
        Sqlite = New SqliteConnection("Data Source=" & file & ";Journal Mode=WAL")
        OleDbException.Wrap(Function()
                                Sqlite.Open()
                                If create Then
                                    Using cmd As New SqliteCommand(IO.File.ReadAllText(schema), Sqlite)
                                        cmd.ExecuteNonQuery()
                                    End Using
                                End If
                                Return True
                            End Function)
    End Sub

    Public Sub Close()
        If Sqlite IsNot Nothing Then Sqlite.Close()
    End Sub

    Private Function DataSource() As String
        For Each part As String In _connectionString.Split(";"c)
            Dim i As Integer = part.IndexOf("="c)
            If i > 0 AndAlso part.Substring(0, i).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                Return part.Substring(i + 1).Trim().Replace("\", "/")
            End If
        Next
        Throw New OleDbException("The connection string has no Data Source.", Nothing)
    End Function
End Class

Public Class OleDbParameter
    Friend ReadOnly ParameterName As String
    Public Property Value As Object

    Friend Sub New(ByVal name As String, ByVal value As Object)
        ParameterName = name
        Me.Value = value
    End Sub
End Class

''' <summary>
''' OLE DB binds parameters by position, in the order they were added.
''' </summary>
Public Class OleDbParameterCollection
    Inherits Collection(Of OleDbParameter)

    Public Overloads Function Add(ByVal name As String, ByVal type As OleDbType) As OleDbParameter
        Return AddWithValue(name, Nothing)
    End Function

    Public Function AddWithValue(ByVal name As String, ByVal value As Object) As OleDbParameter
        Dim p As New OleDbParameter(name, value)
        Add(p)
        Return p
    End Function
End Class

Public Class OleDbCommand
    Public Property CommandText As String
    Public Property CommandType As CommandType = CommandType.Text
    Public Property Connection As OleDbConnection
    Public ReadOnly Property Parameters As New OleDbParameterCollection

    ' SQLite has no ALTER COLUMN, and a SQLite column holds values of any type: the declared type
    ' only names a preference. So "alter table T alter [column] C type" becomes a select of that
    ' column, which fails as Jet's statement does when the table or column is missing, and
    ' otherwise changes nothing.
    Private Shared ReadOnly AlterColumn As New Regex("^\s*alter\s+table\s+(\S+)\s+alter\s+(?:column\s+)?(\S+)\s.*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
    Private Shared ReadOnly ChangesRows As New Regex("^\s*(insert|update|delete)\s", RegexOptions.IgnoreCase)

    Public Sub New()
    End Sub

    Public Sub New(ByVal cmdText As String)
        CommandText = cmdText
    End Sub

    ''' <summary>
    ''' Returns the number of rows an INSERT, UPDATE or DELETE changed, and -1 for other
    ''' statements (SQLite would report the count of the last earlier change for those).
    ''' </summary>
    Public Function ExecuteNonQuery() As Integer
        Dim count As Integer = OleDbException.Wrap(Function()
                                                       Using cmd As SqliteCommand = Build()
                                                           Return cmd.ExecuteNonQuery()
                                                       End Using
                                                   End Function)
        If Not ChangesRows.IsMatch(CommandText) Then Return -1
        Return count
    End Function

    Public Function ExecuteReader() As OleDbDataReader
        Return ExecuteReader(CommandBehavior.Default)
    End Function

    Public Function ExecuteReader(ByVal behavior As CommandBehavior) As OleDbDataReader
        Return OleDbException.Wrap(Function() New OleDbDataReader(Build().ExecuteReader(behavior)))
    End Function

    ''' <summary>
    ''' The SQLite command for this text on the open connection. A "?" mark has no name in SQLite,
    ''' so parameters without an @name are bound by position; an @name mark keeps its name.
    ''' </summary>
    Friend Function Build() As SqliteCommand
        If Connection Is Nothing OrElse Connection.State <> ConnectionState.Open Then
            Throw New InvalidOperationException("The command needs an open connection.")
        End If
        Dim cmd As New SqliteCommand(AlterColumn.Replace(CommandText, "select $2 from $1 where 0"), Connection.Sqlite)
        For Each p As OleDbParameter In Parameters
            Dim name As String = Nothing
            If p.ParameterName IsNot Nothing AndAlso p.ParameterName.StartsWith("@") Then name = p.ParameterName
            cmd.Parameters.Add(New SqliteParameter(name, If(p.Value, DBNull.Value)))
        Next
        Return cmd
    End Function
End Class

Public Class OleDbDataReader
    Private ReadOnly _reader As SqliteDataReader
    Private ReadOnly _names() As String

    Friend Sub New(ByVal reader As SqliteDataReader)
        _reader = reader
        Dim names As New List(Of String)
        For i As Integer = 0 To reader.FieldCount - 1
            names.Add(reader.GetName(i))
        Next
        _names = names.ToArray()
        ' Jet names a column that a join brings more than once after its table as well, as in
        ' "patient.病人编号" and "study.病人编号".
        Dim schema As DataTable = Nothing
        For i As Integer = 0 To _names.Length - 1
            Dim name As String = names(i)
            If names.FindAll(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase)).Count > 1 Then
                If schema Is Nothing Then schema = reader.GetSchemaTable()
                _names(i) = schema.Rows(i)("BaseTableName").ToString() & "." & name
            End If
        Next
    End Sub

    Friend ReadOnly Property Reader As SqliteDataReader
        Get
            Return _reader
        End Get
    End Property

    Public ReadOnly Property FieldCount As Integer
        Get
            Return _names.Length
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
        Get
            Return GetValue(ordinal)
        End Get
    End Property

    Public Function Read() As Boolean
        Return OleDbException.Wrap(Function() _reader.Read())
    End Function

    Public Function GetName(ByVal ordinal As Integer) As String
        Return _names(ordinal)
    End Function

    Public Function GetFieldType(ByVal ordinal As Integer) As Type
        Return _reader.GetFieldType(ordinal)
    End Function

    Public Function GetValue(ByVal ordinal As Integer) As Object
        Return _reader.GetValue(ordinal)
    End Function

    Public Sub Close()
        _reader.Close()
    End Sub
End Class

Public Class OleDbDataAdapter
    Public Property SelectCommand As OleDbCommand

    Public Sub New()
    End Sub

    Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
        SelectCommand = New OleDbCommand(selectCommandText)
        SelectCommand.Connection = selectConnection
    End Sub

    ''' <summary>
    ''' Adds the rows to the table named srcTable, made when missing with the columns' names and
    ''' types. A closed connection is opened for the call and closed again.
    ''' </summary>
    Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
        Dim connection As OleDbConnection = SelectCommand.Connection
        Dim opened As Boolean = connection.State <> ConnectionState.Open
        If opened Then connection.Open()
        Try
            Dim reader As OleDbDataReader = SelectCommand.ExecuteReader()
            Dim isNew As Boolean = Not dataSet.Tables.Contains(srcTable)
            Dim rows As Integer = OleDbException.Wrap(Function() New Loader().Load(dataSet, srcTable, reader.Reader))
            reader.Close()
            ' The loader names a repeated column "name1"; the table takes the reader's names.
            If isNew And dataSet.Tables.Contains(srcTable) Then
                For i As Integer = 0 To reader.FieldCount - 1
                    dataSet.Tables(srcTable).Columns(i).ColumnName = reader.GetName(i)
                Next
            End If
            Return rows
        Finally
            If opened Then connection.Close()
        End Try
    End Function

    ''' <summary>
    ''' Adds the result's table with its columns and primary key, and no rows.
    ''' </summary>
    Public Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable()
        Return OleDbException.Wrap(Function()
                                       Using adapter As New SqliteDataAdapter(SelectCommand.Build())
                                           Return adapter.FillSchema(dataSet, schemaType)
                                       End Using
                                   End Function)
    End Function

    ''' <summary>
    ''' DataAdapter fills a DataSet from a reader only through this protected overload.
    ''' </summary>
    Private Class Loader
        Inherits DataAdapter

        Public Function Load(ByVal dataSet As DataSet, ByVal srcTable As String, ByVal reader As IDataReader) As Integer
            Return Fill(dataSet, srcTable, reader, 0, 0)
        End Function
    End Class
End Class
