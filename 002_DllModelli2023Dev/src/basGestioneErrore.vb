''' <summary>
''' Reports an error and tells the caller whether to go on. One fixed error number only shows a
''' closing message and returns "N", leaving the exit to the caller. Any other error goes to the
''' external handler with the program, the release from the settings and the place. An "N" reply
''' from it ends the process, and any other reply returns "Y".
''' </summary>
Module basGestioneErrore
    Public Function GestioneERRORE(ByVal Numero As Integer, ByVal Descrizione As String, ByVal Dadove As String, Optional ByVal SenzaMessaggio As Boolean = False) As String
        Dim rispostaM As String
        rispostaM = "N"
        Try
            If Numero = -2147467259 Then
                MsgBox("Attenzione il server dati non è più in linea. Il programma verrà chiuso. (" & Dadove & " " & Descrizione & ").", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Errore di rete o disco")
                rispostaM = "N"
            Else
                Dim errore As New ZallaFenGestioneErrore.clsZallaFenGestioneErrore
                rispostaM =
                    errore.GestioneErroreRest_Y_N("Programma: Intrastat 2023 " & vbCr & "Rel.: " &
                                                  GetSetting("Intrastat2023", "Costanti", "Rel", "1.0.0") & vbCr & "GestioneErrore: " & Dadove & vbCr & "Errore: " & Numero & ", " & Descrizione & "")

                If rispostaM = "N" Then
                    ' The process ends here (End is not allowed in a library), so an "N" reply never
                    ' returns to the caller.
                    Environment.Exit(0)
                End If
                rispostaM = "Y"
            End If
        Catch ex As Exception
            ' When the handler or its setup throws, rispostaM still holds "N", so the caller gets
            ' "N" while the process keeps running.
            MsgBox("Errore imprevisto.", MsgBoxStyle.Critical, "Controllo:")
        End Try
        Return rispostaM
    End Function
End Module
