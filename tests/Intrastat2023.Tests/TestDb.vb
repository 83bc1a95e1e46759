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

    Public Function Connessione(percorso As String) As String
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & percorso & ";Mode=ReadWrite|Share Deny None;Persist Security Info=False;"
    End Function

    Private Function Script(<CallerFilePath> Optional questoFile As String = "") As String
        Return Path.Combine(Path.GetDirectoryName(questoFile), "..", "..", "003_Intrastat2023", "src", "Database", "DatiIntrastat2023.sql")
    End Function

End Module
