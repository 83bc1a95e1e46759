' Fills the cells of INTRA declaration page templates from database rows for one declaration ID,
' first the cover data from M_INTRA_FRONTESPIZIO, then, unless only the cover is wanted, each
' detail table of INTRA1 (TIPO "C") or INTRA2 (TIPO "A"), read in progressive order. Each page
' type has its own string array whose indexes are cell positions. Cells 1 to 16 hold the period,
' the year and the VAT number one character per cell. From cell 17 on, each detail row takes a
' fixed run of cells. When a page's row slots are full, the matching Crea method builds the page
' from the array and SvuotaCampi is called from cell 17, and after the loop one more call builds
' the last page with the section total. The shared connection Base is opened at the start and
' closed at Uscita, and the wait cursor and progress form are refreshed between pages.
Imports ADODB

Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraRichEdit.API.word
Imports DevExpress.Pdf
Imports DevExpress.Pdf.Native

Imports DLLModelli2023Dev.basCostanti
Imports System.Drawing.Printing
Imports ZallaFenGestioneErrore

Partial Public Class clsCreaModelliDev

    ''' <summary>
    ''' Opens the connection given in ConnnessioneVista, checks the templates under Path, then
    ''' builds the cover page and, unless SoloFrontespizio is True, every attachment page for the
    ''' declaration whose ID is Idc. The return value is the result of ControllaEsistenzaModelli and
    ''' is not changed afterwards: False means the templates were missing and no page was built.
    ''' True does not mean every page succeeded, because errors go through ErrHand and may be
    ''' resumed.
    ''' </summary>
    Public Function IniziaStampa(ByVal Path As String, ByVal Idc As String, ByVal ConnnessioneVista As String, ByVal SoloFrontespizio As Boolean, Optional ByVal aCartellaDestinazione As String = "") As Boolean
        ' Assigned before On Error is set, so the destination folder is recorded even if a later
        ' step fails. An empty string is passed through unchanged.
        CartellaDestinazione = aCartellaDestinazione

        ' From here on any runtime error jumps to ErrHand, which can resume at the statement after
        ' the failing one. A failure inside one row therefore does not always stop the remaining
        ' pages.
        On Error GoTo ErrHand
        Dim StessoAnnoDaStampare As Boolean
        ' Each array is declared with its highest index, so ValEleFrontespizio(29) has 30 entries,
        ' 0 to 29. Index 0 is never written, and cells are numbered from 1. Each array is passed
        ' whole to its Crea method, which reads cells by these positions, so a size change must
        ' match the template layout.
        Dim ValEleFrontespizio(29) As String
        Dim ValEleIntra1Allegato2(167) As String
        Dim ValEleIntra1Allegato3(167) As String
        Dim ValEleIntra1Allegato4(117) As String
        Dim ValEleIntra1Allegato5(157) As String
        Dim ValEleIntra1Allegato6(79) As String
        Dim ValEleIntra2Allegato1(209) As String
        Dim ValEleIntra2Allegato2(138) As String
        Dim ValEleIntra2Allegato3(130) As String
        Dim ValEleIntra2Allegato5(242) As String

        ' A new PdfDocumentProcessor is placed in the shared member at each call, so no earlier
        ' call's processor is reused through PDFPrincipale.
        PDFPrincipale = New PdfDocumentProcessor
        ' The template path and the ID are kept in class members as well as being used as
        ' arguments here.
        PathModelli = Path
        IDs = Idc

        ChiediData()

        ' Opens the shared connection Base, which every Rs.Open below uses. It must be opened here
        ' on each call because Uscita closes it and sets it to Nothing.
        ApriDataBase(ConnnessioneVista)
        '----
        IniziaStampa = ControllaEsistenzaModelli(Path)
        ' When the templates are missing, the function returns False straight away through Uscita.
        ' Base is still closed there, and no progress form is shown and no query runs.
        If IniziaStampa = False Then GoTo Uscita
        '----
        Dim Rs As Recordset
        ' One Recordset variable serves every query. Each section closes it, sets it to Nothing
        ' and creates a new one before its own Open.
        Rs = New Recordset
        '----
        Dim TipoModelloIntra As String = ""
        Dim MeseDaStampare As String = ""
        Dim TrimestreDaStampare As String = ""
        Dim DecadeDaStampare As String = ""
        Dim Meseanno1 As String = ""
        Dim Meseanno2 As String = ""
        Dim EseAnno1 As String = ""
        Dim EseAnno2 As String = ""
        ' Slots 1 to 11 receive the VAT number one character each. Slot 0 is not used. The same
        ' eleven characters are copied into cells 6 to 16 of every attachment header.
        Dim ListaStampata(11) As String
        ' Incremento is the row slot on the current page and IndiceMaschera is the first array
        ' cell of that slot. Both are reused by every section.
        Dim Incremento As Short = 1
        Dim IndiceMaschera As Short = 0
        ' Decimal keeps the running sum of the amounts exact before it is formatted with no
        ' decimals.
        Dim TotaleImporto As Decimal

        TotaleImporto = 0
        ' When this flag is set, every cell of every array is filled with its own index as text,
        ' so cell 5 reads "5", and one page of each type is built from those values.
        If StessoAnnoDaStampare = True Then

            ' Length - 1 is the highest index, so for ValEleFrontespizio this loop runs from 1 to
            ' 29.
            For x = 1 To ValEleFrontespizio.Length - 1
                ValEleFrontespizio(x) = CStr(x)
            Next x
            '==========================================================================
            For x = 1 To ValEleIntra1Allegato2.Length - 1
                ValEleIntra1Allegato2(x) = CStr(x)
            Next x
            '==========================================================================
            For x = 1 To ValEleIntra1Allegato3.Length - 1
                ValEleIntra1Allegato3(x) = CStr(x)
            Next x
            '==========================================================================
            For x = 1 To ValEleIntra1Allegato4.Length - 1
                ValEleIntra1Allegato4(x) = CStr(x)
            Next x
            '==========================================================================
            For x = 1 To ValEleIntra1Allegato5.Length - 1
                ValEleIntra1Allegato5(x) = CStr(x)
            Next x
            '==========================================================================
            For x = 1 To ValEleIntra1Allegato6.Length - 1
                ValEleIntra1Allegato6(x) = CStr(x)
            Next x
            '==========================================================================
            For x = 1 To ValEleIntra2Allegato1.Length - 1
                ValEleIntra2Allegato1(x) = CStr(x)
            Next x
            '==========================================================================
            For x = 1 To ValEleIntra2Allegato2.Length - 1
                ValEleIntra2Allegato2(x) = CStr(x)
            Next x
            '==========================================================================
            For x = 1 To ValEleIntra2Allegato3.Length - 1
                ValEleIntra2Allegato3(x) = CStr(x)
            Next x
            '==========================================================================
            For x = 1 To ValEleIntra2Allegato5.Length - 1
                ValEleIntra2Allegato5(x) = CStr(x)
            Next x
            ' The cover is built once per form, INTRA1 and INTRA2 alike, from ValEleFrontespizio.
            ' Each INTRA2 attachment array goes to the builder numbered one higher, because
            ' CreaIntra2Allegato1 takes the cover.
            CreaIntra1Allegato1(ValEleFrontespizio)
            CreaIntra1Allegato2(ValEleIntra1Allegato2)
            CreaIntra1Allegato3(ValEleIntra1Allegato3)
            CreaIntra1Allegato4(ValEleIntra1Allegato4)
            CreaIntra1Allegato5(ValEleIntra1Allegato5)
            CreaIntra1Allegato6(ValEleIntra1Allegato6)

            CreaIntra2Allegato1(ValEleFrontespizio)
            CreaIntra2Allegato2(ValEleIntra2Allegato1)
            CreaIntra2Allegato3(ValEleIntra2Allegato2)
            CreaIntra2Allegato4(ValEleIntra2Allegato3)
            CreaIntra2Allegato5(ValEleIntra2Allegato5)
        End If
        ' The wait cursor and a new progress form are shown before the first query. The progress
        ' form is refreshed between steps so it repaints while pages are built.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        frmProg = New frmProgresso
        frmProg.Show()
        frmProg.Refresh()
        ' Val turns Idc into a number, so "15" queries ID=15 and a string with no leading digits
        ' queries ID=0. The cursor is forward-only and read-only because the single cover row is
        ' read once.
        Rs.Open("SELECT * FROM M_INTRA_FRONTESPIZIO WHERE ID=" & Val(Idc) & "", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        ' When no cover row exists, the cover cells keep their starting values, ListaStampata
        ' stays empty and TipoModelloIntra stays "". That empty type decides what happens at the
        ' Select below.
        If Rs.EOF = False Then

            ' Mid with length 1 takes one character per slot. For a PartitaIVA of "01234567890",
            ' slot 1 gets "0" and slot 11 gets "0". When the value is shorter, say 9 characters,
            ' Mid past the end returns "", so slots 10 and 11 are empty.
            ListaStampata(1) = Mid(Rs.Fields("PartitaIVA").Value, 1, 1)
            ListaStampata(2) = Mid(Rs.Fields("PartitaIVA").Value, 2, 1)
            ListaStampata(3) = Mid(Rs.Fields("PartitaIVA").Value, 3, 1)
            ListaStampata(4) = Mid(Rs.Fields("PartitaIVA").Value, 4, 1)
            ListaStampata(5) = Mid(Rs.Fields("PartitaIVA").Value, 5, 1)
            ListaStampata(6) = Mid(Rs.Fields("PartitaIVA").Value, 6, 1)
            ListaStampata(7) = Mid(Rs.Fields("PartitaIVA").Value, 7, 1)
            ListaStampata(8) = Mid(Rs.Fields("PartitaIVA").Value, 8, 1)
            ListaStampata(9) = Mid(Rs.Fields("PartitaIVA").Value, 9, 1)
            ListaStampata(10) = Mid(Rs.Fields("PartitaIVA").Value, 10, 1)
            ListaStampata(11) = Mid(Rs.Fields("PartitaIVA").Value, 11, 1)


            '==========================================================================
            '                  TIPO MODELLO INTRA
            '==========================================================================
            Select Case Rs.Fields("TIPO").Value
                ' TIPO "C" selects the INTRA1 attachment tables and "A" the INTRA2 ones. Any other
                ' value leaves TipoModelloIntra empty.
                Case "C"
                    TipoModelloIntra = "INTRA1"
                Case "A"
                    TipoModelloIntra = "INTRA2"
            End Select
            '==========================================================================
            '                     VERIFICA PERIODICITA
            '==========================================================================
            Select Case Rs.Fields("PERIODICITA").Value
                Case "M"

                    ' For a monthly period, the first two characters of PERIODO go into cells 1
                    ' and 2 and the first two of anno into cells 3 and 4. For example, PERIODO
                    ' "07" gives "0" and "7". The quarter cells 5 to 7 are blanked. Meseanno1 and
                    ' Meseanno2 are reused later as the month in every attachment header.
                    Meseanno1 = Mid(Rs.Fields("PERIODO").Value, 1, 1)
                    Meseanno2 = Mid(Rs.Fields("PERIODO").Value, 2, 1)
                    EseAnno1 = Mid(Rs.Fields("anno").Value, 1, 1)
                    EseAnno2 = Mid(Rs.Fields("anno").Value, 2, 1)
                    ValEleFrontespizio(1) = Meseanno1
                    ValEleFrontespizio(2) = Meseanno2
                    ValEleFrontespizio(3) = EseAnno1
                    ValEleFrontespizio(4) = EseAnno2
                    ValEleFrontespizio(5) = ""
                    ValEleFrontespizio(6) = ""
                    ValEleFrontespizio(7) = ""

                Case "T"

                    ' For a quarterly period, only the second character of PERIODO is used, so
                    ' "03" puts "3" in cell 5. The year characters go into 6 and 7 instead of 3
                    ' and 4, and the month cells 1 to 4 are blanked.
                    TrimestreDaStampare = Mid(Rs.Fields("PERIODO").Value, 2, 1)
                    EseAnno1 = Mid(Rs.Fields("anno").Value, 1, 1)
                    EseAnno2 = Mid(Rs.Fields("anno").Value, 2, 1)
                    ValEleFrontespizio(1) = ""
                    ValEleFrontespizio(2) = ""
                    ValEleFrontespizio(3) = ""
                    ValEleFrontespizio(4) = ""
                    ValEleFrontespizio(5) = TrimestreDaStampare
                    ValEleFrontespizio(6) = EseAnno1
                    ValEleFrontespizio(7) = EseAnno2


            End Select
            '==========================================================================
            '                VERIFICA CONTENUTO ELENCO
            '==========================================================================
            If Rs.Fields("PERIODICITA").Value = "T" Then
                ' Only quarterly covers carry a content mark: "0" sets cell 10, "8" sets cell 8
                ' and "9" sets cell 9. Any other value leaves cells 8 to 10 untouched.
                Select Case Rs.Fields("CONTENUTOELENCHI").Value
                    Case "0"
                        ValEleFrontespizio(8) = ""
                        ValEleFrontespizio(9) = ""
                        ValEleFrontespizio(10) = "X"

                    Case "8"
                        ValEleFrontespizio(8) = "X"
                        ValEleFrontespizio(9) = ""
                        ValEleFrontespizio(10) = ""
                    Case "9"
                        ValEleFrontespizio(8) = ""
                        ValEleFrontespizio(9) = "X"
                        ValEleFrontespizio(10) = ""

                End Select
            Else

                ' Monthly covers never carry a content mark, so all three cells are blank.
                ValEleFrontespizio(8) = ""
                ValEleFrontespizio(9) = ""
                ValEleFrontespizio(10) = ""
            End If
            '=====================================================
            ValEleFrontespizio(11) = Rs.Fields("PartitaIVA").Value
            ' When the Persona flag is True, RagioneSociale and NOME fill cells 12 and 13.
            ' Otherwise RagioneSociale alone goes into cell 14. The unused side is always blanked,
            ' so only one name layout is printed.
            If Rs.Fields("Persona").Value = True Then
                ValEleFrontespizio(12) = Rs.Fields("RagioneSociale").Value
                ValEleFrontespizio(13) = Rs.Fields("NOME").Value
                ValEleFrontespizio(14) = ""
            Else
                ValEleFrontespizio(12) = ""
                ValEleFrontespizio(13) = ""
                ValEleFrontespizio(14) = Rs.Fields("RagioneSociale").Value
            End If
            ' Both special-case cells start blank so the Select below only adds marks. "9" marks
            ' both cells, "7" only 15 and "8" only 16. Any other value leaves both blank.
            ValEleFrontespizio(15) = ""
            ValEleFrontespizio(16) = ""
            '==========================================================================
            '                    VERIFICA CASI PARTICOLARI
            '==========================================================================
            Select Case Rs.Fields("CASIPARTICOLARI").Value
                Case "9"
                    ValEleFrontespizio(15) = "X"
                    ValEleFrontespizio(16) = "X"
                Case "7"
                    ValEleFrontespizio(15) = "X"
                Case "8"
                    ValEleFrontespizio(16) = "X"

            End Select
            ValEleFrontespizio(17) = ""
            ' The delegate's VAT number is copied only when it has at least one character.
            ' Otherwise cell 17 keeps the empty string set just above. The delegate's company name
            ' in cell 18 is copied with no such check.
            If Len(Rs.Fields("DelegatoPartitaIVA").Value) > 0 Then
                ValEleFrontespizio(17) = Rs.Fields("DelegatoPartitaIVA").Value
            End If
            ValEleFrontespizio(18) = Rs.Fields("DelegatoRagioneSociale").Value
            ValEleFrontespizio(19) = Rs.Fields("NRIGHE1").Value
            ' FormatNumber with 0 decimals rounds the amount and groups digits by the regional
            ' settings, so 1234.4 becomes "1,234" under en-US. The row counts in the odd cells are
            ' copied as they are. NRIGHE5 in cell 27 has no amount cell after it.
            ValEleFrontespizio(20) = FormatNumber(Rs.Fields("AMMONTARERIGHE1").Value, 0)
            ValEleFrontespizio(21) = Rs.Fields("NRIGHE2").Value
            ValEleFrontespizio(22) = FormatNumber(Rs.Fields("AMMONTARERIGHE2").Value, 0)
            ValEleFrontespizio(23) = Rs.Fields("NRIGHE3").Value
            ValEleFrontespizio(24) = FormatNumber(Rs.Fields("AMMONTARERIGHE3").Value, 0)
            ValEleFrontespizio(25) = Rs.Fields("NRIGHE4").Value
            ValEleFrontespizio(26) = FormatNumber(Rs.Fields("AMMONTARERIGHE4").Value, 0)
            ValEleFrontespizio(27) = Rs.Fields("NRIGHE5").Value
            ' The print date is read from the class member DataStampa, not from the recordset.
            ValEleFrontespizio(28) = DataStampa
            ValEleFrontespizio(29) = ""
            ' A reference number is printed only when it is greater than zero. Zero leaves cell 29
            ' blank.
            If Rs.Fields("NRIFERIMENTO").Value > 0 Then
                ValEleFrontespizio(29) = Rs.Fields("NRIFERIMENTO").Value
            End If
        End If
        '==========================================================================
        '       *** CHIUDO IL RECORDSET E LO TOLGO DALLA MEMORIA ***
        Rs.Close()
        ' The cover recordset is released here. Each section below opens its own recordset on the
        ' same connection.
        Rs = Nothing

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        frmProg.Refresh()

        ' When SoloFrontespizio is True, no attachment table is queried. Only the cover is built,
        ' in the Else branch at the end.
        If SoloFrontespizio = False Then
            ' TipoModelloIntra picks which group of attachment tables is read. An empty value,
            ' from a missing cover row or an unknown TIPO, falls to Case Else and only shows a
            ' message, with no pages built.
            Select Case TipoModelloIntra
                Case "INTRA1"

                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    frmProg.Refresh()
                    ' The cover page is built before any attachment, so it comes ahead of them in
                    ' the order of calls.
                    CreaIntra1Allegato1(ValEleFrontespizio)
                    '=============================================================================
                    TotaleImporto = 0
                    ' The total is reset to 0 before each section that keeps one, so every
                    ' section's total starts from zero.
                    Rs = New Recordset
                    ' ORDER BY C01PROGRESSIVO decides which rows share a page. Rows fill pages
                    ' strictly in progressive order, nine per page, as many as the template's rows.
                    Rs.Open("SELECT * FROM M_INTRA_1_BIS WHERE ID=" & Val(Idc) & " ORDER BY C01PROGRESSIVO", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

                    If Rs.EOF = False Then
                        ' The header cells come from the first row of this table only. For "M" the
                        ' month reuses Meseanno1 and Meseanno2 from the cover record. For "T" the
                        ' quarter is the second character of this row's PERIODO. Cells 4 and 5
                        ' take the first two characters of this row's anno.
                        Select Case Rs.Fields("PERIODICITA").Value
                            Case "M"
                                ValEleIntra1Allegato2(1) = Meseanno1
                                ValEleIntra1Allegato2(2) = Meseanno2
                                ValEleIntra1Allegato2(3) = ""
                            Case "T"
                                ValEleIntra1Allegato2(1) = ""
                                ValEleIntra1Allegato2(2) = ""
                                ValEleIntra1Allegato2(3) = Mid(Rs.Fields("PERIODO").Value, 2, 1)
                        End Select

                        ValEleIntra1Allegato2(4) = Mid(Rs.Fields("anno").Value, 1, 1)
                        ValEleIntra1Allegato2(5) = Mid(Rs.Fields("anno").Value, 2, 1)
                        ' The VAT characters fill cells 6 to 16. These lie below cell 17, where
                        ' every SvuotaCampi call in this section starts, so the header stays in
                        ' place for every page of the section.
                        ValEleIntra1Allegato2(6) = ListaStampata(1)
                        ValEleIntra1Allegato2(7) = ListaStampata(2)
                        ValEleIntra1Allegato2(8) = ListaStampata(3)
                        ValEleIntra1Allegato2(9) = ListaStampata(4)
                        ValEleIntra1Allegato2(10) = ListaStampata(5)
                        ValEleIntra1Allegato2(11) = ListaStampata(6)
                        ValEleIntra1Allegato2(12) = ListaStampata(7)
                        ValEleIntra1Allegato2(13) = ListaStampata(8)
                        ValEleIntra1Allegato2(14) = ListaStampata(9)
                        ValEleIntra1Allegato2(15) = ListaStampata(10)
                        ValEleIntra1Allegato2(16) = ListaStampata(11)

                        ' Incremento is the row position on the current page, from 1 to 9. It is
                        ' reset at the start of each section so a new section always begins at its
                        ' first row slot.
                        Incremento = 1
                        While Rs.EOF = False
                            ' Maps the row position on the page (1 to 9) to the index of its
                            ' first cell. The stride is 15 cells per row: slot = 17 + (Incremento
                            ' - 1) * 15. Row 4 starts at 62, and row 9 starts at 137 and ends at
                            ' 151, just below the total cell 152 that CreaIntra1Allegato2 reads.
                            ' Cases are string literals compared with a Short, so the match
                            ' depends on implicit conversion and Option Strict Off.
                            Select Case Incremento
                                Case "1"
                                    IndiceMaschera = 17
                                Case "2"
                                    IndiceMaschera = 32
                                Case "3"
                                    IndiceMaschera = 47
                                Case "4"
                                    IndiceMaschera = 62
                                Case "5"
                                    IndiceMaschera = 77
                                Case "6"
                                    IndiceMaschera = 92
                                Case "7"
                                    IndiceMaschera = 107
                                Case "8"
                                    IndiceMaschera = 122
                                Case "9"
                                    IndiceMaschera = 137
                                Case "10"
                                    IndiceMaschera = 152

                            End Select

                            ' The row's fifteen values take cells IndiceMaschera to IndiceMaschera
                            ' + 14. Slot 2, for example, fills cells 32 to 46, and slot 3 starts
                            ' at 47.
                            ValEleIntra1Allegato2(IndiceMaschera) = Rs.Fields("C01PROGRESSIVO").Value
                            ValEleIntra1Allegato2(IndiceMaschera + 1) = Rs.Fields("C02STATO").Value
                            ValEleIntra1Allegato2(IndiceMaschera + 2) = Rs.Fields("C03CODICEIVA").Value
                            ValEleIntra1Allegato2(IndiceMaschera + 3) = ""
                            ' A Null amount leaves its cell blank, and the check at the total
                            ' below skips it, so the row adds nothing to TotaleImporto.
                            If IsDBNull(Rs.Fields("C04AMMONTAREEURO").Value) = False Then
                                ValEleIntra1Allegato2(IndiceMaschera + 3) = FormatNumber(Rs.Fields("C04AMMONTAREEURO").Value, 0)
                            End If
                            ValEleIntra1Allegato2(IndiceMaschera + 4) = Rs.Fields("C05NATURATRANSA").Value
                            ValEleIntra1Allegato2(IndiceMaschera + 5) = Rs.Fields("C06NATURATRANSB").Value
                            ValEleIntra1Allegato2(IndiceMaschera + 6) = Rs.Fields("C07NOMENCLATURA").Value
                            ValEleIntra1Allegato2(IndiceMaschera + 7) = Rs.Fields("C08MASSANETTA").Value
                            ValEleIntra1Allegato2(IndiceMaschera + 8) = Rs.Fields("C09UNITASUPPLEMENTARI").Value
                            ValEleIntra1Allegato2(IndiceMaschera + 9) = Rs.Fields("C10VALSTATEURO").Value
                            ValEleIntra1Allegato2(IndiceMaschera + 10) = Rs.Fields("C11CONCONS").Value
                            ValEleIntra1Allegato2(IndiceMaschera + 11) = Rs.Fields("C12MODOTRASP").Value
                            ValEleIntra1Allegato2(IndiceMaschera + 12) = Rs.Fields("C13PAESEDEST").Value
                            ValEleIntra1Allegato2(IndiceMaschera + 13) = Rs.Fields("C14PROVORIG").Value
                            ValEleIntra1Allegato2(IndiceMaschera + 14) = Rs.Fields("C15PAESEORIG").Value

                            If IsDBNull(Rs.Fields("C04AMMONTAREEURO").Value) = False Then
                                TotaleImporto = TotaleImporto + Rs.Fields("C04AMMONTAREEURO").Value
                            End If

                            ' The ninth row fills the page. The page total cell is filled or
                            ' blanked first, and only then is the page built. TotaleImporto is not
                            ' reset here, so any total printed is cumulative from the first row of
                            ' the section, not a per-page sum. Incremento goes back to 1, so the
                            ' next row lands in slot 17 of a fresh page.
                            If Incremento = 9 Then
                                ' AbsolutePosition is the 1-based position of the current row.
                                ' With 20 rows, at the 9th row 20 > 9 holds, so cell 152 is
                                ' blanked because more rows follow. With 18 rows, at the 18th row
                                ' 18 > 18 fails, so the running total is printed on that page.
                                If Rs.RecordCount > Rs.AbsolutePosition Then
                                    ValEleIntra1Allegato2(152) = ""
                                Else
                                    ValEleIntra1Allegato2(152) = FormattaADestra(FormatNumber(TotaleImporto, 0), 13)
                                End If
                                Incremento = 1
                                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                                ' The page is built before the row cells are cleared. Reversing
                                ' these two calls would print a page with empty rows.
                                CreaIntra1Allegato2(ValEleIntra1Allegato2)
                                ' Clearing starts at 17, the first row cell, so the header cells 1
                                ' to 16 are outside the range passed in.
                                SvuotaCampi(ValEleIntra1Allegato2, 17, ValEleIntra1Allegato2.Length)
                            Else
                                Incremento = Incremento + 1
                            End If


                            ' MoveNext comes after the paging check, so the AbsolutePosition
                            ' compared above belongs to the row just placed on the page.
                            Rs.MoveNext()
                        End While

                    End If
                    ' Close runs whether or not any row was read, since the recordset was opened
                    ' in either case.
                    Rs.Close()
                    Rs = Nothing
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    frmProg.Refresh()
                    ' Builds the last, partly filled page. The full section total is always
                    ' written here. A section whose rows are an exact multiple of nine has already
                    ' been printed by the loop before this call runs. When the table has no rows
                    ' for this ID, the header block above is skipped but one page is still built,
                    ' with a total of 0.
                    ValEleIntra1Allegato2(152) = FormattaADestra(FormatNumber(TotaleImporto, 0), 13)
                    CreaIntra1Allegato2(ValEleIntra1Allegato2)
                    '==========================================================================================================
                    '==========================================================================================================
                    '==========================================================================================================
                    TotaleImporto = 0
                    Rs = New Recordset
                    ' The TER rows carry a sign field. The total here is a signed sum, and the
                    ' page also gets a sign cell next to the total.
                    Rs.Open("SELECT * FROM M_INTRA_1_TER WHERE ID=" & Val(Idc) & " ORDER BY C01PROGRESSIVO", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If Rs.EOF = False Then

                        Select Case Rs.Fields("PERIODICITA").Value
                            Case "M"
                                ValEleIntra1Allegato3(1) = Meseanno1
                                ValEleIntra1Allegato3(2) = Meseanno2
                                ValEleIntra1Allegato3(3) = ""
                            Case "T"
                                ValEleIntra1Allegato3(1) = ""
                                ValEleIntra1Allegato3(2) = ""
                                ValEleIntra1Allegato3(3) = Mid(Rs.Fields("PERIODO").Value, 2, 1)
                        End Select

                        ValEleIntra1Allegato3(4) = Mid(Rs.Fields("anno").Value, 1, 1)
                        ValEleIntra1Allegato3(5) = Mid(Rs.Fields("anno").Value, 2, 1)
                        ValEleIntra1Allegato3(6) = ListaStampata(1)
                        ValEleIntra1Allegato3(7) = ListaStampata(2)
                        ValEleIntra1Allegato3(8) = ListaStampata(3)
                        ValEleIntra1Allegato3(9) = ListaStampata(4)
                        ValEleIntra1Allegato3(10) = ListaStampata(5)
                        ValEleIntra1Allegato3(11) = ListaStampata(6)
                        ValEleIntra1Allegato3(12) = ListaStampata(7)
                        ValEleIntra1Allegato3(13) = ListaStampata(8)
                        ValEleIntra1Allegato3(14) = ListaStampata(9)
                        ValEleIntra1Allegato3(15) = ListaStampata(10)
                        ValEleIntra1Allegato3(16) = ListaStampata(11)
                        Incremento = 1
                        While Rs.EOF = False

                            ' The stride is 12 cells per row: slot = 17 + (Incremento - 1) * 12.
                            ' Nine rows per page: row 9 starts at 113 and ends at 124, followed by
                            ' the sign at 125 and the total at 126. Entries 127 to 167 are not
                            ' written in this section.
                            Select Case Incremento
                                Case "1"
                                    IndiceMaschera = 17
                                Case "2"
                                    IndiceMaschera = 29
                                Case "3"
                                    IndiceMaschera = 41
                                Case "4"
                                    IndiceMaschera = 53
                                Case "5"
                                    IndiceMaschera = 65
                                Case "6"
                                    IndiceMaschera = 77
                                Case "7"
                                    IndiceMaschera = 89
                                Case "8"
                                    IndiceMaschera = 101
                                Case "9"
                                    IndiceMaschera = 113
                                Case "10"
                                    IndiceMaschera = 125

                            End Select
                            ValEleIntra1Allegato3(IndiceMaschera) = Rs.Fields("C01PROGRESSIVO").Value
                            ' Every field is passed through FormattaADestra with its own second
                            ' argument: 2 for month, 1 for quarter, 4 for year, 12 for the VAT
                            ' code and 13 for amounts. Changing a field's length on the template
                            ' means changing that argument too.
                            ValEleIntra1Allegato3(IndiceMaschera + 1) = FormattaADestra(Rs.Fields("C02MESE").Value, 2)
                            ValEleIntra1Allegato3(IndiceMaschera + 2) = FormattaADestra(Rs.Fields("C03TRIMESTRE").Value, 1)
                            ValEleIntra1Allegato3(IndiceMaschera + 3) = FormattaADestra(Rs.Fields("C04ANNO").Value, 4)
                            ValEleIntra1Allegato3(IndiceMaschera + 4) = FormattaADestra(Rs.Fields("C05STATO").Value, 2)
                            ValEleIntra1Allegato3(IndiceMaschera + 5) = FormattaADestra(Rs.Fields("C06CODICEIVA").Value, 12)
                            ValEleIntra1Allegato3(IndiceMaschera + 6) = FormattaADestra(Rs.Fields("C07SEGNO").Value, 1)
                            ' The amount is first rounded and grouped by FormatNumber, then passed
                            ' to FormattaADestra with 13, the same argument used for the total
                            ' cell.
                            ValEleIntra1Allegato3(IndiceMaschera + 7) = FormattaADestra(FormatNumber(Rs.Fields("C08AMMONTAREEURO").Value, 0), 13)
                            ValEleIntra1Allegato3(IndiceMaschera + 8) = FormattaADestra(Rs.Fields("C09NATURATRANSA").Value, 1)
                            ValEleIntra1Allegato3(IndiceMaschera + 9) = FormattaADestra(Rs.Fields("C10NATURATRANSB").Value, 1)
                            ValEleIntra1Allegato3(IndiceMaschera + 10) = FormattaADestra(Rs.Fields("C11NOMENCLATURA").Value, 8)
                            ValEleIntra1Allegato3(IndiceMaschera + 11) = FormattaADestra(Rs.Fields("C12VALSTATEURO").Value, 13)

                            ' Only a "-" sign subtracts. Any other value, "+" or empty, adds. Rows
                            ' of 500 with "+" and 200 with "-" leave a total of 300.
                            If Rs.Fields("C07SEGNO").Value = "-" Then
                                TotaleImporto = TotaleImporto - Rs.Fields("C08AMMONTAREEURO").Value
                            Else
                                TotaleImporto = TotaleImporto + Rs.Fields("C08AMMONTAREEURO").Value
                            End If


                            ' As in BIS, a page holds nine rows. Here the total goes in cell 126
                            ' and its sign in cell 125.
                            If Incremento = 9 Then
                                If Rs.RecordCount > Rs.AbsolutePosition Then
                                    ValEleIntra1Allegato3(126) = ""
                                Else
                                    ValEleIntra1Allegato3(126) = FormattaADestra(FormatNumber(TotaleImporto, 0), 13)
                                End If
                                ' The sign cell 125 follows the total cell 126. When the total is
                                ' blanked, the sign is blanked too, so a page never shows a sign
                                ' without an amount.
                                If Len(ValEleIntra1Allegato3(126)) > 0 Then
                                    ' A negative total gets "-" and zero or more gets "+". For
                                    ' example, a running total of -150 puts "-" in cell 125.
                                    If TotaleImporto < 0 Then
                                        ValEleIntra1Allegato3(125) = "-"
                                    Else
                                        ValEleIntra1Allegato3(125) = "+"
                                    End If
                                Else
                                    ValEleIntra1Allegato3(125) = ""
                                End If


                                Incremento = 1
                                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                                frmProg.Refresh()
                                ' Like BIS, the page is built first and the row cells from 17 up
                                ' are cleared after it. The sign and total cells 125 and 126 lie
                                ' in that cleared range.
                                CreaIntra1Allegato3(ValEleIntra1Allegato3)
                                SvuotaCampi(ValEleIntra1Allegato3, 17, ValEleIntra1Allegato3.Length)
                            Else
                                Incremento = Incremento + 1
                            End If


                            Rs.MoveNext()
                        End While
                    End If
                    Rs.Close()
                    Rs = Nothing
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    frmProg.Refresh()
                    ' The last page always gets a sign. When the section had no rows, the total is
                    ' 0 and the sign is "+".
                    If TotaleImporto < 0 Then
                        ValEleIntra1Allegato3(125) = "-"
                    Else
                        ValEleIntra1Allegato3(125) = "+"
                    End If
                    ValEleIntra1Allegato3(126) = FormattaADestra(FormatNumber(TotaleImporto, 0), 13)
                    CreaIntra1Allegato3(ValEleIntra1Allegato3)
                    '==========================================================================================================
                    '==========================================================================================================
                    '==========================================================================================================
                    TotaleImporto = 0
                    Rs = New Recordset
                    ' The QUATER rows have no sign field, so every amount is added to the total.
                    Rs.Open("SELECT * FROM M_INTRA_1_QUATER WHERE ID=" & Val(Idc) & " ORDER BY C01PROGRESSIVO", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If Rs.EOF = False Then

                        Select Case Rs.Fields("PERIODICITA").Value
                            Case "M"
                                ValEleIntra1Allegato4(1) = Meseanno1
                                ValEleIntra1Allegato4(2) = Meseanno2
                                ValEleIntra1Allegato4(3) = ""
                            Case "T"
                                ValEleIntra1Allegato4(1) = ""
                                ValEleIntra1Allegato4(2) = ""
                                ValEleIntra1Allegato4(3) = Mid(Rs.Fields("PERIODO").Value, 2, 1)
                        End Select

                        ValEleIntra1Allegato4(4) = Mid(Rs.Fields("anno").Value, 1, 1)
                        ValEleIntra1Allegato4(5) = Mid(Rs.Fields("anno").Value, 2, 1)
                        ValEleIntra1Allegato4(6) = ListaStampata(1)
                        ValEleIntra1Allegato4(7) = ListaStampata(2)
                        ValEleIntra1Allegato4(8) = ListaStampata(3)
                        ValEleIntra1Allegato4(9) = ListaStampata(4)
                        ValEleIntra1Allegato4(10) = ListaStampata(5)
                        ValEleIntra1Allegato4(11) = ListaStampata(6)
                        ValEleIntra1Allegato4(12) = ListaStampata(7)
                        ValEleIntra1Allegato4(13) = ListaStampata(8)
                        ValEleIntra1Allegato4(14) = ListaStampata(9)
                        ValEleIntra1Allegato4(15) = ListaStampata(10)
                        ValEleIntra1Allegato4(16) = ListaStampata(11)
                        Incremento = 1
                        While Rs.EOF = False

                            ' The stride is 10 cells per row: slot = 17 + (Incremento - 1) * 10.
                            ' Nine rows per page: row 9 starts at 97 and ends at 106, and the
                            ' total goes in 107.
                            Select Case Incremento
                                Case "1"
                                    IndiceMaschera = 17
                                Case "2"
                                    IndiceMaschera = 27
                                Case "3"
                                    IndiceMaschera = 37
                                Case "4"
                                    IndiceMaschera = 47
                                Case "5"
                                    IndiceMaschera = 57
                                Case "6"
                                    IndiceMaschera = 67
                                Case "7"
                                    IndiceMaschera = 77
                                Case "8"
                                    IndiceMaschera = 87
                                Case "9"
                                    IndiceMaschera = 97
                                Case "10"
                                    IndiceMaschera = 107

                            End Select
                            ValEleIntra1Allegato4(IndiceMaschera) = Rs.Fields("C01PROGRESSIVO").Value
                            ' As in TER, each value goes through FormattaADestra with its own
                            ' second argument, such as 2 for the state and 12 for the VAT code.
                            ValEleIntra1Allegato4(IndiceMaschera + 1) = FormattaADestra(Rs.Fields("C02STATO").Value, 2)
                            ValEleIntra1Allegato4(IndiceMaschera + 2) = FormattaADestra(Rs.Fields("C03CODICEIVA").Value, 12)
                            ValEleIntra1Allegato4(IndiceMaschera + 3) = FormattaADestra(FormatNumber(Rs.Fields("C04AMMONTAREEURO").Value, 0), 13)
                            ValEleIntra1Allegato4(IndiceMaschera + 4) = Rs.Fields("C05NUMEROFT").Value
                            ' Only values that IsDate accepts are formatted as short dates by the
                            ' regional settings. Anything else, Null included, prints ten spaces
                            ' in that cell.
                            If IsDate(Rs.Fields("C06DATAFT").Value) = True Then
                                ValEleIntra1Allegato4(IndiceMaschera + 5) = FormatDateTime(CDate(Rs.Fields("C06DATAFT").Value), DateFormat.ShortDate)
                            Else
                                ValEleIntra1Allegato4(IndiceMaschera + 5) = Space(10)
                            End If
                            ValEleIntra1Allegato4(IndiceMaschera + 6) = FormattaADestra(Rs.Fields("C07CODICESERVIZIO").Value, 6)
                            ' Only the first character of the two mode fields is kept, whatever
                            ' their stored length.
                            ValEleIntra1Allegato4(IndiceMaschera + 7) = FormattaADestra(Mid(Rs.Fields("C08MODEROGAZIONE").Value, 1, 1), 1)
                            ValEleIntra1Allegato4(IndiceMaschera + 8) = FormattaADestra(Mid(Rs.Fields("C09MODINCASSO").Value, 1, 1), 1)
                            ValEleIntra1Allegato4(IndiceMaschera + 9) = FormattaADestra(Rs.Fields("C10PAESEPAG").Value, 2)
                            TotaleImporto = TotaleImporto + Rs.Fields("C04AMMONTAREEURO").Value

                            ' Nine rows per page, and the total goes in cell 107, the first cell
                            ' after row 9.
                            If Incremento = 9 Then
                                If Rs.RecordCount > Rs.AbsolutePosition Then
                                    ValEleIntra1Allegato4(107) = ""
                                Else
                                    ValEleIntra1Allegato4(107) = FormattaADestra(FormatNumber(TotaleImporto, 0), 13)
                                End If
                                Incremento = 1
                                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                                frmProg.Refresh()
                                CreaIntra1Allegato4(ValEleIntra1Allegato4)
                                SvuotaCampi(ValEleIntra1Allegato4, 17, ValEleIntra1Allegato4.Length)
                            Else
                                Incremento = Incremento + 1
                            End If


                            Rs.MoveNext()
                        End While
                    End If
                    Rs.Close()
                    Rs = Nothing
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    frmProg.Refresh()
                    ' The last page always carries the full section total in cell 107, 0 when the
                    ' table had no rows.
                    ValEleIntra1Allegato4(107) = FormattaADestra(FormatNumber(TotaleImporto, 0), 13)
                    CreaIntra1Allegato4(ValEleIntra1Allegato4)
                    '==========================================================================================================
                    '==========================================================================================================
                    '==========================================================================================================
                    TotaleImporto = 0

                    Rs = New Recordset
                    ' The QUINQUIES rows fill ten slots per page, not nine, and the section total
                    ' is unsigned.
                    Rs.Open("SELECT * FROM M_INTRA_1_QUINQUIES WHERE ID=" & Val(Idc) & " ORDER BY C01PROGRESSIVO", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If Rs.EOF = False Then

                        Select Case Rs.Fields("PERIODICITA").Value
                            Case "M"
                                ValEleIntra1Allegato5(1) = Meseanno1
                                ValEleIntra1Allegato5(2) = Meseanno2
                                ValEleIntra1Allegato5(3) = ""
                            Case "T"
                                ValEleIntra1Allegato5(1) = ""
                                ValEleIntra1Allegato5(2) = ""
                                ValEleIntra1Allegato5(3) = Mid(Rs.Fields("PERIODO").Value, 2, 1)
                        End Select

                        ValEleIntra1Allegato5(4) = Mid(Rs.Fields("anno").Value, 1, 1)
                        ValEleIntra1Allegato5(5) = Mid(Rs.Fields("anno").Value, 2, 1)
                        ValEleIntra1Allegato5(6) = ListaStampata(1)
                        ValEleIntra1Allegato5(7) = ListaStampata(2)
                        ValEleIntra1Allegato5(8) = ListaStampata(3)
                        ValEleIntra1Allegato5(9) = ListaStampata(4)
                        ValEleIntra1Allegato5(10) = ListaStampata(5)
                        ValEleIntra1Allegato5(11) = ListaStampata(6)
                        ValEleIntra1Allegato5(12) = ListaStampata(7)
                        ValEleIntra1Allegato5(13) = ListaStampata(8)
                        ValEleIntra1Allegato5(14) = ListaStampata(9)
                        ValEleIntra1Allegato5(15) = ListaStampata(10)
                        ValEleIntra1Allegato5(16) = ListaStampata(11)
                        Incremento = 1
                        While Rs.EOF = False

                            ' The stride is 14 cells per row: slot = 17 + (Incremento - 1) * 14.
                            ' Row 10 starts at 143 and ends at 156, so the total lands in 157, the
                            ' last index of ValEleIntra1Allegato5.
                            Select Case Incremento
                                Case "1"
                                    IndiceMaschera = 17
                                Case "2"
                                    IndiceMaschera = 31
                                Case "3"
                                    IndiceMaschera = 45
                                Case "4"
                                    IndiceMaschera = 59
                                Case "5"
                                    IndiceMaschera = 73
                                Case "6"
                                    IndiceMaschera = 87
                                Case "7"
                                    IndiceMaschera = 101
                                Case "8"
                                    IndiceMaschera = 115
                                Case "9"
                                    IndiceMaschera = 129
                                Case "10"
                                    IndiceMaschera = 143

                            End Select
                            ValEleIntra1Allegato5(IndiceMaschera) = Rs.Fields("C01PROGRESSIVO").Value
                            ' Format with "000000" pads the number with leading zeros to six
                            ' digits before FormattaADestra is applied, so 123 becomes "000123".
                            ValEleIntra1Allegato5(IndiceMaschera + 1) = FormattaADestra(Format(Rs.Fields("C02SEZDOGANALE").Value, "000000"), 6)
                            ValEleIntra1Allegato5(IndiceMaschera + 2) = FormattaADestra(Rs.Fields("C03ANNO").Value, 4)
                            ValEleIntra1Allegato5(IndiceMaschera + 3) = FormattaADestra(Rs.Fields("C04PROTOCOLLO").Value, 8)
                            ValEleIntra1Allegato5(IndiceMaschera + 4) = Rs.Fields("C05PROGSEZ3").Value
                            ValEleIntra1Allegato5(IndiceMaschera + 5) = FormattaADestra(Rs.Fields("C06STATO").Value, 2)
                            ValEleIntra1Allegato5(IndiceMaschera + 6) = FormattaADestra(Rs.Fields("C07CODICEIVA").Value, 12)
                            ' Unlike the other amount cells of INTRA1, this amount is only rounded
                            ' by FormatNumber and is not passed through FormattaADestra.
                            ValEleIntra1Allegato5(IndiceMaschera + 7) = FormatNumber(Rs.Fields("C08AMMONTAREEURO").Value, 0)
                            ValEleIntra1Allegato5(IndiceMaschera + 8) = Rs.Fields("C09NUMEROFT").Value
                            If IsDate(Rs.Fields("C10DATAFT").Value) = True Then
                                ValEleIntra1Allegato5(IndiceMaschera + 9) = FormatDateTime(CDate(Rs.Fields("C10DATAFT").Value), DateFormat.ShortDate)
                            Else
                                ValEleIntra1Allegato5(IndiceMaschera + 9) = ""
                            End If
                            ValEleIntra1Allegato5(IndiceMaschera + 10) = FormattaADestra(Rs.Fields("C11CODICESERVIZIO").Value, 6)
                            ValEleIntra1Allegato5(IndiceMaschera + 11) = FormattaADestra(Mid(Rs.Fields("C12MODEROGAZIONE").Value, 1, 1), 1)
                            ValEleIntra1Allegato5(IndiceMaschera + 12) = FormattaADestra(Mid(Rs.Fields("C13MODINCASSO").Value, 1, 1), 1)
                            ValEleIntra1Allegato5(IndiceMaschera + 13) = FormattaADestra(Rs.Fields("C14PAESEPAG").Value, 2)
                            TotaleImporto = TotaleImporto + Rs.Fields("C08AMMONTAREEURO").Value

                            ' Pages break at the tenth row, matching the ten slots above. A full
                            ' page therefore holds rows 1 to 10 before cells from 17 up are
                            ' cleared.
                            If Incremento = 10 Then
                                If Rs.RecordCount > Rs.AbsolutePosition Then
                                    ValEleIntra1Allegato5(157) = ""
                                Else
                                    ' The total in cell 157 is rounded by FormatNumber only, like
                                    ' the row amounts of this section.
                                    ValEleIntra1Allegato5(157) = FormatNumber(TotaleImporto, 0)
                                End If
                                Incremento = 1
                                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                                frmProg.Refresh()
                                CreaIntra1Allegato5(ValEleIntra1Allegato5)
                                SvuotaCampi(ValEleIntra1Allegato5, 17, ValEleIntra1Allegato5.Length)
                            Else
                                Incremento = Incremento + 1
                            End If


                            Rs.MoveNext()
                        End While
                    End If
                    Rs.Close()
                    Rs = Nothing
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    frmProg.Refresh()

                    ' The last page gets the full section total, 0 when the table had no rows.
                    ValEleIntra1Allegato5(157) = FormatNumber(TotaleImporto, 0)
                    CreaIntra1Allegato5(ValEleIntra1Allegato5)
                    '==========================================================================================================
                    '==========================================================================================================
                    '==========================================================================================================

                    Rs = New Recordset
                    ' SEXSIES keeps no total, so TotaleImporto is neither reset nor used for this
                    ' table.
                    Rs.Open("SELECT * FROM M_INTRA_1_SEXSIES WHERE ID=" & Val(Idc) & " ORDER BY C01PROGRESSIVO", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    ' The header cells are filled only when the table has rows. For an empty table
                    ' the final page below gets no header values from this section.
                    If Rs.EOF = False Then

                        Select Case Rs.Fields("PERIODICITA").Value
                            Case "M"
                                ValEleIntra1Allegato6(1) = Meseanno1
                                ValEleIntra1Allegato6(2) = Meseanno2
                                ValEleIntra1Allegato6(3) = ""
                            Case "T"
                                ValEleIntra1Allegato6(1) = ""
                                ValEleIntra1Allegato6(2) = ""
                                ValEleIntra1Allegato6(3) = Mid(Rs.Fields("PERIODO").Value, 2, 1)
                        End Select

                        ValEleIntra1Allegato6(4) = Mid(Rs.Fields("anno").Value, 1, 1)
                        ValEleIntra1Allegato6(5) = Mid(Rs.Fields("anno").Value, 2, 1)
                        ValEleIntra1Allegato6(6) = ListaStampata(1)
                        ValEleIntra1Allegato6(7) = ListaStampata(2)
                        ValEleIntra1Allegato6(8) = ListaStampata(3)
                        ValEleIntra1Allegato6(9) = ListaStampata(4)
                        ValEleIntra1Allegato6(10) = ListaStampata(5)
                        ValEleIntra1Allegato6(11) = ListaStampata(6)
                        ValEleIntra1Allegato6(12) = ListaStampata(7)
                        ValEleIntra1Allegato6(13) = ListaStampata(8)
                        ValEleIntra1Allegato6(14) = ListaStampata(9)
                        ValEleIntra1Allegato6(15) = ListaStampata(10)
                        ValEleIntra1Allegato6(16) = ListaStampata(11)
                        Incremento = 1
                    End If

                    ' This loop sits outside the EOF check, but on an empty recordset EOF is
                    ' already True, so it does not run.
                    While Rs.EOF = False
                        ' The stride is 6 cells per row: slot = 17 + (Incremento - 1) * 6. Nine rows
                        ' per page, row 9 ends at 70. This section keeps no amount and no total.
                        Select Case Incremento
                            Case "1"
                                IndiceMaschera = 17
                            Case "2"
                                IndiceMaschera = 23
                            Case "3"
                                IndiceMaschera = 29
                            Case "4"
                                IndiceMaschera = 35
                            Case "5"
                                IndiceMaschera = 41
                            Case "6"
                                IndiceMaschera = 47
                            Case "7"
                                IndiceMaschera = 53
                            Case "8"
                                IndiceMaschera = 59
                            Case "9"
                                IndiceMaschera = 65
                            Case "10"
                                IndiceMaschera = 71
                        End Select

                        ValEleIntra1Allegato6(IndiceMaschera) = Rs.Fields("C01PROGRESSIVO").Value
                        ValEleIntra1Allegato6(IndiceMaschera + 1) = Rs.Fields("C02STATO").Value
                        ValEleIntra1Allegato6(IndiceMaschera + 2) = Rs.Fields("C03CODICEIVA").Value
                        ValEleIntra1Allegato6(IndiceMaschera + 3) = ""
                        ' Only the first two characters of the operation type are kept, with
                        ' spaces trimmed, so " 5xyz" becomes "5". An empty value leaves the cell
                        ' as "".
                        If Len(Rs.Fields("C04TIPOOPERAZIONE").Value) > 0 Then
                            ValEleIntra1Allegato6(IndiceMaschera + 3) = Trim(Mid(Rs.Fields("C04TIPOOPERAZIONE").Value, 1, 2))
                        End If
                        ValEleIntra1Allegato6(IndiceMaschera + 4) = Rs.Fields("C05STATO").Value
                        ValEleIntra1Allegato6(IndiceMaschera + 5) = Rs.Fields("C06CODICEIVA").Value

                        ' Nine rows per page with no total cell. The page is built and cleared
                        ' from 17 when the ninth slot is filled.
                        If Incremento = 9 Then
                            Incremento = 1
                            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                            frmProg.Refresh()
                            CreaIntra1Allegato6(ValEleIntra1Allegato6)
                            SvuotaCampi(ValEleIntra1Allegato6, 17, ValEleIntra1Allegato6.Length)
                        Else
                            Incremento = Incremento + 1
                        End If


                        Rs.MoveNext()
                    End While

                    Rs.Close()
                    Rs = Nothing
                    ' This call always runs, so the section always yields at least one page, even
                    ' with no rows or when the last page was already built in the loop.
                    CreaIntra1Allegato6(ValEleIntra1Allegato6)

                ' The INTRA2 group has four attachment tables after the cover. Each array is
                ' passed to the builder numbered one higher.
                Case "INTRA2"

                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    frmProg.Refresh()
                    ' The INTRA2 cover is built from the same ValEleFrontespizio cells as the
                    ' INTRA1 cover.
                    CreaIntra2Allegato1(ValEleFrontespizio)
                    '==========================================================================================================
                    '==========================================================================================================
                    '==========================================================================================================
                    TotaleImporto = 0
                    Rs = New Recordset
                    ' BIS rows for INTRA2 fill ten slots per page. Their amounts are added without
                    ' a sign, as in INTRA1 BIS but with no DBNull check.
                    Rs.Open("SELECT * FROM M_INTRA_2_BIS WHERE ID=" & Val(Idc) & " ORDER BY C01PROGRESSIVO", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If Rs.EOF = False Then

                        ' The header is built the same way as in every INTRA1 section: the month
                        ' from the cover record, or the quarter and year from this table's first
                        ' row, plus the VAT characters.
                        Select Case Rs.Fields("PERIODICITA").Value
                            Case "M"
                                ValEleIntra2Allegato1(1) = Meseanno1
                                ValEleIntra2Allegato1(2) = Meseanno2
                                ValEleIntra2Allegato1(3) = ""
                            Case "T"
                                ValEleIntra2Allegato1(1) = ""
                                ValEleIntra2Allegato1(2) = ""
                                ValEleIntra2Allegato1(3) = Mid(Rs.Fields("PERIODO").Value, 2, 1)
                        End Select

                        ValEleIntra2Allegato1(4) = Mid(Rs.Fields("anno").Value, 1, 1)
                        ValEleIntra2Allegato1(5) = Mid(Rs.Fields("anno").Value, 2, 1)
                        ValEleIntra2Allegato1(6) = ListaStampata(1)
                        ValEleIntra2Allegato1(7) = ListaStampata(2)
                        ValEleIntra2Allegato1(8) = ListaStampata(3)
                        ValEleIntra2Allegato1(9) = ListaStampata(4)
                        ValEleIntra2Allegato1(10) = ListaStampata(5)
                        ValEleIntra2Allegato1(11) = ListaStampata(6)
                        ValEleIntra2Allegato1(12) = ListaStampata(7)
                        ValEleIntra2Allegato1(13) = ListaStampata(8)
                        ValEleIntra2Allegato1(14) = ListaStampata(9)
                        ValEleIntra2Allegato1(15) = ListaStampata(10)
                        ValEleIntra2Allegato1(16) = ListaStampata(11)
                        Incremento = 1
                        While Rs.EOF = False
                            ' The stride is 16 cells per row: slot = 17 + (Incremento - 1) * 16.
                            ' Row 10 starts at 161 and ends at 176. The template has room for 12
                            ' rows, so the total goes in 209, the last cell CreaIntra2Allegato2 reads.
                            Select Case Incremento
                                Case "1"
                                    IndiceMaschera = 17
                                Case "2"
                                    IndiceMaschera = 33
                                Case "3"
                                    IndiceMaschera = 49
                                Case "4"
                                    IndiceMaschera = 65
                                Case "5"
                                    IndiceMaschera = 81
                                Case "6"
                                    IndiceMaschera = 97
                                Case "7"
                                    IndiceMaschera = 113
                                Case "8"
                                    IndiceMaschera = 129
                                Case "9"
                                    IndiceMaschera = 145
                                Case "10"
                                    IndiceMaschera = 161
                            End Select

                            ValEleIntra2Allegato1(IndiceMaschera) = Rs.Fields("C01PROGRESSIVO").Value
                            ValEleIntra2Allegato1(IndiceMaschera + 1) = FormattaADestra(Rs.Fields("C02STATO").Value, 2)
                            ValEleIntra2Allegato1(IndiceMaschera + 2) = Rs.Fields("C03CODICEIVA").Value
                            ' The euro amount is rounded and grouped, then passed to
                            ' FormattaADestra with 13. The currency amount in the next cell is
                            ' passed as stored, without FormatNumber.
                            ValEleIntra2Allegato1(IndiceMaschera + 3) = FormattaADestra(FormatNumber(Rs.Fields("C04AMMONTAREEURO").Value, 0), 13)
                            ValEleIntra2Allegato1(IndiceMaschera + 4) = FormattaADestra(Rs.Fields("C05AMMONTAREVALUTA").Value, 13)
                            ValEleIntra2Allegato1(IndiceMaschera + 5) = FormattaADestra(Rs.Fields("C06NATURATRANSA").Value, 1)
                            ValEleIntra2Allegato1(IndiceMaschera + 6) = FormattaADestra(Rs.Fields("C07NATURATRANSB").Value, 1)
                            ValEleIntra2Allegato1(IndiceMaschera + 7) = FormattaADestra(Rs.Fields("C08NOMENCLATURA").Value, 8)
                            ValEleIntra2Allegato1(IndiceMaschera + 8) = Rs.Fields("C09MASSANETTA").Value
                            ValEleIntra2Allegato1(IndiceMaschera + 9) = FormattaADestra(Rs.Fields("C10UNITASUPPLEMENTARI").Value, 10)
                            ValEleIntra2Allegato1(IndiceMaschera + 10) = FormattaADestra(Rs.Fields("C11VALSTATEURO").Value, 13)
                            ValEleIntra2Allegato1(IndiceMaschera + 11) = FormattaADestra(Rs.Fields("C12CONCONS").Value, 1)
                            ValEleIntra2Allegato1(IndiceMaschera + 12) = FormattaADestra(Rs.Fields("C13MODOTRASP").Value, 1)
                            ValEleIntra2Allegato1(IndiceMaschera + 13) = FormattaADestra(Rs.Fields("C14PAESEPROV").Value, 2)
                            ValEleIntra2Allegato1(IndiceMaschera + 14) = FormattaADestra(Rs.Fields("C15PROVORIG").Value, 2)
                            ValEleIntra2Allegato1(IndiceMaschera + 15) = FormattaADestra(Rs.Fields("C16PROVDEST").Value, 2)

                            ' Only the euro amount is summed, and the currency amount is not.
                            ' Every row adds, since this table has no sign field.
                            TotaleImporto = TotaleImporto + Rs.Fields("C04AMMONTAREEURO").Value
                            ' Pages break at the tenth row, and the total cell is the 209
                            ' described above.
                            If Incremento = 10 Then
                                If Rs.RecordCount > Rs.AbsolutePosition Then
                                    ValEleIntra2Allegato1(209) = ""
                                Else
                                    ValEleIntra2Allegato1(209) = FormattaADestra(FormatNumber(TotaleImporto, 0), 13)
                                End If
                                Incremento = 1
                                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                                frmProg.Refresh()
                                ' The page for ValEleIntra2Allegato1 is built by
                                ' CreaIntra2Allegato2, one number higher.
                                CreaIntra2Allegato2(ValEleIntra2Allegato1)
                                SvuotaCampi(ValEleIntra2Allegato1, 17, ValEleIntra2Allegato1.Length)
                            Else
                                Incremento = Incremento + 1
                            End If


                            Rs.MoveNext()
                        End While

                    End If

                    Rs.Close()
                    Rs = Nothing
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    frmProg.Refresh()
                    ' The last page always gets the full section total, 0 when the table had no
                    ' rows.
                    ValEleIntra2Allegato1(209) = FormattaADestra(FormatNumber(TotaleImporto, 0), 13)
                    CreaIntra2Allegato2(ValEleIntra2Allegato1)

                    '==========================================================================================================
                    '==========================================================================================================
                    '==========================================================================================================

                    TotaleImporto = 0
                    Rs = New Recordset
                    ' TER rows for INTRA2 are signed like INTRA1 TER, but a page holds eight rows,
                    ' not nine.
                    Rs.Open("SELECT * FROM M_INTRA_2_TER WHERE ID=" & Val(Idc) & " ORDER BY C01PROGRESSIVO", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If Rs.EOF = False Then

                        Select Case Rs.Fields("PERIODICITA").Value
                            Case "M"
                                ValEleIntra2Allegato2(1) = Meseanno1
                                ValEleIntra2Allegato2(2) = Meseanno2
                                ValEleIntra2Allegato2(3) = ""
                            Case "T"
                                ValEleIntra2Allegato2(1) = ""
                                ValEleIntra2Allegato2(2) = ""
                                ValEleIntra2Allegato2(3) = Mid(Rs.Fields("PERIODO").Value, 2, 1)
                        End Select

                        ValEleIntra2Allegato2(4) = Mid(Rs.Fields("anno").Value, 1, 1)
                        ValEleIntra2Allegato2(5) = Mid(Rs.Fields("anno").Value, 2, 1)
                        ValEleIntra2Allegato2(6) = ListaStampata(1)
                        ValEleIntra2Allegato2(7) = ListaStampata(2)
                        ValEleIntra2Allegato2(8) = ListaStampata(3)
                        ValEleIntra2Allegato2(9) = ListaStampata(4)
                        ValEleIntra2Allegato2(10) = ListaStampata(5)
                        ValEleIntra2Allegato2(11) = ListaStampata(6)
                        ValEleIntra2Allegato2(12) = ListaStampata(7)
                        ValEleIntra2Allegato2(13) = ListaStampata(8)
                        ValEleIntra2Allegato2(14) = ListaStampata(9)
                        ValEleIntra2Allegato2(15) = ListaStampata(10)
                        ValEleIntra2Allegato2(16) = ListaStampata(11)
                        Incremento = 1
                        While Rs.EOF = False
                            ' The stride is 12 cells per row, the same layout as the INTRA1 TER
                            ' section. Eight rows per page: row 8 ends at 112, the sign goes in 113
                            ' and the total in 114.
                            Select Case Incremento
                                Case "1"
                                    IndiceMaschera = 17
                                Case "2"
                                    IndiceMaschera = 29
                                Case "3"
                                    IndiceMaschera = 41
                                Case "4"
                                    IndiceMaschera = 53
                                Case "5"
                                    IndiceMaschera = 65
                                Case "6"
                                    IndiceMaschera = 77
                                Case "7"
                                    IndiceMaschera = 89
                                Case "8"
                                    IndiceMaschera = 101
                                Case "9"
                                    IndiceMaschera = 113
                                Case "10"
                                    IndiceMaschera = 125

                            End Select
                            ValEleIntra2Allegato2(IndiceMaschera) = Rs.Fields("C01PROGRESSIVO").Value
                            ValEleIntra2Allegato2(IndiceMaschera + 1) = FormattaADestra(Rs.Fields("C02MESE").Value, 2)
                            ValEleIntra2Allegato2(IndiceMaschera + 2) = FormattaADestra(Rs.Fields("C03TRIMESTRE").Value, 1)
                            ValEleIntra2Allegato2(IndiceMaschera + 3) = FormattaADestra(Rs.Fields("C04ANNO").Value, 4)
                            ValEleIntra2Allegato2(IndiceMaschera + 4) = FormattaADestra(Rs.Fields("C05STATO").Value, 2)
                            ' The VAT code is copied as stored here, while the neighbouring fields
                            ' go through FormattaADestra.
                            ValEleIntra2Allegato2(IndiceMaschera + 5) = Rs.Fields("C06CODICEIVA").Value
                            ValEleIntra2Allegato2(IndiceMaschera + 6) = FormattaADestra(Rs.Fields("C07SEGNO").Value, 1)
                            ValEleIntra2Allegato2(IndiceMaschera + 7) = FormattaADestra(FormatNumber(Rs.Fields("C08AMMONTAREEURO").Value, 0), 13)
                            ' The currency amount is rounded and right-aligned like the euro
                            ' amount, but it is not part of TotaleImporto.
                            ValEleIntra2Allegato2(IndiceMaschera + 8) = FormattaADestra(FormatNumber(Rs.Fields("C09AMMONTAREVALUTA").Value, 0), 13)
                            ValEleIntra2Allegato2(IndiceMaschera + 9) = FormattaADestra(Rs.Fields("C10NATURATRANS").Value, 1)
                            ValEleIntra2Allegato2(IndiceMaschera + 10) = FormattaADestra(Rs.Fields("C11NOMENCLATURA").Value, 8)
                            ValEleIntra2Allegato2(IndiceMaschera + 11) = FormattaADestra(Rs.Fields("C12VALSTATEURO").Value, 13)


                            ' Same sign rule as INTRA1 TER: only "-" subtracts and any other value
                            ' adds.
                            If Rs.Fields("C07SEGNO").Value = "-" Then
                                TotaleImporto = TotaleImporto - Rs.Fields("C08AMMONTAREEURO").Value
                            Else
                                TotaleImporto = TotaleImporto + Rs.Fields("C08AMMONTAREEURO").Value
                            End If

                            ' Pages break at the eighth row, so rows 9 and 10 of the slot table
                            ' are never filled on a page.
                            If Incremento = 8 Then
                                If Rs.RecordCount > Rs.AbsolutePosition Then
                                    ValEleIntra2Allegato2(114) = ""
                                Else
                                    ValEleIntra2Allegato2(114) = FormattaADestra(FormatNumber(TotaleImporto, 0), 13)
                                End If
                                Incremento = 1
                                ' The sign is set after Incremento is reset, which is harmless
                                ' because the sign depends only on cell 114 and TotaleImporto.
                                If Len(ValEleIntra2Allegato2(114)) > 0 Then
                                    If TotaleImporto < 0 Then
                                        ValEleIntra2Allegato2(113) = "-"
                                    Else
                                        ValEleIntra2Allegato2(113) = "+"
                                    End If
                                Else
                                    ValEleIntra2Allegato2(113) = ""
                                End If

                                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                                frmProg.Refresh()
                                ' ValEleIntra2Allegato2 is built by CreaIntra2Allegato3, keeping
                                ' the offset of one between array and builder.
                                CreaIntra2Allegato3(ValEleIntra2Allegato2)
                                SvuotaCampi(ValEleIntra2Allegato2, 17, ValEleIntra2Allegato2.Length)
                            Else
                                Incremento = Incremento + 1
                            End If

                            Rs.MoveNext()
                        End While
                    End If

                    Rs.Close()
                    Rs = Nothing
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    frmProg.Refresh()
                    ' The last page always gets a sign and the full signed total. With no rows
                    ' that is "+" and 0.
                    If TotaleImporto < 0 Then
                        ValEleIntra2Allegato2(113) = "-"
                    Else
                        ValEleIntra2Allegato2(113) = "+"
                    End If
                    ValEleIntra2Allegato2(114) = FormattaADestra(FormatNumber(TotaleImporto, 0), 13)
                    CreaIntra2Allegato3(ValEleIntra2Allegato2)
                    '==========================================================================================================
                    '==========================================================================================================
                    '==========================================================================================================
                    TotaleImporto = 0
                    Rs = New Recordset
                    ' QUATER rows for INTRA2 have no sign, eight slots per page, and a total in
                    ' cell 105.
                    Rs.Open("SELECT * FROM M_INTRA_2_QUATER WHERE ID=" & Val(Idc) & " ORDER BY C01PROGRESSIVO", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

                    If Rs.EOF = False Then

                        Select Case Rs.Fields("PERIODICITA").Value
                            Case "M"
                                ValEleIntra2Allegato3(1) = Meseanno1
                                ValEleIntra2Allegato3(2) = Meseanno2
                                ValEleIntra2Allegato3(3) = ""
                            Case "T"
                                ValEleIntra2Allegato3(1) = ""
                                ValEleIntra2Allegato3(2) = ""
                                ValEleIntra2Allegato3(3) = Mid(Rs.Fields("PERIODO").Value, 2, 1)
                        End Select

                        ValEleIntra2Allegato3(4) = Mid(Rs.Fields("anno").Value, 1, 1)
                        ValEleIntra2Allegato3(5) = Mid(Rs.Fields("anno").Value, 2, 1)
                        ValEleIntra2Allegato3(6) = ListaStampata(1)
                        ValEleIntra2Allegato3(7) = ListaStampata(2)
                        ValEleIntra2Allegato3(8) = ListaStampata(3)
                        ValEleIntra2Allegato3(9) = ListaStampata(4)
                        ValEleIntra2Allegato3(10) = ListaStampata(5)
                        ValEleIntra2Allegato3(11) = ListaStampata(6)
                        ValEleIntra2Allegato3(12) = ListaStampata(7)
                        ValEleIntra2Allegato3(13) = ListaStampata(8)
                        ValEleIntra2Allegato3(14) = ListaStampata(9)
                        ValEleIntra2Allegato3(15) = ListaStampata(10)
                        ValEleIntra2Allegato3(16) = ListaStampata(11)
                        Incremento = 1
                        While Rs.EOF = False

                            ' The stride is 11 cells per row: slot = 17 + (Incremento - 1) * 11.
                            ' Eight rows per page: row 8 starts at 94 and ends at 104, and the
                            ' total goes in 105.
                            Select Case Incremento
                                Case "1"
                                    IndiceMaschera = 17
                                Case "2"
                                    IndiceMaschera = 28
                                Case "3"
                                    IndiceMaschera = 39
                                Case "4"
                                    IndiceMaschera = 50
                                Case "5"
                                    IndiceMaschera = 61
                                Case "6"
                                    IndiceMaschera = 72
                                Case "7"
                                    IndiceMaschera = 83
                                Case "8"
                                    IndiceMaschera = 94
                                Case "9"
                                    IndiceMaschera = 105
                                Case "10"
                                    IndiceMaschera = 116

                            End Select
                            ValEleIntra2Allegato3(IndiceMaschera) = Rs.Fields("C01PROGRESSIVO").Value
                            ValEleIntra2Allegato3(IndiceMaschera + 1) = Rs.Fields("C02STATO").Value
                            ValEleIntra2Allegato3(IndiceMaschera + 2) = Rs.Fields("C03CODICEIVA").Value
                            ' Both amounts are only rounded by FormatNumber, with no
                            ' FormattaADestra. Only the euro amount is summed below.
                            ValEleIntra2Allegato3(IndiceMaschera + 3) = FormatNumber(Rs.Fields("C04AMMONTAREEURO").Value, 0)
                            ValEleIntra2Allegato3(IndiceMaschera + 4) = FormatNumber(Rs.Fields("C05AMMONTAREVALUTA").Value, 0)
                            ValEleIntra2Allegato3(IndiceMaschera + 5) = Rs.Fields("C06NUMEROFT").Value
                            ' A value that is not a date prints ten spaces, as in INTRA1 QUATER.
                            If IsDate(Rs.Fields("C07DATAFT").Value) = True Then
                                ValEleIntra2Allegato3(IndiceMaschera + 6) = FormatDateTime(CDate(Rs.Fields("C07DATAFT").Value), DateFormat.ShortDate)
                            Else
                                ValEleIntra2Allegato3(IndiceMaschera + 6) = Space(10)
                            End If
                            ValEleIntra2Allegato3(IndiceMaschera + 7) = Rs.Fields("C08CODICESERVIZIO").Value
                            ValEleIntra2Allegato3(IndiceMaschera + 8) = Mid(Rs.Fields("C09MODEROGAZIONE").Value, 1, 1)
                            ValEleIntra2Allegato3(IndiceMaschera + 9) = Mid(Rs.Fields("C10MODINCASSO").Value, 1, 1)
                            ValEleIntra2Allegato3(IndiceMaschera + 10) = Rs.Fields("C11PAESEPAG").Value
                            TotaleImporto = TotaleImporto + Rs.Fields("C04AMMONTAREEURO").Value

                            ' Pages break at the eighth row. Cell 105 is both the total cell and
                            ' the start of slot 9, so a ninth slot is never filled.
                            If Incremento = 8 Then

                                If Rs.RecordCount > Rs.AbsolutePosition Then
                                    ' Same paging rule as the other sections: the total cell is
                                    ' blanked or filled and then the page is built. Here the total
                                    ' goes in cell 105.
                                    ValEleIntra2Allegato3(105) = ""
                                Else
                                    ValEleIntra2Allegato3(105) = FormattaADestra(FormatNumber(TotaleImporto, 0), 13)
                                End If
                                Incremento = 1
                                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                                frmProg.Refresh()
                                ' ValEleIntra2Allegato3 is built by CreaIntra2Allegato4.
                                CreaIntra2Allegato4(ValEleIntra2Allegato3)
                                SvuotaCampi(ValEleIntra2Allegato3, 17, ValEleIntra2Allegato3.Length)
                            Else
                                Incremento = Incremento + 1
                            End If


                            Rs.MoveNext()
                        End While
                    End If
                    Rs.Close()
                    Rs = Nothing
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    frmProg.Refresh()
                    ' The last page always gets the full section total, 0 when the table had no
                    ' rows.
                    ValEleIntra2Allegato3(105) = FormattaADestra(FormatNumber(TotaleImporto, 0), 13)
                    CreaIntra2Allegato4(ValEleIntra2Allegato3)
                    '==========================================================================================================
                    '==========================================================================================================
                    '==========================================================================================================
                    TotaleImporto = 0
                    Rs = New Recordset
                    ' QUINQUIES rows for INTRA2 fill ten slots per page, and their total is
                    ' unsigned.
                    Rs.Open("SELECT * FROM M_INTRA_2_QUINQUIES WHERE ID=" & Val(Idc) & " ORDER BY C01PROGRESSIVO", Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If Rs.EOF = False Then


                        Select Case Rs.Fields("PERIODICITA").Value
                            Case "M"
                                ValEleIntra2Allegato5(1) = Meseanno1
                                ValEleIntra2Allegato5(2) = Meseanno2
                                ValEleIntra2Allegato5(3) = ""
                            Case "T"
                                ValEleIntra2Allegato5(1) = ""
                                ValEleIntra2Allegato5(2) = ""
                                ValEleIntra2Allegato5(3) = Mid(Rs.Fields("PERIODO").Value, 2, 1)
                        End Select

                        ValEleIntra2Allegato5(4) = Mid(Rs.Fields("anno").Value, 1, 1)
                        ValEleIntra2Allegato5(5) = Mid(Rs.Fields("anno").Value, 2, 1)
                        ValEleIntra2Allegato5(6) = ListaStampata(1)
                        ValEleIntra2Allegato5(7) = ListaStampata(2)
                        ValEleIntra2Allegato5(8) = ListaStampata(3)
                        ValEleIntra2Allegato5(9) = ListaStampata(4)
                        ValEleIntra2Allegato5(10) = ListaStampata(5)
                        ValEleIntra2Allegato5(11) = ListaStampata(6)
                        ValEleIntra2Allegato5(12) = ListaStampata(7)
                        ValEleIntra2Allegato5(13) = ListaStampata(8)
                        ValEleIntra2Allegato5(14) = ListaStampata(9)
                        ValEleIntra2Allegato5(15) = ListaStampata(10)
                        ValEleIntra2Allegato5(16) = ListaStampata(11)
                        Incremento = 1
                        While Rs.EOF = False
                            ' The stride is 15 cells per row: slot = 17 + (Incremento - 1) * 15.
                            ' Row 10 ends at 166. The template has room for 15 rows, so the total goes in 242.
                            Select Case Incremento
                                Case "1"
                                    IndiceMaschera = 17
                                Case "2"
                                    IndiceMaschera = 32
                                Case "3"
                                    IndiceMaschera = 47
                                Case "4"
                                    IndiceMaschera = 62
                                Case "5"
                                    IndiceMaschera = 77
                                Case "6"
                                    IndiceMaschera = 92
                                Case "7"
                                    IndiceMaschera = 107
                                Case "8"
                                    IndiceMaschera = 122
                                Case "9"
                                    IndiceMaschera = 137
                                Case "10"
                                    IndiceMaschera = 152
                            End Select

                            ValEleIntra2Allegato5(IndiceMaschera) = Rs.Fields("C01PROGRESSIVO").Value
                            ' The customs section number is padded with leading zeros to six
                            ' digits, so 42 becomes "000042". Unlike INTRA1 QUINQUIES, it is not
                            ' passed through FormattaADestra.
                            ValEleIntra2Allegato5(IndiceMaschera + 1) = Format(Rs.Fields("C02SEZDOGANALE").Value, "000000")
                            ValEleIntra2Allegato5(IndiceMaschera + 2) = Rs.Fields("C03ANNO").Value
                            ValEleIntra2Allegato5(IndiceMaschera + 3) = Rs.Fields("C04PROTOCOLLO").Value
                            ValEleIntra2Allegato5(IndiceMaschera + 4) = Rs.Fields("C05PROGSEZ3").Value
                            ValEleIntra2Allegato5(IndiceMaschera + 5) = Rs.Fields("C06STATO").Value
                            ValEleIntra2Allegato5(IndiceMaschera + 6) = Rs.Fields("C07CODICEIVA").Value
                            ValEleIntra2Allegato5(IndiceMaschera + 7) = FormatNumber(Rs.Fields("C08AMMONTAREEURO").Value, 0)
                            ValEleIntra2Allegato5(IndiceMaschera + 8) = FormatNumber(Rs.Fields("C09AMMONTAREVALUTA").Value, 0)
                            ValEleIntra2Allegato5(IndiceMaschera + 9) = Rs.Fields("C10NUMEROFT").Value
                            ' A value that is not a date prints six spaces here, unlike the ten
                            ' spaces of the QUATER sections and the empty string of INTRA1
                            ' QUINQUIES.
                            If IsDate(Rs.Fields("C11DATAFT").Value) = True Then
                                ValEleIntra2Allegato5(IndiceMaschera + 10) = FormatDateTime(CDate(Rs.Fields("C11DATAFT").Value), DateFormat.ShortDate)
                            Else
                                ValEleIntra2Allegato5(IndiceMaschera + 10) = "      "
                            End If
                            ValEleIntra2Allegato5(IndiceMaschera + 11) = Rs.Fields("C12CODICESERVIZIO").Value
                            ValEleIntra2Allegato5(IndiceMaschera + 12) = Mid(Rs.Fields("C13MODEROGAZIONE").Value, 1, 1)
                            ValEleIntra2Allegato5(IndiceMaschera + 13) = Mid(Rs.Fields("C14MODINCASSO").Value, 1, 1)
                            ValEleIntra2Allegato5(IndiceMaschera + 14) = Rs.Fields("C15PAESEPAG").Value
                            TotaleImporto = TotaleImporto + Rs.Fields("C08AMMONTAREEURO").Value

                            ' Pages break at the tenth row, and the total goes in cell 242, the
                            ' last index of ValEleIntra2Allegato5.
                            If Incremento = 10 Then
                                If Rs.RecordCount > Rs.AbsolutePosition Then
                                    ValEleIntra2Allegato5(242) = ""
                                Else
                                    ' The total is rounded by FormatNumber only, like the row
                                    ' amounts of this section.
                                    ValEleIntra2Allegato5(242) = FormatNumber(TotaleImporto, 0)
                                End If
                                Incremento = 1


                                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                                frmProg.Refresh()
                                ' ValEleIntra2Allegato5 is built by CreaIntra2Allegato5, the last
                                ' INTRA2 builder called here.
                                CreaIntra2Allegato5(ValEleIntra2Allegato5)
                                SvuotaCampi(ValEleIntra2Allegato5, 17, ValEleIntra2Allegato5.Length)
                            Else
                                Incremento = Incremento + 1
                            End If


                            Rs.MoveNext()
                        End While
                    End If
                    Rs.Close()
                    Rs = Nothing
                    ' The total is set before the final build, so the last page always carries the
                    ' full section total, 0 for an empty table.
                    ValEleIntra2Allegato5(242) = FormatNumber(TotaleImporto, 0)
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    frmProg.Refresh()
                    CreaIntra2Allegato5(ValEleIntra2Allegato5)
                ' This branch is reached when the cover row was missing or TIPO was neither "C"
                ' nor "A". The message box blocks until it is closed, and then Uscita runs.
                Case Else
                    MsgBox("Nessun dato trovato", vbInformation, "Controllo:")
            End Select
        Else
            ' The cover-only path also runs when TipoModelloIntra is empty. In that case the
            ' INTRA1 cover is built, from whatever ValEleFrontespizio holds.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            frmProg.Refresh()
            ' Only the cover page is produced on this path, INTRA-2's for TIPO "A".
            If TipoModelloIntra = "INTRA2" Then CreaIntra2Allegato1(ValEleFrontespizio) Else CreaIntra1Allegato1(ValEleFrontespizio)
        End If
' Both the normal path and the missing-template path end here. Base is closed, so the next call
' must reopen it through ApriDataBase.
Uscita:
        Base.Close()
        Base = Nothing
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' Exit Function keeps the normal path from falling through into the error handler below.
        Exit Function

' Reached on any runtime error after On Error was set. The current value of IniziaStampa is what
' the caller receives when the handler does not resume.
ErrHand:
        ' GestioneERRORE receives the error number, description and a source label. Any return
        ' other than "N" resumes at the statement after the failing one, so printing carries on.
        If basGestioneErrore.GestioneERRORE(Err.Number, Err.Description, "DLLStampaModello - InizioStampa", False) <> "N" Then
            Resume Next
        End If
        ' When the handler answers "N", only the cursor is restored before the function returns.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Function

End Class
