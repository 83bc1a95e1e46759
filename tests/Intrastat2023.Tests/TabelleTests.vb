' The reference tables as frmModello's "Tabelle" page opens them in frmTabelle.
Imports System.Globalization
Imports System.Reflection
Imports Intrastat2023
Imports Intrastat2023.My

Public Class TabelleTests

    ''' <summary>Clicks a table button of frmModello's "Tabelle" page; returns the window it shows.</summary>
    Private Shared Function Apri(pulsante As String) As frmTabelle
        ' The toolbar button is read by reflection as a non-public instance property of the
        ' default frmModello. Clicking it runs its handler, which opens the default frmTabelle
        ' returned here.
        Dim voce = GetType(frmModello).GetProperty(pulsante, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(MyProject.Forms.frmModello)
        CType(voce, DevExpress.XtraBars.BarButtonItem).PerformClick()
        Return MyProject.Forms.frmTabelle
    End Function

    ''' <summary>Double-clicks a row of the list, as the user picks it to change or delete it.</summary>
    Private Shared Sub Scegli(f As frmTabelle, riga As Integer)
        ' The DataGridView inside GridControlTabelle is the one that takes the current cell. First
        ' throws if the control holds none.
        Dim griglia = f.GridControlTabelle.Controls.OfType(Of DataGridView)().First()
        ' The first visible cell is used because a DataGridView rejects a hidden cell as its
        ' current cell.
        griglia.CurrentCell = griglia.Rows(riga).Cells.Cast(Of DataGridViewCell)().First(Function(c) c.Visible)
        ' OnDoubleClick is protected on Control, so it is invoked by reflection. It raises the
        ' grid control's DoubleClick handlers as a real double-click would.
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.GridControlTabelle, {EventArgs.Empty})
    End Sub

    ''' <summary>One table of each kind: code and description, three fields, ANA_CLI_FOR, NOMENCLATURA_COMBINATA.</summary>
    <Theory>
    <InlineData("BarButtonItemTabellaStato", "SELECT CODICE, DESCRIZIONE FROM STATO", "DE", "", "Germania")>
    <InlineData("BarButtonItemTabellaCondConsegna", "SELECT CODICE, CODICEA, DESCRIZIONE FROM COND_CONS", "EXW", "E", "Franco fabbrica")>
    <InlineData("BarButtonItemTabellaNaturaB", "SELECT CODICE_A, CODICE_B, DESCRIZIONE FROM NATURA_TRANS_B", "1", "2", "Vendita")>
    <InlineData("BarButtonItemTabellaAnagrafiche", "SELECT CODICESTATO, CODICEIVA, DENOMINAZIONE FROM ANA_CLI_FOR", "DE", "123456789", "Muller")>
    <InlineData("BarButtonItemTabellaNomenclature", "SELECT CODICE, DESCRIZIONE FROM NOMENCLATURA_COMBINATA", "84713000", "", "Laptop")>
    Public Sub RigaAggiuntaCambiataEliminata(pulsante As String, sql As String, codice As String, codice2 As String, descrizione As String)
        TestDb.Nuovo()
        Finestre.Esegui(
            Sub()
                Dim f = Apri(pulsante)
                Try
                    ' txtDato0 takes the first column, txtDato2 the second code and txtDato1 the
                    ' description. For two-column tables codice2 is empty.
                    f.txtDato0.Text = codice
                    f.txtDato2.Text = codice2
                    f.txtDato1.Text = descrizione
                    f.BarButtonItemSalva.PerformClick()
                    ' Empty values are dropped to match the query's columns. For example, STATO
                    ' gives "DE|Germania" and COND_CONS gives "EXW|E|Franco fabbrica".
                    Dim riga = String.Join("|", {codice, codice2, descrizione}.Where(Function(v) v <> ""))
                    Assert.Equal({riga}, TestDb.RigheTesto(sql))

                    ' Picking row 0 loads it into the fields, so the next save changes that row
                    ' and the table still has one row.
                    Scegli(f, 0)
                    f.txtDato1.Text = descrizione & " Srl"
                    f.BarButtonItemSalva.PerformClick()
                    Assert.Equal({riga & " Srl"}, TestDb.RigheTesto(sql))

                    Scegli(f, 0)
                    ' Deleting asks for confirmation. The confirmation must be the only message of
                    ' the whole test, and both the table and the grid end up empty.
                    f.BarButtonItemElimina.PerformClick()
                    Assert.Empty(TestDb.RigheTesto(sql))
                    Assert.Equal(0, f.GridViewTabelle.RowCount)
                    Assert.Equal({"Confermi eliminazione?"}, Finestre.Messaggi)
                Finally
                    f.Close()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub SecondaTabellaApertaMostraLeSueRighe()
        TestDb.Nuovo()
        basModulo.Base.Execute("INSERT INTO STATO (CODICE, DESCRIZIONE) VALUES ('DE', 'Germania')")
        basModulo.Base.Execute("INSERT INTO NATURA_TRANS_B (CODICE_A, CODICE_B, DESCRIZIONE) VALUES ('1', '2', 'Vendita')")
        Finestre.Esegui(
            Sub()
                Dim f = Apri("BarButtonItemTabellaStato")
                Try
                    ' A second button reuses the frmTabelle already open, so f now lists
                    ' NATURA_TRANS_B's single row under that table's title.
                    Apri("BarButtonItemTabellaNaturaB")
                    Assert.Equal(1, f.GridViewTabelle.RowCount)
                    ' GetRow returns the bound DataRowView, and its ItemArray follows the table's
                    ' columns: CODICE_A, CODICE_B, DESCRIZIONE.
                    Assert.Equal("1|2|Vendita", String.Join("|", CType(f.GridViewTabelle.GetRow(0), DataRowView).Row.ItemArray))
                    Assert.Equal("Tabella Natura della transazione B", f.grpTabelle.Text)
                Finally
                    f.Close()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub RigaSenzaDenominazioneScelta()
        TestDb.Nuovo()
        ' DENOMINAZIONE is left null in this row.
        basModulo.Base.Execute("INSERT INTO ANA_CLI_FOR (CODICESTATO, CODICEIVA) VALUES ('DE', '123456789')")
        Finestre.Esegui(
            Sub()
                Dim f = Apri("BarButtonItemTabellaAnagrafiche")
                Try
                    Scegli(f, 0)
                    ' The null denomination shows as empty text in txtDato1, between the state in
                    ' txtDato0 and the VAT code in txtDato2.
                    Assert.Equal({"DE", "", "123456789"}, {f.txtDato0.Text, f.txtDato1.Text, f.txtDato2.Text})
                Finally
                    ' No is set before Close, so a prompt raised on closing gets that answer
                    ' instead of saving.
                    Finestre.Rispondi(DialogResult.No)
                    f.Close()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub AnagraficaSenzaCodiceIvaRifiutata()
        TestDb.Nuovo()
        Finestre.Esegui(
            Sub()
                Dim f = Apri("BarButtonItemTabellaAnagrafiche")
                ' The VAT field, txtDato2, is left empty.
                f.txtDato0.Text = "DE"
                f.txtDato1.Text = "Muller"
                f.BarButtonItemSalva.PerformClick()
                Assert.Equal({"Campo Codice IVA obbligatorio."}, Finestre.Messaggi)
                ' Only the mandatory-field message appears, and no row reaches ANA_CLI_FOR.
                Assert.Empty(TestDb.RigheTesto("SELECT * FROM ANA_CLI_FOR"))
                ' "Salvo le modifiche?" on closing: No.
                Finestre.Rispondi(DialogResult.No)
                f.Close()
            End Sub)
    End Sub

End Class
