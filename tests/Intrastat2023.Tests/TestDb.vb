Imports System.IO
Imports System.Runtime.CompilerServices

''' <summary>
''' A fresh program database for the tests, made from the schema shipped with the program
''' (003_Intrastat2023/src/Database/DatiIntrastat2023.sql).
''' </summary>
Friend Module TestDb

    ''' <summary>Creates a fresh database and opens basModulo.Base on it as frmStart does; returns its path.</summary>
    Public Function Nuovo() As String
        Dim percorso = Crea()
        basModulo.CartellaDtb = percorso
        basModulo.StringaConnessioneDB = Connessione(percorso)
        basModulo.Base = New ADODB.Connection
        basModulo.Base.ConnectionString = basModulo.StringaConnessioneDB
        basModulo.Base.CursorLocation = ADODB.CursorLocationEnum.adUseServer
        basModulo.Base.Open()
        Return percorso
    End Function

    ''' <summary>Creates a fresh database file from the script, leaving basModulo.Base alone; returns its path.</summary>
    Public Function Crea() As String
        Dim percorso = Path.GetTempFileName()
        Dim base As New ADODB.Connection With {.ConnectionString = Connessione(percorso)}
        base.Open()
        base.Execute(File.ReadAllText(Script()))
        base.Close()
        Return percorso
    End Function

    ''' <summary>Every row of the query on basModulo.Base, each as its values.</summary>
    Public Function Righe(sql As String) As List(Of Object())
        Dim rs As New ADODB.Recordset, risultato As New List(Of Object())
        rs.Open(sql, basModulo.Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)
        Do Until rs.EOF
            risultato.Add(Enumerable.Range(0, rs.Fields.Count).Select(Function(i) rs.Fields(i).Value).ToArray())
            rs.MoveNext()
        Loop
        rs.Close()
        Return risultato
    End Function

    ''' <summary>Every row of the query, its values as invariant text joined by "|".</summary>
    Public Function RigheTesto(sql As String) As List(Of String)
        Return Righe(sql).Select(Function(r) String.Join("|", r.Select(Function(v) Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)))).ToList()
    End Function

    ''' <summary>Adds a row (field name, value, ...) to the table through a recordset; returns its ID.</summary>
    Public Function Aggiungi(tabella As String, ParamArray campi() As Object) As Object
        Dim rs As New ADODB.Recordset
        rs.Open("SELECT * FROM " & tabella & " WHERE ID=0", basModulo.Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
        rs.AddNew()
        For i = 0 To campi.Length - 1 Step 2
            rs.Fields(CStr(campi(i))).Value = campi(i + 1)
        Next
        rs.Update()
        Aggiungi = rs.Fields("ID").Value
        rs.Close()
    End Function

    Public Function Connessione(percorso As String) As String
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & percorso & ";Mode=ReadWrite|Share Deny None;Persist Security Info=False;"
    End Function

    Private Function Script(<CallerFilePath> Optional questoFile As String = "") As String
        Return Path.Combine(Path.GetDirectoryName(questoFile), "..", "..", "003_Intrastat2023", "src", "Database", "DatiIntrastat2023.sql")
    End Function

End Module
