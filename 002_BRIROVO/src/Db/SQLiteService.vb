' Keeps one SQLite connection that is built from the DbFile path and an optional DbPwd password.
' Callers set those properties and call Connect before running any query. Each query method builds
' a command from the given SQL text on the shared _conn. Each runs under On Error Resume Next, so
' a failure gives back a default value instead of an exception: an empty or partly loaded table,
' 0, an empty string, or False. BeginTransaction works on the same connection, so commands run
' while the transaction is open belong to it.
Option Strict Off

Imports System
Imports System.IO
Imports System.Data
Imports System.Data.SQLite


Namespace Db
    Public Class SQLiteService

        ''' <summary>
        ''' Placed after "Data Source=" when Connect builds the connection string.
        ''' </summary>
        Private _dbfile As String = String.Empty
        Private _dbpwd As String = String.Empty
        Private _conn As SQLiteConnection

#Region "function"

        '''<project>
        '''connect database by sqlite
        '''</project>
        Public Function Connect() As Boolean
            On Error Resume Next
            ' Closing the earlier connection first means calling Connect again after changing
            ' DbFile or DbPwd switches databases rather than leaving the old one open.
            Disconnect()

            ' An empty password leaves the Password key out, so an unencrypted file opens with the
            ' path alone.
            If _dbpwd.Length > 0 Then
                _conn = New SQLiteConnection("Data Source=" & _dbfile & ";Password=" & _dbpwd)
            Else
                _conn = New SQLiteConnection("Data Source=" & _dbfile)
            End If
            _conn.Open()

            ' A failed Open is skipped by On Error Resume Next but leaves Err.Number set, so the
            ' result is False; the State check also rejects a connection that did not reach Open.
            If Err.Number = 0 AndAlso _conn.State = ConnectionState.Open Then
                Return True
            Else
                Return False
            End If
        End Function

        Public Function BeginTransaction() As SQLiteTransaction
            On Error Resume Next
            ' If Connect was never called, the error is skipped and Nothing is returned; otherwise
            ' the caller owns the transaction and must commit or roll it back.
            Return _conn.BeginTransaction()
        End Function

        Public Sub Disconnect()
            On Error Resume Next
            If Not _conn Is Nothing Then
                _conn.Close()
            End If
        End Sub

        '''<project>
        '''retrieve data between a set of data (1 row x 1 col or many row x many col)
        '''</project>
        Public Function RetrieveSet(ByVal sql As String) As DataTable
            On Error Resume Next
            Dim _dtbl As New DataTable
            Dim _cmd As SQLiteCommand
            Dim _reader As SQLiteDataReader

            _cmd = New SQLiteCommand(sql, _conn)
            _reader = _cmd.ExecuteReader

            ' Load reads the reader to its end, so the table holds every row and column the query
            ' returned; a failed query leaves the table empty.
            _dtbl.Load(_reader)
            _reader.Close()

            Return _dtbl

        End Function

        '''<project>
        '''count data between a set of data (1 row x 1 col)
        '''</project>
        Public Function Count(ByVal table As String) As Integer
            On Error Resume Next
            Dim _cmd As SQLiteCommand
            Dim _reader As SQLiteDataReader
            Dim i As Integer
            Dim cmdStr As String

            ' The text is inserted as it is, so table must be a valid FROM target.
            cmdStr = "SELECT COUNT(1) FROM " & table

            _cmd = New SQLiteCommand(cmdStr, _conn)
            _reader = _cmd.ExecuteReader
            _reader.Read()
            ' COUNT(1) always returns exactly one row, so one Read is enough; on any error i keeps
            ' its default of 0.
            i = _reader.GetInt32(0)
            _reader.Close()

            Return i

        End Function

        Public Function Count(ByVal table As String, ByVal condition As String) As Integer
            On Error Resume Next
            Dim _cmd As SQLiteCommand
            Dim _reader As SQLiteDataReader
            Dim i As Integer
            Dim cmdStr As String


            ' Example: Count("orders", "qty > 5") runs SELECT COUNT(1) FROM orders WHERE qty > 5.
            cmdStr = "SELECT COUNT(1) FROM " & table & " WHERE " & condition
            _cmd = New SQLiteCommand(cmdStr, _conn)
            _reader = _cmd.ExecuteReader
            _reader.Read()

            i = _reader.GetInt32(0)
            _reader.Close()

            Return i
        End Function

        '''<project>
        '''retrieve 1 value between a set of data (1 row x 1 col)
        '''</project>
        Public Function Retrieve1V(ByVal sql As String) As String
            On Error Resume Next
            Dim _cmd As SQLiteCommand
            Dim _reader As SQLiteDataReader

            Dim value As String = String.Empty

            _cmd = New SQLiteCommand(sql, _conn)
            _reader = _cmd.ExecuteReader

            ' Only the first column of the first row is read; no rows or a failure gives the empty
            ' string, and a NULL also becomes empty through DBNull.ToString.
            If _reader.HasRows Then
                _reader.Read()
                value = _reader.GetValue(0).ToString()
            End If

            _reader.Close()
            Return value

        End Function

        Public Function Modify(ByVal sql As String) As Boolean
            ' Errors are swallowed, and False tells of a write that failed; the affected-row count
            ' is discarded.
            On Error Resume Next
            Dim _cmd As SQLiteCommand
            _cmd = New SQLiteCommand(sql, _conn)
            _cmd.ExecuteNonQuery()
            Return Err.Number = 0
        End Function

#End Region

#Region "property"
        Public WriteOnly Property DbPwd() As String
            Set(ByVal value As String)
                _dbpwd = value
            End Set
        End Property

        '''<project>
        '''Get/Set the sqlite file path
        '''</project>
        Public Property DbFile() As String
            Get
                Return _dbfile
            End Get
            Set(ByVal value As String)
                _dbfile = value
            End Set
        End Property
#End Region

    End Class
End Namespace
