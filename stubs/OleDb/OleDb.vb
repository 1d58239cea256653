' Stand-in for the Jet OLE DB provider (System.Data.OleDb), which Mono does not implement and no
' Access engine serves on Linux. Only the members pKaView calls, doing the work on an SQLite file
' through Mono.Data.Sqlite: the connection string's Data Source names the file, the commands keep
' their SQL and their ? parameters in order. Compiled into pKaView only off Windows.
Imports System.Data.Common
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Enum OleDbType
        SmallInt = 2
        [Integer] = 3
        [Double] = 5
        VarWChar = 202
        VarBinary = 204
    End Enum

    Friend Class OleDbConnection
        Inherits System.ComponentModel.Component

        Public Property ConnectionString() As String

        ''' <summary>
        ''' A connection to the Data Source file; a missing file is created from pKa.sql in the
        ''' program's folder.
        ''' </summary>
        Friend Function CreateSqliteConnection() As SqliteConnection
            Dim Builder As New DbConnectionStringBuilder()
            Builder.ConnectionString = ConnectionString
            Dim DataSource As String = CStr(Builder("Data Source"))
            Dim Connection As New SqliteConnection("Data Source=" & DataSource)
            ' A missing file is created here from the pKa.sql script, unlike the Jet provider,
            ' which fails to open a database file that does not exist.
            If Not File.Exists(DataSource) Then
                Connection.Open()
                Using Schema As New SqliteCommand(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "pKa.sql")), Connection)
                    Schema.ExecuteNonQuery()
                End Using
                Connection.Close()
            End If
            Return Connection
        End Function
    End Class

    Friend Class OleDbParameter
        Public ReadOnly Name As String
        Public ReadOnly SourceColumn As String
        Public ReadOnly SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Value As Object

        ''' <summary>
        ''' dataType and size are ignored in this stub, unlike OleDb, whose parameter keeps them as
        ''' OleDbType and Size.
        ''' </summary>
        Public Sub New(ByVal name As String, ByVal dataType As OleDbType, ByVal size As Integer, ByVal sourceColumn As String)
            Me.Name = name
            Me.SourceColumn = sourceColumn
        End Sub

        ''' <summary>
        ''' direction, isNullable, precision and scale are ignored here, unlike OleDb, which keeps
        ''' them on the parameter.
        ''' </summary>
        Public Sub New(ByVal parameterName As String, ByVal dbType As OleDbType, ByVal size As Integer, ByVal direction As ParameterDirection, ByVal isNullable As Boolean, ByVal precision As Byte, ByVal scale As Byte, ByVal srcColumn As String, ByVal srcVersion As DataRowVersion, ByVal value As Object)
            Me.New(parameterName, dbType, size, srcColumn)
            SourceVersion = srcVersion
            Me.Value = value
        End Sub

        Friend Sub New(ByVal name As String, ByVal value As Object)
            Me.Name = name
            Me.Value = value
        End Sub
    End Class

    Friend Class OleDbParameterCollection
        Inherits Collections.Generic.List(Of OleDbParameter)

        Public Overloads Sub AddRange(ByVal values() As OleDbParameter)
            MyBase.AddRange(values)
        End Sub

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim Parameter As New OleDbParameter(parameterName, value)
            Add(Parameter)
            Return Parameter
        End Function
    End Class

    Friend Class OleDbCommand
        Inherits System.ComponentModel.Component

        Public Property CommandText() As String
        Public Property Connection() As OleDbConnection
        Public Property CommandType() As CommandType = CommandType.Text
        Public ReadOnly Property Parameters() As New OleDbParameterCollection()

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        ''' <summary>
        ''' The same SQL on SQLite, its parameters unnamed so that they fill the ? marks in order.
        ''' </summary>
        Friend Function ToSqlite() As SqliteCommand
            Dim Command As New SqliteCommand(CommandText, Connection.CreateSqliteConnection())
            For Each Parameter As OleDbParameter In Parameters
                Dim SqliteParameter As New SqliteParameter()
                SqliteParameter.SourceColumn = Parameter.SourceColumn
                SqliteParameter.SourceVersion = Parameter.SourceVersion
                SqliteParameter.Value = If(Parameter.Value, DBNull.Value)
                Command.Parameters.Add(SqliteParameter)
            Next
            Return Command
        End Function
    End Class

    Friend Class OleDbDataAdapter
        Inherits System.ComponentModel.Component

        Public Property SelectCommand() As OleDbCommand
        Public Property InsertCommand() As OleDbCommand
        Public Property UpdateCommand() As OleDbCommand
        Public Property DeleteCommand() As OleDbCommand
        Public ReadOnly Property TableMappings() As New DataTableMappingCollection()

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Return SqliteAdapter(True).Fill(dataSet)
        End Function

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Return SqliteAdapter(True).Fill(dataTable)
        End Function

        Public Function Update(ByVal dataSet As DataSet) As Integer
            Return SqliteAdapter(False).Update(dataSet)
        End Function

        Private Function SqliteAdapter(ByVal Selecting As Boolean) As SqliteDataAdapter
            Dim Adapter As New SqliteDataAdapter()
            If Selecting Then
                Adapter.SelectCommand = SelectCommand.ToSqlite()
            Else
                ' All three commands are converted before any row is written, so each must be set,
                ' unlike OleDb, which needs only the commands that the changed rows call for.
                Adapter.InsertCommand = InsertCommand.ToSqlite()
                Adapter.UpdateCommand = UpdateCommand.ToSqlite()
                Adapter.DeleteCommand = DeleteCommand.ToSqlite()
            End If
            For Each Mapping As DataTableMapping In TableMappings
                Adapter.TableMappings.Add(CType(CType(Mapping, ICloneable).Clone(), DataTableMapping))
            Next
            Return Adapter
        End Function
    End Class
End Namespace
