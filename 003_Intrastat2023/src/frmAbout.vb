Imports System
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

Public Class frmAbout

  Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
    If (sldPriorita.Visible) Then
      Dim prioritaChiave = InputBox("Chiave attivazione priorità", "Priorità aggiornamenti")
      ' The new priority is written only on a matching key; otherwise the stored value stays
      ' unchanged.
      If prioritaChiave = "LIVEUPDATE" Then
        SaveSetting("ZallaFenLiveUpdate", "Intrastat2023", "Priorità", sldPriorita.Value)
        MsgBox("Variazione priorità accettata", vbInformation + vbOKOnly, "Priorità")
      Else
        MsgBox("Variazione priorità NON accettata", vbExclamation + vbOKOnly, "Priorità")
      End If
    End If

    Me.Close()
    Me.Dispose()
  End Sub

  Private Sub frmAbout_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
    If (e.KeyCode = Keys.F10) Then
      If (sldPriorita.Visible = False) Then
        sldPriorita.Visible = True
      Else
        sldPriorita.Visible = False
      End If
    End If

  End Sub

  Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles Me.Load
    Dim priorita = GetSetting("ZallaFenLiveUpdate", "Intrastat2023", "Priorità", "")
    ' An empty result means no priority was ever saved, so the level defaults to 10.
    If priorita = "" Then
      priorita = "10"
    End If

    ' The setting string is converted implicitly to the slider's numeric value.
    sldPriorita.Value = priorita

    If My.Application.Info.Title <> "" Then
      ApplicationTitle.Text = My.Application.Info.Title
    Else
      ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
    End If

    ' Version.Text serves as a format string whose {0} and {1} receive the major and minor version
    ' numbers.
    Version.Text = System.String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)

    ' The level shown is the one read at load, not any later slider change.
    Version.Text = Version.Text & " - Livello: " & priorita

    Copyright.Text = My.Application.Info.Copyright

  End Sub

  Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelWWW.LinkClicked
    ApriLink("https://www.zallafen.it")
  End Sub

  Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelEmail.LinkClicked
    ApriLink("mailto:info@zallafen.it")
  End Sub

  Private Sub PushButton1_Click(sender As Object, e As EventArgs) Handles cmdInformazioni.Click
    ApriLink("https://www.zallafen.it")
  End Sub

End Class
