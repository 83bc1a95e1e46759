''' <summary>
''' The program's own database code on a fresh database made from the shipped script: saving a
''' company (basModulo.SalvaAnagraficha) and the start's conversion step (basConversioni.Conversioni).
''' </summary>
Public Class DatabaseTests

    Private Sub Salva(ragioneSociale As String, codiceUA As String, sezione As String, progressivo As String)
        ' SalvaAnagraficha runs inside Finestre.Esegui, on the UI thread, where message boxes are
        ' answered. It saves the company named by basModulo.CodAnaAzienda, or a new one when that
        ' code is empty. The VAT number is always 01234567890 and the company is never a person.
        Finestre.Esegui(Sub() basModulo.SalvaAnagraficha(ragioneSociale, "", "IT", "01234567890", False, "", "IT", "", codiceUA, sezione, progressivo))
        Assert.Empty(Finestre.Messaggi)
    End Sub

    <Fact>
    Public Sub AziendaNuovaPoiSalvataDiNuovo()
        TestDb.Nuovo()
        ' An empty code makes the first save insert a row. On an empty table the code assigned is
        ' "0".
        basModulo.CodAnaAzienda = ""
        Salva("Alfa Srl", "", "", "")
        Assert.Equal("0", basModulo.CodAnaAzienda)
        ' CodAnaAzienda is still "0", so this second save rewrites the same row, and Single proves
        ' that no second row was added.
        Salva("Alfa Spa", "", "", "")
        Dim righe = TestDb.Righe("SELECT CodiceAna, RagioneSociale, Persona FROM Anagrafiche")
        Assert.Equal(New Object() {"0", "Alfa Spa", False}, righe.Single())
    End Sub

    <Fact>
    Public Sub CodiceNuovoSaltaQuelliPresenti()
        TestDb.Nuovo()
        ' The existing code '1' means the new company gets '2', not '1'.
        basModulo.Base.Execute("INSERT INTO Anagrafiche (CodiceAna, RagioneSociale) VALUES ('1', 'Esistente')")
        basModulo.CodAnaAzienda = ""
        Salva("Beta Srl", "", "", "")
        Assert.Equal("2", basModulo.CodAnaAzienda)
    End Sub

    <Fact>
    Public Sub DatiDoganaliCopiatiAlleAziendeConLoStessoUfficio()
        TestDb.Nuovo()
        basModulo.CodAnaAzienda = ""
        ' Alfa and Beta share user code ZENT, so saving Beta also rewrites Alfa's section and site
        ' to 222222 and 002. Gamma's 0000 is a different user code, so Gamma's values reach no
        ' other company and no other company's values reach Gamma.
        Salva("Alfa Srl", "ZENT", "111111", "001")
        basModulo.CodAnaAzienda = ""
        Salva("Beta Srl", "ZENT", "222222", "002")
        basModulo.CodAnaAzienda = ""
        Salva("Gamma Srl", "0000", "333333", "003")
        Dim righe = TestDb.Righe("SELECT RagioneSociale, SezioneDoganale, ProgressivoSede FROM Anagrafiche ORDER BY CodiceAna")
        Assert.Equal(New Object() {"Alfa Srl", "222222", "002"}, righe(0))
        Assert.Equal(New Object() {"Beta Srl", "222222", "002"}, righe(1))
        Assert.Equal(New Object() {"Gamma Srl", "333333", "003"}, righe(2))
    End Sub

    ''' <summary>Runs Conversioni with the 2022 database setting given, restoring the settings after.</summary>
    Private Sub Converti(percorso2022 As String)
        ' The current registry settings are kept. Conversione2022 is set to "No" and the 2022
        ' connection is pointed at the given path, then both are put back in Finally even when an
        ' assertion fails.
        Dim conversione = GetSetting("Intrastat2023", "Costanti", "Conversione2022", "No")
        Dim connessione = GetSetting("Intrastat2022", "Costanti", "Connessione", "")
        SaveSetting("Intrastat2023", "Costanti", "Conversione2022", "No")
        SaveSetting("Intrastat2022", "Costanti", "Connessione", percorso2022)
        Try
            Dim esito As Boolean
            ' The Boolean result is read inside the Esegui lambda, because the conversion runs on
            ' Finestre's UI thread.
            Finestre.Esegui(Sub() esito = basConversioni.Conversioni())
            Assert.True(esito)
            Assert.Empty(Finestre.Messaggi)
        Finally
            SaveSetting("Intrastat2023", "Costanti", "Conversione2022", conversione)
            SaveSetting("Intrastat2022", "Costanti", "Connessione", connessione)
        End Try
    End Sub

    <Fact>
    Public Sub ConversioneScriveLaVersioneERiscriveNaturaTransA()
        TestDb.Nuovo()
        basModulo.Base.Execute("INSERT INTO NATURA_TRANS_A (CODICE, DESCRIZIONE) VALUES ('1', 'Testo vecchio')")
        ' An empty path means there is no 2022 database to copy from, so only the version and the
        ' NATURA_TRANS_A steps are checked.
        Converti("")
        Dim v = Global.Intrastat2023.My.Application.Info.Version
        Assert.Equal(New Object() {Format(v.Major, "000"), Format(v.Minor, "000"), Format(v.Revision, "000")}, TestDb.Righe("SELECT Major, Minor, Revision FROM Release").Single())
        Dim natura = TestDb.Righe("SELECT CODICE, DESCRIZIONE FROM NATURA_TRANS_A ORDER BY CODICE")
        ' The old text under code 1 is replaced, and the table ends up with 16 rows.
        Assert.Equal(16, natura.Count)
        Assert.StartsWith("Transazioni che comportano un effettivo trasferimento", CStr(natura(0)(1)))
    End Sub

    <Fact>
    Public Sub NaturaTransASenzaCodice1NonToccata()
        TestDb.Nuovo()
        ' Without a row for code 1 the table is left exactly as it was.
        basModulo.Base.Execute("INSERT INTO NATURA_TRANS_A (CODICE, DESCRIZIONE) VALUES ('2', 'Testo vecchio')")
        Converti("")
        Assert.Equal(New Object() {"2", "Testo vecchio"}, TestDb.Righe("SELECT CODICE, DESCRIZIONE FROM NATURA_TRANS_A").Single())
    End Sub

    <Fact>
    Public Sub AziendeDel2022CopiateUnaVoltaInAnagraficheVuota()
        ' TestDb.Crea builds a separate database and returns its path. That database stands in for
        ' the 2022 one and gets a single company.
        Dim percorso2022 = TestDb.Crea()
        Dim base2022 As New ADODB.Connection With {.ConnectionString = TestDb.Connessione(percorso2022)}
        base2022.Open()
        base2022.Execute("INSERT INTO Anagrafiche (CodiceAna, RagioneSociale, Persona, CodiceUA) VALUES ('7', 'Vecchia Srl', 1, 'ZENT')")
        base2022.Close()
        TestDb.Nuovo()
        Converti(percorso2022)
        ' Running the conversion a second time must not copy the company again, which Single
        ' checks.
        Converti(percorso2022)
        Assert.Equal(New Object() {"7", "Vecchia Srl", True, "ZENT"}, TestDb.Righe("SELECT CodiceAna, RagioneSociale, Persona, CodiceUA FROM Anagrafiche").Single())
    End Sub

End Class
