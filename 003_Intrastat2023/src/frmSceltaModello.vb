''' <summary>
''' Dialog that asks whether to create a new Intrastat model or recall an existing one, for either
''' sales ("C") or purchases. SceltaModelloPassaTipo must be called before the form is shown: it
''' sets the captions for the given type and preselects an option by checking whether the current
''' company already has a frontespizio record of that type. OK copies the choice into the shared
''' ModelloNuovo flag, while Cancel leaves it untouched.
''' </summary>
Public Class frmSceltaModello


    Public Sub SceltaModelloPassaTipo(ByVal sTipoModello As String)
        Dim Rs As ADODB.Recordset

        On Error GoTo ERR_frmInfoErrori_Carica

        Rs = New ADODB.Recordset

        ' Only "C" selects the sales captions, and every other value, including an empty string,
        ' gets the purchase captions.
        If sTipoModello = "C" Then
            optModello1.Text = "Crea nuovo modello Intra1 (cessioni)"
            optModello2.Text = "Richiama modello esistente (cessioni)"
            Me.Text = "Modello Intra1 (cessioni)"
            grpModello.Text = "Modello Intra1 (cessioni)"
        Else
            optModello1.Text = "Crea nuovo modello Intra2 (acquisti)"
            optModello2.Text = "Richiama modello esistente (acquisti)"
            Me.Text = "Modello Intra2 (acquisti)"
            grpModello.Text = "Modello Intra2 (acquisti)"
        End If

        ' Apostrophes are doubled so that company codes containing quotes keep the SQL valid. A
        ' forward-only, read-only cursor is enough because only the existence of a row matters.
        Rs.Open("SELECT ID FROM [M_INTRA_FRONTESPIZIO] WHERE CodiceAna='" & Replace(basModulo.CodAnaAzienda, "'", "''") & "' AND TIPO='" & Replace(sTipoModello, "'", "''") & "'", basModulo.Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        ' With no saved frontespizio, "create new" is preselected, and with one or more it
        ' defaults to "recall existing".
        If Rs.EOF Then
            optModello1.Checked = True
            optModello2.Checked = False
        Else
            optModello2.Checked = True
            optModello1.Checked = False
        End If

        If Rs.State = ADODB.ObjectStateEnum.adStateOpen Then Rs.Close()

        Exit Sub

ERR_frmInfoErrori_Carica:

        ' Unless GestioneERRORE answers "N", execution resumes at the statement after the failing
        ' one, so option presets and the close still run.
        If GestioneERRORE(Err.Number, Err.Description, Me.Text & " SceltaModelloPassaTipo", False) <> "N" Then
            Resume Next
        End If

    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' ModelloNuovo is True only when the first option is checked.
        If optModello1.Checked = True Then
            ModelloNuovo = True
        Else
            ModelloNuovo = False
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

  
End Class
