' The VAT-number check of a section, as frmModello's "Controllo codici IVA" runs it.
Imports System.Reflection
Imports Intrastat2023
Imports Intrastat2023.My

Public Class VerificaVatTests

    ''' <summary>
    ''' An INTRA-1 declaration whose Bis rows hold a number of the stand-in's shipped register
    ''' (DE 123456789), a formally wrong one and a well-formed one not registered.
    ''' </summary>
    <Fact>
    Public Sub ControlloBisElencaIDueErrori()
        ' Runs before any insert, so the rows below are the only declaration data the check sees.
        TestDb.Nuovo()
        ' Header row with ID 1 and TIPO 'C', the declaration that RichiamaModelloEsistente(1, "C")
        ' loads later.
        basModulo.Base.Execute("INSERT INTO M_INTRA_FRONTESPIZIO (ID, CodiceAna, TIPO, ANNO, PERIODICITA, PERIODO) VALUES (1, '0', 'C', '23', 'M', '03')")
        ' Each entry fills C01PROGRESSIVO, C02STATO and C03CODICEIVA, so three numbers are
        ' checked: one registered, two wrong, matching the label asserted at the end.
        For Each Riga In {"1, 'DE', '123456789'", "2, 'DE', '12345'", "3, 'DE', '987654321'"}
            basModulo.Base.Execute("INSERT INTO M_INTRA_1_BIS (ID, CodiceAna, ANNO, PERIODICITA, PERIODO, C01PROGRESSIVO, C02STATO, C03CODICEIVA, C04AMMONTAREEURO, TipoCompilazione) " &
                                   "VALUES (1, '0', '23', 'M', '03', " & Riga & ", 100, 'Mensile minore 20 milioni di euro')")
        Next
        Finestre.Esegui(
            Sub()
                Dim Modello As frmModello = MyProject.Forms.frmModello
                Try
                    Modello.CostruisciModello("C")
                    Modello.RichiamaModelloEsistente(1, "C")
                    Dim Errori As New List(Of Object()), RigheMostrate As Integer
                    ' The handler is registered before the click is invoked, so it is in place
                    ' when the verification window opens; it copies the result rows and the
                    ' visible row count, then closes the window.
                    Finestre.QuandoAperta(Of frmVerificaVAT)(Sub(f)
                                                                 For Each r As DataRow In f.DataSetControlloVAT.Tables("ControlloVAT").Rows
                                                                     Errori.Add(New Object() {r("ProgressivoErrato"), r("StatoErrato"), r("CodiceIVAErrato"), r("Motivazione")})
                                                                 Next
                                                                 RigheMostrate = f.GridViewControlloVAT.RowCount
                                                                 f.Close()
                                                             End Sub)
                    ' Selects the tab at index 1 before the click, so the check runs with that
                    ' page current.
                    Modello.tabModello.SelectedPageIndex = 1
                    ' The handler is non-public, so it is invoked through reflection with Nothing
                    ' for both sender and event arguments.
                    GetType(frmModello).GetMethod("BarButtonItemControlloCodiciIVA_ItemClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Modello, New Object() {Nothing, Nothing})

                    Assert.Equal(2, RigheMostrate)
                    Assert.Equal(New Object() {"2", "DE", "12345", "Codice IVA formalmente errato."}, Errori(0))
                    ' The well-formed but unregistered number gets a different reason from the
                    ' malformed one, and the registered number produces no row.
                    Assert.Equal(New Object() {"3", "DE", "987654321", "Codice IVA errato."}, Errori(1))
                    Assert.Equal("Codici iva controllati: 3 Errati: 2 Corretti: 1", Modello.lblControlloPIVA1.Text)
                Finally
                    ' Disposing in Finally releases the form even when an assertion fails.
                    Modello.Dispose()
                End Try
            End Sub)
    End Sub

End Class
