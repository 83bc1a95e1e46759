Imports System.Reflection
Imports Intrastat2023
Imports Intrastat2023.My

''' <summary>
''' The company list (frmInputAzienda) and the company's data (frmGestioneModello) driven through
''' their buttons, on a fresh database holding two companies: "Alfa Srl" (code 1, with a delegate and
''' one INTRA-1 declaration) and "Rossi Mario" (code 2).
''' </summary>
Public Class AziendeTests

    ''' <summary>
    ''' Each test starts from this same fresh database, and the values inserted here are the ones
    ''' the tests assert later. Alfa (Persona 0) has the delegate Studio Delta, user code AB12 and
    ''' site 002. Rossi (Persona 1) has its first name in Nome. The single M_INTRA_FRONTESPIZIO row
    ''' is company 1's only declaration, of TIPO 'C'.
    ''' </summary>
    Private Shared Sub DueAziende()
        TestDb.Nuovo()
        ' This is the only customs section in the database, so a lookup whose first row is picked
        ' fills in 071100, as NuovaPersonaConEntratelSalvataEModelloIntra1Nuovo expects.
        basModulo.Base.Execute("INSERT INTO SEZIONI_DOGANALI (CODICE, DESCRIZIONE) VALUES ('071100', 'Milano')")
        basModulo.Base.Execute("INSERT INTO Anagrafiche (CodiceAna, RagioneSociale, PartitaIVASigla, PartitaIVA, Persona, DelegatoRagioneSociale, DelegatoPartitaIVA, CodiceUA, SezioneDoganale, ProgressivoSede) VALUES ('1', 'Alfa Srl', 'IT', '01234567890', 0, 'Studio Delta', '09876543210', 'AB12', '071100', '002')")
        basModulo.Base.Execute("INSERT INTO Anagrafiche (CodiceAna, RagioneSociale, Nome, PartitaIVASigla, PartitaIVA, Persona, DelegatoPartitaIVA, CodiceUA, SezioneDoganale, ProgressivoSede) VALUES ('2', 'Rossi', 'Mario', 'IT', '11111111111', 1, '', '0000', '071100', '000')")
        basModulo.Base.Execute("INSERT INTO M_INTRA_FRONTESPIZIO (CodiceAna, PartitaIVA, TIPO, ANNO, PERIODICITA, PERIODO, DelegatoPartitaIVA, CodiceUA) VALUES ('1', '01234567890', 'C', '23', 'M', '03', '09876543210', 'AB12')")
    End Sub

    ''' <summary>The company list as shown; its first row (Alfa Srl) is the selected one.</summary>
    Private Shared Function Elenco() As frmInputAzienda
        ' This is the default instance. Chiudi disposes it at the end of each test, so the next
        ' access to MyProject.Forms builds a new form.
        Dim f = MyProject.Forms.frmInputAzienda
        f.Show()
        Return f
    End Function

    ''' <summary>frmGestioneModello as "Gestione INTRASTAT" opens it for the selected company, or empty from "Crea Nuova Azienda".</summary>
    Private Shared Function Azienda(Optional nuova As Boolean = False) As frmGestioneModello
        Dim f = Elenco()
        ' The form is read back from MyProject.Forms after the click, and the tests assert its
        ' Visible property to check that the button's handler actually showed this default
        ' instance.
        If nuova Then f.cmdCreaNuova.PerformClick() Else f.cmdGestioneIntrastat.PerformClick()
        Return MyProject.Forms.frmGestioneModello
    End Function

    ''' <summary>Picks the first row of the lookup (or "Inserisci nuovo") once it opens.</summary>
    Private Shared Sub SceltaInRicerca(Optional nuovo As Boolean = False)
        ' This only registers an action with Finestre, so it must be called before the button that
        ' opens frmRicerca. The click runs on a later timer tick, once the lookup is visible.
        Finestre.QuandoAperta(Of frmRicerca)(Sub(r) If nuovo Then r.BarButtonItemNuovo.PerformClick() Else r.cmdOk.PerformClick())
    End Sub

    ''' <summary>
    ''' This calls a private event handler by name through reflection, with Nothing as both sender
    ''' and event arguments. It is used for the text boxes' button handlers, which have no
    ''' PerformClick. If no non-public instance method has that name, GetMethod returns Nothing and
    ''' the Invoke call throws.
    ''' </summary>
    Private Shared Sub Premi(f As Form, gestore As String)
        f.GetType().GetMethod(gestore, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {Nothing, Nothing})
    End Sub

    Private Shared Sub Chiudi()
        ' ToList takes a copy first, because disposing a form removes it from
        ' Application.OpenForms while the loop is still running over it.
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) TypeOf x Is frmInputAzienda OrElse TypeOf x Is frmGestioneModello OrElse TypeOf x Is frmModello).ToList()
            f.Dispose()
        Next
    End Sub

    <Fact>
    Public Sub ElencoAziendeApreQuellaScelta()
        Finestre.Esegui(
            Sub()
                DueAziende()
                Try
                    Dim lista = Elenco()
                    ' The grid's Denominazione column joins RagioneSociale and Nome, so Rossi's
                    ' record shows as "Rossi Mario". The assertion also fixes the row order as
                    ' code 1, then code 2.
                    Assert.Equal({"Alfa Srl", "Rossi Mario"}, Enumerable.Range(0, lista.GridViewAziende.RowCount).Select(Function(i) CStr(CType(lista.GridViewAziende.GetRow(i), DataRowView)("Denominazione"))))
                    Dim f = Azienda()
                    ' Opening the declaration screen sets the shared basModulo.CodAnaAzienda to
                    ' the code of the selected first row, which is Alfa's.
                    Assert.Equal("1", basModulo.CodAnaAzienda)
                    Assert.True(f.Visible)
                    ' Alfa was stored with Persona 0, which the form shows as the second option
                    ' being checked.
                    Assert.True(f.optPersona2.Checked)
                    Assert.Equal({"01234567890", "Alfa Srl", "09876543210", "AB12", "071100", "002"},
                                 {f.txtPartitaIVA.Text, f.txtRagioneSociale.Text, f.txtDelegatoPartitaIVA.Text, f.txtCodiceUA.Text, f.txtSezioneDoganale.Text, f.txtProgressivoSede.Text})
                    ' Finestre clears Messaggi when Esegui starts, so this checks that no message
                    ' box appeared anywhere in the flow.
                    Assert.Empty(Finestre.Messaggi)
                Finally
                    Chiudi()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub EliminaAziendaConISuoiModelliDopoLaConferma()
        Finestre.Esegui(
            Sub()
                DueAziende()
                ' Each company gets one Bis row, so the test can check that only the deleted
                ' company's rows go.
                basModulo.Base.Execute("INSERT INTO M_INTRA_1_BIS (CodiceAna) VALUES ('1')")
                basModulo.Base.Execute("INSERT INTO M_INTRA_1_BIS (CodiceAna) VALUES ('2')")
                Try
                    Dim lista = Elenco()
                    ' The queued No answers the first confirmation, so the first click must leave
                    ' both companies in place.
                    Finestre.Rispondi(DialogResult.No)
                    lista.cmdEliminaAzienda.PerformClick()
                    Assert.Equal(2, TestDb.Righe("SELECT CodiceAna FROM Anagrafiche").Count)
                    ' The queue is now empty, so Finestre answers this second confirmation with
                    ' Yes and the deletion goes ahead.
                    lista.cmdEliminaAzienda.PerformClick()
                    ' Messaggi holds both confirmation texts, and Last is the one shown by the
                    ' click that deleted the company.
                    Assert.StartsWith("Attenzione! Eliminando l'azienda Alfa Srl", Finestre.Messaggi.Last())
                    Assert.Equal("2", TestDb.Righe("SELECT CodiceAna FROM Anagrafiche").Single()(0))
                    ' The deletion removes the declaration rows and company 1's Bis row, but keeps
                    ' company 2's Bis row.
                    Assert.Empty(TestDb.Righe("SELECT ID FROM M_INTRA_FRONTESPIZIO"))
                    Assert.Equal("2", TestDb.Righe("SELECT CodiceAna FROM M_INTRA_1_BIS").Single()(0))
                    Assert.Equal(1, lista.GridViewAziende.RowCount)
                Finally
                    Chiudi()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub NuovaPersonaConEntratelSalvataEModelloIntra1Nuovo()
        Finestre.Esegui(
            Sub()
                DueAziende()
                Try
                    Dim f = Azienda(nuova:=True)
                    ' An empty code means the company has no Anagrafiche row yet. Saving the form
                    ' assigns the code that the query on the saved row uses later.
                    Assert.Equal("", basModulo.CodAnaAzienda)
                    ' The first option marks a natural person, so Cognome and Nome are both
                    ' required (see NomeMancanteRifiutato).
                    f.optPersona1.Checked = True
                    f.txtPartitaIVA.Text = "22222222222"
                    f.txtCognome.Text = "Bianchi"
                    f.txtNome.Text = "Luca"
                    ' The test sets no user code. With Entratel checked, the saved row is expected
                    ' to hold ZENT as its CodiceUA, and 001 as its site, which the test does not
                    ' type either.
                    f.chkEntratel.Checked = True
                    ' The lookup choice is registered before the handler call on the next line
                    ' opens frmRicerca.
                    SceltaInRicerca()
                    Premi(f, "txtSezioneDoganale_ButtonClick")
                    ' OK is pressed on the preset option, and this leads to a new declaration, so
                    ' lblID stays empty.
                    Finestre.QuandoAperta(Of frmSceltaModello)(Sub(s) s.OK_Button.PerformClick())
                    ' The company is saved by the INTRA-1 button, and the new form's title carries
                    ' the year.
                    f.cmdIntra1.PerformClick()
                    Assert.Empty(Finestre.Messaggi)
                    ' For a person, the surname is stored in RagioneSociale and the first name in
                    ' Nome.
                    Assert.Equal(New Object() {"Bianchi", "Luca", "22222222222", True, "ZENT", "071100", "001"},
                                 TestDb.Righe("SELECT RagioneSociale, Nome, PartitaIVA, Persona, CodiceUA, SezioneDoganale, ProgressivoSede FROM Anagrafiche WHERE CodiceAna='" & basModulo.CodAnaAzienda & "'").Single())
                    Dim m = MyProject.Forms.frmModello
                    Assert.True(m.Visible)
                    Assert.Equal("Modello INTRA-1 Anno 2023", m.Text)
                    Assert.Equal("", m.lblID.Text)
                Finally
                    Chiudi()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub NomeMancanteRifiutato()
        Finestre.Esegui(
            Sub()
                DueAziende()
                Try
                    Dim f = Azienda(nuova:=True)
                    f.optPersona1.Checked = True
                    f.txtPartitaIVA.Text = "22222222222"
                    f.txtCognome.Text = "Bianchi"
                    ' The customs fields are typed in directly, so the missing first name is the
                    ' only gap.
                    f.txtCodiceUA.Text = "0000"
                    f.txtSezioneDoganale.Text = "071100"
                    f.txtProgressivoSede.Text = "000"
                    f.cmdIntra1.PerformClick()
                    ' The check stops the save: no new row is written and the company form stays
                    ' open.
                    Assert.Equal({"Campo nome obbligatorio."}, Finestre.Messaggi)
                    Assert.Equal(2, TestDb.Righe("SELECT CodiceAna FROM Anagrafiche").Count)
                    Assert.True(f.Visible)
                Finally
                    Chiudi()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub DelegatoSceltoRiempieICodiciDellUtente()
        Finestre.Esegui(
            Sub()
                DueAziende()
                Try
                    ' The new company form starts empty, so all five asserted fields can only have
                    ' come from the delegate lookup.
                    Dim f = Azienda(nuova:=True)
                    SceltaInRicerca()
                    Premi(f, "txtDelegatoPartitaIVA_ButtonClick")
                    ' The declaration gives the user code, Alfa's record the section, site and name.
                    Assert.Equal({"09876543210", "Studio Delta", "AB12", "071100", "002"},
                                 {f.txtDelegatoPartitaIVA.Text, f.txtDelegatoRagioneSociale.Text, f.txtCodiceUA.Text, f.txtSezioneDoganale.Text, f.txtProgressivoSede.Text})
                Finally
                    Chiudi()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub AggiornaDatiAnagraficiDeiModelliImportati()
        Finestre.Esegui(
            Sub()
                DueAziende()
                ' This adds a second declaration, of type 'A', that holds only the VAT number and
                ' an empty user code.
                basModulo.Base.Execute("INSERT INTO M_INTRA_FRONTESPIZIO (CodiceAna, PartitaIVA, TIPO, CodiceUA) VALUES ('1', '01234567890', 'A', '')")
                Try
                    ' This button copies Alfa's name, delegate and customs data into the type 'A'
                    ' declaration and confirms with a message.
                    Azienda().cmdAggiornaDatiAna.PerformClick()
                    Assert.Equal({"Dati anagrafici aggiornati."}, Finestre.Messaggi)
                    Assert.Equal(New Object() {"A", "Alfa Srl", "09876543210", "AB12", "071100", "002"},
                                 TestDb.Righe("SELECT TIPO, RagioneSociale, DelegatoPartitaIVA, CodiceUA, SezioneDoganale, ProgressivoSede FROM M_INTRA_FRONTESPIZIO WHERE TIPO='A'").Single())
                Finally
                    Chiudi()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub ModelloEsistenteSceltoInRicerca()
        Finestre.Esegui(
            Sub()
                DueAziende()
                Try
                    Dim f = Azienda()
                    ' The flag is set inside the frmSceltaModello action and checked after the
                    ' click, to show that the "use existing" option (optModello2) starts out
                    ' checked.
                    Dim richiama As Boolean
                    Finestre.QuandoAperta(Of frmSceltaModello)(Sub(s)
                                                                    richiama = s.optModello2.Checked
                                                                    s.OK_Button.PerformClick()
                                                                End Sub)
                    ' Both actions must be registered before the click, because the click opens
                    ' the choice form and then the lookup.
                    SceltaInRicerca()
                    f.cmdIntra1.PerformClick()
                    Assert.True(richiama)
                    Dim m = MyProject.Forms.frmModello
                    Assert.True(m.Visible)
                    ' The lookup's first row is the only declaration, so the form opened must
                    ' carry its ID.
                    Assert.Equal(CStr(TestDb.Righe("SELECT ID FROM M_INTRA_FRONTESPIZIO").Single()(0)), m.lblID.Text)
                Finally
                    Chiudi()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub InserisciNuovoDallaRicercaApreUnIntra2Nuovo()
        Finestre.Esegui(
            Sub()
                DueAziende()
                Try
                    Dim f = Azienda()
                    Finestre.QuandoAperta(Of frmSceltaModello)(Sub(s)
                                                                    ' Here the existing option is chosen explicitly, but
                                                                    ' "Inserisci nuovo" in the lookup still leads to a
                                                                    ' new, empty INTRA-2 declaration.
                                                                    s.optModello2.Checked = True
                                                                    s.OK_Button.PerformClick()
                                                                End Sub)
                    SceltaInRicerca(nuovo:=True)
                    f.cmdIntra2.PerformClick()
                    Dim m = MyProject.Forms.frmModello
                    Assert.True(m.Visible)
                    Assert.Equal("Modello INTRA-2 Anno 2023", m.Text)
                    Assert.Equal("", m.lblID.Text)
                Finally
                    ' InserisciNuovo is a shared module field, so it is reset in Finally to keep
                    ' it from carrying over into later tests.
                    basModulo.InserisciNuovo = False
                    Chiudi()
                End Try
            End Sub)
    End Sub

End Class
