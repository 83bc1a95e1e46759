' The telematic import, frmImportaFile opened from frmInputAzienda, on files laid out as frmInvioTelematico writes them.
Imports System.Globalization
Imports System.IO
Imports Intrastat2023
Imports Intrastat2023.My

Public Class ImportaFileTests

    ''' <summary>
    ''' "Importa dichiarazione da File Telematico" on frmInputAzienda, then "Importa" with the file's
    ''' name typed in the open dialog; the import window is closed once the import ends.
    ''' </summary>
    Private Shared Sub Importa(righe As String())
        ' Each line becomes a line of a new temporary file, and that file's path is typed into the
        ' open dialog.
        Dim percorso = Path.GetTempFileName()
        File.WriteAllLines(percorso, righe)
        ' The timer finds the open dialog by its title and waits until it has an active control.
        ' It then types the path there and presses the dialog's accept button, stopping first so
        ' this happens only once.
        Dim dialogo As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler dialogo.Tick,
            Sub()
                Dim d = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.Text = "Importa file scambi.cee")
                If d Is Nothing OrElse d.ActiveControl Is Nothing Then Return
                dialogo.Stop()
                d.ActiveControl.Text = percorso
                CType(d.AcceptButton, Button).PerformClick()
            End Sub
        dialogo.Start()
        ' The import form's button is clicked and the form is then closed, both run after the form
        ' has been shown.
        Finestre.QuandoAperta(Of frmImportaFile)(Sub(f) f.BeginInvoke(New MethodInvoker(Sub()
                                                                                          f.txtImportCEE.PerformClick()
                                                                                          f.Close()
                                                                                      End Sub)))
        Dim elenco = MyProject.Forms.frmInputAzienda
        elenco.Show()
        ' The timer is disposed only after this click returns, so it is still running while the
        ' modal windows opened by the click are up.
        elenco.txtImportCEE.PerformClick()
        dialogo.Dispose()
    End Sub

    <Fact>
    Public Sub FlussoDiventaAziendaConModelliERighe()
        TestDb.Nuovo()
        ' Every record begins with the same prefix. The records are built from fixed-width pieces,
        ' and z pads the zero amounts to 13 characters.
        Dim z = New String("0"c, 13), prefisso = "EUROX09876543210000001"
        Dim righe = {
            prefisso & "000000C23M0309876543210" & "00" & "00000000000" & "00001" & "0000000001000" & "00000" & z & "00000" & z & "00000" & z & "00001",
            prefisso & "100001DE123456789   0000000001000184713000" & "0000000010" & "0000000000" & "0000000001000" & "E3DEMI1IT",
            prefisso & "500001FRFR123456789 3DEDE987654321 ",
            prefisso & "000000A23T0109876543210" & "00" & "00000000000" & "00000" & z & "00000" & z & "00000" & z & "00001" & "0000000000500",
            prefisso & "20000100422" & "SESE12345678  -" & "0000000000500" & "0000000004800" & "184713000"}
        ' The user code, customs section and site that the assertions expect on the new company
        ' (ZENT, 071100, 001) come from this header.
        Dim intestazione = "ZENT" & Space(12) & "ZENT0315.I01" & Space(12) & "071100" & Space(4) & "09876543210     " & "001 00006"
        Finestre.Esegui(
            Sub()
                Importa({intestazione}.Concat(righe).ToArray())
                Dim elenco = MyProject.Forms.frmInputAzienda
                ' A single company, and so a single grid row, is created from the whole stream.
                Assert.Equal(1, elenco.GridViewAziende.RowCount)
                elenco.Close()
            End Sub)
        Assert.Equal({"09876543210|ZENT|071100|001"}, TestDb.RigheTesto("SELECT PartitaIVA, CodiceUA, SezioneDoganale, ProgressivoSede FROM Anagrafiche"))
        ' The two declarations are saved in file order: first the monthly 'C', then the quarterly
        ' 'A', with their row counts and amounts.
        Assert.Equal({"C|M|03|1|1000|1|03/15/2023 00:00:00|1", "A|T|01|0|0|0|03/15/2023 00:00:00|1"},
                     TestDb.RigheTesto("SELECT TIPO, PERIODICITA, PERIODO, NRIGHE1, AMMONTARERIGHE1, NRIGHE5, DataFile, NFile FROM M_INTRA_FRONTESPIZIO ORDER BY ID"))
        Assert.Equal({"DE|123456789|1000|84713000|10|1000|E|3|DE|MI|1|IT"},
                     TestDb.RigheTesto("SELECT C02STATO, C03CODICEIVA, C04AMMONTAREEURO, C07NOMENCLATURA, C08MASSANETTA, C10VALSTATEURO, C11CONCONS, C12MODOTRASP, C13PAESEDEST, C14PROVORIG, C06NATURATRANSB, C15PAESEORIG FROM M_INTRA_1_BIS"))
        ' Type 5 goes to the Sexsies rows with the editor's text of operation type 3.
        Dim sexsies = TestDb.RigheTesto("SELECT C02STATO, C03CODICEIVA, C05STATO, C06CODICEIVA, C04TIPOOPERAZIONE FROM M_INTRA_1_SEXSIES").Single()
        Assert.StartsWith("FR|FR123456789|DE|DE987654321|3 - Cancellazione", sexsies)
        Assert.EndsWith("colonne 5 e 6 del modello INTRA-1 Sexsies)", sexsies)
        ' A quarterly Ter row keeps its amounts, nature and nomenclature.
        Assert.Equal({"01|0|4|22|SE|SE12345678|-|500|4800|1|84713000|0"},
                     TestDb.RigheTesto("SELECT PERIODO, C02MESE, C03TRIMESTRE, C04ANNO, C05STATO, C06CODICEIVA, C07SEGNO, C08AMMONTAREEURO, C09AMMONTAREVALUTA, C10NATURATRANS, C11NOMENCLATURA, C12VALSTATEURO FROM M_INTRA_2_TER"))
    End Sub

    <Fact>
    Public Sub DelegatoGiaPresenteSenzaDatiDoganali()
        TestDb.Nuovo()
        ' An existing company already has delegate 11111111111. The imported declaration has a
        ' different VAT number, so a new company is created.
        basModulo.Base.Execute("INSERT INTO Anagrafiche (CodiceAna, PartitaIVA, DelegatoPartitaIVA) VALUES ('1', '01234567890', '11111111111')")
        Dim z = New String("0"c, 13)
        Finestre.Esegui(
            Sub()
                Importa({"EUROX09876543210000001000000C23M0309876543210" & "00" & "11111111111" & "00000" & z & "00000" & z & "00000" & z & "00000" & z & "00000"})
                ' Only messages that start with "Errore" are checked, because other information
                ' messages may appear.
                Assert.Empty(Finestre.Messaggi.Where(Function(m) m.StartsWith("Errore")))
                MyProject.Forms.frmInputAzienda.Close()
            End Sub)
        ' The new company takes the delegate's VAT number, and its delegate name and user code
        ' stay empty.
        Assert.Equal({"09876543210|11111111111||"}, TestDb.RigheTesto("SELECT PartitaIVA, DelegatoPartitaIVA, DelegatoRagioneSociale, CodiceUA FROM Anagrafiche WHERE CodiceAna<>'1'"))
    End Sub

    <Fact>
    Public Sub FileSenzaIntestazioneIntrastatRifiutato()
        TestDb.Nuovo()
        Finestre.Esegui(
            Sub()
                ' A file without the Intrastat header gets the rejection message, and no
                ' declaration is written.
                Importa({"Fattura 12 del 15/03/2023"})
                Assert.Equal({"Il file non ha le specifiche scambi.cee o non è un flusso di tipo Intrastat"}, Finestre.Messaggi)
                MyProject.Forms.frmInputAzienda.Close()
            End Sub)
        Assert.Empty(TestDb.RigheTesto("SELECT * FROM M_INTRA_FRONTESPIZIO"))
    End Sub

End Class
