Imports System.IO
Imports ADODB

''' <summary>
''' The telematic export, frmInvioTelematico: the codes, the declarations of the chosen code and
''' period, then the file written and the declarations marked as sent. The file type choice
''' (frmSceltaTipoFile) holds the demo check, so the test starts behind it: it answers that
''' dialog as its OK does once the check is passed, choosing the telematic file.
''' </summary>
Public Class InvioTelematicoTests

    ''' <summary>
    ''' Inserts one M_INTRA_FRONTESPIZIO header for company "1", code ABCD, year 23, monthly period
    ''' 03. By default it has one row in the first count and zero in every other count, amount and
    ''' reference. The caller's name/value pairs are appended after these defaults. The test relies
    ''' on the later pair of a name taking effect: inviato's NRIFERIMENTO 41 is read back at the
    ''' end. The value TestDb.Aggiungi returns serves as the header's ID, both for the row tables
    ''' and for Leggi.
    ''' </summary>
    Private Function Frontespizio(tipo As String, ParamArray campi() As Object) As Object
        Return TestDb.Aggiungi("M_INTRA_FRONTESPIZIO", {"CodiceAna", "1", "RagioneSociale", "Alfa Srl", "PartitaIVA", "01234567890", "DelegatoPartitaIVA", "",
                        "CodiceUA", "ABCD", "TIPO", tipo, "ANNO", "23", "PERIODICITA", "M", "PERIODO", "03", "CONTENUTOELENCHI", "0",
                        "CASIPARTICOLARI", "0", "NRIGHE1", 1, "NRIGHE2", 0, "NRIGHE3", 0, "NRIGHE4", 0, "NRIGHE5", 0, "AMMONTARERIGHE1", 0,
                        "AMMONTARERIGHE2", 0, "AMMONTARERIGHE3", 0, "AMMONTARERIGHE4", 0, "NRIFERIMENTO", 0}.Concat(campi).ToArray())
    End Function

    ''' <summary>
    ''' Reads back the three fields the export sets on a header, as Date, Long, Long, so they
    ''' compare with the literal arrays at the end. CDate and CLng fail on a null field, so call it
    ''' only for headers that have been sent.
    ''' </summary>
    Private Function Leggi(id As Object) As Object()
        Dim rs As New Recordset
        rs.Open("SELECT DataFile, NFile, NRIFERIMENTO FROM M_INTRA_FRONTESPIZIO WHERE ID=" & id, basModulo.Base, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockReadOnly)
        Leggi = {CDate(rs.Fields(0).Value), CLng(rs.Fields(1).Value), CLng(rs.Fields(2).Value)}
        rs.Close()
    End Function

    <Fact>
    Public Sub FileTelematicoScrittoEModelliSegnatiInviati()
        TestDb.Nuovo()
        ' Company 1 carries the customs section 123456 and site 007 that reappear in the file's
        ' first record. Company 2 has a code but no declaration, and the combo check below shows
        ' that its code is not offered.
        basModulo.Base.Execute("INSERT INTO Anagrafiche (CodiceAna, RagioneSociale, PartitaIVA, Persona, CodiceUA, SezioneDoganale, ProgressivoSede, DelegatoPartitaIVA) " &
                               "VALUES ('1', 'Alfa Srl', '01234567890', 0, 'ABCD', '123456', '007', '')")
        basModulo.Base.Execute("INSERT INTO Anagrafiche (CodiceAna, RagioneSociale, CodiceUA) VALUES ('2', 'Beta Srl', 'ZENT')")
        ' Sent earlier on the same date: numbering goes on from its reference 41 and send number 1.
        Dim inviato = Frontespizio("C", "NRIFERIMENTO", 41, "DataFile", #3/15/2023#, "NFile", 1)
        ' Sale declaration (TIPO C) with amounts in three sections, one of them negative. NRIGHE3
        ' = 1 matches the single quater row added below, and the default NRIGHE1 = 1 matches the
        ' single bis row.
        Dim intra1 = Frontespizio("C", "NRIGHE3", 1, "AMMONTARERIGHE1", 1500, "AMMONTARERIGHE2", -1234, "AMMONTARERIGHE3", 250)
        ' Purchase declaration (TIPO A) with one bis row of 800.
        Dim intra2 = Frontespizio("A", "AMMONTARERIGHE1", 800)
        ' Row tables are tied to their header by the header's ID.
        TestDb.Aggiungi("M_INTRA_1_BIS", "ID", intra1, "C01PROGRESSIVO", 1, "C02STATO", "DE", "C03CODICEIVA", "123456789", "C04AMMONTAREEURO", 1500,
                 "C05NATURATRANSA", "1", "C06NATURATRANSB", "1", "C07NOMENCLATURA", "12345678", "C08MASSANETTA", 10, "C09UNITASUPPLEMENTARI", 0,
                 "C10VALSTATEURO", 1500, "C11CONCONS", "E", "C12MODOTRASP", 3, "C13PAESEDEST", "DE", "C14PROVORIG", "MI", "C15PAESEORIG", "IT")
        TestDb.Aggiungi("M_INTRA_1_QUATER", "ID", intra1, "C01PROGRESSIVO", 1, "C02STATO", "FR", "C03CODICEIVA", "987654321", "C04AMMONTAREEURO", 250,
                 "C05NUMEROFT", "F12", "C06DATAFT", "15/03/23", "C07CODICESERVIZIO", "123456", "C08MODEROGAZIONE", "I - Istantanea",
                 "C09MODINCASSO", "B - Bonifico", "C10PAESEPAG", "FR")
        TestDb.Aggiungi("M_INTRA_2_BIS", "ID", intra2, "C01PROGRESSIVO", 1, "C02STATO", "AT", "C03CODICEIVA", "ATU1234567", "C04AMMONTAREEURO", 800,
                 "C05AMMONTAREVALUTA", 0, "C06NATURATRANSA", "1", "C07NATURATRANSB", "1", "C08NOMENCLATURA", "87654321", "C09MASSANETTA", 5,
                 "C10UNITASUPPLEMENTARI", 0, "C11VALSTATEURO", 800, "C12CONCONS", "E", "C13MODOTRASP", 3, "C14PAESEPROV", "AT",
                 "C15PROVORIG", "AT", "C16PROVDEST", "MI")
        ' A fresh folder under the temp path, so the exported file is the only one read back and
        ' no earlier run can collide with it.
        Dim cartella = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        ' The two registry options are saved, forced to "0" while the export runs, and restored in
        ' Finally, so the machine's settings survive the test even when an assertion fails.
        Dim entratel = GetSetting("Intrastat2023", "Costanti", "chkEntratel", "0")
        Dim delegato = GetSetting("Intrastat2023", "Costanti", "chkConDelegato", "0")
        SaveSetting("Intrastat2023", "Costanti", "chkEntratel", "0")
        SaveSetting("Intrastat2023", "Costanti", "chkConDelegato", "0")
        Try
            Finestre.Esegui(
                Sub()
                    Dim f As New frmInvioTelematico
                    f.Show()
                    ' The combo holds a blank entry followed by the one company code.
                    Assert.Equal({"", "ABCD - Alfa Srl"}, Enumerable.Range(0, f.cmbCodiceUA.Properties.Items.Count).Select(Function(i) f.cmbCodiceUA.Properties.Items(i).Description))
                    ' Month 03 and date 15/03/2023 select the period of both declarations and the
                    ' same date as inviato, which is what makes numbering continue from it.
                    f.udMese.Text = "03"
                    f.txtData.Text = "15/03/2023"
                    Dim elenco = f.DataSetListaModelli.Tables("ListaModelli")
                    ' Only the two unsent headers are listed (inviato already has a DataFile),
                    ' intra2 first.
                    Assert.Equal({CStr(intra2), CStr(intra1)}, elenco.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("ID"))))
                    ' Worked proposal: reference 42 = inviato's 41 + 1, and send number 02 = its
                    ' NFile 1 + 1 on the same date.
                    Assert.Equal({"42", "02"}, {f.txtNRiferimento.Text, f.udProgressivo.Text})
                    ' Every listed declaration is ticked, so both are exported.
                    For Each r As DataRow In elenco.Rows
                        r("check") = True
                    Next
                    ' Behind the demo check: what frmSceltaTipoFile's OK does once the check is passed.
                    Finestre.QuandoAperta(Of frmSceltaTipoFile)(Sub(s)
                                                                    basModulo.TipoFileTelematico = True
                                                                    s.DialogResult = DialogResult.OK
                                                                End Sub)
                    ' The folder dialog is answered with the test's folder.
                    Dim orologio As New Timer With {.Interval = 50}
                    AddHandler orologio.Tick, Sub()
                                                  Dim d = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.GetType().Name = "DialogForm" AndAlso x.Visible)
                                                  If d IsNot Nothing Then f.FolderBrowserDialogFileTelematico.SelectedPath = cartella : d.DialogResult = DialogResult.OK
                                              End Sub
                    orologio.Start()
                    ' Returns only after the export, with its dialogs, has ended.
                    f.cmdTelematico.PerformClick()
                    ' Disposed at once so the timer cannot answer a later dialog.
                    orologio.Dispose()
                    Assert.Equal({"Creazione file terminata."}, Finestre.Messaggi)
                    ' Exported declarations drop out of the unsent list.
                    Assert.Equal(0, elenco.Rows.Count)
                    ' After using references 42 and 43 and send number 02, the next proposals are
                    ' 44 and 03.
                    Assert.Equal({"44", "03"}, {f.txtNRiferimento.Text, f.udProgressivo.Text})
                    f.Dispose()
                End Sub)
        Finally
            SaveSetting("Intrastat2023", "Costanti", "chkEntratel", entratel)
            SaveSetting("Intrastat2023", "Costanti", "chkConDelegato", delegato)
        End Try

        ' Prefix shared by every record after the first.
        Dim testa = "EUROX" & "01234567890"
        ' Expected file: a first record with code, file name, customs section, VAT number, site
        ' 007 and count 00006 (the six lines), then one header record (kind 0) per declaration
        ' followed by its rows (kinds 1 and 3). intra2 uses reference 42 and intra1 uses 43, in
        ' list order. Amounts are zero-padded to 13 digits (800 → 0000000000800), VAT codes are
        ' right-padded to 12, invoice numbers to 15, and the invoice date 15/03/23 becomes 150323.
        Assert.Equal({
            "ABCD" & Space(12) & "ABCD0315.I02" & Space(12) & "123456" & Space(4) & "01234567890     " & "007" & " " & "00006",
            testa & "000042" & "0" & "00000" & "A" & "23" & "M" & "03" & "01234567890" & "0" & "0" & "00000000000" &
                "00001" & "0000000000800" & "00000" & "0000000000000" & "00000" & "0000000000000" & "00000" & "0000000000000",
            testa & "000042" & "1" & "00001" & "AT" & "ATU1234567  " & "0000000000800" & "0000000000000" & "1" & "87654321" &
                "0000000005" & "0000000000" & "0000000000800" & "E" & "3" & "AT" & "AT" & "MI" & "1",
            testa & "000043" & "0" & "00000" & "C" & "23" & "M" & "03" & "01234567890" & "0" & "0" & "00000000000" &
                "00001" & "0000000001500" & "00000" & "000000000123t" & "00001" & "0000000000250" & "00000" & "0000000000000" & "00000",
            testa & "000043" & "1" & "00001" & "DE" & "123456789   " & "0000000001500" & "1" & "12345678" &
                "0000000010" & "0000000000" & "0000000001500" & "E" & "3" & "DE" & "MI" & "1" & "IT",
            testa & "000043" & "3" & "00001" & "FR" & "987654321   " & "0000000000250" & "F12            " & "150323" & "123456" & "I" & "B" & "FR"
        }, File.ReadAllLines(Path.Combine(cartella, "ABCD0315.I02")))
        ' Each exported header gets the file date, send number 2 and its own reference, while
        ' inviato keeps its 41 and 1.
        Assert.Equal({#3/15/2023#, 2L, 42L}, Leggi(intra2))
        Assert.Equal({#3/15/2023#, 2L, 43L}, Leggi(intra1))
        Assert.Equal({#3/15/2023#, 1L, 41L}, Leggi(inviato))
    End Sub

End Class
