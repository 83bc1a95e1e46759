' Shows, for one Anagrafiche code, the totals of its M_INTRA_FRONTESPIZIO records for the quarter
' of a chosen month and for the four quarters before it, one row per quarter. The caller sets
' CodAnaAziendaDaCercare before the form loads. The Load handler then preselects a month, puts the
' subject's name in the group caption and calls Aggiorna; the refresh button calls Aggiorna again
' after the user changes the month. Aggiorna reads quarters of the selected month's year through
' the Base connection, and quarters that wrap back past January through a second Jet database
' whose path comes from a saved setting. It then fills the Periodo table of DataSetPeriodo, and
' the print button previews GridControlPeriodo.
Imports System.IO
Imports ADODB

Public Class frmRiepilogoTrimestri

    ''' <summary>
    ''' Anagrafiche code whose figures are shown. It must be set before the form loads, because Load
    ''' only chooses the month when it is empty. Every query in Aggiorna filters on it, with single
    ''' quotes doubled.
    ''' </summary>
    Public CodAnaAziendaDaCercare As String = ""

    Private Sub frmRiepilogoTrimetri_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Any error jumps to errLoad_Manage, which may resume at the next statement, so later
        ' steps can still run after an earlier one failed.
        On Error GoTo errLoad_Manage

        Dim rsAzienda As New ADODB.Recordset

        ' Preselects the previous calendar month. In March udMese gets 2, the first quarter. In
        ' January, Month of one month back gives 12, so the fourth quarter is shown. January 2023
        ' alone keeps month 1.
        If Month(Now()) = 1 Then
            If Year(Now) = 2023 Then
                udMese.EditValue = Month(Now)
            Else
                udMese.EditValue = Month(DateAdd(DateInterval.Month, -1, Now()))
            End If
        Else
            udMese.EditValue = Month(DateAdd(DateInterval.Month, -1, Now()))
        End If

        ' With no code set, the caption keeps its designed text and nothing is loaded, although
        ' the refresh button can still run Aggiorna.
        If CodAnaAziendaDaCercare <> "" Then

            Dim strRagioneSociale As String = ""
            ' Quotes in the code are doubled so the value stays inside one SQL string literal. A
            ' forward-only, read-only cursor is enough because at most the first row is read.
            rsAzienda.Open("SELECT Persona, RagioneSociale, Nome" _
                & " FROM Anagrafiche" _
                & " WHERE CodiceAna='" & Replace(CodAnaAziendaDaCercare, "'", "''") & "'", Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

            If rsAzienda.EOF = False Then
                ' Persona is read as a Boolean. When true, the name is RagioneSociale followed by
                ' a space and Nome; otherwise it is RagioneSociale alone. A null part is skipped.
                ' No matching record leaves the name empty, so the caption ends right after the
                ' colon.
                If rsAzienda.Fields("Persona").Value Then
                    If IsDBNull(rsAzienda.Fields("RagioneSociale").Value) = False Then
                        strRagioneSociale = rsAzienda.Fields("RagioneSociale").Value
                    End If
                    If IsDBNull(rsAzienda.Fields("Nome").Value) = False Then
                        strRagioneSociale = strRagioneSociale & " " & rsAzienda.Fields("Nome").Value
                    End If
                Else
                    If IsDBNull(rsAzienda.Fields("RagioneSociale").Value) = False Then
                        strRagioneSociale = rsAzienda.Fields("RagioneSociale").Value
                    End If
                End If
            End If

            rsAzienda.Close()

            GroupControlPeriodo.Text = "Periodo di consultazione: " & strRagioneSociale

            ' Aggiorna reads udMese, so the month chosen above must already be in place when it
            ' runs.
            Call Aggiorna()

        End If

        Exit Sub

errLoad_Manage:
        ' Unless GestioneERRORE returns "N", execution resumes after the failing statement.
        ' Otherwise the cursor is reset to default and the form re-enabled before leaving.
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " frmRiepilogoTrimetri_Load", False) <> "N" Then
            Resume Next
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Enabled = True

    End Sub

    ''' <summary>
    ''' Reloads the five quarter rows for the month currently in udMese.
    ''' </summary>
    Private Sub cmdRiepilogoTrimetri_Click(sender As Object, e As EventArgs) Handles cmdRiepilogoTrimetri.Click
        Call Aggiorna()
    End Sub

    ''' <summary>
    ''' Rebuilds the Periodo table with five rows, in order: the quarter of udMese, then the four
    ''' before it. Each row sums, split by TIPO, the AMMONTARERIGHE1 and AMMONTARERIGHE3 columns of
    ''' the matching records. A quarter with no records, or whose database is unavailable, still
    ''' gets a row of zeros with "*Assente*" added to its label.
    ''' </summary>
    Private Sub Aggiorna()

        On Error GoTo ErrorHandler

        Dim strEXEDrive As String = ""
        Dim strStringaConnessione As String = ""
        Dim Base2 As Connection = New Connection
        Dim TrovatoBase2 As Boolean = False

        ' The second database path comes from the saved setting
        ' Intrastat2022/Costanti/Connessione. Base2 is opened only if the path is non-blank and
        ' the file exists. TrovatoBase2 records this so the "P" quarters below know whether they
        ' can be read.
        strEXEDrive = GetSetting("Intrastat2022", "Costanti", "Connessione", "")
        If Trim(strEXEDrive) <> "" Then
            If System.IO.File.Exists(strEXEDrive) = True Then
                strStringaConnessione = "Provider=Microsoft.Jet.OLEDB.4.0" & ";" _
                    & "Data Source=" & strEXEDrive & ";Mode=ReadWrite|Share Deny None;" _
                    & "Persist Security Info=False;" _
                    & "Jet OLEDB:Database Password=<DB_PASSWORD>;"

                Base2.ConnectionString = strStringaConnessione
                Base2.CursorLocation = CursorLocationEnum.adUseServer
                Base2.Open()
                TrovatoBase2 = True
            End If
        End If

        ' Cleared first so that a repeated refresh replaces the rows instead of appending five
        ' more.
        Me.DataSetPeriodo.Tables("Periodo").Clear()

        Dim dblImportoIntra1Bis As Double = 0
        Dim dblImportoIntra2Bis As Double = 0
        Dim dblImportoIntra1Quater As Double = 0
        Dim dblImportoIntra2Quater As Double = 0

        ' Each array holds the first and last month of a quarter as two-digit text. The matching
        ' Provenienza flag is "C" to read that quarter from Base and "P" to read it from Base2.
        Dim Periodo(1) As String
        Dim PeriodoPrecedente(1) As String
        Dim Provenienza1Precedente As String = "P"
        Dim PeriodoPrecedente2(1) As String
        Dim Provenienza2Precedente As String = "P"
        Dim PeriodoPrecedente3(1) As String
        Dim Provenienza3Precedente As String = "P"
        Dim PeriodoPrecedente4(1) As String
        Dim Provenienza4Precedente As String = "P"

        ' Row labels, indexed like the quarters: 0 is the selected quarter, and 1 to 4 go
        ' backwards from it.
        Dim TestoPeriodo(4) As String
        TestoPeriodo(0) = "Trim. in corso"
        TestoPeriodo(1) = "1° Trim. Prec."
        TestoPeriodo(2) = "2° Trim. Prec."
        TestoPeriodo(3) = "3° Trim. Prec."
        TestoPeriodo(4) = "4° Trim. Prec."

        ' Maps the selected month to its quarter and the four before it; a quarter is "P" when it
        ' lies before January. For example, udMese = 8 gives 07-09 as the current quarter, then
        ' 04-06 and 01-03 from Base, then 10-12 and 07-09 from Base2. In every case the fourth
        ' previous quarter has the same months as the current one.
        Select Case udMese.EditValue
            Case 1, 2, 3
                Periodo(0) = "01" : Periodo(1) = "03"
                PeriodoPrecedente(0) = "10" : PeriodoPrecedente(1) = "12" : Provenienza1Precedente = "P"
                PeriodoPrecedente2(0) = "07" : PeriodoPrecedente2(1) = "09" : Provenienza2Precedente = "P"
                PeriodoPrecedente3(0) = "04" : PeriodoPrecedente3(1) = "06" : Provenienza3Precedente = "P"
                PeriodoPrecedente4(0) = "01" : PeriodoPrecedente4(1) = "03" : Provenienza4Precedente = "P"
            Case 4, 5, 6
                Periodo(0) = "04" : Periodo(1) = "06"
                PeriodoPrecedente(0) = "01" : PeriodoPrecedente(1) = "03" : Provenienza1Precedente = "C"
                PeriodoPrecedente2(0) = "10" : PeriodoPrecedente2(1) = "12" : Provenienza2Precedente = "P"
                PeriodoPrecedente3(0) = "07" : PeriodoPrecedente3(1) = "09" : Provenienza3Precedente = "P"
                PeriodoPrecedente4(0) = "04" : PeriodoPrecedente4(1) = "06" : Provenienza4Precedente = "P"
            Case 7, 8, 9
                Periodo(0) = "07" : Periodo(1) = "09"
                PeriodoPrecedente(0) = "04" : PeriodoPrecedente(1) = "06" : Provenienza1Precedente = "C"
                PeriodoPrecedente2(0) = "01" : PeriodoPrecedente2(1) = "03" : Provenienza2Precedente = "C"
                PeriodoPrecedente3(0) = "10" : PeriodoPrecedente3(1) = "12" : Provenienza3Precedente = "P"
                PeriodoPrecedente4(0) = "07" : PeriodoPrecedente4(1) = "09" : Provenienza4Precedente = "P"
            Case 10, 11, 12
                Periodo(0) = "10" : Periodo(1) = "12"
                PeriodoPrecedente(0) = "07" : PeriodoPrecedente(1) = "09" : Provenienza1Precedente = "C"
                PeriodoPrecedente2(0) = "04" : PeriodoPrecedente2(1) = "06" : Provenienza2Precedente = "C"
                PeriodoPrecedente3(0) = "01" : PeriodoPrecedente3(1) = "03" : Provenienza3Precedente = "C"
                PeriodoPrecedente4(0) = "10" : PeriodoPrecedente4(1) = "12" : Provenienza4Precedente = "P"
        End Select

        Dim rsPeriodo As New Recordset

        dblImportoIntra1Bis = 0
        dblImportoIntra2Bis = 0
        dblImportoIntra1Quater = 0
        dblImportoIntra2Quater = 0

        ' Only CodiceAna and the month range filter the records; the year is not part of the
        ' query, so the database queried is what separates quarters of different years. The bounds
        ' are zero-padded so a text comparison orders them like month numbers: '04' to '06' takes
        ' '05' but not '10'.
        rsPeriodo.Open("SELECT * FROM [M_INTRA_FRONTESPIZIO]" _
            & " WHERE CodiceAna='" & Replace(CodAnaAziendaDaCercare, "'", "''") & "'" _
            & " AND PERIODO>='" & Periodo(0) & "' " _
            & " AND PERIODO<='" & Periodo(1) & "' ORDER BY TIPO", Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

        If rsPeriodo.EOF Then
            TestoPeriodo(0) = TestoPeriodo(0) & " *Assente*"
        End If

        ' TIPO "C" adds to the Intra1 totals and any other TIPO to the Intra2 totals.
        ' AMMONTARERIGHE1 feeds the Bis column and AMMONTARERIGHE3 the Quater column. For example,
        ' two "C" records with AMMONTARERIGHE1 of 100 and 50 give Intra1Bis = 150.
        Do While rsPeriodo.EOF = False
            If rsPeriodo.Fields("TIPO").Value = "C" Then
                dblImportoIntra1Bis = dblImportoIntra1Bis + rsPeriodo.Fields("AMMONTARERIGHE1").Value
                dblImportoIntra1Quater = dblImportoIntra1Quater + rsPeriodo.Fields("AMMONTARERIGHE3").Value
            Else
                dblImportoIntra2Bis = dblImportoIntra2Bis + rsPeriodo.Fields("AMMONTARERIGHE1").Value
                dblImportoIntra2Quater = dblImportoIntra2Quater + rsPeriodo.Fields("AMMONTARERIGHE3").Value
            End If
            rsPeriodo.MoveNext()
        Loop

        rsPeriodo.Close()
        Dim drRow As DataRow = Me.DataSetPeriodo.Tables("Periodo").NewRow

        ' The row joins the table first, and BeginEdit/EndEdit then commit its label and four
        ' totals together.
        Me.DataSetPeriodo.Tables("Periodo").Rows.Add(drRow)
        drRow.BeginEdit()
        drRow.Item("TimestrePeriodo") = TestoPeriodo(0)
        drRow.Item("Intra1Bis") = dblImportoIntra1Bis
        drRow.Item("Intra1Quater") = dblImportoIntra1Quater
        drRow.Item("Intra2Bis") = dblImportoIntra2Bis
        drRow.Item("Intra2Quater") = dblImportoIntra2Quater
        drRow.EndEdit()

        '---------------------- trimestre precedente
        dblImportoIntra1Bis = 0
        dblImportoIntra2Bis = 0
        dblImportoIntra1Quater = 0
        dblImportoIntra2Quater = 0
        ' A "P" quarter needs Base2. If the setting gave no usable file, the query, the loop and
        ' the Close are all skipped through Proseguo1. The row then keeps zero totals and gets
        ' "*Assente*" in its label.
        If Provenienza1Precedente = "P" Then
            If TrovatoBase2 = True Then
                rsPeriodo.Open("SELECT * FROM [M_INTRA_FRONTESPIZIO]" _
                               & " WHERE CodiceAna='" & Replace(CodAnaAziendaDaCercare, "'", "''") & "'" _
                               & " AND PERIODO>='" & PeriodoPrecedente(0) & "' " _
                               & " AND PERIODO<='" & PeriodoPrecedente(1) & "' ORDER BY TIPO", Base2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            Else
                TestoPeriodo(1) = TestoPeriodo(1) & " *Assente*"
                GoTo Proseguo1
            End If
        Else
            rsPeriodo.Open("SELECT * FROM [M_INTRA_FRONTESPIZIO]" _
                           & " WHERE CodiceAna='" & Replace(CodAnaAziendaDaCercare, "'", "''") & "'" _
                           & " AND PERIODO>='" & PeriodoPrecedente(0) & "' " _
                           & " AND PERIODO<='" & PeriodoPrecedente(1) & "' ORDER BY TIPO", Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        End If

        If rsPeriodo.EOF Then
            TestoPeriodo(1) = TestoPeriodo(1) & " *Assente*"
        End If

        Do While rsPeriodo.EOF = False
            If rsPeriodo.Fields("TIPO").Value = "C" Then
                dblImportoIntra1Bis = dblImportoIntra1Bis + rsPeriodo.Fields("AMMONTARERIGHE1").Value
                dblImportoIntra1Quater = dblImportoIntra1Quater + rsPeriodo.Fields("AMMONTARERIGHE3").Value
            Else
                dblImportoIntra2Bis = dblImportoIntra2Bis + rsPeriodo.Fields("AMMONTARERIGHE1").Value
                dblImportoIntra2Quater = dblImportoIntra2Quater + rsPeriodo.Fields("AMMONTARERIGHE3").Value
            End If
            rsPeriodo.MoveNext()
        Loop

        rsPeriodo.Close()
' The normal path and the skipped one meet here, so this quarter adds one row either way.
Proseguo1:
        drRow = Me.DataSetPeriodo.Tables("Periodo").NewRow

        Me.DataSetPeriodo.Tables("Periodo").Rows.Add(drRow)
        drRow.BeginEdit()
        drRow.Item("TimestrePeriodo") = TestoPeriodo(1)
        drRow.Item("Intra1Bis") = dblImportoIntra1Bis
        drRow.Item("Intra1Quater") = dblImportoIntra1Quater
        drRow.Item("Intra2Bis") = dblImportoIntra2Bis
        drRow.Item("Intra2Quater") = dblImportoIntra2Quater
        drRow.EndEdit()

        '---------------------- trimestre precedente - 1
        dblImportoIntra1Bis = 0
        dblImportoIntra2Bis = 0
        dblImportoIntra1Quater = 0
        dblImportoIntra2Quater = 0
        ' Same source choice for the second previous quarter, with PeriodoPrecedente2, label index
        ' 2 and label Proseguo2.
        If Provenienza2Precedente = "P" Then
            If TrovatoBase2 = True Then
                rsPeriodo.Open("SELECT * FROM [M_INTRA_FRONTESPIZIO]" _
                                & " WHERE CodiceAna='" & Replace(CodAnaAziendaDaCercare, "'", "''") & "'" _
                                & " AND PERIODO>='" & PeriodoPrecedente2(0) & "' " _
                                & " AND PERIODO<='" & PeriodoPrecedente2(1) & "' ORDER BY TIPO", Base2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            Else
                TestoPeriodo(2) = TestoPeriodo(2) & " *Assente*"
                GoTo Proseguo2
            End If
        Else
            rsPeriodo.Open("SELECT * FROM [M_INTRA_FRONTESPIZIO]" _
                            & " WHERE CodiceAna='" & Replace(CodAnaAziendaDaCercare, "'", "''") & "'" _
                            & " AND PERIODO>='" & PeriodoPrecedente2(0) & "' " _
                            & " AND PERIODO<='" & PeriodoPrecedente2(1) & "' ORDER BY TIPO", Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        End If

        If rsPeriodo.EOF Then
            TestoPeriodo(2) = TestoPeriodo(2) & " *Assente*"
        End If

        Do While rsPeriodo.EOF = False
            If rsPeriodo.Fields("TIPO").Value = "C" Then
                dblImportoIntra1Bis = dblImportoIntra1Bis + rsPeriodo.Fields("AMMONTARERIGHE1").Value
                dblImportoIntra1Quater = dblImportoIntra1Quater + rsPeriodo.Fields("AMMONTARERIGHE3").Value
            Else
                dblImportoIntra2Bis = dblImportoIntra2Bis + rsPeriodo.Fields("AMMONTARERIGHE1").Value
                dblImportoIntra2Quater = dblImportoIntra2Quater + rsPeriodo.Fields("AMMONTARERIGHE3").Value
            End If
            rsPeriodo.MoveNext()
        Loop

        rsPeriodo.Close()
Proseguo2:
        drRow = Me.DataSetPeriodo.Tables("Periodo").NewRow

        Me.DataSetPeriodo.Tables("Periodo").Rows.Add(drRow)
        drRow.BeginEdit()
        drRow.Item("TimestrePeriodo") = TestoPeriodo(2)
        drRow.Item("Intra1Bis") = dblImportoIntra1Bis
        drRow.Item("Intra1Quater") = dblImportoIntra1Quater
        drRow.Item("Intra2Bis") = dblImportoIntra2Bis
        drRow.Item("Intra2Quater") = dblImportoIntra2Quater
        drRow.EndEdit()

        '---------------------- trimestre precedente - 2
        dblImportoIntra1Bis = 0
        dblImportoIntra2Bis = 0
        dblImportoIntra1Quater = 0
        dblImportoIntra2Quater = 0
        ' Same source choice for the third previous quarter, with PeriodoPrecedente3, label index
        ' 3 and label Proseguo3.
        If Provenienza3Precedente = "P" Then
            If TrovatoBase2 = True Then
                rsPeriodo.Open("SELECT * FROM [M_INTRA_FRONTESPIZIO]" _
                                & " WHERE CodiceAna='" & Replace(CodAnaAziendaDaCercare, "'", "''") & "'" _
                                & " AND PERIODO>='" & PeriodoPrecedente3(0) & "' " _
                                & " AND PERIODO<='" & PeriodoPrecedente3(1) & "' ORDER BY TIPO", Base2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            Else
                TestoPeriodo(3) = TestoPeriodo(3) & " *Assente*"
                GoTo Proseguo3
            End If
        Else
            rsPeriodo.Open("SELECT * FROM [M_INTRA_FRONTESPIZIO]" _
                            & " WHERE CodiceAna='" & Replace(CodAnaAziendaDaCercare, "'", "''") & "'" _
                            & " AND PERIODO>='" & PeriodoPrecedente3(0) & "' " _
                            & " AND PERIODO<='" & PeriodoPrecedente3(1) & "' ORDER BY TIPO", Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        End If

        If rsPeriodo.EOF Then
            TestoPeriodo(3) = TestoPeriodo(3) & " *Assente*"
        End If

        Do While rsPeriodo.EOF = False
            If rsPeriodo.Fields("TIPO").Value = "C" Then
                dblImportoIntra1Bis = dblImportoIntra1Bis + rsPeriodo.Fields("AMMONTARERIGHE1").Value
                dblImportoIntra1Quater = dblImportoIntra1Quater + rsPeriodo.Fields("AMMONTARERIGHE3").Value
            Else
                dblImportoIntra2Bis = dblImportoIntra2Bis + rsPeriodo.Fields("AMMONTARERIGHE1").Value
                dblImportoIntra2Quater = dblImportoIntra2Quater + rsPeriodo.Fields("AMMONTARERIGHE3").Value
            End If
            rsPeriodo.MoveNext()
        Loop

        rsPeriodo.Close()
Proseguo3:
        drRow = Me.DataSetPeriodo.Tables("Periodo").NewRow

        Me.DataSetPeriodo.Tables("Periodo").Rows.Add(drRow)
        drRow.BeginEdit()
        drRow.Item("TimestrePeriodo") = TestoPeriodo(3)
        drRow.Item("Intra1Bis") = dblImportoIntra1Bis
        drRow.Item("Intra1Quater") = dblImportoIntra1Quater
        drRow.Item("Intra2Bis") = dblImportoIntra2Bis
        drRow.Item("Intra2Quater") = dblImportoIntra2Quater
        drRow.EndEdit()

        '---------------------- trimestre precedente - 3
        dblImportoIntra1Bis = 0
        dblImportoIntra2Bis = 0
        dblImportoIntra1Quater = 0
        dblImportoIntra2Quater = 0
        ' The mapping above always marks the fourth previous quarter as "P", so without Base2 this
        ' row is always zero and marked "*Assente*".
        If Provenienza4Precedente = "P" Then
            If TrovatoBase2 = True Then
                rsPeriodo.Open("SELECT * FROM [M_INTRA_FRONTESPIZIO]" _
                                & " WHERE CodiceAna='" & Replace(CodAnaAziendaDaCercare, "'", "''") & "'" _
                                & " AND PERIODO>='" & PeriodoPrecedente4(0) & "' " _
                                & " AND PERIODO<='" & PeriodoPrecedente4(1) & "' ORDER BY TIPO", Base2, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            Else
                TestoPeriodo(4) = TestoPeriodo(4) & " *Assente*"
                GoTo Proseguo4
            End If
        Else
            rsPeriodo.Open("SELECT * FROM [M_INTRA_FRONTESPIZIO]" _
                            & " WHERE CodiceAna='" & Replace(CodAnaAziendaDaCercare, "'", "''") & "'" _
                            & " AND PERIODO>='" & PeriodoPrecedente4(0) & "' " _
                            & " AND PERIODO<='" & PeriodoPrecedente4(1) & "' ORDER BY TIPO", Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        End If

        If rsPeriodo.EOF Then
            TestoPeriodo(4) = TestoPeriodo(4) & " *Assente*"
        End If

        Do While rsPeriodo.EOF = False
            If rsPeriodo.Fields("TIPO").Value = "C" Then
                dblImportoIntra1Bis = dblImportoIntra1Bis + rsPeriodo.Fields("AMMONTARERIGHE1").Value
                dblImportoIntra1Quater = dblImportoIntra1Quater + rsPeriodo.Fields("AMMONTARERIGHE3").Value
            Else
                dblImportoIntra2Bis = dblImportoIntra2Bis + rsPeriodo.Fields("AMMONTARERIGHE1").Value
                dblImportoIntra2Quater = dblImportoIntra2Quater + rsPeriodo.Fields("AMMONTARERIGHE3").Value
            End If
            rsPeriodo.MoveNext()
        Loop

        rsPeriodo.Close()
Proseguo4:
        drRow = Me.DataSetPeriodo.Tables("Periodo").NewRow

        Me.DataSetPeriodo.Tables("Periodo").Rows.Add(drRow)
        drRow.BeginEdit()
        drRow.Item("TimestrePeriodo") = TestoPeriodo(4)
        drRow.Item("Intra1Bis") = dblImportoIntra1Bis
        drRow.Item("Intra1Quater") = dblImportoIntra1Quater
        drRow.Item("Intra2Bis") = dblImportoIntra2Bis
        drRow.Item("Intra2Quater") = dblImportoIntra2Quater
        drRow.EndEdit()


        ' Base2 is opened on each refresh and closed here. The State check covers the case where
        ' the setting gave no file and Base2 was never opened.
        If Base2.State = ObjectStateEnum.adStateOpen Then Base2.Close()
        Exit Sub
ErrorHandler:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " Aggiorna", False) <> "N" Then
            Resume Next
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Enabled = True
        ' Base2 is also closed here, because the normal exit above is not reached when
        ' GestioneERRORE returns "N".
        If Base2.State = ObjectStateEnum.adStateOpen Then Base2.Close()

    End Sub

    ''' <summary>
    ''' Opens the print preview of GridControlPeriodo, which prints whatever rows Aggiorna last
    ''' loaded.
    ''' </summary>
    Private Sub cmdStampa_Click(sender As Object, e As EventArgs) Handles cmdStampa.Click
        Me.GridControlPeriodo.ShowRibbonPrintPreview()
    End Sub

End Class
