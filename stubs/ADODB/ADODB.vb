' Stand-in for ADODB (COM, not to be had here): only the members that the program calls. The SQL
' goes to SQLite through Mono.Data.Sqlite, on the file that the connection string's Data Source
' names; the provider and the password are ignored.
Imports System.Collections.Generic
Imports System.IO
Imports Mono.Data.Sqlite

Namespace ADODB

    Public Enum CursorTypeEnum
        adOpenKeyset = 1
    End Enum

    Public Enum LockTypeEnum
        adLockOptimistic = 3
    End Enum

    Public Enum DataTypeEnum
        adVarWChar = 202
    End Enum

    Public Enum ParameterDirectionEnum
        adParamInput = 1
    End Enum

    Public Enum StreamTypeEnum
        adTypeBinary = 1
    End Enum

    Public Enum SaveOptionsEnum
        adSaveCreateOverWrite = 2
    End Enum

    Public Class Connection
        Friend Sqlite As SqliteConnection

        Public Sub Open(ByVal ConnectionString As String)
            Dim File As String = ""
            For Each Part As String In ConnectionString.Split(";"c)
                Dim Pair() As String = Part.Split("="c)
                If Pair(0).Trim().ToLower() = "data source" Then File = Pair(1).Trim().Replace("\", "/")
            Next
            Sqlite = New SqliteConnection("Data Source=" & File & ";FailIfMissing=True")
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub
    End Class

    Public Class Parameter
        Public Value As Object
    End Class

    Public Class Parameters
        Friend ReadOnly List As New List(Of Parameter)

        Public Sub Append(ByVal Item As Parameter)
            List.Add(Item)
        End Sub
    End Class

    Public Class Command
        Public ActiveConnection As Connection
        Public CommandText As String
        Public ReadOnly Parameters As New Parameters

        Public Function CreateParameter(ByVal Name As String, ByVal Type As DataTypeEnum, ByVal Direction As ParameterDirectionEnum, ByVal Size As Integer, ByVal Value As Object) As Parameter
            ' Only Value is kept; the name, type, direction and size are dropped, so parameters
            ' bind by position alone.
            Return New Parameter With {.Value = Value}
        End Function
    End Class

    Public Class Field
        Public Value As Object
    End Class

    Public Class Fields
        Friend Row As Dictionary(Of String, Object)

        Default Public ReadOnly Property Item(ByVal Name As String) As Field
            Get
                Return New Field With {.Value = Row(Name)}
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Reads every row of the query on Open; EOF, RecordCount and MoveNext walk over them.
    ''' </summary>
    Public Class Recordset
        Private ReadOnly Rows As New List(Of Dictionary(Of String, Object))
        Private Position As Integer

        ''' <summary>
        ''' CursorType and LockType are ignored. Every row is read here at once into plain copies,
        ''' so no row can be updated through this recordset.
        ''' </summary>
        Public Sub Open(ByVal Source As Object, Optional ByVal ActiveConnection As Object = Nothing, Optional ByVal CursorType As CursorTypeEnum = CursorTypeEnum.adOpenKeyset, Optional ByVal LockType As LockTypeEnum = LockTypeEnum.adLockOptimistic)
            Dim Sql As New SqliteCommand()
            Dim Cmd As Command = TryCast(Source, Command)
            If Cmd IsNot Nothing Then
                Sql.Connection = Cmd.ActiveConnection.Sqlite
                Sql.CommandText = Cmd.CommandText
                For Each P As Parameter In Cmd.Parameters.List
                    Sql.Parameters.Add(New SqliteParameter With {.Value = P.Value})
                Next
            Else
                Sql.Connection = CType(ActiveConnection, Connection).Sqlite
                Sql.CommandText = CStr(Source)
            End If
            Rows.Clear()
            Position = 0
            Using Reader As SqliteDataReader = Sql.ExecuteReader()
                While Reader.Read()
                    Dim Row As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                    For i As Integer = 0 To Reader.FieldCount - 1
                        Row(Reader.GetName(i)) = Reader.GetValue(i)
                    Next
                    Rows.Add(Row)
                End While
            End Using
        End Sub

        Public ReadOnly Property EOF() As Boolean
            Get
                Return Position >= Rows.Count
            End Get
        End Property

        Public ReadOnly Property RecordCount() As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Public ReadOnly Property Fields() As Fields
            Get
                Return New Fields With {.Row = Rows(Position)}
            End Get
        End Property

        Public Sub MoveNext()
            ' Past the end this only counts on, whereas ADO raises an error when MoveNext is
            ' called with EOF already true.
            Position += 1
        End Sub

        Public Sub Close()
            Rows.Clear()
        End Sub
    End Class

    ''' <summary>
    ''' Holds the bytes written to it until they are saved to a file.
    ''' </summary>
    Public Class Stream
        Public Type As StreamTypeEnum
        Private ReadOnly Buffer As New MemoryStream

        Public Sub Open()
            Buffer.SetLength(0)
        End Sub

        Public Sub Write(ByVal Data As Byte())
            Buffer.Write(Data, 0, Data.Length)
        End Sub

        Public Sub SaveToFile(ByVal FileName As String, ByVal Options As SaveOptionsEnum)
            ' Options is ignored; the file is always created or overwritten.
            File.WriteAllBytes(FileName, Buffer.ToArray())
        End Sub

        Public Sub Close()
            Buffer.SetLength(0)
        End Sub
    End Class

End Namespace
