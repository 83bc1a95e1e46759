' Stands in for ADODB.Connection (ADO over a Jet database): the file named by Data Source is opened as SQLite.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace ADODB

    Public Class Connection
        Public Property ConnectionString As String = ""
        Public Property CursorLocation As CursorLocationEnum = CursorLocationEnum.adUseServer
        Friend Sqlite As SqliteConnection

        ''' <summary>Opens the Data Source file; the rest of the connection string (provider, password) is ignored.</summary>
        Public Sub Open()
            Dim m As Match = Regex.Match(ConnectionString, "Data Source=([^;]+)", RegexOptions.IgnoreCase)
            If Not m.Success Then Throw New InvalidOperationException("Data Source missing in the connection string.")
            Dim file As String = m.Groups(1).Value.Trim()
            If IO.Path.DirectorySeparatorChar = "/"c Then file = file.Replace("\"c, "/"c)
            ' SQLite would create a missing file; Jet reports it instead.
            If Not IO.File.Exists(file) Then Throw New IO.FileNotFoundException("Could not find file '" & file & "'.", file)
            Sqlite = New SqliteConnection("Data Source=" & file & ";Version=3;")
            Sqlite.Open()
        End Sub

        Public Sub Close()
            If Sqlite Is Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
            Sqlite.Close()
            Sqlite = Nothing
        End Sub

        Public ReadOnly Property State As ObjectStateEnum
            Get
                Return If(Sqlite Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
            End Get
        End Property

        Public Sub Execute(CommandText As String)
            Using cmd As SqliteCommand = Comando(CommandText, Nothing)
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>A command on the open database, the Jet SQL translated, the values bound in order.</summary>
        Friend Function Comando(Sql As String, Valori As IEnumerable(Of Object)) As SqliteCommand
            If Sqlite Is Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
            Dim cmd As SqliteCommand = Sqlite.CreateCommand()
            cmd.CommandText = JetSql(Sql)
            If Valori IsNot Nothing Then
                For Each v As Object In Valori
                    cmd.Parameters.Add(New SqliteParameter With {.Value = Memorizzabile(v)})
                Next
            End If
            Return cmd
        End Function

        ''' <summary>Translates the Jet forms the program uses: DELETE * FROM, SELECT TOP n, #MM/dd/yyyy# dates.
        ''' [brackets] and ? parameters SQLite accepts as they are.</summary>
        Friend Shared Function JetSql(Sql As String) As String
            Sql = Regex.Replace(Sql, "\bDELETE\s+\*\s+FROM\b", "DELETE FROM", RegexOptions.IgnoreCase)
            Sql = Regex.Replace(Sql, "#(\d{1,2})\D(\d{1,2})\D(\d{4})#",
                                Function(d) "'" & New Date(CInt(d.Groups(3).Value), CInt(d.Groups(1).Value), CInt(d.Groups(2).Value)).ToString(FormatoData) & "'")
            Dim top As Match = Regex.Match(Sql, "^\s*SELECT\s+TOP\s+(\d+)\s+", RegexOptions.IgnoreCase)
            If top.Success Then Sql = "SELECT " & Sql.Substring(top.Length).TrimEnd().TrimEnd(";"c) & " LIMIT " & top.Groups(1).Value
            Return Sql
        End Function

        ''' <summary>Dates are stored as text in this one format, so stored dates and date literals compare equal.</summary>
        Friend Const FormatoData As String = "yyyy-MM-dd HH:mm:ss"

        Friend Shared Function Memorizzabile(v As Object) As Object
            If v Is Nothing Then Return DBNull.Value
            If TypeOf v Is Date Then Return CDate(v).ToString(FormatoData, Globalization.CultureInfo.InvariantCulture)
            Return v
        End Function
    End Class

End Namespace
