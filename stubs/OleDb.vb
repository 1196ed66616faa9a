' Stand-in for the Jet OLE DB provider (System.Data.OleDb), which Mono does not implement: only the
' members that the forms call, handing their SQL on to SQLite through Microsoft.Data.Sqlite.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Microsoft.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Connection As SqliteConnection

        ''' <summary>
        ''' Reads the Data Source of a Jet connection string; |DataDirectory| is the AppDomain's
        ''' "DataDirectory" where set, else the application's base folder.
        ''' </summary>
        Public Sub New(ByVal connectionString As String)
            Dim Settings As New Common.DbConnectionStringBuilder With {.ConnectionString = connectionString}
            Dim Data_Directory = If(AppDomain.CurrentDomain.GetData("DataDirectory"), AppDomain.CurrentDomain.BaseDirectory)
            Dim File_Name = Settings("Data Source").ToString().Replace("|DataDirectory|", Data_Directory).Replace("\"c, Path.DirectorySeparatorChar)
            Connection = New SqliteConnection(New SqliteConnectionStringBuilder With {.DataSource = File_Name, .Mode = SqliteOpenMode.ReadWrite}.ToString())
        End Sub

        Public Sub Open()
            Connection.Open()
        End Sub

        Public Sub Close()
            Connection.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Friend ReadOnly CommandText As String
        Friend ReadOnly Connection As OleDbConnection

        Public Sub New(ByVal commandText As String, ByVal connection As OleDbConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly Command As OleDbCommand

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Command = selectCommand
        End Sub

        ''' <summary>
        ''' Adds the rows that the command selects to Table and returns how many were added. Jet takes
        ''' a table name that starts with a digit, SQLite only a quoted one, so the name after FROM is
        ''' bracketed.
        ''' </summary>
        Public Function Fill(ByVal Table As DataTable) As Integer
            Dim Rows_Before = Table.Rows.Count
            Dim Sql = Regex.Replace(Command.CommandText, "\bFROM\s+(\w+)", "FROM [$1]", RegexOptions.IgnoreCase)
            Using Sqlite_Command As New SqliteCommand(Sql, Command.Connection.Connection)
                Using Reader = Sqlite_Command.ExecuteReader()
                    Table.Load(Reader)
                End Using
            End Using
            Return Table.Rows.Count - Rows_Before
        End Function
    End Class

End Namespace
