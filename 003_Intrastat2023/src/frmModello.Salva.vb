' Saves the Intrastat return being edited on the form as one header row in M_INTRA_FRONTESPIZIO
' plus its detail sections. The header is filled from the period controls, the option flags, the
' row counts and totals shown in labels, and company data read from Anagrafiche for CodAnaAzienda.
' Its ID is written back to lblID and becomes the key of every detail row. Each detail table first
' has its rows for that ID deleted, then is refilled from the matching in-memory DataTable with
' progressives renumbered from 1. TipoModello "C" writes the five M_INTRA_1 sections; any other
' value writes the four M_INTRA_2 sections.
Imports ADODB

Imports DevExpress.XtraPrinting

Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors

Partial Public Class frmModello
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Writes the whole return in one pass: header first, then the sections in a fixed order. The
    ''' detail sections depend on lblID holding the header's ID, so the header must be saved before
    ''' any of them. The UI is locked on entry and unlocked on both the normal exit and the error
    ''' path.
    ''' </summary>
    Private Sub Salva()
        ' Every runtime error, including a failed CLng or CDbl on label text, jumps to Errore.
        ' That handler either resumes at the next statement or abandons the save, depending on the
        ' answer from GestioneERRORE.
        On Error GoTo Errore

        ' Rec1 is reused for every table. It is opened, written and closed for one table before
        ' being opened again for the next, because ADO will not open a Recordset that is already
        ' open.
        Dim Rec1 As New ADODB.Recordset
        Dim RecAna As New ADODB.Recordset

        Dim Sql As String

        Dim Periodo As String
        Dim Periodicita As String
        Dim Anno As String
        ' Errori and Casi keep "0" unless a rule below sets them. Errori is changed only in the
        ' quarterly branch. Casi stays "0" when both check boxes are cleared.
        Dim Errori As String = "0"
        Dim Casi As String = "0"
        ' Prg is the progressive given to each saved detail row. It restarts at 0 for every
        ' section.
        Dim Prg As Long = 0

        ' Holds the eleven company fields in the order they are later copied to the header, from
        ' index 0 (RagioneSociale) to index 10 (ProgressivoSede).
        Dim Anagrafe(10) As String

        Cursor = Cursors.WaitCursor
        ' The form is disabled because Application.DoEvents is called inside the save loops.
        ' Without this, clicks queued during the save could reach the controls while rows are
        ' still being written.
        Me.Enabled = False
        BarStaticItemSalva.Caption = "Salvataggio In corso ..."

        Dim i As Integer
        ' Every slot is preset to an empty string. A missing Anagrafiche row, or a null column in
        ' it, therefore writes "" to the header rather than leaving an earlier value or a null.
        For i = 0 To 10
            Anagrafe(i) = ""
        Next
        ' Monthly is chosen only when optPeriodo1 is checked; in every other case the return is
        ' quarterly. Each branch reads its own year label.
        If optPeriodo1.Checked = True Then
            Periodicita = "M"
            Periodo = udMese.Text
            ' Keeps only the last two characters of the year, so "2023" is stored as "23".
            Anno = Strings.Right(lblAnno1.Text, 2)
        Else
            Periodicita = "T"
            ' The quarter is stored as two characters by prefixing "0", so quarter 3 becomes "03".
            ' The monthly period is stored as typed in udMese.
            Periodo = "0" & udTrimestre.Text
            Anno = Strings.Right(lblAnno2.Text, 2)

            ' optTrim2 is tested after optTrim1, so if both were checked Errori would end as "9".
            If optTrim1.Checked = True Then
                Errori = "8"
            End If
            If optTrim2.Checked = True Then
                Errori = "9"
            End If
        End If

        ' The three tests cover the three combinations where at least one box is checked: 7 for
        ' chkBarrareSeNoPrecMod alone, 8 for chkCessazione alone, 9 for both.
        If chkBarrareSeNoPrecMod.Checked = True And chkCessazione.Checked = False Then Casi = "7"
        If chkBarrareSeNoPrecMod.Checked = False And chkCessazione.Checked = True Then Casi = "8"
        If chkBarrareSeNoPrecMod.Checked = True And chkCessazione.Checked = True Then Casi = "9"

        ' An empty lblID means a new return. An ID with no matching row also gets a new record,
        ' and lblID is filled back in with the saved header's ID in either case.
        If lblID.Text = "" Then
            Rec1.Open("Select * FROM M_INTRA_FRONTESPIZIO", basModulo.Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
            Rec1.AddNew()
        Else
            ' CLng raises an error if lblID holds non-numeric text, and control then passes to
            ' Errore before any row is written.
            Rec1.Open("Select * FROM M_INTRA_FRONTESPIZIO WHERE ID=" & CLng(lblID.Text) & "", basModulo.Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
            If Rec1.EOF = True Then
                Rec1.AddNew()
            End If
        End If
        ' The header is always stamped with the current company code. On an existing row this
        ' overwrites the code it already had.
        Rec1!CodiceAna = CodAnaAzienda

        ' Single quotes in the code are doubled so that the value stays inside the SQL string
        ' literal. The recordset is read-only because it is only read from.
        RecAna.Open("Select * FROM Anagrafiche WHERE CodiceAna='" & Replace(CodAnaAzienda, "'", "''") & "'", basModulo.Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)
        ' If no Anagrafiche row matches, the header is still saved with all eleven company fields
        ' blank.
        If RecAna.EOF = False Then

            If IsDBNull(RecAna!RagioneSociale) = False Then
                Anagrafe(0) = RecAna!RagioneSociale
            End If
            If IsDBNull(RecAna!Nome) = False Then
                Anagrafe(1) = RecAna!Nome
            End If
            If IsDBNull(RecAna!PartitaIVASigla) = False Then
                Anagrafe(2) = RecAna!PartitaIVASigla
            End If
            If IsDBNull(RecAna!PartitaIVA) = False Then
                Anagrafe(3) = RecAna!PartitaIVA
            End If
            If IsDBNull(RecAna!Persona) = False Then
                Anagrafe(4) = RecAna!Persona
            End If
            If IsDBNull(RecAna!DelegatoRagioneSociale) = False Then
                Anagrafe(5) = RecAna!DelegatoRagioneSociale
            End If
            If IsDBNull(RecAna!DelegatoPartitaIVASigla) = False Then
                Anagrafe(6) = RecAna!DelegatoPartitaIVASigla
            End If
            If IsDBNull(RecAna!DelegatoPartitaIVA) = False Then
                Anagrafe(7) = RecAna!DelegatoPartitaIVA
            End If
            If IsDBNull(RecAna!CodiceUA) = False Then
                Anagrafe(8) = RecAna!CodiceUA
            End If
            If IsDBNull(RecAna!SezioneDoganale) = False Then
                Anagrafe(9) = RecAna!SezioneDoganale
            End If
            If IsDBNull(RecAna!ProgressivoSede) = False Then
                Anagrafe(10) = RecAna!ProgressivoSede
            End If

        End If
        ' RecAna is closed before the header fields are assigned, so only Rec1 stays open from
        ' here until the header Update.
        RecAna.Close()

        ' The eleven company fields are copied from the snapshot into the header on every save.
        ' Changes made in Anagrafiche since the last save therefore replace what was stored
        ' before.
        Rec1!RagioneSociale = Anagrafe(0)
        Rec1!Nome = Anagrafe(1)
        Rec1!PartitaIVASigla = Anagrafe(2)
        Rec1!PartitaIVA = Anagrafe(3)
        Rec1!Persona = Anagrafe(4)
        Rec1!DelegatoRagioneSociale = Anagrafe(5)
        Rec1!DelegatoPartitaIVASigla = Anagrafe(6)
        Rec1!DelegatoPartitaIVA = Anagrafe(7)
        Rec1!CodiceUA = Anagrafe(8)
        Rec1!SezioneDoganale = Anagrafe(9)
        Rec1!ProgressivoSede = Anagrafe(10)


        ' TIPO holds TipoModello. That same value decides below which family of detail tables is
        ' rewritten.
        Rec1!TIPO = TipoModello

        Rec1!ANNO = Anno
        Rec1!PERIODICITA = Periodicita
        Rec1!PERIODO = Periodo

        ' Errori is stored as CONTENUTOELENCHI and Casi as CASIPARTICOLARI, in the "0" to "9"
        ' string form built above.
        Rec1!CONTENUTOELENCHI = Errori
        Rec1!CASIPARTICOLARI = Casi
        ' Row counts and totals come from label text rather than being recounted from the
        ' DataTables. Empty or non-numeric text makes CLng or CDbl fail and sends control to
        ' Errore.
        Rec1!NRIGHE1 = CLng(lblRighe1.Text)

        ' CDbl reads the label text using the current culture's decimal separator.
        Rec1!AMMONTARERIGHE1 = CDbl(lblTot1.Text)

        Rec1!NRIGHE2 = CLng(lblRighe2.Text)
        Rec1!AMMONTARERIGHE2 = CDbl(lblTot2.Text)

        Rec1!NRIGHE3 = CLng(lblRighe3.Text)
        Rec1!AMMONTARERIGHE3 = CDbl(lblTot3.Text)

        Rec1!NRIGHE4 = CLng(lblRighe4.Text)
        Rec1!AMMONTARERIGHE4 = CDbl(lblTot4.Text)

        ' Section 5 is stored as a row count only, with no amount field.
        Rec1!NRIGHE5 = CLng(lblRighe5.Text)

        ' An empty reference label is saved as 0 instead of being passed to CLng, which would fail
        ' on "".
        If lblNRiferimento.Text = "" Then
            Rec1!NRIFERIMENTO = 0
        Else
            Rec1!NRIFERIMENTO = CLng(lblNRiferimento.Text)
        End If
        ' Stores the combo box's displayed text, not an index.
        Rec1!TipoCompilazione = cmbTipoCompilazione.Text


        ' Update commits the new or edited header row. The ID read right after it comes from this
        ' committed record.
        Rec1.Update()
        ' lblID takes the header's ID from the record after Update. Every detail row below is
        ' keyed by lblID, so this must run before any section is written.
        lblID.Text = Rec1!ID

        ' The header recordset is closed so that Rec1 can be reopened on the first detail table.
        Rec1.Close()

        ' "C" selects the M_INTRA_1 tables, which have five sections including SEXSIES. Every
        ' other value selects the M_INTRA_2 tables, which have four sections.
        If TipoModello = "C" Then

            If lblID.Text <> "" Then
                ' All rows already stored for this header are removed first. The section is then
                ' rebuilt from dsBis, so saving twice does not duplicate rows, and rows removed on
                ' screen disappear from the table.
                basModulo.Base.Execute("DELETE * FROM M_INTRA_1_BIS WHERE ID=" & CLng(lblID.Text) & "")
            End If
            ' With no rows in the DataTable the section is left empty after the delete, and no
            ' recordset is opened for it.
            If dsBis.Tables("M_INTRA_1_BIS").Rows.Count > 0 Then

                ' Maximum is the full row count, deleted rows included, because the progress value
                ' below is advanced once per loop pass whether or not a row is saved.
                pgbTempo.Maximum = dsBis.Tables("M_INTRA_1_BIS").Rows.Count
                BarEditItempgbTempo.EditValue = pgbTempo.Minimum
                ' The table is opened unfiltered with a keyset cursor and optimistic locking, only
                ' so that AddNew and Update can append rows.
                Rec1.Open("SELECT * FROM M_INTRA_1_BIS", basModulo.Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)

                Prg = 0
                For i = 0 To dsBis.Tables("M_INTRA_1_BIS").Rows.Count - 1
                    Dim dr As DataRow = dsBis.Tables("M_INTRA_1_BIS").Rows(i)
                    ' Rows marked Deleted are skipped. Their fields cannot be read through a
                    ' DataRow in that state, and they must not be saved.
                    If dr.RowState <> DataRowState.Deleted Then
                        ' Prg counts only saved rows, so progressives have no gaps. If rows 0 to 3
                        ' exist and row 1 is deleted, rows 0, 2 and 3 get C01PROGRESSIVO 1, 2 and
                        ' 3.
                        Prg = Prg + 1

                        Rec1.AddNew()

                        ' Every detail row carries the header's ID as its link to the return,
                        ' along with copies of the header's company code, year and period.
                        Rec1!ID = CLng(lblID.Text)
                        Rec1!CodiceAna = CodAnaAzienda
                        Rec1!ANNO = Anno

                        Rec1!PERIODICITA = Periodicita
                        Rec1!PERIODO = Periodo

                        Rec1!C01PROGRESSIVO = Prg

                        ' The section fields are copied column by column from the DataTable to the
                        ' table with the same column names. A null in the DataTable is passed
                        ' through as is.
                        Rec1!C02STATO = dr!C02STATO
                        Rec1!C03CODICEIVA = dr!C03CODICEIVA
                        Rec1!C04AMMONTAREEURO = dr!C04AMMONTAREEURO
                        Rec1!C05NATURATRANSA = dr!C05NATURATRANSA
                        Rec1!C06NATURATRANSB = dr!C06NATURATRANSB
                        Rec1!C07NOMENCLATURA = dr!C07NOMENCLATURA
                        Rec1!C08MASSANETTA = dr!C08MASSANETTA
                        Rec1!C09UNITASUPPLEMENTARI = dr!C09UNITASUPPLEMENTARI
                        Rec1!C10VALSTATEURO = dr!C10VALSTATEURO
                        Rec1!C11CONCONS = dr!C11CONCONS
                        Rec1!C12MODOTRASP = dr!C12MODOTRASP
                        Rec1!C13PAESEDEST = dr!C13PAESEDEST
                        Rec1!C14PROVORIG = dr!C14PROVORIG
                        Rec1!C15PAESEORIG = dr!C15PAESEORIG
                        Rec1!TipoCompilazione = dr!TipoCompilazione
                        ' Each row is committed on its own. A failure partway through leaves the
                        ' rows already written in the table.
                        Rec1.Update()
                    End If
                    ' The progress value advances for every row in the DataTable, skipped or
                    ' saved, so it ends equal to the Maximum set above.
                    BarEditItempgbTempo.EditValue += 1
                    ' DoEvents lets the progress bar repaint during long saves while the disabled
                    ' form ignores user input.
                    Application.DoEvents()
                Next
                ' Closed so that Rec1 can be opened on the next section's table.
                Rec1.Close()
            End If

            ' The TER section follows the same delete, reinsert and renumber pattern as BIS, with
            ' its own column set read from dsTer.
            If lblID.Text <> "" Then
                basModulo.Base.Execute("DELETE * FROM M_INTRA_1_TER WHERE ID=" & CLng(lblID.Text) & "")
            End If
            If dsTer.Tables("M_INTRA_1_TER").Rows.Count > 0 Then
                pgbTempo.Maximum = dsTer.Tables("M_INTRA_1_TER").Rows.Count
                BarEditItempgbTempo.EditValue = pgbTempo.Minimum
                Rec1.Open("SELECT * FROM M_INTRA_1_TER", basModulo.Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)

                Prg = 0
                For i = 0 To dsTer.Tables("M_INTRA_1_TER").Rows.Count - 1
                    Dim dr As DataRow = dsTer.Tables("M_INTRA_1_TER").Rows(i)
                    If dr.RowState <> DataRowState.Deleted Then
                        Prg = Prg + 1

                        Rec1.AddNew()

                        Rec1!ID = CLng(lblID.Text)
                        Rec1!CodiceAna = CodAnaAzienda
                        Rec1!ANNO = Anno

                        Rec1!PERIODICITA = Periodicita
                        Rec1!PERIODO = Periodo

                        Rec1!C01PROGRESSIVO = Prg

                        ' TER rows carry their own month, quarter and year fields. These are
                        ' copied from the DataTable and are kept separate from the header period
                        ' copied just above.
                        Rec1!C02MESE = dr!C02MESE
                        Rec1!C03TRIMESTRE = dr!C03TRIMESTRE
                        Rec1!C04ANNO = dr!C04ANNO
                        Rec1!C05STATO = dr!C05STATO
                        Rec1!C06CODICEIVA = dr!C06CODICEIVA
                        Rec1!C07SEGNO = dr!C07SEGNO
                        Rec1!C08AMMONTAREEURO = dr!C08AMMONTAREEURO
                        Rec1!C09NATURATRANSA = dr!C09NATURATRANSA
                        Rec1!C10NATURATRANSB = dr!C10NATURATRANSB
                        Rec1!C11NOMENCLATURA = dr!C11NOMENCLATURA
                        Rec1!C12VALSTATEURO = dr!C12VALSTATEURO
                        Rec1.Update()
                    End If
                    BarEditItempgbTempo.EditValue += 1
                    Application.DoEvents()
                Next
                Rec1.Close()
            End If

            ' The QUATER section repeats the same pattern, using dsQuater.
            If lblID.Text <> "" Then
                basModulo.Base.Execute("DELETE * FROM M_INTRA_1_QUATER WHERE ID=" & CLng(lblID.Text) & "")
            End If
            If dsQuater.Tables("M_INTRA_1_QUATER").Rows.Count > 0 Then
                pgbTempo.Maximum = dsQuater.Tables("M_INTRA_1_QUATER").Rows.Count
                BarEditItempgbTempo.EditValue = pgbTempo.Minimum
                Rec1.Open("SELECT * FROM M_INTRA_1_QUATER", basModulo.Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)

                Prg = 0
                For i = 0 To dsQuater.Tables("M_INTRA_1_QUATER").Rows.Count - 1
                    Dim dr As DataRow = dsQuater.Tables("M_INTRA_1_QUATER").Rows(i)
                    If dr.RowState <> DataRowState.Deleted Then
                        Prg = Prg + 1

                        Rec1.AddNew()

                        Rec1!ID = CLng(lblID.Text)
                        Rec1!CodiceAna = CodAnaAzienda
                        Rec1!ANNO = Anno

                        Rec1!PERIODICITA = Periodicita
                        Rec1!PERIODO = Periodo

                        Rec1!C01PROGRESSIVO = Prg

                        Rec1!C02STATO = dr!C02STATO
                        Rec1!C03CODICEIVA = dr!C03CODICEIVA
                        Rec1!C04AMMONTAREEURO = dr!C04AMMONTAREEURO
                        ' Invoice number and date are copied as stored in the DataTable, with no
                        ' conversion.
                        Rec1!C05NUMEROFT = dr!C05NUMEROFT
                        Rec1!C06DATAFT = dr!C06DATAFT
                        Rec1!C07CODICESERVIZIO = dr!C07CODICESERVIZIO
                        Rec1!C08MODEROGAZIONE = dr!C08MODEROGAZIONE
                        Rec1!C09MODINCASSO = dr!C09MODINCASSO
                        Rec1!C10PAESEPAG = dr!C10PAESEPAG
                        Rec1.Update()
                    End If
                    BarEditItempgbTempo.EditValue += 1
                    Application.DoEvents()
                Next
                Rec1.Close()
            End If

            ' The QUINQUIES section repeats the same pattern. Its rows are read from dsQuiquies.
            If lblID.Text <> "" Then
                basModulo.Base.Execute("DELETE * FROM M_INTRA_1_QUINQUIES WHERE ID=" & CLng(lblID.Text) & "")
            End If
            If dsQuiquies.Tables("M_INTRA_1_QUINQUIES").Rows.Count > 0 Then
                pgbTempo.Maximum = dsQuiquies.Tables("M_INTRA_1_QUINQUIES").Rows.Count
                BarEditItempgbTempo.EditValue = pgbTempo.Minimum
                Rec1.Open("SELECT * FROM M_INTRA_1_QUINQUIES", basModulo.Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)

                Prg = 0
                For i = 0 To dsQuiquies.Tables("M_INTRA_1_QUINQUIES").Rows.Count - 1
                    Dim dr As DataRow = dsQuiquies.Tables("M_INTRA_1_QUINQUIES").Rows(i)
                    If dr.RowState <> DataRowState.Deleted Then
                        Prg = Prg + 1

                        Rec1.AddNew()

                        Rec1!ID = CLng(lblID.Text)
                        Rec1!CodiceAna = CodAnaAzienda
                        Rec1!ANNO = Anno

                        Rec1!PERIODICITA = Periodicita
                        Rec1!PERIODO = Periodo

                        Rec1!C01PROGRESSIVO = Prg

                        Rec1!C02SEZDOGANALE = dr!C02SEZDOGANALE
                        Rec1!C03ANNO = dr!C03ANNO
                        Rec1!C04PROTOCOLLO = dr!C04PROTOCOLLO
                        ' C05PROGSEZ3 is copied from the DataTable, unlike C01PROGRESSIVO, which
                        ' is renumbered here.
                        Rec1!C05PROGSEZ3 = dr!C05PROGSEZ3
                        Rec1!C06STATO = dr!C06STATO
                        Rec1!C07CODICEIVA = dr!C07CODICEIVA
                        Rec1!C08AMMONTAREEURO = dr!C08AMMONTAREEURO
                        Rec1!C09NUMEROFT = dr!C09NUMEROFT
                        Rec1!C10DATAFT = dr!C10DATAFT
                        Rec1!C11CODICESERVIZIO = dr!C11CODICESERVIZIO
                        Rec1!C12MODEROGAZIONE = dr!C12MODEROGAZIONE
                        Rec1!C13MODINCASSO = dr!C13MODINCASSO
                        Rec1!C14PAESEPAG = dr!C14PAESEPAG
                        Rec1.Update()
                    End If
                    BarEditItempgbTempo.EditValue += 1
                    Application.DoEvents()

                Next
                Rec1.Close()
            End If
            ' The SEXSIES section is written only for TipoModello "C"; there is no M_INTRA_2
            ' counterpart.
            If lblID.Text <> "" Then
                basModulo.Base.Execute("DELETE * FROM M_INTRA_1_SEXSIES WHERE ID=" & CLng(lblID.Text) & "")
            End If
            If dsSexsies.Tables("M_INTRA_1_SEXSIES").Rows.Count > 0 Then
                pgbTempo.Maximum = dsSexsies.Tables("M_INTRA_1_SEXSIES").Rows.Count
                BarEditItempgbTempo.EditValue = pgbTempo.Minimum
                Rec1.Open("SELECT * FROM M_INTRA_1_SEXSIES", basModulo.Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)

                Prg = 0
                For i = 0 To dsSexsies.Tables("M_INTRA_1_SEXSIES").Rows.Count - 1
                    Dim dr As DataRow = dsSexsies.Tables("M_INTRA_1_SEXSIES").Rows(i)
                    If dr.RowState <> DataRowState.Deleted Then
                        Prg = Prg + 1

                        Rec1.AddNew()

                        Rec1!ID = CLng(lblID.Text)
                        Rec1!CodiceAna = CodAnaAzienda
                        Rec1!ANNO = Anno

                        Rec1!PERIODICITA = Periodicita
                        Rec1!PERIODO = Periodo

                        Rec1!C01PROGRESSIVO = Prg

                        Rec1!C02STATO = dr!C02STATO
                        Rec1!C03CODICEIVA = dr!C03CODICEIVA
                        ' SEXSIES rows hold two state and VAT code pairs (C02/C03 and C05/C06),
                        ' with the operation type between them.
                        Rec1!C04TIPOOPERAZIONE = dr!C04TIPOOPERAZIONE
                        Rec1!C05STATO = dr!C05STATO
                        Rec1!C06CODICEIVA = dr!C06CODICEIVA
                        Rec1.Update()
                    End If
                    BarEditItempgbTempo.EditValue += 1
                    Application.DoEvents()

                Next
                Rec1.Close()
            End If
        Else
            ' For any TipoModello other than "C", the M_INTRA_2 tables are rewritten instead. The
            ' same four DataSets are used, but each is read through its M_INTRA_2 table name.
            If lblID.Text <> "" Then
                basModulo.Base.Execute("DELETE * FROM M_INTRA_2_BIS WHERE ID=" & CLng(lblID.Text) & "")
            End If
            If dsBis.Tables("M_INTRA_2_BIS").Rows.Count > 0 Then
                pgbTempo.Maximum = dsBis.Tables("M_INTRA_2_BIS").Rows.Count
                BarEditItempgbTempo.EditValue = pgbTempo.Minimum
                Rec1.Open("SELECT * FROM M_INTRA_2_BIS", basModulo.Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)

                Prg = 0
                For i = 0 To dsBis.Tables("M_INTRA_2_BIS").Rows.Count - 1
                    Dim dr As DataRow = dsBis.Tables("M_INTRA_2_BIS").Rows(i)
                    If dr.RowState <> DataRowState.Deleted Then
                        Prg = Prg + 1

                        Rec1.AddNew()

                        Rec1!ID = CLng(lblID.Text)
                        Rec1!CodiceAna = CodAnaAzienda
                        Rec1!ANNO = Anno

                        Rec1!PERIODICITA = Periodicita
                        Rec1!PERIODO = Periodo

                        Rec1!C01PROGRESSIVO = Prg

                        Rec1!C02STATO = dr!C02STATO
                        Rec1!C03CODICEIVA = dr!C03CODICEIVA
                        Rec1!C04AMMONTAREEURO = dr!C04AMMONTAREEURO
                        ' Unlike the M_INTRA_1 sections, the M_INTRA_2 BIS, TER, QUATER and
                        ' QUINQUIES rows also carry an amount in currency next to the euro amount.
                        Rec1!C05AMMONTAREVALUTA = dr!C05AMMONTAREVALUTA
                        Rec1!C06NATURATRANSA = dr!C06NATURATRANSA
                        Rec1!C07NATURATRANSB = dr!C07NATURATRANSB
                        Rec1!C08NOMENCLATURA = dr!C08NOMENCLATURA
                        Rec1!C09MASSANETTA = dr!C09MASSANETTA
                        Rec1!C10UNITASUPPLEMENTARI = dr!C10UNITASUPPLEMENTARI
                        Rec1!C11VALSTATEURO = dr!C11VALSTATEURO
                        Rec1!C12CONCONS = dr!C12CONCONS
                        Rec1!C13MODOTRASP = dr!C13MODOTRASP
                        Rec1!C14PAESEPROV = dr!C14PAESEPROV
                        Rec1!C15PROVORIG = dr!C15PROVORIG
                        Rec1!C16PROVDEST = dr!C16PROVDEST
                        Rec1!TipoCompilazione = dr!TipoCompilazione
                        Rec1.Update()
                    End If
                    BarEditItempgbTempo.EditValue += 1
                    Application.DoEvents()

                Next
                Rec1.Close()
            End If
            ' The TER section repeats the pattern for M_INTRA_2_TER.
            If lblID.Text <> "" Then
                basModulo.Base.Execute("DELETE * FROM M_INTRA_2_TER WHERE ID=" & CLng(lblID.Text) & "")
            End If
            If dsTer.Tables("M_INTRA_2_TER").Rows.Count > 0 Then
                pgbTempo.Maximum = dsTer.Tables("M_INTRA_2_TER").Rows.Count
                BarEditItempgbTempo.EditValue = pgbTempo.Minimum
                Rec1.Open("SELECT * FROM M_INTRA_2_TER", basModulo.Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)

                Prg = 0
                For i = 0 To dsTer.Tables("M_INTRA_2_TER").Rows.Count - 1
                    Dim dr As DataRow = dsTer.Tables("M_INTRA_2_TER").Rows(i)
                    If dr.RowState <> DataRowState.Deleted Then
                        Prg = Prg + 1

                        Rec1.AddNew()

                        Rec1!ID = CLng(lblID.Text)
                        Rec1!CodiceAna = CodAnaAzienda
                        Rec1!ANNO = Anno

                        Rec1!PERIODICITA = Periodicita
                        Rec1!PERIODO = Periodo

                        Rec1!C01PROGRESSIVO = Prg

                        Rec1!C02MESE = dr!C02MESE
                        Rec1!C03TRIMESTRE = dr!C03TRIMESTRE
                        Rec1!C04ANNO = dr!C04ANNO
                        Rec1!C05STATO = dr!C05STATO
                        Rec1!C06CODICEIVA = dr!C06CODICEIVA
                        Rec1!C07SEGNO = dr!C07SEGNO
                        Rec1!C08AMMONTAREEURO = dr!C08AMMONTAREEURO
                        Rec1!C09AMMONTAREVALUTA = dr!C09AMMONTAREVALUTA
                        ' M_INTRA_2_TER has a single transaction-nature column, C10NATURATRANS,
                        ' where M_INTRA_1_TER has two.
                        Rec1!C10NATURATRANS = dr!C10NATURATRANS
                        Rec1!C11NOMENCLATURA = dr!C11NOMENCLATURA
                        Rec1!C12VALSTATEURO = dr!C12VALSTATEURO
                        Rec1.Update()
                    End If
                    BarEditItempgbTempo.EditValue += 1
                    Application.DoEvents()

                Next
                Rec1.Close()
            End If

            ' The QUATER section repeats the pattern for M_INTRA_2_QUATER.
            If lblID.Text <> "" Then
                basModulo.Base.Execute("DELETE * FROM M_INTRA_2_QUATER WHERE ID=" & CLng(lblID.Text) & "")
            End If
            If dsQuater.Tables("M_INTRA_2_QUATER").Rows.Count > 0 Then
                pgbTempo.Maximum = dsQuater.Tables("M_INTRA_2_QUATER").Rows.Count
                BarEditItempgbTempo.EditValue = pgbTempo.Minimum
                Rec1.Open("SELECT * FROM M_INTRA_2_QUATER", basModulo.Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)

                Prg = 0
                For i = 0 To dsQuater.Tables("M_INTRA_2_QUATER").Rows.Count - 1
                    Dim dr As DataRow = dsQuater.Tables("M_INTRA_2_QUATER").Rows(i)
                    If dr.RowState <> DataRowState.Deleted Then
                        Prg = Prg + 1

                        Rec1.AddNew()

                        Rec1!ID = CLng(lblID.Text)
                        Rec1!CodiceAna = CodAnaAzienda
                        Rec1!ANNO = Anno

                        Rec1!PERIODICITA = Periodicita
                        Rec1!PERIODO = Periodo

                        Rec1!C01PROGRESSIVO = Prg

                        Rec1!C02STATO = dr!C02STATO
                        Rec1!C03CODICEIVA = dr!C03CODICEIVA
                        Rec1!C04AMMONTAREEURO = dr!C04AMMONTAREEURO
                        Rec1!C05AMMONTAREVALUTA = dr!C05AMMONTAREVALUTA
                        Rec1!C06NUMEROFT = dr!C06NUMEROFT
                        Rec1!C07DATAFT = dr!C07DATAFT
                        Rec1!C08CODICESERVIZIO = dr!C08CODICESERVIZIO
                        Rec1!C09MODEROGAZIONE = dr!C09MODEROGAZIONE
                        Rec1!C10MODINCASSO = dr!C10MODINCASSO
                        Rec1!C11PAESEPAG = dr!C11PAESEPAG
                        Rec1.Update()
                    End If
                    BarEditItempgbTempo.EditValue += 1
                    Application.DoEvents()

                Next
                Rec1.Close()
            End If

            ' The QUINQUIES section repeats the pattern for M_INTRA_2_QUINQUIES. It is the last
            ' section written for this type.
            If lblID.Text <> "" Then
                basModulo.Base.Execute("DELETE * FROM M_INTRA_2_QUINQUIES WHERE ID=" & CLng(lblID.Text) & "")
            End If
            If dsQuiquies.Tables("M_INTRA_2_QUINQUIES").Rows.Count > 0 Then
                pgbTempo.Maximum = dsQuiquies.Tables("M_INTRA_2_QUINQUIES").Rows.Count
                BarEditItempgbTempo.EditValue = pgbTempo.Minimum
                Rec1.Open("SELECT * FROM M_INTRA_2_QUINQUIES", basModulo.Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)

                Prg = 0
                For i = 0 To dsQuiquies.Tables("M_INTRA_2_QUINQUIES").Rows.Count - 1
                    Dim dr As DataRow = dsQuiquies.Tables("M_INTRA_2_QUINQUIES").Rows(i)
                    If dr.RowState <> DataRowState.Deleted Then
                        Prg = Prg + 1

                        Rec1.AddNew()

                        Rec1!ID = CLng(lblID.Text)
                        Rec1!CodiceAna = CodAnaAzienda
                        Rec1!ANNO = Anno

                        Rec1!PERIODICITA = Periodicita
                        Rec1!PERIODO = Periodo

                        Rec1!C01PROGRESSIVO = Prg

                        Rec1!C02SEZDOGANALE = dr!C02SEZDOGANALE
                        Rec1!C03ANNO = dr!C03ANNO
                        Rec1!C04PROTOCOLLO = dr!C04PROTOCOLLO
                        Rec1!C05PROGSEZ3 = dr!C05PROGSEZ3
                        Rec1!C06STATO = dr!C06STATO
                        Rec1!C07CODICEIVA = dr!C07CODICEIVA
                        Rec1!C08AMMONTAREEURO = dr!C08AMMONTAREEURO
                        Rec1!C09AMMONTAREVALUTA = dr!C09AMMONTAREVALUTA
                        Rec1!C10NUMEROFT = dr!C10NUMEROFT
                        Rec1!C11DATAFT = dr!C11DATAFT
                        Rec1!C12CODICESERVIZIO = dr!C12CODICESERVIZIO
                        Rec1!C13MODEROGAZIONE = dr!C13MODEROGAZIONE
                        Rec1!C14MODINCASSO = dr!C14MODINCASSO
                        Rec1!C15PAESEPAG = dr!C15PAESEPAG
                        Rec1.Update()
                    End If
                    BarEditItempgbTempo.EditValue += 1
                    Application.DoEvents()

                Next
                Rec1.Close()
            End If

        End If

        ' On the normal path the wait cursor, the form lock, the progress value and the status
        ' caption are all restored. DoEvents then repaints them before the method returns.
        Cursor = Cursors.Default
        Me.Enabled = True
        BarEditItempgbTempo.EditValue = 0
        BarStaticItemSalva.Caption = ""
        Application.DoEvents()
        Exit Sub

Errore:
        ' GestioneERRORE receives the error and the form title plus " Salva". Any answer other
        ' than "N" resumes at the statement after the failing one, so the save carries on with
        ' that step skipped.
        If basGestioneErrore.GestioneERRORE(Err.Number, Err.Description, Me.Text & " Salva", False) <> "N" Then Resume Next
        ' When the answer is "N", the save stops here. Rec1 is released, and the cursor and form
        ' are given back to the user.
        ChiudiRecordset(Rec1)
        Cursor = Cursors.Default
        Me.Enabled = True

    End Sub

End Class
