' The declaration form, frmModello, as frmGestioneModello opens it: period, rows through the row
' editors, section and declaration deletes, save and reload, back to the company, list previews.
Imports System.Globalization
Imports System.Reflection
Imports System.Threading
Imports Intrastat2023
Imports Intrastat2023.My

''' <summary>
''' Each test runs inside Finestre.Esegui, opens frmModello through ApriModello and disposes it in
''' Finally. Row editors are driven by Compila, which has to be registered before the call that
''' opens the editor.
''' </summary>
Public Class ModelloTests

    ''' <summary>
    ''' A declaration of company "1" on a fresh database holding the codes the rows use (reference
    ''' tables start empty), opened as frmGestioneModello does: new (ID 0) or saved (its ID).
    ''' </summary>
    Private Shared Function ApriModello(Tipo As String, Optional ID As Long = 0, Optional NuovoDb As Boolean = True) As frmModello
        ' With the it-IT culture, amounts are shown with a dot thousands separator ("1.000") and
        ' dd/mm/yy text parses as the asserted dates.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("it-IT")
        ' False keeps the current database, either to reopen a saved declaration or to keep rows
        ' the test inserted before opening.
        If NuovoDb Then
            TestDb.Nuovo()
            ' Reference tables start empty, so only these codes pass the editors' lookups: state
            ' and country DE, nature 1, nomenclature 84713000.
            ' EditorRifiutaNomenclaturaSconosciuta shows a code outside them being refused.
            Sql("INSERT INTO Anagrafiche (CodiceAna, RagioneSociale, Nome, PartitaIVASigla, PartitaIVA, Persona, DelegatoPartitaIVA, CodiceUA, SezioneDoganale, ProgressivoSede) VALUES ('1', 'Alfa Srl', '', 'IT', '01234567890', 0, '', 'ZENT', '071100', '001')")
            Sql("INSERT INTO STATO (CODICE, DESCRIZIONE) VALUES ('DE', 'Germania')")
            Sql("INSERT INTO PAESI_INTERNAZIONALI (CODICE, DESCRIZIONE) VALUES ('DE', 'Germania')")
            Sql("INSERT INTO NATURA_TRANS_A (CODICE, DESCRIZIONE) VALUES ('1', 'Vendita')")
            Sql("INSERT INTO NOMENCLATURA_COMBINATA (CODICE, DESCRIZIONE, FULLTEXT) VALUES ('84713000', 'Computer', '84713000 Computer')")
        End If
        ' Shared module state; the declaration is built for the company it names.
        basModulo.CodAnaAzienda = "1"
        ' A My.Forms default instance is reused until disposed, and the next access creates a new
        ' one. This is why tests can Dispose and call ApriModello again to get a freshly loaded
        ' form.
        Dim Modello As frmModello = MyProject.Forms.frmModello
        ' Built for the type first, then loaded: ID 0 gives a new declaration, any other ID
        ' reloads the saved one.
        Modello.CostruisciModello(Tipo)
        Modello.RichiamaModelloEsistente(ID, Tipo)
        Return Modello
    End Function

    ''' <summary>No run-time error reported through GestioneERRORE.</summary>
    Private Shared Sub SenzaErrori()
        ' Errors routed through GestioneErrore surface as recorded messages containing that name.
        Assert.DoesNotContain(Finestre.Messaggi, Function(m) m.Contains("GestioneErrore"))
    End Sub

    Private Shared Sub Sql(Testo As String)
        basModulo.Base.Execute(Testo)
    End Sub

    ''' <summary>
    ''' First row of the query as values; First throws when the query returns no rows.
    ''' </summary>
    Private Shared Function Leggi(Testo As String) As Object()
        Return TestDb.Righe(Testo).First()
    End Function

    ''' <summary>
    ''' Calls a private instance handler by name through reflection, with arguments passed
    ''' positionally. A misspelt name makes GetMethod return Nothing and Invoke fail.
    ''' </summary>
    Private Shared Sub Esegui(Modello As frmModello, Metodo As String, ParamArray Argomenti() As Object)
        GetType(frmModello).GetMethod(Metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Modello, Argomenti)
    End Sub

    ''' <summary>Fills the editor when it shows and presses its OK (after the timer tick, so its message boxes are answered).</summary>
    Private Shared Sub Compila(Of T As Form)(Azione As Action(Of T))
        ' Azione fills the fields as soon as the editor shows. OK is queued with BeginInvoke so it
        ' runs after the editor's own startup. If OK refuses the input the editor stays open, so
        ' Close ends the modal call that opened it.
        Finestre.QuandoAperta(Of T)(Sub(f)
                                        Azione(f)
                                        f.BeginInvoke(New MethodInvoker(Sub()
                                                                           f.AcceptButton.PerformClick()
                                                                           If Not f.IsDisposed Then f.Close()
                                                                       End Sub))
                                    End Sub)
    End Sub

    ''' <summary>
    ''' One INTRA-1 Bis row: state DE, a VAT code, the given amount, nature 1 and the seeded
    ''' nomenclature.
    ''' </summary>
    Private Shared Sub RigaBis(Modello As frmModello, Importo As String)
        Compila(Of frmINTRA1Bis)(Sub(f)
                                     f.txtDato2.Text = "DE"
                                     f.txtDato3.Text = "123456789"
                                     f.txtDato4.Text = Importo
                                     f.txtDato5.Text = "1"
                                     f.txtDato7.Text = "84713000"
                                 End Sub)
        ' The insert handler acts on the selected tab, so the bis page is selected first.
        Modello.tabModello.SelectedPageIndex = 1
        Esegui(Modello, "TastoDxInserisci_Rigo")
    End Sub

    <Fact>
    Public Sub PeriodoPropostoDopoIlTrimestreSalvato()
        Finestre.Esegui(
            Sub()
                TestDb.Nuovo()
                ' Quarter 2 with "8" (first month only): next the monthly return of quarter 3's second month.
                Sql("INSERT INTO M_INTRA_FRONTESPIZIO (CodiceAna, TIPO, ANNO, PERIODICITA, PERIODO, CONTENUTOELENCHI) VALUES ('1', 'C', '23', 'T', '02', '8')")
                ' No new database here, so the quarterly header inserted above is the one the form
                ' bases its proposal on.
                Dim Modello = ApriModello("C", 0, False)
                Try
                    ' The monthly option is proposed, with month 08 inside quarter 3.
                    Assert.True(Modello.optPeriodo1.Checked)
                    Assert.Equal(New String() {"08", "3", "Mensile minore 20 milioni di euro"},
                                 New String() {Modello.udMese.Text, Modello.udTrimestre.Text, Modello.cmbTipoCompilazione.Text})
                    SenzaErrori()
                Finally
                    Modello.Dispose()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub RigaBisInseritaModificataEliminataConITotali()
        Finestre.Esegui(
            Sub()
                Dim Modello = ApriModello("C")
                Try
                    ' After one row of 1000: count 1, total "1.000", the row count added to the
                    ' tab caption, and the row storing the form's current filing type.
                    RigaBis(Modello, "1000")
                    Assert.Equal(New String() {"1", "1.000", "Mod. INTRA-1 Bis (1)", "Mensile minore 20 milioni di euro"},
                                 New String() {Modello.lblRighe1.Text, Modello.lblTot1.Text, Modello.TabNavigationPage1.Caption,
                                               CStr(Modello.dsBis.Tables("M_INTRA_1_BIS").Rows(0)!TipoCompilazione)})

                    ' Captures what the editor shows when opened for modification, which must be
                    ' the existing row's amount.
                    Dim Mostrato As String = ""
                    Compila(Of frmINTRA1Bis)(Sub(f)
                                                 Mostrato = f.txtDato4.Text
                                                 f.txtDato4.Text = "1500"
                                             End Sub)
                    ' The three flags are passed as the handler takes them; the editor opens
                    ' prefilled with the selected row.
                    Esegui(Modello, "TastoDx_ModificaRigo", True, False, False)
                    Assert.Equal("1000", Mostrato)
                    Assert.Equal(New String() {"1", "1.500"}, New String() {Modello.lblRighe1.Text, Modello.lblTot1.Text})

                    ' Deleting the only row brings count and total back to 0 and drops the count
                    ' from the caption.
                    Esegui(Modello, "TastoDx_EliminaRigo")
                    Assert.Equal(New String() {"0", "0", "Mod. INTRA-1 Bis"},
                                 New String() {Modello.lblRighe1.Text, Modello.lblTot1.Text, Modello.TabNavigationPage1.Caption})
                    SenzaErrori()
                Finally
                    Modello.Dispose()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub NuoveRigheNumerateDopoLUltima()
        Finestre.Esegui(
            Sub()
                Dim Modello = ApriModello("C")
                Try
                    RigaBis(Modello, "1000")
                    RigaBis(Modello, "2000")
                    ' Progressives run 1, 2 in order of insertion.
                    Assert.Equal({1, 2}, Modello.dsBis.Tables("M_INTRA_1_BIS").Rows.Cast(Of DataRow).Select(Function(r) CInt(r!C01PROGRESSIVO)))
                    ' Saving assigns the ID that lblID then shows; it is used to reopen the
                    ' declaration.
                    Modello.BarButtonItemSalva.PerformClick()
                    Dim ID = CLng(Modello.lblID.Text)
                    Modello.Dispose()
                    ' Reloaded from the database: the third row gets 3, so numbering continues
                    ' after the loaded rows instead of restarting at 1.
                    Modello = ApriModello("C", ID, False)
                    RigaBis(Modello, "3000")
                    Assert.Equal(3, CInt(Modello.dsBis.Tables("M_INTRA_1_BIS").Rows(2)!C01PROGRESSIVO))
                    SenzaErrori()
                Finally
                    Modello.Dispose()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub RigaQuaterCopiataPerLoStessoClienteEPerLaStessaFattura()
        Finestre.Esegui(
            Sub()
                Dim Modello = ApriModello("C")
                Try
                    ' The service code is inserted after opening, since ApriModello seeds no
                    ' service codes and the quater editor looks this one up on OK.
                    Sql("INSERT INTO CODICE_SERVIZIO (CODICE, DESCRIZIONE) VALUES ('620100', 'Software')")
                    ' Page 3 is the quater tab.
                    Modello.tabModello.SelectedPageIndex = 3
                    Compila(Of frmINTRA1Quater)(Sub(f)
                                                    f.txtDato2.Text = "DE"
                                                    f.txtDato3.Text = "123456789"
                                                    f.txtDato4.Text = "300"
                                                    f.txtDato5.Text = "F1"
                                                    f.dtpDato6.Text = "10/03/23"
                                                    f.txtDato7.Text = "620100"
                                                    f.cmbDato8.Text = "I - Istantanea"
                                                    f.cmbDato9.Text = "B - Bonifico"
                                                    f.txtDato10.Text = "DE"
                                                End Sub)
                    Esegui(Modello, "TastoDxInserisci_Rigo")
                    ' Same party: state and VAT code proposed, the rest new.
                    Dim Proposti As String() = Nothing
                    Compila(Of frmINTRA1Quater)(Sub(f)
                                                    Proposti = {f.txtDato2.Text, f.txtDato3.Text, f.txtDato5.Text}
                                                    f.txtDato4.Text = "200"
                                                    f.txtDato5.Text = "F2"
                                                    f.txtDato7.Text = "620100"
                                                    f.cmbDato8.Text = "I - Istantanea"
                                                    f.cmbDato9.Text = "B - Bonifico"
                                                    f.txtDato10.Text = "DE"
                                                End Sub)
                    ' "Same party" proposes state and VAT code from the selected row and leaves
                    ' the invoice number blank.
                    Modello.ToolStripMenuItemNuovoRigoCliFor.PerformClick()
                    Assert.Equal(New String() {"DE", "123456789", ""}, Proposti)
                    ' Same invoice as the selected (first) row: number and date proposed.
                    Compila(Of frmINTRA1Quater)(Sub(f)
                                                    Proposti = {f.txtDato5.Text, f.dtpDato6.Text}
                                                    f.txtDato4.Text = "50"
                                                End Sub)
                    ' "Same invoice" proposes the number and date of the selected (first) row.
                    Modello.ToolStripMenuItemNuovoRigoFattura.PerformClick()
                    Assert.Equal(New String() {"F1", "10/03/23"}, Proposti)
                    ' Three rows: 300 + 200 + 50 = 550.
                    Assert.Equal(New String() {"3", "550", "Mod. INTRA-1 Quater (3)"},
                                 New String() {Modello.lblRighe3.Text, Modello.lblTot3.Text, Modello.TabNavigationPage3.Caption})
                    SenzaErrori()
                    ' A blank amount is refused, and no row is added.
                    Compila(Of frmINTRA1Quater)(Sub(f)
                                                    f.txtDato4.Text = ""
                                                    f.txtDato7.Text = "620100"
                                                    f.cmbDato8.Text = "I - Istantanea"
                                                    f.cmbDato9.Text = "B - Bonifico"
                                                End Sub)
                    ' The editor refuses the blank amount, Compila closes it, and the count stays
                    ' at 3.
                    Modello.ToolStripMenuItemNuovoRigoCliFor.PerformClick()
                    Assert.Equal("3", Modello.lblRighe3.Text)
                Finally
                    Modello.Dispose()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub Intra1SalvatoConLeOpzioniERiletto()
        Finestre.Esegui(
            Sub()
                Dim Modello = ApriModello("C")
                Dim ID As Long
                Try
                    RigaBis(Modello, "1000")
                    ' Page 5 is the sexsies tab, whose editor takes a second party in fields 5 and
                    ' 6.
                    Modello.tabModello.SelectedPageIndex = 5
                    Compila(Of frmINTRA1Sexsies)(Sub(f)
                                                     f.txtDato2.Text = "DE"
                                                     f.txtDato3.Text = "123456789"
                                                     f.cmbDato4.SelectedIndex = 0
                                                     f.txtDato5.Text = "DE"
                                                     f.txtDato6.Text = "987654321"
                                                 End Sub)
                    Esegui(Modello, "TastoDxInserisci_Rigo")
                    ' Quarterly filing for quarter 2 with optTrim1 and the cessation box. The
                    ' saved header shows PERIODICITA T, PERIODO 02 and "8" in both
                    ' CONTENUTOELENCHI and CASIPARTICOLARI.
                    Modello.optPeriodo2.Checked = True
                    Modello.udTrimestre.Text = "2"
                    Modello.optTrim1.Checked = True
                    Modello.chkCessazione.Checked = True
                    Modello.BarButtonItemSalva.PerformClick()
                    ID = CLng(Modello.lblID.Text)
                    ' Integer columns are widened to Long so they compare with 1L; the amount
                    ' reads back as Double.
                    Assert.Equal(New Object() {"C", "T", "02", "8", "8", 1L, 1000.0, 1L, "Trimestrale"},
                                 Leggi("SELECT TIPO, PERIODICITA, PERIODO, CONTENUTOELENCHI, CASIPARTICOLARI, NRIGHE1, AMMONTARERIGHE1, NRIGHE5, TipoCompilazione FROM M_INTRA_FRONTESPIZIO").
                                    Select(Function(v) If(TypeOf v Is Integer, CLng(v), v)).ToArray())
                    ' Sexsies rows are stored under the same ID as their header.
                    Assert.Equal(New Object() {"DE", "123456789"}, Leggi("SELECT C02STATO, C03CODICEIVA FROM M_INTRA_1_SEXSIES WHERE ID=" & ID))
                    SenzaErrori()
                Finally
                    Modello.Dispose()
                End Try

                ' Reopened from the saved ID: options, both grids, the sexsies count and the
                ' captions are all restored.
                Modello = ApriModello("C", ID, False)
                Try
                    Assert.True(Modello.optTrim1.Checked AndAlso Modello.chkCessazione.Checked)
                    Assert.Equal(New Object() {1, 1, "1", "Mod. INTRA-1 Bis (1)", "Mod. INTRA-1 Sexsies (1)"},
                                 New Object() {Modello.GridViewBis.RowCount, Modello.GridViewSexsies.RowCount, Modello.lblRighe5.Text,
                                               Modello.TabNavigationPage1.Caption, Modello.TabNavigationPage5.Caption})
                    SenzaErrori()
                Finally
                    Modello.Dispose()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub Intra2RigheBisEQuaterSalvate()
        Finestre.Esegui(
            Sub()
                ' Type A builds the INTRA-2 pages. Its editors number fields differently from
                ' INTRA-1, with the nomenclature in field 8 and the invoice date in field 7.
                Dim Modello = ApriModello("A")
                Try
                    Sql("INSERT INTO CODICE_SERVIZIO (CODICE, DESCRIZIONE) VALUES ('620100', 'Software')")
                    Modello.tabModello.SelectedPageIndex = 1
                    Compila(Of frmINTRA2Bis)(Sub(f)
                                                 f.txtDato2.Text = "DE"
                                                 f.txtDato3.Text = "123456789"
                                                 f.txtDato4.Text = "800"
                                                 f.txtDato6.Text = "1"
                                                 f.txtDato8.Text = "84713000"
                                             End Sub)
                    Esegui(Modello, "TastoDxInserisci_Rigo")
                    Modello.tabModello.SelectedPageIndex = 3
                    Compila(Of frmINTRA2Quater)(Sub(f)
                                                    f.txtDato2.Text = "DE"
                                                    f.txtDato3.Text = "123456789"
                                                    f.txtDato4.Text = "250"
                                                    f.txtDato6.Text = "F9"
                                                    f.dtpDato7.Text = "20/03/23"
                                                    f.txtDato8.Text = "620100"
                                                    f.cmbDato9.Text = "R - A più riprese"
                                                    f.cmbDato10.Text = "X - Altro"
                                                    f.txtDato11.Text = "DE"
                                                End Sub)
                    Esegui(Modello, "TastoDxInserisci_Rigo")
                    Modello.BarButtonItemSalva.PerformClick()
                    Dim ID = Modello.lblID.Text
                    ' Header counts and totals are computed for both sections on save.
                    Assert.Equal(New Object() {"A", 1L, 800.0, 1L, 250.0},
                                 Leggi("SELECT TIPO, NRIGHE1, AMMONTARERIGHE1, NRIGHE3, AMMONTARERIGHE3 FROM M_INTRA_FRONTESPIZIO").
                                    Select(Function(v) If(TypeOf v Is Integer, CLng(v), v)).ToArray())
                    Assert.Equal(New Object() {"DE", 800.0, "84713000"}, Leggi("SELECT C02STATO, C04AMMONTAREEURO, C08NOMENCLATURA FROM M_INTRA_2_BIS WHERE ID=" & ID))
                    ' The invoice date is stored as the dd/mm/yy text entered.
                    Assert.Equal(New Object() {"F9", "20/03/23", "R - A più riprese"}, Leggi("SELECT C06NUMEROFT, C07DATAFT, C09MODEROGAZIONE FROM M_INTRA_2_QUATER WHERE ID=" & ID))
                    SenzaErrori()
                Finally
                    Modello.Dispose()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub EditorRifiutaNomenclaturaSconosciuta()
        Finestre.Esegui(
            Sub()
                Dim Modello = ApriModello("A")
                Try
                    Modello.tabModello.SelectedPageIndex = 1
                    Compila(Of frmINTRA2Bis)(Sub(f)
                                                 f.txtDato2.Text = "DE"
                                                 f.txtDato3.Text = "123456789"
                                                 f.txtDato4.Text = "800"
                                                 ' 99999999 is absent from NOMENCLATURA_COMBINATA.
                                                 f.txtDato8.Text = "99999999"
                                             End Sub)
                    ' Pre-answers the next two message boxes, in this order.
                    Finestre.Rispondi(DialogResult.Yes, DialogResult.No)
                    Esegui(Modello, "TastoDxInserisci_Rigo")
                    Assert.Contains("Campo 'Nomenclatura combinata' inesistente in archivio.", Finestre.Messaggi)
                    ' The refused editor adds no row.
                    Assert.Equal(0, Modello.GridViewBis.RowCount)
                    SenzaErrori()
                Finally
                    Modello.Dispose()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub RicercaStatoRiempieIlCampoDellEditor()
        Finestre.Esegui(
            Sub()
                Dim Modello = ApriModello("C")
                Try
                    Dim Stato As String = ""
                    ' Nested handlers: when the editor opens, the search form's OK is armed first.
                    ' Then the help button for field 2 opens the search, which returns DE (the
                    ' only state). The field is read and the editor is closed without OK.
                    Finestre.QuandoAperta(Of frmINTRA1Bis)(Sub(f)
                                                               Finestre.QuandoAperta(Of frmRicerca)(Sub(r) r.cmdOk.PerformClick())
                                                               f.BeginInvoke(New MethodInvoker(Sub()
                                                                                                  f.cmdHelp2.PerformClick()
                                                                                                  Stato = f.txtDato2.Text
                                                                                                  f.Close()
                                                                                              End Sub))
                                                           End Sub)
                    ' Pre-answers one message box with No.
                    Finestre.Rispondi(DialogResult.No)
                    Modello.tabModello.SelectedPageIndex = 1
                    Esegui(Modello, "TastoDxInserisci_Rigo")
                    Assert.Equal("DE", Stato)
                    SenzaErrori()
                Finally
                    Modello.Dispose()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub EliminaQuadroDopoConferma()
        Finestre.Esegui(
            Sub()
                Dim Modello = ApriModello("C")
                Try
                    RigaBis(Modello, "1000")
                    ' The confirmation is recorded in Messaggi and, as the cleared grid and totals
                    ' show, accepted.
                    Modello.BarButtonItemDelQuadro.PerformClick()
                    Assert.Contains("Verranno cancellati tutti i righi del quadro BIS. Continuare?", Finestre.Messaggi)
                    Assert.Equal(New Object() {0, "0", "0"}, New Object() {Modello.GridViewBis.RowCount, Modello.lblRighe1.Text, Modello.lblTot1.Text})
                    SenzaErrori()
                Finally
                    Modello.Dispose()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub EliminaModelloCancellaTestataERighe()
        Finestre.Esegui(
            Sub()
                Dim Modello = ApriModello("C")
                Try
                    RigaBis(Modello, "1000")
                    Modello.BarButtonItemSalva.PerformClick()
                    ' Deletes the saved declaration; the count query shows both the header and its
                    ' rows removed.
                    Modello.BarButtonItemElimina.PerformClick()
                    Assert.Contains("Confermi eliminazione modello corrente?", Finestre.Messaggi)
                    Assert.Equal(New Object() {0, 0}, Leggi("SELECT (SELECT COUNT(*) FROM M_INTRA_FRONTESPIZIO), (SELECT COUNT(*) FROM M_INTRA_1_BIS)").Select(Function(v) CInt(v)).Cast(Of Object).ToArray())
                    ' The management form is shown again; it is a default instance, so Finally
                    ' disposes it to keep it out of later tests.
                    Assert.True(MyProject.Forms.frmGestioneModello.Visible)
                    SenzaErrori()
                Finally
                    Modello.Dispose()
                    MyProject.Forms.frmGestioneModello.Dispose()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub TornaAllAziendaSalvandoLeModifiche()
        Finestre.Esegui(
            Sub()
                Dim Modello = ApriModello("C")
                Try
                    RigaBis(Modello, "1000")
                    ' The save question is accepted, as the one header and one row now in the
                    ' database show.
                    Modello.BarButtonItemCambiaModello.PerformClick()
                    Assert.Contains("Salvo le modifiche?", Finestre.Messaggi)
                    Assert.Equal(New Object() {1, 1}, Leggi("SELECT (SELECT COUNT(*) FROM M_INTRA_FRONTESPIZIO), (SELECT COUNT(*) FROM M_INTRA_1_BIS)").Select(Function(v) CInt(v)).Cast(Of Object).ToArray())
                    Assert.True(MyProject.Forms.frmGestioneModello.Visible)
                    SenzaErrori()
                Finally
                    Modello.Dispose()
                    MyProject.Forms.frmGestioneModello.Dispose()
                End Try
            End Sub)
    End Sub

    ''' <summary>Presses the button and returns the title of the print preview it opens (closed at once).</summary>
    Private Shared Function Anteprima(Premi As Action) As String
        ' Takes the first form that opens as the preview, records its title and closes it; without
        ' one the result is Nothing.
        Dim Titolo As String = Nothing
        Finestre.QuandoAperta(Of Form)(Sub(f)
                                           Titolo = f.Text
                                           f.Close()
                                       End Sub)
        Premi()
        Return Titolo
    End Function

    <Fact>
    Public Sub StampaElencoApreLAnteprima()
        Finestre.Esegui(
            Sub()
                Dim Modello = ApriModello("C")
                Try
                    RigaBis(Modello, "1000")
                    ' The preview title ends with the name of the grid printed.
                    Assert.Equal("Anteprima di stampa - GridControlBis", Anteprima(Sub() Modello.BarButtonItemStampaLista.PerformClick()))
                    ' The VAT code check and the quarter summary, opened from the declaration.
                    Dim Titolo As String = Nothing
                    ' The VAT check form's print is pressed from within its BeginInvoke, so it
                    ' runs once the form is showing, and the form is closed afterwards.
                    Finestre.QuandoAperta(Of frmVerificaVAT)(Sub(v) v.BeginInvoke(New MethodInvoker(Sub()
                                                                                                       Titolo = Anteprima(Sub() v.BarButtonItemStampa.PerformClick())
                                                                                                       v.Close()
                                                                                                   End Sub)))
                    Modello.BarButtonItemControlloCodiciIVA.PerformClick()
                    Assert.Equal("Anteprima di stampa - GridControlControlloVAT", Titolo)
                    Modello.BarButtonItemVeriPeriodicità.PerformClick()
                    ' The quarter summary opens without blocking, so it is found among the open
                    ' forms.
                    Dim Riepilogo = Application.OpenForms.OfType(Of frmRiepilogoTrimestri)().Single()
                    Assert.StartsWith("Anteprima di stampa - ", Anteprima(Sub() Riepilogo.cmdStampa.PerformClick()))
                    Riepilogo.Dispose()
                    SenzaErrori()
                Finally
                    Modello.Dispose()
                End Try
                ' The search form is built on its own for the STATO table with an empty filter,
                ' outside any declaration.
                Dim Ricerca As New frmRicerca()
                Try
                    Ricerca.CortruisciRicerca("STATO", "")
                    Ricerca.Show()
                    Assert.Equal("Anteprima di stampa - GridControlRicerca", Anteprima(Sub() Ricerca.BarButtonItemStampa.PerformClick()))
                Finally
                    Ricerca.Dispose()
                End Try
            End Sub)
    End Sub

End Class
