' Stands in for ADODB.Recordset (ADO): the rows are read into memory on Open; with an optimistic or
' pessimistic lock on one table, AddNew/Update write back to that table by its rowid.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace ADODB

    Public Class Recordset
        Private Const ColonnaRowid As String = "__rowid__"
        Private Base As Connection
        Private Tipo As CursorTypeEnum
        Private Tabella As String          ' table written back to; Nothing when read only
        Private ConRowid As Boolean
        Friend Nomi As New List(Of String)
        Friend Tipi As New List(Of Type)
        Private Righe As New List(Of Object())
        Private Rowid As New List(Of Object)
        Private Pos As Integer
        Private Nuova As Boolean
        Private Modificati As New HashSet(Of Integer)
        Private Originale As Object()      ' the current row as it was before its pending edit
        Private Aperto As Boolean
        Public ReadOnly Property Fields As Fields

        Public Sub New()
            Fields = New Fields(Me)
        End Sub

        ''' <summary>rs!Column and rs("Column") give the Field, as ADO does (.Value reads it, and it converts
        ''' to its value); assigning to them writes the field's value.</summary>
        Default Public Property Item(Index As Object) As Object
            Get
                Return Fields(Index)
            End Get
            Set(value As Object)
                If TypeOf value Is Field Then value = DirectCast(value, Field).Value
                Fields(Index).Value = value
            End Set
        End Property

        Public Sub Open(Source As String, ActiveConnection As Connection,
                        Optional CursorType As CursorTypeEnum = CursorTypeEnum.adOpenForwardOnly,
                        Optional LockType As LockTypeEnum = LockTypeEnum.adLockReadOnly)
            If Aperto Then Throw New InvalidOperationException("Operation is not allowed when the object is open.")
            Base = ActiveConnection
            Tipo = CursorType
            Tabella = Nothing
            Dim sql As String = Connection.JetSql(Source)
            ' adLockBatchOptimistic opens read only here, so AddNew and Update throw. ADO lets
            ' such a recordset be edited and then sent with UpdateBatch.
            If LockType = LockTypeEnum.adLockOptimistic OrElse LockType = LockTypeEnum.adLockPessimistic Then
                ' One table, no grouping or join: its rows can be written back by rowid.
                Dim m As Match = Regex.Match(sql, "^\s*SELECT\s+(?!.*\b(JOIN|GROUP\s+BY|DISTINCT)\b)(.*?)\bFROM\s+\[?(\w+)\]?\s*($|WHERE\b|ORDER\b)",
                                             RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                If m.Success Then
                    Tabella = m.Groups(3).Value
                    sql = "SELECT rowid AS " & ColonnaRowid & ", " & sql.Substring(m.Groups(2).Index)
                End If
            End If
            ConRowid = Tabella IsNot Nothing
            Nomi.Clear() : Tipi.Clear() : Righe.Clear() : Rowid.Clear() : Modificati.Clear()
            Using cmd As SqliteCommand = Base.Comando(sql, Nothing), r As SqliteDataReader = cmd.ExecuteReader()
                Dim primo As Integer = If(ConRowid, 1, 0)
                For i As Integer = primo To r.FieldCount - 1
                    Nomi.Add(r.GetName(i))
                    Tipi.Add(r.GetFieldType(i))
                Next
                While r.Read()
                    Dim riga(Nomi.Count - 1) As Object
                    For i As Integer = 0 To Nomi.Count - 1
                        riga(i) = r.GetValue(i + primo)
                    Next
                    Righe.Add(riga)
                    Rowid.Add(If(ConRowid, r.GetValue(0), Nothing))
                End While
            End Using
            Pos = 0
            Nuova = False
            Aperto = True
        End Sub

        Public Sub Close()
            If Not Aperto Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
            ' A pending edit with changed fields is written here before closing. ADO raises an
            ' error instead when Close is called during an edit, and expects Update or
            ' CancelUpdate first.
            If Modificati.Count > 0 Then Update()
            Aperto = False
            Righe.Clear()
        End Sub

        Public ReadOnly Property State As ObjectStateEnum
            Get
                Return If(Aperto, ObjectStateEnum.adStateOpen, ObjectStateEnum.adStateClosed)
            End Get
        End Property

        Public ReadOnly Property EditMode As EditModeEnum
            Get
                If Nuova Then Return EditModeEnum.adEditAdd
                If Modificati.Count > 0 Then Return EditModeEnum.adEditInProgress
                Return EditModeEnum.adEditNone
            End Get
        End Property

        ''' <summary>Drops the pending edit: the row AddNew began, leaving the cursor past the last row, or the
        ''' values written to the current row since its last Update.</summary>
        Public Sub CancelUpdate()
            ' After an AddNew, ADO's CancelUpdate returns to the row that was current before
            ' AddNew. This stub leaves Pos on the removed index, so EOF is True.
            If Nuova Then
                Righe.RemoveAt(Pos)
                Rowid.RemoveAt(Pos)
            ElseIf Modificati.Count > 0 Then
                Righe(Pos) = Originale
            End If
            Nuova = False
            Modificati.Clear()
        End Sub

        Public ReadOnly Property EOF As Boolean
            Get
                Return Pos >= Righe.Count
            End Get
        End Property

        Public ReadOnly Property BOF As Boolean
            Get
                Return Pos < 0 OrElse Righe.Count = 0
            End Get
        End Property

        ''' <summary>The current row's position, from 1.</summary>
        Public ReadOnly Property AbsolutePosition As Integer
            Get
                ' At EOF this gives the row count plus one, where ADO gives adPosEOF (-3). For
                ' example, with 3 rows, moving past the last leaves Pos = 3, and this returns 4.
                Return Pos + 1
            End Get
        End Property

        ''' <summary>-1 on a forward-only server cursor, as ADO gives; the row count otherwise.</summary>
        Public ReadOnly Property RecordCount As Integer
            Get
                If Tipo = CursorTypeEnum.adOpenForwardOnly AndAlso Base.CursorLocation <> CursorLocationEnum.adUseClient Then Return -1
                Return Righe.Count
            End Get
        End Property

        Public Sub MoveFirst()
            Sposta(0)
        End Sub

        Public Sub MoveLast()
            Sposta(Righe.Count - 1)
        End Sub

        Public Sub MoveNext()
            If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            Sposta(Pos + 1)
        End Sub

        ''' <summary>Moving saves a pending edit, as ADO does.</summary>
        Private Sub Sposta(Nuovo As Integer)
            If Modificati.Count > 0 Then Update()
            Pos = Math.Max(Nuovo, 0)
        End Sub

        ''' <summary>Adds an empty row; an AutoNumber column gets its next value at once, as with Jet.</summary>
        Public Sub AddNew()
            If Tabella Is Nothing Then Throw New InvalidOperationException("Current Recordset does not support updating.")
            If Modificati.Count > 0 Then Update()
            Dim riga(Nomi.Count - 1) As Object
            For i As Integer = 0 To riga.Length - 1
                riga(i) = DBNull.Value
            Next
            Righe.Add(riga)
            Rowid.Add(Nothing)
            Pos = Righe.Count - 1
            Nuova = True
            Dim auto As String = ColonnaAutoNumber()
            Dim i2 As Integer = Nomi.FindIndex(Function(n) String.Equals(n, auto, StringComparison.OrdinalIgnoreCase))
            If i2 >= 0 Then
                Using cmd As SqliteCommand = Base.Comando("SELECT MAX(IFNULL((SELECT seq FROM sqlite_sequence WHERE name=?), 0), IFNULL((SELECT MAX(rowid) FROM [" & Tabella & "]), 0)) + 1", {Tabella})
                    riga(i2) = Convert.ChangeType(cmd.ExecuteScalar(), Tipi(i2))
                End Using
                Modificati.Add(i2)
            End If
        End Sub

        ''' <summary>Writes the changed fields of the current row: INSERT after AddNew, UPDATE by rowid otherwise.</summary>
        Public Sub Update()
            If Tabella Is Nothing Then Throw New InvalidOperationException("Current Recordset does not support updating.")
            If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            Dim riga As Object() = Righe(Pos)
            Dim colonne As New List(Of String), valori As New List(Of Object)
            For Each i As Integer In Modificati
                colonne.Add("[" & Nomi(i) & "]")
                valori.Add(riga(i))
            Next
            If Nuova Then
                Dim sql As String = If(colonne.Count = 0, "INSERT INTO [" & Tabella & "] DEFAULT VALUES",
                    "INSERT INTO [" & Tabella & "] (" & String.Join(", ", colonne) & ") VALUES (" & String.Join(", ", colonne.Select(Function(c) "?")) & ")")
                Using cmd As SqliteCommand = Base.Comando(sql, valori)
                    cmd.ExecuteNonQuery()
                End Using
                Using cmd As SqliteCommand = Base.Comando("SELECT last_insert_rowid()", Nothing)
                    Rowid(Pos) = cmd.ExecuteScalar()
                End Using
            ElseIf colonne.Count > 0 Then
                valori.Add(Rowid(Pos))
                Using cmd As SqliteCommand = Base.Comando("UPDATE [" & Tabella & "] SET " & String.Join(", ", colonne.Select(Function(c) c & "=?")) & " WHERE rowid=?", valori)
                    cmd.ExecuteNonQuery()
                End Using
            End If
            Nuova = False
            Modificati.Clear()
        End Sub

        Private Function ColonnaAutoNumber() As String
            Using cmd As SqliteCommand = Base.Comando("SELECT name FROM pragma_table_info(?) WHERE pk=1 AND upper(type)='INTEGER'", {Tabella})
                Return TryCast(cmd.ExecuteScalar(), String)
            End Using
        End Function

        Friend Function Leggi(Indice As Integer) As Object
            If Not Aperto Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
            If EOF OrElse BOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            Return Righe(Pos)(Indice)
        End Function

        ''' <summary>The value is turned into the column's type, as Jet does ("" into a non-text column gives Null).</summary>
        Friend Sub Scrivi(Indice As Integer, Valore As Object)
            Leggi(Indice)
            If Modificati.Count = 0 Then Originale = DirectCast(Righe(Pos).Clone(), Object())
            Dim t As Type = Tipi(Indice)
            If Valore Is Nothing OrElse IsDBNull(Valore) OrElse (t IsNot GetType(String) AndAlso TypeOf Valore Is String AndAlso Trim(CStr(Valore)) = "") Then
                Valore = DBNull.Value
            ElseIf t Is GetType(Boolean) Then
                Valore = CBool(Valore)
            ElseIf t Is GetType(Date) Then
                Valore = CDate(Valore)
            ElseIf t Is GetType(String) Then
                Valore = CStr(Valore)
            ElseIf t Is GetType(Double) Then
                Valore = CDbl(Valore)
            ElseIf t Is GetType(Long) Then
                Valore = CLng(Valore)
            ElseIf t Is GetType(Integer) Then
                Valore = CInt(Valore)
            ElseIf t Is GetType(Short) Then
                Valore = CShort(Valore)
            End If
            Righe(Pos)(Indice) = Valore
            Modificati.Add(Indice)
        End Sub
    End Class

    ''' <summary>The coclass name of the recordset, as the interop assembly has it.</summary>
    Public Class RecordsetClass
        Inherits Recordset
    End Class

End Namespace
