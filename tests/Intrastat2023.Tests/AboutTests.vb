Imports System.IO

''' <summary>
''' frmModello's "?" page: the update priority in frmAbout (F10 shows the slider, the level is
''' saved only with the key asked for) and the update check (ControlloAggiornamentoSito).
''' </summary>
Public Class AboutTests

    ''' <summary>Opens frmAbout, shows the slider with F10, sets the level and confirms with the key given.</summary>
    Private Function CambiaPriorita(chiave As String) As String
        Dim messaggio = ""
        Finestre.Esegui(Sub()
                            Dim f As New frmAbout
                            f.Show()
                            ' F10 released on the focused button, as the key reaches it from the keyboard.
                            Dim tasto = Message.Create(f.cmdOK.Handle, &H105, New IntPtr(Keys.F10), IntPtr.Zero)
                            ' ProcessKeyMessage is protected, so reflection calls it on cmdOK. The
                            ' message then goes through the button's key handling, which lets the
                            ' form react to F10 without a real keyboard.
                            GetType(Control).GetMethod("ProcessKeyMessage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.cmdOK, {tasto})
                            Assert.True(f.sldPriorita.Visible)
                            ' The accepted key must store this level of 3, and the wrong key must
                            ' leave the preset value in place.
                            f.sldPriorita.Value = 3
                            ' The handler is registered before cmdOK is clicked, since that click
                            ' asks for the key. It types the key into the prompt's only text box
                            ' and presses the prompt's accept button.
                            Finestre.QuandoAperta(Of Form)(Sub(d)
                                                               d.Controls.OfType(Of TextBox).Single().Text = chiave
                                                               d.AcceptButton.PerformClick()
                                                           End Sub)
                            f.cmdOK.PerformClick()
                            ' Single also checks that exactly one message was shown; its text
                            ' tells whether the change was accepted.
                            messaggio = Finestre.Messaggi.Single()
                        End Sub)
        Return messaggio
    End Function

    <Fact>
    Public Sub PrioritaSalvataSoloConLaChiave()
        ' The user's own priority is kept and put back in Finally. An empty value means there was
        ' none, so the setting is deleted rather than written back empty.
        Dim priorita = GetSetting("ZallaFenLiveUpdate", "Intrastat2023", "Priorità", "")
        ' Preset to 10 so that a refusal can be seen: after the wrong key, the stored level must
        ' still read 10, not 3.
        SaveSetting("ZallaFenLiveUpdate", "Intrastat2023", "Priorità", "10")
        Try
            Assert.Equal("Variazione priorità NON accettata", CambiaPriorita("SBAGLIATA"))
            Assert.Equal("10", GetSetting("ZallaFenLiveUpdate", "Intrastat2023", "Priorità", ""))
            Assert.Equal("Variazione priorità accettata", CambiaPriorita("LIVEUPDATE"))
            Assert.Equal("3", GetSetting("ZallaFenLiveUpdate", "Intrastat2023", "Priorità", ""))
        Finally
            If priorita = "" Then DeleteSetting("ZallaFenLiveUpdate", "Intrastat2023", "Priorità") Else SaveSetting("ZallaFenLiveUpdate", "Intrastat2023", "Priorità", priorita)
        End Try
    End Sub

    <Fact>
    Public Sub AggiornamentiTimbraLaDataEAvviaLUpdaterSeCE()
        ' A fresh database gets an old AGGIORNAMENTO date, so the check has to overwrite it with
        ' today's.
        TestDb.Nuovo()
        basModulo.Base.Execute("INSERT INTO COSTANTI (CODICE, DESCRIZIONE) VALUES ('AGGIORNAMENTO', '01/01/2023')")
        ' A random temporary folder ending with a separator, because the updater path and the mark
        ' file are joined to it by plain concatenation.
        Dim cartella = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName & Path.DirectorySeparatorChar
        ' Both settings are read now and written back in Finally, so the test leaves the user's
        ' updater path and release as they were.
        Dim percorso = GetSetting("ZallaFenLiveUpdate", "Costanti", "PathLiveUpdate", "")
        Dim release = GetSetting("ZallaFenLiveUpdate", "InfoProgramma", "RelProgramma", "")
        SaveSetting("ZallaFenLiveUpdate", "Costanti", "PathLiveUpdate", cartella)
        Try
            Dim oggi = ""
            Finestre.Esegui(Sub()
                                basModulo.ControlloAggiornamentoSito(False)
                                ' Today is read right after the check, on the same thread, and
                                ' CStr turns it into text in the current culture's date format,
                                ' the form the stored value must match.
                                oggi = CStr(Date.Today)
                            End Sub)
            ' On this first run the folder holds no updater yet, so only the date stamp is
            ' checked.
            Dim rs As New ADODB.Recordset
            rs.Open("SELECT DESCRIZIONE FROM COSTANTI WHERE CODICE='AGGIORNAMENTO'", basModulo.Base, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockReadOnly)
            Assert.Equal(oggi, rs.Fields(0).Value)
            rs.Close()
            ' With the updater in its folder (here a script that leaves a mark), the check starts it.
            File.WriteAllText(cartella & "ZallaFenLiveUpdate.exe", "#!/bin/sh" & vbLf & "touch """ & cartella & "avviato""" & vbLf)
            ' The script needs the execute bit to be started as a program; waiting for chmod
            ' ensures the bit is set before the check runs.
            Process.Start(New ProcessStartInfo("chmod", "+x """ & cartella & "ZallaFenLiveUpdate.exe""") With {.UseShellExecute = False}).WaitForExit()
            ' The mark must be absent before the second check, so only that check can have made
            ' it.
            Assert.False(File.Exists(cartella & "avviato"))
            Finestre.Esegui(Sub() basModulo.ControlloAggiornamentoSito(False))
            ' The updater runs as a separate process, so the test polls for the mark every 100 ms
            ' for up to 10 seconds.
            Dim limite = Date.Now.AddSeconds(10)
            Do Until File.Exists(cartella & "avviato") OrElse Date.Now > limite
                Threading.Thread.Sleep(100)
            Loop
            Assert.True(File.Exists(cartella & "avviato"))
            ' Finestre.Messaggi must stay empty: finding and starting the updater shows no
            ' message.
            Assert.Empty(Finestre.Messaggi)
        Finally
            SaveSetting("ZallaFenLiveUpdate", "Costanti", "PathLiveUpdate", percorso)
            SaveSetting("ZallaFenLiveUpdate", "InfoProgramma", "RelProgramma", release)
        End Try
    End Sub

End Class
