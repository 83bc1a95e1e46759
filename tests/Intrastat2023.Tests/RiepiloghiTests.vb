''' <summary>
''' The summaries opened from frmInputAzienda: the year's amounts per period (frmRiepilogoAnno,
''' this year and the previous year's database named by the Intrastat2022 setting) and the
''' quarter check (frmRiepilogoTrimestri).
''' </summary>
Public Class RiepiloghiTests

    ''' <summary>Adds a declaration header of company 1 with its four amounts.</summary>
    Private Sub Frontespizio(base As ADODB.Connection, tipo As String, periodicita As String, periodo As String, importi As String)
        ' The summary year is fixed at '23' and the company at '1'. The text in importi goes
        ' straight into the VALUES list, so it must hold four comma-separated numbers for
        ' AMMONTARERIGHE1 to 4. For example, "100, -5, 7, 0" stores 100, -5, 7 and 0.
        base.Execute("INSERT INTO M_INTRA_FRONTESPIZIO (CodiceAna, TIPO, ANNO, PERIODICITA, PERIODO, AMMONTARERIGHE1, AMMONTARERIGHE2, AMMONTARERIGHE3, AMMONTARERIGHE4) " &
                     "VALUES ('1', '" & tipo & "', '23', '" & periodicita & "', '" & periodo & "', " & importi & ")")
    End Sub

    ''' <summary>A fresh program database with company 1 and a previous year's database named by the setting.</summary>
    Private Function AnnoPrecedente() As ADODB.Connection
        ' TestDb.Nuovo replaces basModulo.Base, so company 1 has to be inserted after it.
        TestDb.Nuovo()
        basModulo.Base.Execute("INSERT INTO Anagrafiche (CodiceAna, RagioneSociale, Persona) VALUES ('1', 'Alfa Srl', 0)")
        ' Crea leaves basModulo.Base on the current year's database. The second file is reachable
        ' only through the setting saved below and the connection returned, which the caller
        ' closes.
        Dim percorso = TestDb.Crea()
        SaveSetting("Intrastat2022", "Costanti", "Connessione", percorso)
        Dim base2022 As New ADODB.Connection With {.ConnectionString = TestDb.Connessione(percorso)}
        base2022.Open()
        Return base2022
    End Function

    Private Function Righe(tabella As DataTable) As String()
        Return tabella.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray.Select(Function(v) CStr(v)))).ToArray()
    End Function

    <Fact>
    Public Sub RiepilogoAnnoPerPeriodoEAnnoPrecedente()
        ' SaveSetting writes to the user's registry, which outlives the test, so the earlier value
        ' is kept here and written back in Finally.
        Dim connessione = GetSetting("Intrastat2022", "Costanti", "Connessione", "")
        Try
            Dim base2022 = AnnoPrecedente()
            Frontespizio(base2022, "C", "T", "04", "900, 10, 20, 30")
            base2022.Close()
            Frontespizio(basModulo.Base, "C", "M", "03", "100, -5, 7, 0")
            Frontespizio(basModulo.Base, "A", "M", "03", "40, 0, 3, 1")
            Frontespizio(basModulo.Base, "C", "M", "05", "10, 0, 0, 0")
            ' This row belongs to company 2 and is not in the expected rows, so its 999 must not
            ' reach company 1's summary.
            basModulo.Base.Execute("INSERT INTO M_INTRA_FRONTESPIZIO (CodiceAna, TIPO, PERIODICITA, PERIODO, AMMONTARERIGHE1) VALUES ('2', 'C', 'M', '03', 999)")
            Finestre.Esegui(Sub()
                                Dim f As New frmRiepilogoAnno With {.CodAnaAziendaDaCercare = "1"}
                                f.Show()
                                Assert.Equal("Riepilogo anno 2023: Alfa Srl", f.Text)
                                ' Period 03 has a C row (100 -5 7 0) and an A row (40 0 3 1), and
                                ' they come out as one line: the four C amounts, then the four A
                                ' amounts. Period 05 has only a C row, so its A columns read 0.
                                Assert.Equal({"Mese 03 100 -5 7 0 40 0 3 1", "Mese 05 10 0 0 0 0 0 0 0"}, Righe(f.DataSetPeriodo.Tables("Periodo")))
                                ' Ticking the box switches the title to 2022 and reads the
                                ' previous year's file, which holds just the quarterly 04 row.
                                f.chkAnnoPrec.Checked = True
                                Assert.Equal("Riepilogo anno 2022: Alfa Srl", f.Text)
                                Assert.Equal({"Trimestre 04 900 10 20 30 0 0 0 0"}, Righe(f.DataSetPeriodo.Tables("Periodo")))
                                f.Close()
                            End Sub)
            Assert.Empty(Finestre.Messaggi)
        Finally
            SaveSetting("Intrastat2022", "Costanti", "Connessione", connessione)
        End Try
    End Sub

    <Fact>
    Public Sub VerificaPeriodicitaCinqueTrimestri()
        Dim connessione = GetSetting("Intrastat2022", "Costanti", "Connessione", "")
        Try
            Dim base2022 = AnnoPrecedente()
            ' The summary can show this 60/6 pair, from month 10 of the previous year's file, only
            ' by reading that database.
            Frontespizio(base2022, "A", "M", "10", "60, 0, 6, 0")
            base2022.Close()
            Frontespizio(basModulo.Base, "C", "M", "05", "100, 0, 7, 0")
            Frontespizio(basModulo.Base, "C", "T", "02", "20, 0, 2, 0")
            Frontespizio(basModulo.Base, "A", "M", "02", "40, 0, 3, 0")
            Finestre.Esegui(Sub()
                                Dim f As New frmRiepilogoTrimestri With {.CodAnaAziendaDaCercare = "1"}
                                f.Show()
                                ' Each expected line shows AMMONTARERIGHE1 and 3 of C, then
                                ' AMMONTARERIGHE1 and 3 of A. For example, "100, 0, 7, 0" gives
                                ' "100 7". Quarters with no data are marked *Assente* and filled
                                ' with zeros.
                                f.udMese.EditValue = 5
                                f.cmdRiepilogoTrimetri.PerformClick()
                                Assert.Equal({"Trim. in corso 100 7 0 0", "1° Trim. Prec. 20 2 40 3", "2° Trim. Prec. 0 0 60 6",
                                              "3° Trim. Prec. *Assente* 0 0 0 0", "4° Trim. Prec. *Assente* 0 0 0 0"}, Righe(f.DataSetPeriodo.Tables("Periodo")))
                                f.Close()
                            End Sub)
            Assert.Empty(Finestre.Messaggi)
        Finally
            SaveSetting("Intrastat2022", "Costanti", "Connessione", connessione)
        End Try
    End Sub

End Class
