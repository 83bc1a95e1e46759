Imports System.IO
Imports System.Runtime.CompilerServices
Imports ADODB
Imports DllModelli2023Dev

''' <summary>
''' Printing a saved declaration through the PDF library as frmModello's "Stampa modello" does:
''' IniziaStampa with the templates shipped with the program, then StampaDefinitivamente.
''' </summary>
Public Class StampaTests

    ''' <summary>
    ''' CallerFilePath fills questoFile with this source file's path at build time. The path is
    ''' therefore resolved from the source tree, two folders up and then into the program's Modelli
    ''' folder.
    ''' </summary>
    Private Function ModelliDelProgramma(<CallerFilePath> Optional questoFile As String = "") As String
        Return Path.Combine(Path.GetDirectoryName(questoFile), "..", "..", "003_Intrastat2023", "src", "Modelli")
    End Function

    Private Function CartellaNuova() As String
        ' A random name under the temp folder gives each call a new, empty folder. The tests can
        ' then check output files by name, or that none were written.
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    End Function

    ''' <summary>Runs the print; the print-date dialog is accepted as proposed (today).</summary>
    Private Function Stampa(modelli As String, id As Object, cartella As String) As Boolean
        ' esito is set inside the lambda that Finestre.Esegui runs and read after it returns.
        Dim esito As Boolean
        Finestre.Esegui(Sub()
                            ' The handler matches any Form, so the first window opened, the
                            ' print-date dialog, is accepted with its default button.
                            Finestre.QuandoAperta(Of Form)(Sub(f) f.AcceptButton.PerformClick())
                            Dim objModelli As New clsCreaModelliDev
                            esito = objModelli.IniziaStampa(modelli, CStr(id), basModulo.StringaConnessioneDB, False, cartella)
                            ' The final print runs only when IniziaStampa succeeded.
                            If esito Then objModelli.StampaDefinitivamente(False)
                        End Sub)
        Return esito
    End Function

    Private Function TestoPdf(file As String) As String
        ' The -layout option keeps the page's columns and "-" sends the text to standard output.
        ' This lets the regexes below check how a row lines up.
        Dim p = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & file & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Standard output is read to the end before WaitForExit, so a full output pipe cannot
        ' leave both processes waiting.
        TestoPdf = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
    End Function

    <Fact>
    Public Sub Intra1StampataConFrontespizioERigheBis()
        TestDb.Nuovo()
        ' NRIGHE1 and AMMONTARERIGHE1 match the two Bis rows added below: 500 + 250 = 750.
        Dim id = TestDb.Aggiungi("M_INTRA_FRONTESPIZIO", "CodiceAna", "1", "RagioneSociale", "Alfa Spa", "Nome", "", "PartitaIVA", "01234567890",
                          "Persona", False, "DelegatoPartitaIVA", "", "DelegatoRagioneSociale", "", "TIPO", "C", "ANNO", "23", "PERIODICITA", "M",
                          "PERIODO", "03", "CONTENUTOELENCHI", "0", "CASIPARTICOLARI", "0", "NRIGHE1", 2, "NRIGHE2", 0, "NRIGHE3", 0, "NRIGHE4", 0,
                          "NRIGHE5", 0, "AMMONTARERIGHE1", 750, "AMMONTARERIGHE2", 0, "AMMONTARERIGHE3", 0, "AMMONTARERIGHE4", 0, "NRIFERIMENTO", 0)
        ' Each array holds the progressive, state, VAT code and amount. The amount also serves as
        ' the statistical value, and the state as the destination country.
        For Each riga In {New Object() {1, "DE", "123456789", 500}, New Object() {2, "FR", "98765432101", 250}}
            TestDb.Aggiungi("M_INTRA_1_BIS", "ID", id, "ANNO", "23", "PERIODICITA", "M", "PERIODO", "03", "C01PROGRESSIVO", riga(0), "C02STATO", riga(1),
                     "C03CODICEIVA", riga(2), "C04AMMONTAREEURO", riga(3), "C05NATURATRANSA", "1", "C06NATURATRANSB", "1", "C07NOMENCLATURA", "84713000",
                     "C08MASSANETTA", 12, "C09UNITASUPPLEMENTARI", 0, "C10VALSTATEURO", riga(3), "C11CONCONS", "", "C12MODOTRASP", 3,
                     "C13PAESEDEST", riga(1), "C14PROVORIG", "MI", "C15PAESEORIG", "IT")
        Next
        Dim cartella = CartellaNuova()

        Assert.True(Stampa(ModelliDelProgramma(), id, cartella))
        ' Single also checks that this is the one message shown.
        Assert.Equal("Creazione file PDF terminata.", Finestre.Messaggi.Single())
        Dim testo = TestoPdf(Path.Combine(cartella, "mod_intra.pdf"))
        ' Today's date is expected because the print-date dialog is accepted as proposed.
        For Each atteso In {"Alfa Spa", "01234567890", "750", Today.ToString("dd/MM/yyyy"), "123456789", "98765432101", "84713000"}
            Assert.Contains(atteso, testo)
        Next

        ' The second print goes into the same folder. The expected name mod_intra_Copia2.pdf shows
        ' that the first file is kept and the new one gets a numbered name.
        Assert.True(Stampa(ModelliDelProgramma(), id, cartella))
        Assert.True(File.Exists(Path.Combine(cartella, "mod_intra_Copia2.pdf")))
    End Sub

    <Fact>
    Public Sub Intra2RigaTerStampataDallaPrimaColonna()
        TestDb.Nuovo()
        ' Type A with one Ter row: NRIGHE2 1 and AMMONTARERIGHE2 300 match the M_INTRA_2_TER row
        ' below.
        Dim id = TestDb.Aggiungi("M_INTRA_FRONTESPIZIO", "CodiceAna", "1", "RagioneSociale", "Beta Spa", "Nome", "", "PartitaIVA", "01234567899",
                          "Persona", False, "DelegatoPartitaIVA", "", "DelegatoRagioneSociale", "", "TIPO", "A", "ANNO", "23", "PERIODICITA", "M",
                          "PERIODO", "03", "CONTENUTOELENCHI", "0", "CASIPARTICOLARI", "0", "NRIGHE1", 0, "NRIGHE2", 1, "NRIGHE3", 0, "NRIGHE4", 0,
                          "NRIGHE5", 0, "AMMONTARERIGHE1", 0, "AMMONTARERIGHE2", 300, "AMMONTARERIGHE3", 0, "AMMONTARERIGHE4", 0, "NRIFERIMENTO", 0)
        TestDb.Aggiungi("M_INTRA_2_TER", "ID", id, "ANNO", "23", "PERIODICITA", "M", "PERIODO", "03", "C01PROGRESSIVO", 1, "C02MESE", 2, "C03TRIMESTRE", 0,
                 "C04ANNO", 22, "C05STATO", "DE", "C06CODICEIVA", "123456789", "C07SEGNO", "+", "C08AMMONTAREEURO", 300, "C09AMMONTAREVALUTA", 0,
                 "C10NATURATRANS", "1", "C11NOMENCLATURA", "84713000", "C12VALSTATEURO", 300)
        Dim cartella = CartellaNuova()

        Assert.True(Stampa(ModelliDelProgramma(), id, cartella))
        ' The row begins with its progressive, and the heading holds all eleven VAT digits.
        Dim testo = TestoPdf(Path.Combine(cartella, "mod_intra.pdf"))
        ' (?m) lets ^ match at each line start. The row must begin with progressive 1, then month
        ' 2, quarter 0, year 22, DE, the VAT code, the + sign and 300.
        Assert.Matches("(?m)^\s*1\s+2\s+0\s+22\s+DE\s+123456789\s+\+\s+300", testo)
        ' Each digit of 01234567899 is printed apart from the next, so the pattern spaces every
        ' digit and ends with both 9s.
        Assert.Matches("0\s+1\s+2\s+3\s+4\s+5\s+6\s+7\s+8\s+9\s+9", testo)
    End Sub

    <Fact>
    Public Sub Intra2RigaBisStampataDallaPrimaColonna()
        TestDb.Nuovo()
        Dim id = TestDb.Aggiungi("M_INTRA_FRONTESPIZIO", "CodiceAna", "1", "RagioneSociale", "Beta Spa", "Nome", "", "PartitaIVA", "01234567899",
                          "Persona", False, "DelegatoPartitaIVA", "", "DelegatoRagioneSociale", "", "TIPO", "A", "ANNO", "23", "PERIODICITA", "M",
                          "PERIODO", "03", "CONTENUTOELENCHI", "0", "CASIPARTICOLARI", "0", "NRIGHE1", 1, "NRIGHE2", 0, "NRIGHE3", 0, "NRIGHE4", 0,
                          "NRIGHE5", 0, "AMMONTARERIGHE1", 300, "AMMONTARERIGHE2", 0, "AMMONTARERIGHE3", 0, "AMMONTARERIGHE4", 0, "NRIFERIMENTO", 0)
        TestDb.Aggiungi("M_INTRA_2_BIS", "ID", id, "ANNO", "23", "PERIODICITA", "M", "PERIODO", "03", "C01PROGRESSIVO", 1, "C02STATO", "DE",
                 "C03CODICEIVA", "123456789", "C04AMMONTAREEURO", 300, "C05AMMONTAREVALUTA", 0, "C06NATURATRANSA", "1", "C07NATURATRANSB", "1",
                 "C08NOMENCLATURA", "84713000", "C09MASSANETTA", 12, "C10UNITASUPPLEMENTARI", 0, "C11VALSTATEURO", 300, "C12CONCONS", "",
                 "C13MODOTRASP", 3, "C14PAESEPROV", "DE", "C15PROVORIG", "DE", "C16PROVDEST", "MI")
        Dim cartella = CartellaNuova()

        Assert.True(Stampa(ModelliDelProgramma(), id, cartella))
        ' The row begins with its progressive, each of its fields under its own column.
        Dim testo = TestoPdf(Path.Combine(cartella, "mod_intra.pdf"))
        ' The trailing \s stops 300 from matching the start of a longer number.
        Assert.Matches("(?m)^\s*1\s+DE\s+123456789\s+300\s", testo)
    End Sub

    <Fact>
    Public Sub Intra1BisDiPiuPagineStampaOgniRigaEIlTotale()
        TestDb.Nuovo()
        ' 18 rows with amounts 1001 to 1018 add up to 18 × 1000 + (1 + … + 18) = 18000 + 171 =
        ' 18171, which is the AMMONTARERIGHE1 given.
        Dim id = TestDb.Aggiungi("M_INTRA_FRONTESPIZIO", "CodiceAna", "1", "RagioneSociale", "Alfa Spa", "Nome", "", "PartitaIVA", "01234567890",
                          "Persona", False, "DelegatoPartitaIVA", "", "DelegatoRagioneSociale", "", "TIPO", "C", "ANNO", "23", "PERIODICITA", "M",
                          "PERIODO", "03", "CONTENUTOELENCHI", "0", "CASIPARTICOLARI", "0", "NRIGHE1", 18, "NRIGHE2", 0, "NRIGHE3", 0, "NRIGHE4", 0,
                          "NRIGHE5", 0, "AMMONTARERIGHE1", 18171, "AMMONTARERIGHE2", 0, "AMMONTARERIGHE3", 0, "AMMONTARERIGHE4", 0, "NRIFERIMENTO", 0)
        For i = 1 To 18
            TestDb.Aggiungi("M_INTRA_1_BIS", "ID", id, "ANNO", "23", "PERIODICITA", "M", "PERIODO", "03", "C01PROGRESSIVO", i, "C02STATO", "DE",
                     "C03CODICEIVA", "IVA" & i, "C04AMMONTAREEURO", 1000 + i, "C05NATURATRANSA", "1", "C06NATURATRANSB", "1", "C07NOMENCLATURA", "84713000",
                     "C08MASSANETTA", 12, "C09UNITASUPPLEMENTARI", 0, "C10VALSTATEURO", 1000 + i, "C11CONCONS", "", "C12MODOTRASP", 3,
                     "C13PAESEDEST", "DE", "C14PROVORIG", "MI", "C15PAESEORIG", "IT")
        Next
        Dim cartella = CartellaNuova()

        Assert.True(Stampa(ModelliDelProgramma(), id, cartella))
        ' Two full pages: every row on a line of its own, the section total (1001 + ... + 1018) alone on the total line of the last page.
        Dim testo = TestoPdf(Path.Combine(cartella, "mod_intra.pdf"))
        For i = 1 To 18
            ' Amounts print with a dot as the thousands separator. Dropping the first character of
            ' 1000 + i gives the part after "1.": for i = 5, "1005" becomes "005", so the pattern
            ' is 1\.005.
            Assert.Matches("(?m)^\s*" & i & "\s+DE\s+IVA" & i & "\s+1\." & (1000 + i).ToString().Substring(1) & "\s", testo)
        Next
        ' The total 18.171 must stand alone on its line.
        Assert.Matches("(?m)^\s*18\.171\s*$", testo)
    End Sub

    <Fact>
    Public Sub ModelloMancanteNonStampa()
        TestDb.Nuovo()
        Dim modelli = CartellaNuova()
        ' Every template is copied except the Sexies one, so the set is missing exactly that file.
        For Each f In Directory.GetFiles(ModelliDelProgramma())
            If Path.GetFileName(f) <> "Allegato 13 Mod. INTRA-1 Sexies.pdf" Then File.Copy(f, Path.Combine(modelli, Path.GetFileName(f)))
        Next
        Dim cartella = CartellaNuova()

        ' IniziaStampa is expected to return False, so StampaDefinitivamente is not called.
        Assert.False(Stampa(modelli, 1, cartella))
        ' The output folder must stay empty: no PDF is started when a template is missing.
        Assert.Empty(Directory.GetFiles(cartella))
    End Sub

End Class
