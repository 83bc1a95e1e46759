' The CSV import of frmImportaCSV, as frmModello's "Importa Elenchi da File CSV" opens it.
Imports System.IO
Imports System.Reflection
Imports Intrastat2023
Imports Intrastat2023.My

Public Class ImportaCsvTests

    ''' <summary>Once the file dialog shows, types the path in its name box and presses Save/Open (Mono's dialog).</summary>
    Private Shared Sub ScegliFile(Dialogo As FileDialog, Percorso As String)
        ' A 50 ms timer polls the dialog's private fields until its window is visible, so this
        ' must be called before the click that shows the dialog. On the first visible tick the
        ' timer is disposed, so the path is typed and confirmed only once.
        Dim Attesa As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler Attesa.Tick, Sub()
                                    Dim Finestra = CType(GetType(CommonDialog).GetField("form", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Dialogo), Form)
                                    If Finestra Is Nothing OrElse Not Finestra.Visible Then Return
                                    Attesa.Dispose()
                                    CType(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Dialogo), ComboBox).Text = Percorso
                                    CType(GetType(FileDialog).GetField("openSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Dialogo), Button).PerformClick()
                                End Sub
        Attesa.Start()
    End Sub

    ''' <summary>
    ''' The template written by "Genera file di esempio", two rows added under its titles, imported
    ''' with "Importa" into the Bis section of a new INTRA-1 declaration.
    ''' </summary>
    <Fact>
    Public Sub ModelloCompilatoImportatoNelQuadroBis()
        TestDb.Nuovo()
        Dim Percorso = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".csv")
        Finestre.Esegui(
            Sub()
                Dim Modello As frmModello = MyProject.Forms.frmModello
                Try
                    ' This prepares the form for an INTRA-1 ('C') declaration before the import,
                    ' so the Bis rows land in that declaration's dataset.
                    Modello.CostruisciModello("C")
                    Modello.RichiamaModelloEsistente(0, "C")
                    ' The body runs through BeginInvoke, after the form is shown. Its file dialogs
                    ' and message boxes are answered on later timer ticks.
                    Finestre.QuandoAperta(Of frmImportaCSV)(
                        Sub(f) f.BeginInvoke(New MethodInvoker(
                            Sub()
                                ' The save dialog must already be armed, because "Genera file di
                                ' esempio" opens it and writes the template at that path.
                                ScegliFile(f.SaveFileDialogCSV, Percorso)
                                f.cmdGeneraFileEsempio.PerformClick()
                                ' Two data rows go after the template's title row. Their fields
                                ' are separated by semicolons.
                                File.AppendAllText(Percorso, vbCrLf & "1;DE;123456789;500;1;1;84713000;12;0;500;EXW;3;DE;MI;IT" &
                                                             vbCrLf & "2;FR;98765432101;250;1;1;84713000;5;0;250;EXW;3;FR;MI;IT" & vbCrLf)
                                ' This skips the title row written by the template, so only the
                                ' two data rows are imported.
                                f.chkIntestazioneSuPrimaRigaCSV.Checked = True
                                ScegliFile(f.OpenFileDialogCSV, Percorso)
                                f.cmdImporta.PerformClick()
                                f.Close()
                            End Sub)))
                    ' Page index 1 is the Bis page, the section the CSV rows are imported into.
                    Modello.tabModello.SelectedPageIndex = 1
                    GetType(frmModello).GetMethod("BarButtonItemImportCSV_ItemClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Modello, New Object() {Nothing, Nothing})

                    Assert.Equal({"Creazione file ultimata.", "Importazione terminata."}, Finestre.Messaggi)
                    Assert.Equal(2, Modello.GridViewBis.RowCount)
                    Dim Righe = Modello.dsBis.Tables("M_INTRA_1_BIS").Rows
                    Assert.Equal(New Object() {"DE", "123456789", 500.0, "84713000", 12L, "EXW", "MI"},
                                 New Object() {Righe(0)!C02STATO, Righe(0)!C03CODICEIVA, CDbl(Righe(0)!C04AMMONTAREEURO), Righe(0)!C07NOMENCLATURA, CLng(Righe(0)!C08MASSANETTA), Righe(0)!C11CONCONS, Righe(0)!C14PROVORIG})
                    Assert.Equal(New Object() {"FR", "98765432101", 250.0}, New Object() {Righe(1)!C02STATO, Righe(1)!C03CODICEIVA, CDbl(Righe(1)!C04AMMONTAREEURO)})
                    ' The total shown is the sum of the two amounts: 500 + 250 = 750.
                    Assert.Equal("750", Modello.lblBisAmmontare.Text)
                Finally
                    Modello.Dispose()
                End Try
            End Sub)
    End Sub

End Class
