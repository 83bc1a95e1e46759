Imports System.Globalization
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the tests on one long-lived UI thread, as the program runs on its own, and answers the
''' program's modal windows: message boxes take the queued answers (Yes when none is queued) and
''' their texts are kept; a form of a given type runs the queued action once it is shown.
''' </summary>
Friend Module Finestre
    Public ReadOnly Messaggi As New List(Of String)
    Private ReadOnly Risposte As New Queue(Of DialogResult)
    Private ReadOnly Azioni As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    Private Ancora As Form
    Private Cultura As CultureInfo
    Private WithEvents Orologio As System.Windows.Forms.Timer

    Public Sub Esegui(ByVal azione As Action)
        If Ancora Is Nothing Then
            Dim pronto As New ManualResetEvent(False)
            Dim filo As New Thread(
                Sub()
                    ' The same Italian formats frmStart_Load sets on the program's thread.
                    Cultura = New CultureInfo("it-IT")
                    Cultura.NumberFormat.CurrencyDecimalSeparator = ","
                    Cultura.NumberFormat.CurrencyGroupSeparator = "."
                    Cultura.NumberFormat.NumberDecimalSeparator = ","
                    Cultura.NumberFormat.NumberGroupSeparator = "."
                    Cultura.DateTimeFormat.DateSeparator = "/"
                    Cultura.DateTimeFormat.TimeSeparator = ":"
                    Thread.CurrentThread.CurrentCulture = Cultura
                    Ancora = New Form With {.ShowInTaskbar = False}
                    Dim maniglia = Ancora.Handle
                    Orologio = New System.Windows.Forms.Timer With {.Interval = 50}
                    Orologio.Start()
                    pronto.Set()
                    Application.Run()
                End Sub)
            filo.SetApartmentState(ApartmentState.STA)
            filo.IsBackground = True
            filo.Start()
            pronto.WaitOne()
        End If
        Dim errore As Exception = Nothing
        Ancora.Invoke(Sub()
                          ' Invoke brings the caller's culture along: the program's own comes back here.
                          Thread.CurrentThread.CurrentCulture = Cultura
                          Messaggi.Clear()
                          Risposte.Clear()
                          Azioni.Clear()
                          Try
                              azione()
                          Catch ex As Exception
                              errore = ex
                          End Try
                      End Sub)
        If errore IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(errore).Throw()
    End Sub

    Public Sub Rispondi(ByVal ParamArray risposta() As DialogResult)
        For Each r In risposta
            Risposte.Enqueue(r)
        Next
    End Sub

    Public Sub QuandoAperta(Of T As Form)(ByVal azione As Action(Of T))
        Azioni.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) azione(DirectCast(f, T))))
    End Sub

    Private Sub Orologio_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Orologio.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Dim testo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Messaggi.Add(CStr(testo.GetValue(f)))
                f.DialogResult = If(Risposte.Count > 0, Risposte.Dequeue(), DialogResult.Yes)
                Exit Sub
            End If
            Dim i = Azioni.FindIndex(Function(a) a.Key Is f.GetType())
            If i >= 0 AndAlso f.Visible Then
                Dim azione = Azioni(i).Value
                Azioni.RemoveAt(i)
                ' Run after this tick, so that a message box the action opens is answered by the next one.
                Ancora.BeginInvoke(Sub() azione(f))
                Exit Sub
            End If
        Next
    End Sub
End Module
