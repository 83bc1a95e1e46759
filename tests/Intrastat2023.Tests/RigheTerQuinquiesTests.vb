' Ter and Quinquies rows entered through their row editors, as frmModello opens them.
Imports System.Reflection
Imports System.Threading
Imports Intrastat2023
Imports Intrastat2023.My

''' <summary>
''' Each test drives frmModello's private handlers through reflection, inside Finestre.Esegui, which
''' also collects the message boxes shown.
''' </summary>
Public Class RigheTerQuinquiesTests

    ''' <summary>
    ''' A new INTRA-1 declaration, as frmGestioneModello opens one, on a fresh database holding the
    ''' state and customs section the rows use (reference tables start empty).
    ''' </summary>
    Private Shared Function NuovoModello() As frmModello
        ' Nuovo comes first so the codes go into the fresh database. The editors accept state DE
        ' and section 071100 only because these rows exist.
        TestDb.Nuovo()
        Codice("STATO", "DE")
        Codice("SEZIONI_DOGANALI", "071100")
        ' This is the default instance, so the editors opened by the menu action work on this same
        ' form. The model is built for type C before the declaration is loaded with ID 0.
        Dim Modello As frmModello = MyProject.Forms.frmModello
        Modello.CostruisciModello("C")
        Modello.RichiamaModelloEsistente(0, "C")
        Return Modello
    End Function

    Private Shared Sub Codice(Tabella As String, Valore As String)
        ' The keyset cursor with optimistic locking makes the recordset updatable, so AddNew and
        ' Update can write the row. Only CODICE and DESCRIZIONE are set.
        Dim Rs As New ADODB.Recordset
        Rs.Open("SELECT * FROM " & Tabella, basModulo.Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
        Rs.AddNew()
        Rs!CODICE = Valore
        Rs!DESCRIZIONE = "Prova"
        Rs.Update()
        Rs.Close()
    End Sub

    Private Shared Sub Esegui(Modello As frmModello, Metodo As String)
        ' GetMethod returns Nothing for a misspelt or renamed method, and Invoke then fails with a
        ' NullReferenceException.
        GetType(frmModello).GetMethod(Metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Modello, Nothing)
    End Sub

    ''' <summary>
    ''' "Inserisci rigo" on tab Pagina: the editor is filled and OK pressed; an editor that refuses
    ''' the row is then closed.
    ''' </summary>
    Private Shared Sub Inserisci(Of T As Form)(Modello As frmModello, Pagina As Integer, Compila As Action(Of T))
        ' The handler is registered before TastoDxInserisci_Rigo opens the editor below, so it is
        ' in place when the editor appears.
        Finestre.QuandoAperta(Of T)(Sub(f)
                                        Compila(f)
                                        ' Pressed after the timer tick, so the message boxes it raises are answered.
                                        f.BeginInvoke(New MethodInvoker(Sub()
                                                                           f.AcceptButton.PerformClick()
                                                                           ' The IsDisposed check keeps Close away from an
                                                                           ' editor that the OK button has already disposed.
                                                                           If Not f.IsDisposed Then f.Close()
                                                                       End Sub))
                                    End Sub)
        ' The selected page decides which editor opens: page 2 gives frmINTRA1Ter and page 4 gives
        ' frmINTRA1Quinquies in these tests.
        Modello.tabModello.SelectedPageIndex = Pagina
        Esegui(Modello, "TastoDxInserisci_Rigo")
    End Sub

    <Fact>
    Public Sub RigheTerEQuinquiesSalvateConITotali()
        Finestre.Esegui(
            Sub()
                Dim Modello As frmModello = NuovoModello()
                Try
                    ' Only the quarter (2) and year (22) are given, with no month, so the saved
                    ' C02MESE is expected to be 0.
                    Inserisci(Of frmINTRA1Ter)(Modello, 2, Sub(f)
                                                               f.txtDato3.Text = "2"
                                                               f.txtDato4.Text = "22"
                                                               f.txtDato5.Text = "DE"
                                                               f.txtDato6.Text = "123456789"
                                                               f.cmbDato7.Text = "-"
                                                               f.txtDato8.Text = "150"
                                                           End Sub)
                    ' The section code and state match the rows NuovoModello added. The date is
                    ' typed as dd/MM/yy text and read back as the same string.
                    Inserisci(Of frmINTRA1Quinquies)(Modello, 4, Sub(f)
                                                                     f.txtDato2.Text = "071100"
                                                                     f.txtDato3.Text = "22"
                                                                     f.txtDato4.Text = "123456"
                                                                     f.txtDato5.Text = "3"
                                                                     f.txtDato6.Text = "DE"
                                                                     f.txtDato7.Text = "123456789"
                                                                     f.txtDato8.Text = "200"
                                                                     f.txtDato9.Text = "F12"
                                                                     f.dtpDato10.Text = "15/03/22"
                                                                     f.txtDato11.Text = "620100"
                                                                     f.cmbDato12.Text = "I - Istantanea"
                                                                     f.cmbDato13.Text = "B - Bonifico"
                                                                 End Sub)
                    ' Salva writes both row tables and the header totals that are checked below.
                    Esegui(Modello, "Salva")

                    Dim Rs As New ADODB.Recordset
                    Rs.Open("SELECT * FROM M_INTRA_1_TER", basModulo.Base)
                    Assert.Equal(New Object() {0, 2, 22, "DE", "123456789", "-", 150.0},
                                 New Object() {CInt(Rs!C02MESE), CInt(Rs!C03TRIMESTRE), CInt(Rs!C04ANNO), CStr(Rs!C05STATO), CStr(Rs!C06CODICEIVA), CStr(Rs!C07SEGNO), CDbl(Rs!C08AMMONTAREEURO)})
                    Rs.Close()
                    Rs.Open("SELECT * FROM M_INTRA_1_QUINQUIES", basModulo.Base)
                    ' The section code is read as a number, so Format puts back the leading zero
                    ' before comparing with "071100".
                    Assert.Equal(New Object() {"071100", 22, 123456L, 3L, "DE", 200.0, "F12", "15/03/22", "620100", "I - Istantanea", "B - Bonifico"},
                                 New Object() {Format(CLng(Rs!C02SEZDOGANALE), "000000"), CInt(Rs!C03ANNO), CLng(Rs!C04PROTOCOLLO), CLng(Rs!C05PROGSEZ3), CStr(Rs!C06STATO), CDbl(Rs!C08AMMONTAREEURO),
                                               CStr(Rs!C09NUMEROFT), CStr(Rs!C10DATAFT), CStr(Rs!C11CODICESERVIZIO), CStr(Rs!C12MODEROGAZIONE), CStr(Rs!C13MODINCASSO)})
                    Rs.Close()
                    ' The "-" row is subtracted from the Ter total.
                    Rs.Open("SELECT * FROM M_INTRA_FRONTESPIZIO", basModulo.Base)
                    ' NRIGHE2/AMMONTARERIGHE2 hold the Ter count and total, and
                    ' NRIGHE4/AMMONTARERIGHE4 hold the Quinquies ones. One row of 150 gives -150,
                    ' and one row of 200 gives 200.
                    Assert.Equal(New Object() {1L, -150.0, 1L, 200.0},
                                 New Object() {CLng(Rs!NRIGHE2), CDbl(Rs!AMMONTARERIGHE2), CLng(Rs!NRIGHE4), CDbl(Rs!AMMONTARERIGHE4)})
                    Rs.Close()
                Finally
                    ' Disposing the default instance makes the next MyProject.Forms.frmModello
                    ' call create a new form.
                    Modello.Dispose()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub EditorRifiutaStatoSconosciuto()
        Finestre.Esegui(
            Sub()
                Dim Modello As frmModello = NuovoModello()
                Try
                    Inserisci(Of frmINTRA1Ter)(Modello, 2, Sub(f)
                                                               f.txtDato2.Text = "5"
                                                               f.txtDato4.Text = "22"
                                                               ' NuovoModello added only DE to STATO, so ZZ fails
                                                               ' the editor's lookup.
                                                               f.txtDato5.Text = "ZZ"
                                                               f.txtDato6.Text = "123456789"
                                                               f.txtDato8.Text = "150"
                                                           End Sub)
                    Assert.Contains("Campo 'Stato' inesistente in archivio.", Finestre.Messaggi)
                    Assert.NotEqual("1", basModulo.Dato(1))
                    ' After the refusal the Ter dataset table stays empty.
                    Assert.Equal(0, Modello.dsTer.Tables("M_INTRA_1_TER").Rows.Count)
                Finally
                    Modello.Dispose()
                End Try
            End Sub)
    End Sub

End Class
