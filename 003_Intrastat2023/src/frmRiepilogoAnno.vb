' Builds a per-period summary of amounts stored in M_INTRA_FRONTESPIZIO for one CodiceAna, and
' sets the window title from that entry's name in Anagrafiche when the form opens. Each refresh
' clears the "Periodo" table of DataSetPeriodo and queries once for each month code from 01 to 12.
' It adds one row per code that yields a label, holding eight totals split by TIPO. Aggiorna reads
' through the shared Base connection, while AggiornaAnnoPrecedente opens its own connection to a
' file whose path comes from a stored setting. The checkbox and the refresh button choose which of
' the two runs.
Imports ADODB
Imports System
Imports System.IO
Imports System.Data
Imports System.Windows.Forms

Public Class frmRiepilogoAnno
    ''' <summary>
    ''' Must be set before the form loads: when it is empty, Load neither sets the title nor fills
    ''' the grid.
    ''' </summary>
    Public CodAnaAziendaDaCercare As String = ""
    ''' <summary>
    ''' Filled once in Load and reused by chkAnnoPrec_CheckedChanged to rebuild the title when the
    ''' year changes.
    ''' </summary>
    Private Denominazione As String = ""

    Private Sub frmRiepilogoAnno_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo Errore
        Dim RsDitta As New Recordset

        ' Single quotes are doubled so the code can sit inside the SQL literal.
        If CodAnaAziendaDaCercare <> "" Then
            RsDitta.Open("SELECT Persona, RagioneSociale, Nome FROM Anagrafiche WHERE CodiceAna='" & Replace(CodAnaAziendaDaCercare, "'", "''") & "'", Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not RsDitta.EOF Then
                'verifica se persona fisica o giuridica
                If RsDitta.Fields("Persona").Value Then
                    If Not IsDBNull(RsDitta.Fields("RagioneSociale").Value) Then Denominazione = RsDitta.Fields("RagioneSociale").Value
                    If Not IsDBNull(RsDitta.Fields("Nome").Value) Then Denominazione = Denominazione & " " & RsDitta.Fields("Nome").Value
                Else
                    If Not IsDBNull(RsDitta.Fields("RagioneSociale").Value) Then Denominazione = RsDitta.Fields("RagioneSociale").Value
                End If
            End If
            RsDitta.Close()
            ' Runs even when no Anagrafiche row matched, so the title can end with an empty name.
            Me.Text = "Riepilogo anno 2023: " & Denominazione

            Call Aggiorna()
        End If

        Exit Sub
Errore:
        ' When the shared handler returns anything other than "N", execution resumes at the
        ' statement after the one that failed.
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " frmRiepilogoAnno_Load", False) <> "N" Then Resume Next

    End Sub

    Private Sub cmdRiepilogoTrimetri_Click(sender As Object, e As EventArgs) Handles cmdRiepilogoTrimetri.Click
        ' The button reloads from the same source the checkbox currently selects.
        If chkAnnoPrec.Checked = True Then
            AggiornaAnnoPrecedente()
        Else
            Aggiorna()
        End If
    End Sub
    Private Sub Aggiorna()
        On Error GoTo Errore
        Dim ImportoRig1Intra1 As Double = 0
        Dim ImportoRig2Intra1 As Double = 0
        Dim ImportoRig3Intra1 As Double = 0
        Dim ImportoRig4Intra1 As Double = 0
        Dim ImportoRig1Intra2 As Double = 0
        Dim ImportoRig2Intra2 As Double = 0
        Dim ImportoRig3Intra2 As Double = 0
        Dim ImportoRig4Intra2 As Double = 0
        Dim Periodo As String = ""
        Dim rsTmp As New Recordset

        ' Clearing first means a repeated refresh replaces the rows instead of appending
        ' duplicates.
        DataSetPeriodo.Tables("Periodo").Clear()
        For i As Integer = 1 To 12
            ' The totals and the label are reset for each month, so each grid row covers exactly
            ' one PERIODO code.
            ImportoRig1Intra1 = 0 : ImportoRig2Intra1 = 0 : ImportoRig3Intra1 = 0 : ImportoRig4Intra1 = 0
            ImportoRig1Intra2 = 0 : ImportoRig2Intra2 = 0 : ImportoRig3Intra2 = 0 : ImportoRig4Intra2 = 0
            Periodo = ""
            ' Format(i, "00") gives a two-digit text code: i = 3 queries PERIODO = '03'.
            rsTmp.Open("SELECT * FROM [M_INTRA_FRONTESPIZIO] WHERE CodiceAna='" & Replace(CodAnaAziendaDaCercare, "'", "''") & "' AND PERIODO='" & Format(i, "00") & "' ORDER BY TIPO, PERIODO", Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            While Not rsTmp.EOF
                ' The label comes from the last row with a non-null periodicita. "M" with PERIODO
                ' "03" gives "Mese 03", and any other value gives "Trimestre 03". If every row has
                ' a null periodicita, no grid row is added, even though amounts were summed.
                If Not IsDBNull(rsTmp.Fields("periodicita").Value) Then
                    If rsTmp.Fields("periodicita").Value = "M" Then
                        Periodo = "Mese " + rsTmp.Fields("PERIODO").Value
                    Else
                        Periodo = "Trimestre " + rsTmp.Fields("PERIODO").Value
                    End If
                End If
                ' Rows with TIPO "C" feed the Intra1 columns and every other TIPO feeds the Intra2
                ' columns. For example, a "C" row with AMMONTARERIGHE1 = 100 and another row with
                ' 40 give Intra1Bis = 100 and Intra2Bis = 40.
                If rsTmp.Fields("TIPO").Value = "C" Then
                    ImportoRig1Intra1 = ImportoRig1Intra1 + rsTmp.Fields("AMMONTARERIGHE1").Value
                    ImportoRig2Intra1 = ImportoRig2Intra1 + rsTmp.Fields("AMMONTARERIGHE2").Value
                    ImportoRig3Intra1 = ImportoRig3Intra1 + rsTmp.Fields("AMMONTARERIGHE3").Value
                    ImportoRig4Intra1 = ImportoRig4Intra1 + rsTmp.Fields("AMMONTARERIGHE4").Value
                Else
                    ImportoRig1Intra2 = ImportoRig1Intra2 + rsTmp.Fields("AMMONTARERIGHE1").Value
                    ImportoRig2Intra2 = ImportoRig2Intra2 + rsTmp.Fields("AMMONTARERIGHE2").Value
                    ImportoRig3Intra2 = ImportoRig3Intra2 + rsTmp.Fields("AMMONTARERIGHE3").Value
                    ImportoRig4Intra2 = ImportoRig4Intra2 + rsTmp.Fields("AMMONTARERIGHE4").Value
                End If
                rsTmp.MoveNext()
            End While

            If Periodo <> "" Then
                Dim nRiga As DataRow
                nRiga = DataSetPeriodo.Tables("Periodo").NewRow
                DataSetPeriodo.Tables("Periodo").Rows.Add(nRiga)
                nRiga.BeginEdit()
                nRiga("Periodo") = Periodo
                nRiga("Intra1Bis") = ImportoRig1Intra1
                nRiga("Intra1Ter") = ImportoRig2Intra1
                nRiga("Intra1Quater") = ImportoRig3Intra1
                nRiga("Intra1Quinquies") = ImportoRig4Intra1
                nRiga("Intra2Bis") = ImportoRig1Intra2
                nRiga("Intra2Ter") = ImportoRig2Intra2
                nRiga("Intra2Quater") = ImportoRig3Intra2
                nRiga("Intra2Quinquies") = ImportoRig4Intra2
            End If
            rsTmp.Close()
        Next

        ' The grid is refreshed once, after all twelve months are in the table.
        Me.GridViewPeriodo.RefreshData()

        Exit Sub
Errore:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " Aggiorna", False) <> "N" Then Resume Next

        ' These lines run only when the handler returns "N", because any other answer resumes
        ' inside the procedure.
        Cursor.Current = Cursors.Default
        Me.Enabled = True
    End Sub

    Private Sub cmdStampa_Click(sender As Object, e As EventArgs) Handles cmdStampa.Click
        ' Previews whatever rows the last refresh loaded, which is the year the checkbox selected.
        GridControlPeriodo.ShowRibbonPrintPreview()
    End Sub

    Private Sub AggiornaAnnoPrecedente()
        On Error GoTo Errore
        Dim ImportoRig1Intra1 As Double = 0
        Dim ImportoRig2Intra1 As Double = 0
        Dim ImportoRig3Intra1 As Double = 0
        Dim ImportoRig4Intra1 As Double = 0
        Dim ImportoRig1Intra2 As Double = 0
        Dim ImportoRig2Intra2 As Double = 0
        Dim ImportoRig3Intra2 As Double = 0
        Dim ImportoRig4Intra2 As Double = 0
        Dim Periodo As String = ""
        Dim rsTmp As New Recordset
        Dim strConnessioneAnnoPrec As String = ""
        Dim ConnectionString As String = ""
        ' This local Base hides the shared connection, so every query below goes to the file named
        ' in the setting.
        Dim Base As New ADODB.Connection
        Dim ConnessioneAperta As Boolean = False

        ' The path is read from the stored application setting "Intrastat2022" / "Costanti" /
        ' "Connessione". If it is blank or the file does not exist, the connection stays closed,
        ' and the table is only cleared.
        strConnessioneAnnoPrec = GetSetting("Intrastat2022", "Costanti", "Connessione", "")
        If Trim(strConnessioneAnnoPrec) <> "" Then
            If File.Exists(strConnessioneAnnoPrec) Then
                ' Opens the file through the Jet OLE DB provider. "Share Deny None" lets other
                ' processes keep the file open at the same time.
                ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strConnessioneAnnoPrec & ";Mode=ReadWrite|Share Deny None;Persist Security Info=False;Jet OLEDB:Database Password=<DATABASE_PASSWORD>;"
                Base.ConnectionString = ConnectionString
                Base.CursorLocation = CursorLocationEnum.adUseServer
                Base.Open()
                ConnessioneAperta = True
            End If
        End If

        DataSetPeriodo.Tables("Periodo").Clear()
        If ConnessioneAperta Then
            For i As Integer = 1 To 12
                Periodo = ""
                ImportoRig1Intra1 = 0 : ImportoRig2Intra1 = 0 : ImportoRig3Intra1 = 0 : ImportoRig4Intra1 = 0
                ImportoRig1Intra2 = 0 : ImportoRig2Intra2 = 0 : ImportoRig3Intra2 = 0 : ImportoRig4Intra2 = 0
                ' Same per-month query and aggregation as Aggiorna, run against the local
                ' connection.
                rsTmp.Open("SELECT * FROM [M_INTRA_FRONTESPIZIO] WHERE CodiceAna='" & Replace(CodAnaAziendaDaCercare, "'", "''") & "' AND PERIODO='" & Format(i, "00") & "' ORDER BY TIPO, PERIODO", Base, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                While Not rsTmp.EOF
                    If Not IsDBNull(rsTmp.Fields("periodicita").Value) Then
                        If rsTmp.Fields("periodicita").Value = "M" Then
                            Periodo = "Mese " + rsTmp.Fields("PERIODO").Value
                        Else
                            Periodo = "Trimestre " + rsTmp.Fields("PERIODO").Value
                        End If
                    End If
                    If rsTmp.Fields("TIPO").Value = "C" Then
                        ImportoRig1Intra1 = ImportoRig1Intra1 + rsTmp.Fields("AMMONTARERIGHE1").Value
                        ImportoRig2Intra1 = ImportoRig2Intra1 + rsTmp.Fields("AMMONTARERIGHE2").Value
                        ImportoRig3Intra1 = ImportoRig3Intra1 + rsTmp.Fields("AMMONTARERIGHE3").Value
                        ImportoRig4Intra1 = ImportoRig4Intra1 + rsTmp.Fields("AMMONTARERIGHE4").Value
                    Else
                        ImportoRig1Intra2 = ImportoRig1Intra2 + rsTmp.Fields("AMMONTARERIGHE1").Value
                        ImportoRig2Intra2 = ImportoRig2Intra2 + rsTmp.Fields("AMMONTARERIGHE2").Value
                        ImportoRig3Intra2 = ImportoRig3Intra2 + rsTmp.Fields("AMMONTARERIGHE3").Value
                        ImportoRig4Intra2 = ImportoRig4Intra2 + rsTmp.Fields("AMMONTARERIGHE4").Value
                    End If
                    rsTmp.MoveNext()
                End While

                If Periodo <> "" Then
                    Dim nRiga As DataRow
                    nRiga = DataSetPeriodo.Tables("Periodo").NewRow
                    DataSetPeriodo.Tables("Periodo").Rows.Add(nRiga)
                    nRiga.BeginEdit()
                    nRiga("Periodo") = Periodo
                    nRiga("Intra1Bis") = ImportoRig1Intra1
                    nRiga("Intra1Ter") = ImportoRig2Intra1
                    nRiga("Intra1Quater") = ImportoRig3Intra1
                    nRiga("Intra1Quinquies") = ImportoRig4Intra1
                    nRiga("Intra2Bis") = ImportoRig1Intra2
                    nRiga("Intra2Ter") = ImportoRig2Intra2
                    nRiga("Intra2Quater") = ImportoRig3Intra2
                    nRiga("Intra2Quinquies") = ImportoRig4Intra2
                End If
                rsTmp.Close()
            Next
        End If
        ' The connection belongs to this procedure, so it is closed before returning.
        If Base.State <> ObjectStateEnum.adStateClosed Then Base.Close()

        Exit Sub
Errore:
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " AggiornaAnnoPrecedente", False) <> "N" Then Resume Next
        ' Reached only when the handler returns "N". The connection is closed here so it is not
        ' left open after an error.
        If Base.State <> ObjectStateEnum.adStateClosed Then Base.Close()

        Cursor.Current = Cursors.Default
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Toggling swaps the title year and reloads the table from the matching database.
    ''' </summary>
    Private Sub chkAnnoPrec_CheckedChanged(sender As Object, e As EventArgs) Handles chkAnnoPrec.CheckedChanged
        If chkAnnoPrec.Checked = True Then
            Me.Text = "Riepilogo anno 2022: " & Denominazione
            AggiornaAnnoPrecedente()
        Else
            Me.Text = "Riepilogo anno 2023: " & Denominazione
            Aggiorna()
        End If
    End Sub
End Class
