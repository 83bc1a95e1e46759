' Imports semicolon-separated CSV rows into the grids of frmModello, and writes header-only sample
' CSV files for the same layouts. Nine option buttons choose the layout: five for INTRA-1 and four
' for INTRA-2, and the load handler enables only one group, based on frmModello's first tab
' caption. For each CSV row, the import handler clears the dato array and reads cells from column
' 1 onward into dato(2) and up. It normalises each value (truncation, separator stripping, numeric
' defaults, code-to-label mapping) and passes the slice to frmModello.AggiungiRiga, then calls
' CalcolaTotali. InsRigoDaImportazione stays True while rows are added and is reset after the loop
' or on the error exit.
Imports System.IO
Imports System.Text
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports DevExpress.XtraGrid
Imports Chilkat

''' <summary>
''' Each option button pairs one sample header, written by cmdGeneraFileEsempio_Click, with one
''' import branch in cmdImporta_Click. The header's column count equals the count that branch
''' demands, so a generated sample re-imports when the header checkbox is ticked.
''' </summary>
Public Class frmImportaCSV

    ''' <summary>
    ''' Writes a single header line for the selected layout to a file the user chooses. The file
    ''' holds no data rows, so it serves as a template whose column order matches what
    ''' cmdImporta_Click reads.
    ''' </summary>
    Private Sub cmdGeneraFileEsempio_Click(sender As Object, e As EventArgs) Handles cmdGeneraFileEsempio.Click
        Dim strNomeFileCSV As String = ""

        ' Only the suggested file name depends on the option. If no option is checked, the dialog
        ' keeps whatever FileName it held from its last use.
        If optModello1.Checked = True Then
            SaveFileDialogCSV.FileName = "intra1bis.csv"
        ElseIf optModello2.Checked = True Then
            SaveFileDialogCSV.FileName = "intra1ter.csv"
        ElseIf optModello3.Checked = True Then
            SaveFileDialogCSV.FileName = "intra1quater.csv"
        ElseIf optModello4.Checked = True Then
            SaveFileDialogCSV.FileName = "intra1quinquies.csv"
        ElseIf optModello9.Checked = True Then
            SaveFileDialogCSV.FileName = "intra1sexsies.csv"
            '------------------------------------------------------------------
        ElseIf optModello5.Checked = True Then
            SaveFileDialogCSV.FileName = "intra2bis.csv"
        ElseIf optModello6.Checked = True Then
            SaveFileDialogCSV.FileName = "intra2ter.csv"
        ElseIf optModello7.Checked = True Then
            SaveFileDialogCSV.FileName = "intra2quater.csv"
        ElseIf optModello8.Checked = True Then
            SaveFileDialogCSV.FileName = "intra2quinquies.csv"
        End If

        SaveFileDialogCSV.Title = "Crea file CSV"
        ' The dialog starts in the user's Documents folder; the import dialog uses the same
        ' starting folder, so a freshly written sample is easy to find there.
        SaveFileDialogCSV.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        ' Cancelling leaves the form untouched, because it has not been disabled yet.
        If SaveFileDialogCSV.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        strNomeFileCSV = SaveFileDialogCSV.FileName

        ' This guard runs before the form is disabled, so an early exit here needs no state
        ' restored.
        If strNomeFileCSV = "" Then Exit Sub

        ' The form is disabled and shows the wait cursor until the completion message is
        ' dismissed.
        Me.Enabled = False
        Me.UseWaitCursor = True

        ' Any existing file with the chosen name is removed first, so the header below becomes the
        ' file's only content.
        If System.IO.File.Exists(strNomeFileCSV) Then
            Kill(strNomeFileCSV)
        End If


        ' Each header is written as one line of Write calls with no line terminator. A semicolon
        ' closes every title except the last, so this header yields 15 fields. Encoding.UTF8 makes
        ' the StreamWriter emit a UTF-8 byte-order mark ahead of the text.
        If optModello1.Checked = True Then
            Using s As StreamWriter = New StreamWriter(strNomeFileCSV, False, Encoding.UTF8)
                'Scrivo i titoli dei campi
                s.Write("C01 PROGRESSIVO;")
                s.Write("C02 STATO;")
                s.Write("C03 CODICE IVA;")
                s.Write("C04 AMMONTARE EURO;")
                s.Write("C05 NATURA TRANS A;")
                s.Write("C06 NATURA TRANS B;")
                s.Write("C07 NOMENCLATURA;")
                s.Write("C08 MASSA NETTA;")
                s.Write("C09 UNITA SUPPLEMENTARI;")
                s.Write("C10 VAL STAT EURO;")
                s.Write("C11 CON CONS;")
                s.Write("C12 MODO TRASP;")
                s.Write("C13 PAESE DEST;")
                s.Write("C14 PROV ORIG;")
                s.Write("C15 PAESE ORIG")
                s.Close()
            End Using
        ElseIf optModello2.Checked = True Then
            Using s As StreamWriter = New StreamWriter(strNomeFileCSV, False, Encoding.UTF8)
                'Scrivo i titoli dei campi
                s.Write("C01 PROGRESSIVO;")
                s.Write("C02 MESE;")
                s.Write("C03 TRIMESTRE;")
                s.Write("C04 ANNO;")
                s.Write("C05 STATO;")
                s.Write("C06 CODICEIVA;")
                s.Write("C07 SEGNO;")
                s.Write("C08 AMMONTAREEURO;")
                s.Write("C09 NATURATRANS A;")
                s.Write("C10 NATURATRANS B;")
                s.Write("C11 NOMENCLATURA;")
                s.Write("C12 VAL STAT EURO")
                s.Close()
            End Using
        ElseIf optModello3.Checked = True Then
            Using s As StreamWriter = New StreamWriter(strNomeFileCSV, False, Encoding.UTF8)
                s.Write("C01 PROGRESSIVO;")
                s.Write("C02 STATO;")
                s.Write("C03 CODICE IVA;")
                s.Write("C04 AMMONTARE EURO;")
                s.Write("C05 NUMERO FT;")
                s.Write("C06 DATA FT;")
                s.Write("C07 CODICE SERVIZIO;")
                s.Write("C08 MOD EROGAZIONE;")
                s.Write("C09 MOD INCASSO;")
                s.Write("C10 PAESE PAG")
                s.Close()
            End Using
        ElseIf optModello4.Checked = True Then
            Using s As StreamWriter = New StreamWriter(strNomeFileCSV, False, Encoding.UTF8)
                s.Write("C01 PROGRESSIVO;")
                s.Write("C02 SEZ DOGANALE;")
                s.Write("C03 ANNO;")
                s.Write("C04 PROTOCOLLO;")
                s.Write("C05 PROG SEZ 3;")
                s.Write("C06 STATO;")
                s.Write("C07 CODICE IVA;")
                s.Write("C08 AMMONTARE EURO;")
                s.Write("C09 NUMERO FT;")
                s.Write("C10 DATA FT;")
                s.Write("C11 CODICE SERVIZIO;")
                s.Write("C12 MOD EROGAZIONE;")
                s.Write("C13 MOD INCASSO;")
                s.Write("C14 PAESE PAG")
                s.Close()
            End Using
        ElseIf optModello9.Checked = True Then
            Using s As StreamWriter = New StreamWriter(strNomeFileCSV, False, Encoding.UTF8)
                s.Write("C01 PROGRESSIVO;")
                s.Write("C02 STATO DEST;")
                s.Write("C03 CODICEIVA DEST;")
                s.Write("C04 TIPO OP;")
                s.Write("C05 STATO NDEST;")
                s.Write("C06 CODICEIVA NDEST")
                s.Close()
            End Using
            '------------------------------------------------------------------
        ElseIf optModello5.Checked = True Then
            Using s As StreamWriter = New StreamWriter(strNomeFileCSV, False, Encoding.UTF8)
                s.Write("C01 PROGRESSIVO;")
                s.Write("C02 STATO;")
                s.Write("C03 CODICE IVA;")
                s.Write("C04 AMMONTARE EURO;")
                s.Write("C05 AMMONTARE VALUTA;")
                s.Write("C06 NATURA TRANS A;")
                s.Write("C07 NATURA TRANS B;")
                s.Write("C08 NOMENCLATURA;")
                s.Write("C09 MASSA NETTA;")
                s.Write("C10 UNITA SUPPLEMENTARI;")
                s.Write("C11 VAL STAT EURO;")
                s.Write("C12 CONCONS;")
                s.Write("C13 MODO TRASP;")
                s.Write("C14 PAESE PROV;")
                s.Write("C15 PROV ORIG;")
                s.Write("C16 PROV DEST")
                s.Close()
            End Using
        ElseIf optModello6.Checked = True Then
            Using s As StreamWriter = New StreamWriter(strNomeFileCSV, False, Encoding.UTF8)
                s.Write("C01 PROGRESSIVO;")
                s.Write("C02 MESE;")
                s.Write("C03 TRIMESTRE;")
                s.Write("C04 ANNO;")
                s.Write("C05 STATO;")
                s.Write("C06 CODICE IVA;")
                s.Write("C07 SEGNO;")
                s.Write("C08 AMMONTARE EURO;")
                s.Write("C09 AMMONTARE VALUTA;")
                s.Write("C10 NATURATRANS;")
                s.Write("C11 NOMENCLATURA;")
                s.Write("C12 VAL STAT EURO")
                s.Close()
            End Using
        ElseIf optModello7.Checked = True Then
            Using s As StreamWriter = New StreamWriter(strNomeFileCSV, False, Encoding.UTF8)
                s.Write("C01 PROGRESSIVO;")
                s.Write("C02 STATO;")
                s.Write("C03 CODICE IVA;")
                s.Write("C04 AMMONTARE EURO;")
                s.Write("C05 AMMONTARE VALUTA;")
                s.Write("C06 NUMERO FT;")
                s.Write("C07 DATA FT;")
                s.Write("C08 CODICE SERVIZIO;")
                s.Write("C09 MOD EROGAZIONE;")
                s.Write("C10 MOD INCASSO;")
                s.Write("C11 PAESE PAG")
                s.Close()
            End Using
        ElseIf optModello8.Checked = True Then
            Using s As StreamWriter = New StreamWriter(strNomeFileCSV, False, Encoding.UTF8)
                s.Write("C01 PROGRESSIVO;")
                s.Write("C02 SEZ DOGANALE;")
                s.Write("C03 ANNO;")
                s.Write("C04 PROTOCOLLO;")
                s.Write("C05 PROG SEZ 3;")
                s.Write("C06 STATO;")
                s.Write("C07 CODICE IVA;")
                s.Write("C08 AMMONTARE EURO;")
                s.Write("C09 AMMONTARE VALUTA;")
                s.Write("C10 NUMERO FT;")
                s.Write("C11 DATA FT;")
                s.Write("C12 CODICE SERVIZIO;")
                s.Write("C13 MOD EROGAZIONE;")
                s.Write("C14 MOD INCASSO;")
                s.Write("C15 PAESE PAG")
                s.Close()
            End Using
        End If

        ' The completion message appears before the form is re-enabled, so the form stays locked
        ' until the user dismisses it.
        MsgBox("Creazione file ultimata.", MsgBoxStyle.Information, "Crea file")
        Me.Enabled = True
        Me.UseWaitCursor = False
     
    End Sub

    ''' <summary>
    ''' Loads the chosen CSV with the Chilkat Csv parser and checks that its column count exactly
    ''' equals the selected layout's. It then appends each row, cleaned field by field, to the
    ''' matching grid on frmModello. All nine branches follow the same loop shape and differ only in
    ''' the grid, the tab page and the per-field rules.
    ''' </summary>
    Private Sub cmdImporta_Click(sender As Object, e As EventArgs) Handles cmdImporta.Click

        ' Any runtime error in the handler, including a CLng overflow on a huge amount, jumps to
        ' ErrSistema. There GestioneERRORE decides whether to resume at the next statement or
        ' stop.
        On Error GoTo ErrSistema
        Dim strNomeFileCSV As String
        Dim strPath As String = My.Application.Info.DirectoryPath & "\"

        ' Only this local Csv object holds the parsed file; nothing from it outlives the handler.
        Dim csvFile As New Csv

        OpenFileDialogCSV.Title = "Seleziona file CSV"
        OpenFileDialogCSV.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        ' Cancelling exits before the parser is configured or the form is disabled.
        If OpenFileDialogCSV.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        strNomeFileCSV = OpenFileDialogCSV.FileName

        'Imposto il separatore di campi
        csvFile.HasColumnNames = chkIntestazioneSuPrimaRigaCSV.Checked
        ' The semicolon matches the separator used by the sample headers. HasColumnNames, set just
        ' above from the checkbox, makes the parser treat the first line as names rather than
        ' data. Row 0 in GetCell is then the first data row; with the box unticked, a header line
        ' would be imported as data.
        csvFile.Delimiter = ";"
        ' The form is disabled and shows the wait cursor only after the file name is known to be
        ' non-empty.
        If strNomeFileCSV = "" Then Exit Sub
        Me.Enabled = False
        Me.UseWaitCursor = True

        ' A load failure shows the parser's own LastErrorText and restores the form, so no row is
        ' touched.
        Dim bReturnVal As Boolean = csvFile.LoadFile(strNomeFileCSV)
        If bReturnVal = False Then
            MsgBox(csvFile.LastErrorText, MsgBoxStyle.Critical, Me.Text)
            Me.UseWaitCursor = False
            Me.Enabled = True
            Exit Sub
        End If

        ' INTRA-1 first layout: 15 columns into GridControlBis. The column check is exact, so one
        ' column more or fewer rejects the whole file before any row is added.
        If optModello1.Checked = True Then
            Dim lngNumRows As Long
            Dim lngNumColumns As Long, lngIndiceColonne As Integer
            Dim lngGeneraProg As Long
            Dim i As Integer
            Dim gGridControl As GridControl
            Dim indice As Long

            lngNumRows = csvFile.NumRows
            lngNumColumns = csvFile.NumColumns

            'Controllo il numero delle colonne
            lngIndiceColonne = 15
            ' 64 is MsgBoxStyle.Information. The form is re-enabled before leaving, because the
            ' normal exit path at the end is skipped.
            If lngNumColumns <> lngIndiceColonne Then
                MsgBox("Nel file sono presenti " & lngNumColumns & " colonne invece che le " & lngIndiceColonne & " richieste. File non conforme.", 64, "Controllo")
                Me.UseWaitCursor = False
                Me.Enabled = True
                Exit Sub
            End If


            ' The progress bar's maximum is the data-row count, and the loop adds 1 per row, so it
            ' reaches the maximum on the last row.
            Me.ProgressBarControl1.Visible = True
            Me.ProgressBarControl1.Properties.Maximum = csvFile.NumRows
            Me.ProgressBarControl1.Properties.Minimum = 0
            Me.ProgressBarControl1.EditValue = 0


            Me.ProgressBarControl1.EditValue = 0
            ' Rows go into the INTRA-1 first grid; the grid reference is resolved once, outside
            ' the loop.
            gGridControl = frmModello.GridControlBis
            lngGeneraProg = 0
            i = 0

            ' Rows are 0-based. A file with no data rows leaves the loop body unexecuted, so only
            ' the completion message appears.
            For Indice = 0 To lngNumRows - 1
                ' Cells are also 0-based. Starting at 1 skips column 0, the progressive number,
                ' which is never read; i then advances by one after each field, so the dato index
                ' equals the cell index plus one.
                i = 1
                ' Every row starts from an empty dato array, so no value from the previous row can
                ' leak into fields this row leaves unset.
                Call SvuotaDato()
                ' The flag is raised for each row before AggiungiRiga runs, and lowered only after
                ' the loop or in the error path.
                InsRigoDaImportazione = True

                ' dato(1) is filled but never passed to AggiungiRiga; the arrays below all start
                ' at dato(2).
                dato(1) = "1"   'Progressivo
                '---------------------
                dato(2) = Trim(Mid(csvFile.GetCell(Indice, i), 1, 2))
                i = i + 1
                '-----------------
                dato(3) = Trim(Mid(csvFile.GetCell(Indice, i), 1, 12))
                i = i + 1
                '------------
                dato(4) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(4)) = "" Then dato(4) = "0"
                If IsNumeric(dato(4)) = False Then dato(4) = "0"
                dato(4) = CStr(CLng(dato(4)))
                '------------------
                dato(5) = Trim(Mid(csvFile.GetCell(Indice, i), 1, 1))
                i = i + 1
                '------------------------
                dato(6) = Trim(Mid(csvFile.GetCell(Indice, i), 1, 1))
                i = i + 1
                '-----------------
                dato(7) = TogliSpazi(Trim(Mid(csvFile.GetCell(Indice, i), 1, 8)))
                ' The nomenclature is cut to 8 characters and its separators are then removed, so
                ' "8471.30.00" becomes "847130" before the numeric test.
                i = i + 1
                ' The stripped nomenclature must be numeric, or it becomes "0"; "AB12" fails
                ' IsNumeric and gives "0".
                If Trim(dato(7)) = "" Then dato(7) = "0"
                If IsNumeric(dato(7)) = False Then dato(7) = "0"
                '-----------------
                dato(8) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(8)) = "" Then dato(8) = "0"
                If IsNumeric(dato(8)) = False Then dato(8) = "0"
                '-----------------------------
                dato(9) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(9)) = "" Then dato(9) = "0"
                If IsNumeric(dato(9)) = False Then dato(9) = "0"
                '------------------------
                dato(10) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(10)) = "" Then dato(10) = "0"
                If IsNumeric(dato(10)) = False Then dato(10) = "0"

                '-------------
                dato(11) = Trim(Mid(csvFile.GetCell(Indice, i), 1, 3))
                i = i + 1
                '-------------
                dato(12) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(12)) = "" Then dato(12) = "0"
                If IsNumeric(dato(12)) = False Then dato(12) = "0"
                '-----------------
                dato(13) = Trim(Mid(csvFile.GetCell(Indice, i), 1, 2))
                i = i + 1
                '-----------------------
                dato(14) = Trim(Mid(csvFile.GetCell(Indice, i), 1, 2))
                i = i + 1
                '--------------
                dato(15) = Trim(Mid(csvFile.GetCell(Indice, i), 1, 2))
                i = i + 1
                '-------------------
                dato(16) = "Nessun controllo"
                'Aggiungo il rigo al modello
                frmModello.tabModello.SelectedPage = frmModello.TabNavigationPage1


                ' The 15 values dato(2) to dato(16) are passed in order, so their positions must
                ' match the grid's column order. The fixed "Nessun controllo" text fills the last
                ' slot. Totals are recalculated after each row, not once at the end.
                frmModello.AggiungiRiga(gGridControl, False, New String() {dato(2), dato(3), dato(4), dato(5),
                                                                           dato(6), dato(7), dato(8), dato(9),
                                                                           dato(10), dato(11), dato(12), dato(13), dato(14), dato(15), dato(16)})
                frmModello.CalcolaTotali()
                ' DoEvents repaints the progress bar during a long import. The form is disabled,
                ' so the user cannot click anything meanwhile.
                ProgressBarControl1.EditValue += 1
                System.Windows.Forms.Application.DoEvents()

            Next
            ' The flag is lowered only once every row has been added; the bar resets to zero but
            ' stays visible until the end of the handler.
            InsRigoDaImportazione = False
            ProgressBarControl1.EditValue = 0

        ElseIf optModello2.Checked = True Then
            Dim lngNumRows As Long
            Dim lngNumColumns As Long, lngIndiceColonne As Integer
            Dim lngGeneraProg As Long
            Dim i As Integer
            Dim gGridControl As GridControl
            Dim indice As Long

            lngNumRows = csvFile.NumRows
            lngNumColumns = csvFile.NumColumns

            'Controllo il numero delle colonne
            lngIndiceColonne = 12
            ' INTRA-1 second layout: exactly 12 columns, into GridControlTer.
            If lngNumColumns <> lngIndiceColonne Then
                MsgBox("Nel file sono presenti " & lngNumColumns & " colonne invece che le " & lngIndiceColonne & " richieste. File non conforme.", 64, "Controllo")
                Me.UseWaitCursor = False
                Me.Enabled = True
                Exit Sub
            End If


            ' Unlike the first branch, this branch does not make the progress bar visible.
            Me.ProgressBarControl1.Properties.Maximum = csvFile.NumRows
            Me.ProgressBarControl1.Properties.Minimum = 0
            Me.ProgressBarControl1.EditValue = 0

            ' The grid is resolved once and reused for every row of this branch.
            gGridControl = frmModello.GridControlTer
            lngGeneraProg = 0
            i = 0

            For Indice = 0 To lngNumRows - 1
                i = 1
                Call SvuotaDato()
                InsRigoDaImportazione = True

                dato(1) = "1"   'Progressivo
                '---------------------
                dato(2) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(2)) = "" Then dato(2) = "0"
                If IsNumeric(dato(2)) = False Then dato(2) = "0"
                '-----------------
                dato(3) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(3)) = "" Then dato(3) = "0"
                If IsNumeric(dato(3)) = False Then dato(3) = "0"
                '------------
                dato(4) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(4)) = "" Then dato(4) = "23"
                If IsNumeric(dato(4)) = False Then dato(4) = "23"
                If Trim(dato(4)) = "2023" Then dato(4) = "23"
                ' Only the last two characters are kept, so "2024" gives "24", while "7" stays
                ' "7".
                dato(4) = Strings.Right(dato(4), 2)
                '------------------
                dato(5) = TogliSpazi(Mid(csvFile.GetCell(Indice, i), 1, 2))
                i = i + 1
                '------------------------
                dato(6) = TogliSpazi(Mid(csvFile.GetCell(Indice, i), 1, 12))
                i = i + 1
                '-----------------
                dato(7) = Trim(Mid(csvFile.GetCell(Indice, i), 1, 1))
                i = i + 1
                If dato(7) <> "-" Then
                    If dato(7) <> "+" Then
                        dato(7) = "-"
                    End If
                End If
                '-----------------
                dato(8) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(8)) = "" Then dato(8) = "0"
                If IsNumeric(dato(8)) = False Then dato(8) = "0"
                dato(8) = CStr(CLng(dato(8)))
                '-----------------------------
                dato(9) = Trim(Mid(csvFile.GetCell(Indice, i), 1, 1))
                i = i + 1
                '------------------------
                dato(10) = Trim(Mid(csvFile.GetCell(Indice, i), 1, 1))
                i = i + 1
                '-------------
                dato(11) = TogliSpazi(Trim(Mid(csvFile.GetCell(Indice, i), 1, 8)))
                i = i + 1
                If Trim(dato(11)) = "" Then dato(11) = "0"
                If IsNumeric(dato(11)) = False Then dato(11) = "0"
                '-------------
                dato(12) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(12)) = "" Then dato(12) = "0"
                If IsNumeric(dato(12)) = False Then dato(12) = "0"

                'Aggiungo il rigo al modello
                frmModello.tabModello.SelectedPage = frmModello.TabNavigationPage2

                ' Eleven values, dato(2) to dato(12), in grid column order; the tab page switch
                ' above shows the second page while rows arrive.
                frmModello.AggiungiRiga(gGridControl, False, New String() {dato(2), dato(3), dato(4), dato(5),
                                                                           dato(6), dato(7), dato(8), dato(9),
                                                                           dato(10), dato(11), dato(12)})
                frmModello.CalcolaTotali()
                ProgressBarControl1.EditValue += 1
                System.Windows.Forms.Application.DoEvents()
            Next
            InsRigoDaImportazione = False
            ProgressBarControl1.EditValue = 0

        ElseIf optModello3.Checked = True Then
            Dim lngNumRows As Long
            Dim lngNumColumns As Long, lngIndiceColonne As Integer
            Dim lngGeneraProg As Long
            Dim i As Integer
            Dim gGridControl As GridControl
            Dim indice As Long

            lngNumRows = csvFile.NumRows
            lngNumColumns = csvFile.NumColumns

            'Controllo il numero delle colonne
            lngIndiceColonne = 10
            ' INTRA-1 third layout: exactly 10 columns, into GridControlQuater.
            If lngNumColumns <> lngIndiceColonne Then
                MsgBox("Nel file sono presenti " & lngNumColumns & " colonne invece che le " & lngIndiceColonne & " richieste. File non conforme.", 64, "Controllo")
                Me.UseWaitCursor = False
                Me.Enabled = True
                Exit Sub
            End If


            Me.ProgressBarControl1.Properties.Maximum = csvFile.NumRows
            Me.ProgressBarControl1.Properties.Minimum = 0
            Me.ProgressBarControl1.EditValue = 0

            ' The grid is fixed for the whole loop.
            gGridControl = frmModello.GridControlQuater
            lngGeneraProg = 0
            i = 0

            For Indice = 0 To lngNumRows - 1
                i = 1
                Call SvuotaDato()
                InsRigoDaImportazione = True

                dato(1) = "1"   'Progressivo
                '---------------------
                dato(2) = TogliSpazi(Trim(Mid(csvFile.GetCell(Indice, i), 1, 2)))
                i = i + 1
                '-----------------
                dato(3) = TogliSpazi(Trim(Mid(csvFile.GetCell(Indice, i), 1, 12)))
                i = i + 1
                '------------
                dato(4) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(4)) = "" Then dato(4) = "0"
                If IsNumeric(dato(4)) = False Then dato(4) = "0"
                dato(4) = CStr(CLng(dato(4)))
                '------------------
                dato(5) = Trim(Mid(csvFile.GetCell(Indice, i), 1, 15))
                i = i + 1
                '----------------
                dato(6) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If IsDate(dato(6)) = False Then dato(6) = ""
                If IsDate(dato(6)) Then
                    dato(6) = Format(CDate(dato(6)), "dd/MM/yy")
                End If
                '-----------------------
                dato(7) = TogliSpazi(Trim(Mid(csvFile.GetCell(Indice, i), 1, 6)))
                i = i + 1
                If Trim(dato(7)) = "" Then dato(7) = "0"
                If IsNumeric(dato(7)) = False Then dato(7) = "0"
                '----------------
                dato(8) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Len(dato(8)) = 1 Then

                    Select Case dato(8)
                        Case "I"
                            dato(8) = "I - Istantanea"
                        Case "R"
                            dato(8) = "R - A più riprese"
                        Case Else
                            dato(8) = "I - Istantanea"
                    End Select
                Else
                    dato(8) = "I - Istantanea"
                End If
                '-------------------------
                dato(9) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Len(dato(9)) = 1 Then
                    Select Case dato(9)
                        Case "A"
                            dato(9) = "A - Accredito"
                        Case "B"
                            dato(9) = "B - Bonifico"
                        Case "X"
                            dato(9) = "X - Altro"
                        Case Else
                            dato(9) = "X - Altro"
                    End Select
                Else
                    dato(9) = "X - Altro"
                End If
                '-------------------
                dato(10) = TogliSpazi(Trim(Mid(csvFile.GetCell(Indice, i), 1, 2)))
                i = i + 1

                'Aggiungo il rigo al modello
                frmModello.tabModello.SelectedPage = frmModello.TabNavigationPage3

                ' Nine values, dato(2) to dato(10), in grid column order.
                frmModello.AggiungiRiga(gGridControl, False, New String() {dato(2), dato(3), dato(4), dato(5),
                                                                           dato(6), dato(7), dato(8), dato(9), dato(10)})
                frmModello.CalcolaTotali()
                ProgressBarControl1.EditValue += 1
                System.Windows.Forms.Application.DoEvents()
            Next
            InsRigoDaImportazione = False
            ProgressBarControl1.EditValue = 0

        ElseIf optModello4.Checked = True Then
            Dim lngNumRows As Long
            Dim lngNumColumns As Long, lngIndiceColonne As Integer
            Dim lngGeneraProg As Long
            Dim i As Integer
            Dim gGridControl As GridControl
            Dim indice As Long

            lngNumRows = csvFile.NumRows
            lngNumColumns = csvFile.NumColumns

            'Controllo il numero delle colonne
            lngIndiceColonne = 14
            ' INTRA-1 fourth layout: exactly 14 columns, into GridControlQuinquies.
            If lngNumColumns <> lngIndiceColonne Then
                MsgBox("Nel file sono presenti " & lngNumColumns & " colonne invece che le " & lngIndiceColonne & " richieste. File non conforme.", 64, "Controllo")
                Me.UseWaitCursor = False
                Me.Enabled = True
                Exit Sub
            End If

            Me.ProgressBarControl1.Properties.Maximum = csvFile.NumRows
            Me.ProgressBarControl1.Properties.Minimum = 0
            Me.ProgressBarControl1.EditValue = 0

            ' The grid is resolved once before the loop.
            gGridControl = frmModello.GridControlQuinquies
            lngGeneraProg = 0
            i = 0

            For Indice = 0 To lngNumRows - 1
                i = 1
                Call SvuotaDato()
                InsRigoDaImportazione = True

                dato(1) = "1"   'Progressivo
                '---------------------
                dato(2) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(2)) = "" Then dato(2) = "0"
                If IsNumeric(dato(2)) = False Then dato(2) = "0"
                '-----------------
                dato(3) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(3)) = "" Then dato(3) = "23"
                If IsNumeric(dato(3)) = False Then dato(3) = "23"
                If Trim(dato(3)) = "2023" Then dato(3) = "23"
                dato(3) = Strings.Right(dato(3), 2)
                '----------------
                dato(4) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(4)) = "" Then dato(4) = "0"
                If IsNumeric(dato(4)) = False Then dato(4) = "0"
                '----------------
                dato(5) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(5)) = "" Then dato(5) = "0"
                If IsNumeric(dato(5)) = False Then dato(5) = "0"
                '------------------
                dato(6) = TogliSpazi(Trim(Mid(csvFile.GetCell(Indice, i), 1, 2)))
                i = i + 1
                '----------------------------
                dato(7) = TogliSpazi(Trim(Mid(csvFile.GetCell(Indice, i), 1, 12)))
                i = i + 1
                ' Both codes must be non-empty after stripping; And evaluates both comparisons,
                ' which is harmless here. If either is empty, cells 7 to 13 are never read.
                If dato(6) <> "" And dato(7) <> "" Then
                    '------------------------------------
                    dato(8) = Trim(csvFile.GetCell(Indice, i))
                    i = i + 1
                    If Trim(dato(8)) = "" Then dato(8) = "0"
                    If IsNumeric(dato(8)) = False Then dato(8) = "0"
                    dato(8) = CStr(CLng(dato(8)))
                    '-----------------------------------
                    dato(9) = Trim(Mid(csvFile.GetCell(Indice, i), 1, 15))
                    i = i + 1
                    '----------------------------
                    dato(10) = Trim(csvFile.GetCell(Indice, i))
                    i = i + 1
                    If IsDate(dato(10)) = False Then dato(10) = ""
                    If IsDate(dato(10)) Then
                        dato(10) = Format(CDate(dato(10)), "dd/MM/yy")
                    End If
                    '-------------------------
                    dato(11) = TogliSpazi(Trim(Mid(csvFile.GetCell(Indice, i), 1, 6)))
                    i = i + 1
                    If Trim(dato(11)) = "" Then dato(11) = "0"
                    If IsNumeric(dato(11)) = False Then dato(11) = "0"
                    '-------------------------------
                    dato(12) = Trim(csvFile.GetCell(Indice, i))
                    i = i + 1
                    If Len(dato(12)) = 1 Then
                        Select Case dato(12)
                            Case "I"
                                dato(12) = "I - Istantanea"
                            Case "R"
                                dato(12) = "R - A più riprese"
                            Case Else
                                dato(12) = "I - Istantanea"
                        End Select
                    Else
                        dato(12) = "I - Istantanea"
                    End If
                    '--------------------------------------
                    dato(13) = Trim(csvFile.GetCell(Indice, i))
                    i = i + 1
                    If Len(dato(13)) = 1 Then
                        Select Case dato(13)
                            Case "A"
                                dato(13) = "A - Accredito"
                            Case "B"
                                dato(13) = "B - Bonifico"
                            Case "X"
                                dato(13) = "X - Altro"
                            Case Else
                                dato(13) = "X - Altro"
                        End Select
                    Else
                        dato(13) = "X - Altro"
                    End If
                    '------------------------------
                    dato(14) = TogliSpazi(Trim(Mid(csvFile.GetCell(Indice, i), 1, 2)))
                    i = i + 1
                Else
                    ' Without both state and VAT code, the row keeps only its customs reference
                    ' fields. The amount and service code become "0" and the text fields stay
                    ' empty, whatever the CSV holds in those cells.
                    dato(8) = "0"
                    dato(9) = "" 'C09 NUMERO FT
                    dato(10) = "" 'C10 DATA FT
                    dato(11) = "0" 'C11 CODICE SERVIZIO
                    dato(12) = "" 'C12 MOD EROGAZIONE
                    dato(13) = "" 'C13 MOD INCASSO
                    dato(14) = "" 'C14 PAESE PAG
                End If
                'Aggiungo il rigo al modello
                frmModello.tabModello.SelectedPage = frmModello.TabNavigationPage4

                ' Thirteen values, dato(2) to dato(14), in grid column order.
                frmModello.AggiungiRiga(gGridControl, False, New String() {dato(2), dato(3), dato(4), dato(5),
                                                                           dato(6), dato(7), dato(8), dato(9), dato(10),
                                                                           dato(11), dato(12), dato(13), dato(14)})
                frmModello.CalcolaTotali()
                ProgressBarControl1.EditValue += 1
                System.Windows.Forms.Application.DoEvents()
            Next
            InsRigoDaImportazione = False
            ProgressBarControl1.EditValue = 0
            ' This extra DoEvents lets the reset progress bar repaint before the shared
            ' end-of-handler code runs.
            System.Windows.Forms.Application.DoEvents()

        ElseIf optModello9.Checked = True Then
            Dim lngNumRows As Long
            Dim lngNumColumns As Long, lngIndiceColonne As Integer
            Dim lngGeneraProg As Long
            Dim i As Integer
            Dim gGridControl As GridControl
            Dim indice As Long

            lngNumRows = csvFile.NumRows
            lngNumColumns = csvFile.NumColumns

            'Controllo il numero delle colonne
            lngIndiceColonne = 6
            ' INTRA-1 fifth layout: exactly 6 columns, into GridControlSexsies.
            If lngNumColumns <> lngIndiceColonne Then
                MsgBox("Nel file sono presenti " & lngNumColumns & " colonne invece che le " & lngIndiceColonne & " richieste. File non conforme.", 64, "Controllo")
                Me.UseWaitCursor = False
                Me.Enabled = True
                Exit Sub
            End If


            Me.ProgressBarControl1.Properties.Maximum = csvFile.NumRows
            Me.ProgressBarControl1.Properties.Minimum = 0
            Me.ProgressBarControl1.EditValue = 0

            ' The target grid is fixed before the loop.
            gGridControl = frmModello.GridControlSexsies
            lngGeneraProg = 0
            i = 0

            For Indice = 0 To lngNumRows - 1
                i = 1
                Call SvuotaDato()
                InsRigoDaImportazione = True

                dato(1) = "1" 'Progressivo
                '-------------------------
                dato(2) = TogliSpazi(Trim(Mid(csvFile.GetCell(Indice, i), 1, 2)))
                i = i + 1
                '----------------------------
                dato(3) = TogliSpazi(Trim(Mid(csvFile.GetCell(Indice, i), 1, 12)))
                i = i + 1
                '--------------
                dato(4) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Len(dato(4)) = 1 Then
                    Select Case dato(4)
                        Case "1"
                            dato(4) = "1 - Trasferimento di beni"
                        Case "2"
                            dato(4) = "2 - Cancellazione di un precedente trasferimento di beni (per beni tornati al mittente)"
                        Case "3"
                            dato(4) = "3 - Cancellazione di un precedente trasferimento di beni che sono stati spediti ad altro soggetto (in questa evenienza occorre indicare gli estremi del soggetto nelle colonne 5 e 6 del modello INTRA-1 Sexsies)"
                        Case Else
                            dato(4) = ""
                    End Select
                Else
                    dato(4) = ""
                End If
                '--------------------
                dato(5) = TogliSpazi(Trim(Mid(csvFile.GetCell(Indice, i), 1, 2)))
                i = i + 1
                '----------------
                dato(6) = TogliSpazi(Trim(Mid(csvFile.GetCell(Indice, i), 1, 12)))
                i = i + 1
                'Aggiungo il rigo al modello
                frmModello.tabModello.SelectedPage = frmModello.TabNavigationPage5


                ' Five values, dato(2) to dato(6), are added to the grid.
                frmModello.AggiungiRiga(gGridControl, False, New String() {dato(2), dato(3), dato(4), dato(5), dato(6)})
                frmModello.CalcolaTotali()
                ProgressBarControl1.EditValue += 1
                System.Windows.Forms.Application.DoEvents()
            Next
            InsRigoDaImportazione = False
            ProgressBarControl1.EditValue = 0

            '------------MODELLO INTRA 2-------------------------------------------------------
        ElseIf optModello5.Checked = True Then
            Dim lngNumRows As Long
            Dim lngNumColumns As Long, lngIndiceColonne As Integer
            Dim lngGeneraProg As Long
            Dim i As Integer
            Dim gGridControl As GridControl
            Dim indice As Long

            lngNumRows = csvFile.NumRows
            lngNumColumns = csvFile.NumColumns

            'Controllo il numero delle colonne
            lngIndiceColonne = 16
            ' INTRA-2 first layout: exactly 16 columns. It writes into GridControlBis, the same
            ' grid as the INTRA-1 first layout. The load handler enables only one option group,
            ' depending on frmModello's first tab caption.
            If lngNumColumns <> lngIndiceColonne Then
                MsgBox("Nel file sono presenti " & lngNumColumns & " colonne invece che le " & lngIndiceColonne & " richieste. File non conforme.", 64, "Controllo")
                Me.UseWaitCursor = False
                Me.Enabled = True
                Exit Sub
            End If


            Me.ProgressBarControl1.Properties.Maximum = csvFile.NumRows
            Me.ProgressBarControl1.Properties.Minimum = 0
            Me.ProgressBarControl1.EditValue = 0

            ' The grid reference is set once for this branch.
            gGridControl = frmModello.GridControlBis
            lngGeneraProg = 0
            i = 0

            For Indice = 0 To lngNumRows - 1
                i = 1
                Call SvuotaDato()
                InsRigoDaImportazione = True
                dato(1) = "1"   'Progressivo
                '---------------------
                dato(2) = TogliSpazi(Trim(Mid(csvFile.GetCell(Indice, i), 1, 2)))
                i = i + 1
                '-----------------
                dato(3) = TogliSpazi(Trim(Mid(csvFile.GetCell(Indice, i), 1, 12)))
                i = i + 1
                '------------
                dato(4) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(4)) = "" Then dato(4) = "0"
                If IsNumeric(dato(4)) = False Then dato(4) = "0"
                dato(4) = CStr(CLng(dato(4)))
                '---------------------
                dato(5) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(5)) = "" Then dato(5) = "0"
                If IsNumeric(dato(5)) = False Then dato(5) = "0"
                dato(5) = CStr(CLng(dato(5)))
                If StatoConValutaEuro(dato(2)) = True Then dato(5) = "0"
                '----------------------------------
                dato(6) = Trim(Mid(csvFile.GetCell(Indice, i), 1, 1))
                i = i + 1
                '-----------------------
                dato(7) = Trim(Mid(csvFile.GetCell(Indice, i), 1, 1))
                i = i + 1
                '-----------------
                dato(8) = TogliSpazi(Trim(Mid(csvFile.GetCell(Indice, i), 1, 8)))
                i = i + 1
                If Trim(dato(8)) = "" Then dato(8) = "0"
                If IsNumeric(dato(8)) = False Then dato(8) = "0"
                '-----------------
                dato(9) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(9)) = "" Then dato(9) = "0"
                If IsNumeric(dato(9)) = False Then dato(9) = "0"
                '------------------------
                dato(10) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(10)) = "" Then dato(10) = "0"
                If IsNumeric(dato(10)) = False Then dato(10) = "0"
                '----------------------------
                dato(11) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(11)) = "" Then dato(11) = "0"
                If IsNumeric(dato(11)) = False Then dato(11) = "0"
                '----------------------------
                dato(12) = Trim(Mid(csvFile.GetCell(Indice, i), 1, 1))
                i = i + 1
                '----------------
                dato(13) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(13)) = "" Then dato(13) = "0"
                If IsNumeric(dato(13)) = False Then dato(13) = "0"
                '----------------------------
                dato(14) = Trim(Mid(csvFile.GetCell(Indice, i), 1, 2))
                i = i + 1
                '----------------------------
                dato(15) = Trim(Mid(csvFile.GetCell(Indice, i), 1, 2))
                i = i + 1
                '----------------------------
                dato(16) = Trim(Mid(csvFile.GetCell(Indice, i), 1, 2))
                i = i + 1
                '-------------------------
                dato(17) = "Nessun controllo"
                'Aggiungo il rigo al modello
                frmModello.tabModello.SelectedPage = frmModello.TabNavigationPage1


                ' Sixteen values, dato(2) to dato(17), with the fixed "Nessun controllo" text
                ' last.
                frmModello.AggiungiRiga(gGridControl, False, New String() {dato(2), dato(3), dato(4), dato(5),
                                                                           dato(6), dato(7), dato(8), dato(9),
                                                                           dato(10), dato(11), dato(12), dato(13), dato(14), dato(15), dato(16), dato(17)})
                frmModello.CalcolaTotali()
                ProgressBarControl1.EditValue += 1
                System.Windows.Forms.Application.DoEvents()

            Next
            InsRigoDaImportazione = False
            ProgressBarControl1.EditValue = 0
            System.Windows.Forms.Application.DoEvents()

        ElseIf optModello6.Checked = True Then
            Dim lngNumRows As Long
            Dim lngNumColumns As Long, lngIndiceColonne As Integer
            Dim lngGeneraProg As Long
            Dim i As Integer
            Dim gGridControl As GridControl
            Dim indice As Long

            lngNumRows = csvFile.NumRows
            lngNumColumns = csvFile.NumColumns

            'Controllo il numero delle colonne
            lngIndiceColonne = 12
            ' INTRA-2 second layout: exactly 12 columns, into GridControlTer.
            If lngNumColumns <> lngIndiceColonne Then
                MsgBox("Nel file sono presenti " & lngNumColumns & " colonne invece che le " & lngIndiceColonne & " richieste. File non conforme.", 64, "Controllo")
                Me.UseWaitCursor = False
                Me.Enabled = True
                Exit Sub
            End If


            Me.ProgressBarControl1.Properties.Maximum = csvFile.NumRows
            Me.ProgressBarControl1.Properties.Minimum = 0
            Me.ProgressBarControl1.EditValue = 0

            ' The grid is shared with the INTRA-1 second layout.
            gGridControl = frmModello.GridControlTer
            lngGeneraProg = 0
            i = 0

            For Indice = 0 To lngNumRows - 1
                i = 1
                Call SvuotaDato()
                InsRigoDaImportazione = True

                dato(1) = "1"   'Progressivo
                '---------------------
                dato(2) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(2)) = "" Then dato(2) = "0"
                If IsNumeric(dato(2)) = False Then dato(2) = "0"
                '-----------------
                dato(3) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(3)) = "" Then dato(3) = "0"
                If IsNumeric(dato(3)) = False Then dato(3) = "0"
                '------------
                dato(4) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(4)) = "" Then dato(4) = "23"
                If IsNumeric(dato(4)) = False Then dato(4) = "23"
                If Trim(dato(4)) = "2023" Then dato(4) = "23"
                dato(4) = Strings.Right(dato(4), 2)
                '------------------
                dato(5) = TogliSpazi(Trim(Mid(csvFile.GetCell(Indice, i), 1, 2)))
                i = i + 1
                '-------------
                dato(6) = TogliSpazi(Trim(Mid(csvFile.GetCell(Indice, i), 1, 12)))
                i = i + 1
                '-----------------
                dato(7) = Trim(Mid(csvFile.GetCell(Indice, i), 1, 1))
                i = i + 1
                If dato(7) <> "-" Then
                    If dato(7) <> "+" Then
                        dato(7) = "-"
                    End If
                End If
                '-----------------
                dato(8) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(8)) = "" Then dato(8) = "0"
                If IsNumeric(dato(8)) = False Then dato(8) = "0"
                dato(8) = CStr(CLng(dato(8)))
                '-----------------------------
                dato(9) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(9)) = "" Then dato(9) = "0"
                If IsNumeric(dato(9)) = False Then dato(9) = "0"
                dato(9) = CStr(CLng(dato(9)))
                If StatoConValutaEuro(dato(5)) = True Then dato(9) = "0"
                '--------------
                dato(10) = Trim(Mid(csvFile.GetCell(Indice, i), 1, 1))
                i = i + 1
                '-------------
                dato(11) = TogliSpazi(Trim(Mid(csvFile.GetCell(Indice, i), 1, 8)))
                i = i + 1
                If Trim(dato(11)) = "" Then dato(11) = "0"
                If IsNumeric(dato(11)) = False Then dato(11) = "0"
                '-----------------
                dato(12) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(12)) = "" Then dato(12) = "0"
                If IsNumeric(dato(12)) = False Then dato(12) = "0"


                'Aggiungo il rigo al modello
                frmModello.tabModello.SelectedPage = frmModello.TabNavigationPage2

                ' Eleven values, dato(2) to dato(12).
                frmModello.AggiungiRiga(gGridControl, False, New String() {dato(2), dato(3), dato(4), dato(5),
                                                                           dato(6), dato(7), dato(8), dato(9),
                                                                           dato(10), dato(11), dato(12)})
                frmModello.CalcolaTotali()
                ProgressBarControl1.EditValue += 1
                System.Windows.Forms.Application.DoEvents()

            Next
            InsRigoDaImportazione = False
            ProgressBarControl1.EditValue = 0

        ElseIf optModello7.Checked = True Then
            Dim lngNumRows As Long
            Dim lngNumColumns As Long, lngIndiceColonne As Integer
            Dim lngGeneraProg As Long
            Dim i As Integer
            Dim gGridControl As GridControl
            Dim indice As Long

            lngNumRows = csvFile.NumRows
            lngNumColumns = csvFile.NumColumns

            'Controllo il numero delle colonne
            lngIndiceColonne = 11
            ' INTRA-2 third layout: exactly 11 columns, into GridControlQuater.
            If lngNumColumns <> lngIndiceColonne Then
                MsgBox("Nel file sono presenti " & lngNumColumns & " colonne invece che le " & lngIndiceColonne & " richieste. File non conforme.", 64, "Controllo")
                Me.UseWaitCursor = False
                Me.Enabled = True
                Exit Sub
            End If


            Me.ProgressBarControl1.Properties.Maximum = csvFile.NumRows
            Me.ProgressBarControl1.Properties.Minimum = 0
            Me.ProgressBarControl1.EditValue = 0

            ' The grid is shared with the INTRA-1 third layout.
            gGridControl = frmModello.GridControlQuater
            lngGeneraProg = 0
            i = 0

            For Indice = 0 To lngNumRows - 1
                i = 1
                Call SvuotaDato()
                InsRigoDaImportazione = True

                dato(1) = "1"   'Progressivo
                '---------------------
                dato(2) = TogliSpazi(Trim(Mid(csvFile.GetCell(Indice, i), 1, 2)))
                i = i + 1
                '-----------------
                dato(3) = TogliSpazi(Trim(Mid(csvFile.GetCell(Indice, i), 1, 12)))
                i = i + 1
                '------------
                dato(4) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(4)) = "" Then dato(4) = "0"
                If IsNumeric(dato(4)) = False Then dato(4) = "0"
                dato(4) = CStr(CLng(dato(4)))
                '--------------------
                dato(5) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(5)) = "" Then dato(5) = "0"
                If IsNumeric(dato(5)) = False Then dato(5) = "0"
                dato(5) = CStr(CLng(dato(5)))
                If StatoConValutaEuro(dato(2)) = True Then dato(5) = "0"
                '-------------------
                dato(6) = Trim(Mid(csvFile.GetCell(Indice, i), 1, 15))
                i = i + 1
                '---------------
                dato(7) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If IsDate(dato(7)) = False Then dato(7) = ""
                If IsDate(dato(7)) Then
                    dato(7) = Format(CDate(dato(7)), "dd/MM/yy")
                End If
                '---------------------
                dato(8) = TogliSpazi(Trim(Mid(csvFile.GetCell(Indice, i), 1, 6)))
                i = i + 1
                If Trim(dato(8)) = "" Then dato(8) = "0"
                If IsNumeric(dato(8)) = False Then dato(8) = "0"
                '----------------
                dato(9) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Len(dato(9)) = 1 Then

                    Select Case dato(9)
                        Case "I"
                            dato(9) = "I - Istantanea"
                        Case "R"
                            dato(9) = "R - A più riprese"
                        Case Else
                            dato(9) = "I - Istantanea"
                    End Select
                Else
                    dato(9) = "I - Istantanea"
                End If
                '-------------------------
                dato(10) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Len(dato(10)) = 1 Then
                    Select Case dato(10)
                        Case "A"
                            dato(10) = "A - Accredito"
                        Case "B"
                            dato(10) = "B - Bonifico"
                        Case "X"
                            dato(10) = "X - Altro"
                        Case Else
                            dato(10) = "X - Altro"
                    End Select
                Else
                    dato(10) = "X - Altro"
                End If
                '--------------------
                dato(11) = TogliSpazi(Trim(Mid(csvFile.GetCell(Indice, i), 1, 2)))
                i = i + 1

                'Aggiungo il rigo al modello
                frmModello.tabModello.SelectedPage = frmModello.TabNavigationPage3


                ' Ten values, dato(2) to dato(11).
                frmModello.AggiungiRiga(gGridControl, False, New String() {dato(2), dato(3), dato(4), dato(5), dato(6),
                                                                           dato(7), dato(8), dato(9), dato(10), dato(11)})
                frmModello.CalcolaTotali()
                ProgressBarControl1.EditValue += 1
                System.Windows.Forms.Application.DoEvents()
            Next
            InsRigoDaImportazione = False
            ProgressBarControl1.EditValue = 0
            System.Windows.Forms.Application.DoEvents()

        ElseIf optModello8.Checked = True Then
            Dim lngNumRows As Long
            Dim lngNumColumns As Long, lngIndiceColonne As Integer
            Dim lngGeneraProg As Long
            Dim i As Integer
            Dim gGridControl As GridControl
            Dim indice As Long

            lngNumRows = csvFile.NumRows
            lngNumColumns = csvFile.NumColumns

            'Controllo il numero delle colonne
            lngIndiceColonne = 15
            ' INTRA-2 fourth layout: exactly 15 columns, into GridControlQuinquies.
            If lngNumColumns <> lngIndiceColonne Then
                MsgBox("Nel file sono presenti " & lngNumColumns & " colonne invece che le " & lngIndiceColonne & " richieste. File non conforme.", 64, "Controllo")
                Me.UseWaitCursor = False
                Me.Enabled = True
                Exit Sub
            End If

            Me.ProgressBarControl1.Properties.Maximum = csvFile.NumRows
            Me.ProgressBarControl1.Properties.Minimum = 0
            Me.ProgressBarControl1.EditValue = 0

            ' The grid is shared with the INTRA-1 fourth layout.
            gGridControl = frmModello.GridControlQuinquies
            lngGeneraProg = 0
            i = 0

            For Indice = 0 To lngNumRows - 1
                i = 1
                Call SvuotaDato()
                InsRigoDaImportazione = True

                dato(1) = "1"   'Progressivo
                '---------------------
                dato(2) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(2)) = "" Then dato(2) = "0"
                If IsNumeric(dato(2)) = False Then dato(2) = "0"
                '-----------------
                dato(3) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(3)) = "" Then dato(3) = "23"
                If IsNumeric(dato(3)) = False Then dato(3) = "23"
                If Trim(dato(3)) = "2023" Then dato(3) = "23"
                dato(3) = Strings.Right(dato(3), 2)
                '----------------
                dato(4) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(4)) = "" Then dato(4) = "0"
                If IsNumeric(dato(4)) = False Then dato(4) = "0"
                '----------------
                dato(5) = Trim(csvFile.GetCell(Indice, i))
                i = i + 1
                If Trim(dato(5)) = "" Then dato(5) = "0"
                If IsNumeric(dato(5)) = False Then dato(5) = "0"
                '------------------
                dato(6) = TogliSpazi(Trim(Mid(csvFile.GetCell(Indice, i), 1, 2)))
                i = i + 1
                '----------------------------
                dato(7) = TogliSpazi(Trim(Mid(csvFile.GetCell(Indice, i), 1, 12)))
                i = i + 1
                ' As in the optModello4 branch, the remaining cells are read only when both state
                ' and VAT code are non-empty.
                If dato(6) <> "" And dato(7) <> "" Then
                    '------------------------------------
                    dato(8) = Trim(csvFile.GetCell(Indice, i))
                    i = i + 1
                    If Trim(dato(8)) = "" Then dato(8) = "0"
                    If IsNumeric(dato(8)) = False Then dato(8) = "0"
                    dato(8) = CStr(CLng(dato(8)))
                    '----------------------------------
                    dato(9) = Trim(csvFile.GetCell(Indice, i))
                    i = i + 1
                    If Trim(dato(9)) = "" Then dato(9) = "0"
                    If IsNumeric(dato(9)) = False Then dato(9) = "0"
                    dato(9) = CStr(CLng(dato(9)))
                    If StatoConValutaEuro(dato(6)) = True Then dato(9) = "0"
                    '-------------------
                    dato(10) = Trim(Mid(csvFile.GetCell(Indice, i), 1, 15))
                    i = i + 1
                    '----------------------------
                    dato(11) = Trim(csvFile.GetCell(Indice, i))
                    i = i + 1
                    If IsDate(dato(11)) = False Then dato(11) = ""
                    If IsDate(dato(11)) Then
                        dato(11) = Format(CDate(dato(11)), "dd/MM/yy")
                    End If
                    '-----------------------
                    dato(12) = TogliSpazi(Trim(Mid(csvFile.GetCell(Indice, i), 1, 6)))
                    i = i + 1
                    If Trim(dato(12)) = "" Then dato(12) = "0"
                    If IsNumeric(dato(12)) = False Then dato(12) = "0"
                    '-------------------------------
                    dato(13) = Trim(csvFile.GetCell(Indice, i))
                    i = i + 1
                    If Len(dato(13)) = 1 Then
                        Select Case dato(13)
                            Case "I"
                                dato(13) = "I - Istantanea"
                            Case "R"
                                dato(13) = "R - A più riprese"
                            Case Else
                                dato(13) = "I - Istantanea"
                        End Select
                    Else
                        dato(13) = "I - Istantanea"
                    End If
                    '-------------------------------
                    dato(14) = Trim(csvFile.GetCell(Indice, i))
                    i = i + 1
                    If Len(dato(14)) = 1 Then
                        Select Case dato(14)
                            Case "A"
                                dato(14) = "A - Accredito"
                            Case "B"
                                dato(14) = "B - Bonifico"
                            Case "X"
                                dato(14) = "X - Altro"
                            Case Else
                                dato(14) = "X - Altro"
                        End Select
                    Else
                        dato(14) = "X - Altro"
                    End If
                    '--------------------
                    dato(15) = TogliSpazi(Trim(Mid(csvFile.GetCell(Indice, i), 1, 2)))
                    i = i + 1
                Else
                    ' Without state and VAT code, both amounts and the service code become "0" and
                    ' the text fields stay empty.
                    dato(8) = "0"
                    dato(9) = "0"
                    dato(10) = ""
                    dato(11) = ""
                    dato(12) = "0"
                    dato(13) = ""
                    dato(14) = ""
                    dato(15) = ""
                End If

                'Aggiungo il rigo al modello
                frmModello.tabModello.SelectedPage = frmModello.TabNavigationPage4


                ' Fourteen values, dato(2) to dato(15).
                frmModello.AggiungiRiga(gGridControl, False, New String() {dato(2), dato(3), dato(4), dato(5),
                                                                           dato(6), dato(7), dato(8), dato(9), dato(10),
                                                                           dato(11), dato(12), dato(13), dato(14), dato(15)})
                frmModello.CalcolaTotali()
                ProgressBarControl1.EditValue += 1
                System.Windows.Forms.Application.DoEvents()
            Next
            InsRigoDaImportazione = False
            ProgressBarControl1.EditValue = 0
            System.Windows.Forms.Application.DoEvents()

        End If

        ' This is the normal exit, shared by all branches: the form is unlocked and the progress
        ' bar hidden before the final message.
        Me.Enabled = True
        Me.UseWaitCursor = False

        Me.ProgressBarControl1.Visible = False
        System.Windows.Forms.Application.DoEvents()
        MsgBox("Importazione terminata.", MsgBoxStyle.Information, Me.Text)
        ' Leaving here keeps normal flow from running into the error handler below.
        Exit Sub

' Errors from any branch land here, possibly in the middle of a row.
ErrSistema:
        ' Resume Next returns to the statement after the failing one. When GestioneERRORE returns
        ' "N", the form is restored and the procedure ends here.
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " cmdImporta_Click", False) <> "N" Then
            Resume Next
        End If
        ' On the stopping path, the flag and the form state are restored. The progress bar may
        ' remain visible with a partial value.
        InsRigoDaImportazione = False
        Me.UseWaitCursor = False
        Me.Enabled = True

    End Sub


    ''' <summary>
    ''' The form is disposed when closed, so this instance cannot be shown again.
    ''' </summary>
    Private Sub frmImportaCSV_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    ''' <summary>
    ''' Enables only the option group that matches frmModello's layout, and preselects the option
    ''' for the tab page currently selected there.
    ''' </summary>
    Private Sub frmImportaCSV_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Only this exact caption selects the INTRA-1 group; any other caption enables the INTRA-2
        ' group.
        If frmModello.TabNavigationPage0.Caption = "Mod. INTRA-1" Then

            optModello1.Enabled = True
            optModello2.Enabled = True
            optModello3.Enabled = True
            optModello4.Enabled = True
            optModello9.Enabled = True

            optModello5.Enabled = False
            optModello6.Enabled = False
            optModello7.Enabled = False
            optModello8.Enabled = False

            ' Tab indexes 1 to 5 map to the pages that the import branches select,
            ' TabNavigationPage1 to TabNavigationPage5. Index 0, or any other index, falls back to
            ' the first option.
            Select Case frmModello.tabModello.SelectedPageIndex
                Case 1
                    optModello1.Checked = True
                Case 2
                    optModello2.Checked = True
                Case 3
                    optModello3.Checked = True
                Case 4
                    optModello4.Checked = True
                Case 5
                    optModello9.Checked = True
                Case Else
                    optModello1.Checked = True
            End Select
        Else


            optModello1.Enabled = False
            optModello2.Enabled = False
            optModello3.Enabled = False
            optModello4.Enabled = False
            optModello9.Enabled = False


            optModello5.Enabled = True
            optModello6.Enabled = True
            optModello7.Enabled = True
            optModello8.Enabled = True

            ' Indexes 1 to 4 map to the four INTRA-2 options; anything else picks optModello5.
            Select Case frmModello.tabModello.SelectedPageIndex
                Case 1
                    optModello5.Checked = True
                Case 2
                    optModello6.Checked = True
                Case 3
                    optModello7.Checked = True
                Case 4
                    optModello8.Checked = True
                Case Else
                    optModello5.Checked = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Resets every element of dato, index 0 included, to "", so each imported row starts empty.
    ''' </summary>
    Private Sub SvuotaDato()
        Dim IndiceCampi As Integer
        For IndiceCampi = 0 To UBound(dato)
            dato(IndiceCampi) = ""
        Next

    End Sub
    ''' <summary>
    ''' Removes spaces, dots, hyphens, colons, semicolons and commas, so "IT 12.345-67" gives
    ''' "IT1234567". Callers apply Mid before this function, so the cut counts the separators it
    ''' later removes.
    ''' </summary>
    Private Function TogliSpazi(ByVal tsCampo As Object) As String

        Dim tsFunzione As String

        ' Each pass is trimmed, although after removing spaces only other whitespace such as tabs
        ' could remain at the ends.
        tsFunzione = Trim(Replace(tsCampo, " ", ""))
        tsFunzione = Trim(Replace(tsFunzione, ".", ""))
        tsFunzione = Trim(Replace(tsFunzione, "-", ""))
        tsFunzione = Trim(Replace(tsFunzione, ":", ""))
        tsFunzione = Trim(Replace(tsFunzione, ";", ""))
        tsFunzione = Trim(Replace(tsFunzione, ",", ""))


        TogliSpazi = tsFunzione

    End Function

End Class
