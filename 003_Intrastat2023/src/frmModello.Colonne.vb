Imports System.Data.OleDb
Imports Intrastat2023.MODELLO
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports System.Text.Encoding
Imports DevExpress.XtraEditors
Partial Public Class frmModello
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Sets captions and visibility for every grid view, looking columns up by field name. Each
    ''' name used must already be in the view's Columns collection when this runs. The two branches
    ''' use different field sets for the same views.
    ''' </summary>
    Private Sub CreaColonne()
        ' TipoModello picks which field layout the views are given, and any value not equal to
        ' "C", Nothing included, falls into the Else branch. Each branch names columns that exist
        ' only in its own layout, for example C05NATURATRANSA here and C05AMMONTAREVALUTA there.
        ' The branch taken has to agree with the data bound to the views, or a lookup finds no
        ' column and the settings after it are never applied.
        If TipoModello = "C" Then
            ' The key and period columns are hidden in every view in both branches. They stay in
            ' the underlying data and are only kept off screen.
            GridViewBis.Columns("ID").Visible = False
            GridViewBis.Columns("CodiceAna").Visible = False
            GridViewBis.Columns("ANNO").Visible = False
            GridViewBis.Columns("PERIODICITA").Visible = False
            GridViewBis.Columns("PERIODO").Visible = False
            GridViewBis.Columns("C01PROGRESSIVO").Caption = "Prog."
            ' C01PROGRESSIVO gets a caption but stays hidden, so the label is already in place if
            ' the column is shown later.
            GridViewBis.Columns("C01PROGRESSIVO").Visible = False
            ' Party columns in this branch are labelled "Acquirente". The Else branch labels the
            ' same kind of columns "Fornitore" in GridViewBis, GridViewTer, GridViewQuater and
            ' GridViewQuinquies, so a new party column needs its label chosen separately in each
            ' branch.
            GridViewBis.Columns("C02STATO").Caption = "Acquirente - Stato"
            GridViewBis.Columns("C03CODICEIVA").Caption = "Acquirente - Codice IVA"
            GridViewBis.Columns("C04AMMONTAREEURO").Caption = "Ammontare delle operazioni in euro"
            ' From here up to the statistical value column, the prefixes sit one lower than in the
            ' Else branch, which has C05AMMONTAREVALUTA in between. For example, C05NATURATRANSA
            ' here matches C06NATURATRANSA there, and C10VALSTATEURO here matches C11VALSTATEURO
            ' there.
            GridViewBis.Columns("C05NATURATRANSA").Caption = "Natura trans A"
            GridViewBis.Columns("C06NATURATRANSB").Caption = "Natura trans B"
            GridViewBis.Columns("C07NOMENCLATURA").Caption = "Nomenclatura combinata"
            GridViewBis.Columns("C08MASSANETTA").Caption = "Massa netta"
            GridViewBis.Columns("C09UNITASUPPLEMENTARI").Caption = "Unità supplementare"
            GridViewBis.Columns("C10VALSTATEURO").Caption = "Valore statistico in euro"
            GridViewBis.Columns("C11CONCONS").Caption = "Cond. cons."
            GridViewBis.Columns("C12MODOTRASP").Caption = "Modo trasp."
            ' The last three fields differ in kind, and not just in number, from the Else branch.
            ' Here they are C13PAESEDEST, C14PROVORIG and C15PAESEORIG, and there they are
            ' C14PAESEPROV, C15PROVORIG and C16PROVDEST. That gives fifteen C-prefixed fields in
            ' this layout against sixteen in the other.
            GridViewBis.Columns("C13PAESEDEST").Caption = "Paese dest."
            GridViewBis.Columns("C14PROVORIG").Caption = "Prov. orig."
            GridViewBis.Columns("C15PAESEORIG").Caption = "Paese oridg."
            ' TipoCompilazione is set only on GridViewBis and is hidden in both branches.
            GridViewBis.Columns("TipoCompilazione").Caption = "Tipo compilazione modello"
            GridViewBis.Columns("TipoCompilazione").Visible = False

            ' GridViewTer hides the same five key columns and C01PROGRESSIVO, but gets no
            ' TipoCompilazione setting. Its C02MESE, C03TRIMESTRE and C04ANNO stay visible and are
            ' separate fields from the hidden ANNO and PERIODO keys, so they can hold a reference
            ' period different from the one the row is stored under.
            GridViewTer.Columns("ID").Visible = False
            GridViewTer.Columns("CodiceAna").Visible = False
            GridViewTer.Columns("ANNO").Visible = False
            GridViewTer.Columns("PERIODICITA").Visible = False
            GridViewTer.Columns("PERIODO").Visible = False
            GridViewTer.Columns("C01PROGRESSIVO").Caption = "Prog."
            GridViewTer.Columns("C01PROGRESSIVO").Visible = False
            GridViewTer.Columns("C02MESE").Caption = "Periodo di riferimento - Mese"
            GridViewTer.Columns("C03TRIMESTRE").Caption = "Periodo di riferimento - Trimestre"
            GridViewTer.Columns("C04ANNO").Caption = "Periodo di riferimento - Anno"
            GridViewTer.Columns("C05STATO").Caption = "Rettifiche - Acquirente - Stato"
            GridViewTer.Columns("C06CODICEIVA").Caption = "Rettifiche - Acquirente - Codice IVA"
            GridViewTer.Columns("C07SEGNO").Caption = "Rettifiche - Segno"
            GridViewTer.Columns("C08AMMONTAREEURO").Caption = "Rettifiche - Ammontare delle operazioni in euro"
            GridViewTer.Columns("C09NATURATRANSA").Caption = "Rettifiche - Natura trans A"
            GridViewTer.Columns("C10NATURATRANSB").Caption = "Rettifiche - Natura trans B"
            GridViewTer.Columns("C11NOMENCLATURA").Caption = "Rettifiche - Nomenclatura combinata"
            GridViewTer.Columns("C12VALSTATEURO").Caption = "Rettifiche - Valore statistico in euro"

            ' GridViewQuater has no currency column in this layout, so the invoice number sits at
            ' C05NUMEROFT. Every later field is one lower than in the Else branch, and the list
            ' ends at C10PAESEPAG instead of C11PAESEPAG.
            GridViewQuater.Columns("ID").Visible = False
            GridViewQuater.Columns("CodiceAna").Visible = False
            GridViewQuater.Columns("ANNO").Visible = False
            GridViewQuater.Columns("PERIODICITA").Visible = False
            GridViewQuater.Columns("PERIODO").Visible = False
            GridViewQuater.Columns("C01PROGRESSIVO").Caption = "Prog."
            GridViewQuater.Columns("C01PROGRESSIVO").Visible = False
            GridViewQuater.Columns("C02STATO").Caption = "Acquirente - Stato"
            GridViewQuater.Columns("C03CODICEIVA").Caption = "Acquirente - Codice IVA"
            GridViewQuater.Columns("C04AMMONTAREEURO").Caption = "Ammontare delle operazioni in euro"
            GridViewQuater.Columns("C05NUMEROFT").Caption = "Riferimenti fattura - Numero"
            GridViewQuater.Columns("C06DATAFT").Caption = "Riferimenti fattura - Data"
            GridViewQuater.Columns("C07CODICESERVIZIO").Caption = "Codice servizio"
            GridViewQuater.Columns("C08MODEROGAZIONE").Caption = "Modalità di erogazione"
            GridViewQuater.Columns("C09MODINCASSO").Caption = "Modalità di incasso"
            GridViewQuater.Columns("C10PAESEPAG").Caption = "Paese di pagamento"

            ' GridViewQuinquies begins with four fields, C02 to C05, that point at a Section 3
            ' entry by customs section, year, protocol and progressive number. After them come the
            ' same fields as GridViewQuater, each four places higher: C02STATO there is C06STATO
            ' here, and C10PAESEPAG there is C14PAESEPAG here. The Else branch keeps the same
            ' four-place offset.
            GridViewQuinquies.Columns("ID").Visible = False
            GridViewQuinquies.Columns("CodiceAna").Visible = False
            GridViewQuinquies.Columns("ANNO").Visible = False
            GridViewQuinquies.Columns("PERIODICITA").Visible = False
            GridViewQuinquies.Columns("PERIODO").Visible = False
            GridViewQuinquies.Columns("C01PROGRESSIVO").Caption = "Prog."
            GridViewQuinquies.Columns("C01PROGRESSIVO").Visible = False
            GridViewQuinquies.Columns("C02SEZDOGANALE").Caption = "Sezione 3 da rettificare - Sezione doganale"
            GridViewQuinquies.Columns("C03ANNO").Caption = "Sezione 3 da rettificare - Anno"
            GridViewQuinquies.Columns("C04PROTOCOLLO").Caption = "Sezione 3 da rettificare - Protocollo Dichiarazione"
            GridViewQuinquies.Columns("C05PROGSEZ3").Caption = "Progr. Sez.3"
            GridViewQuinquies.Columns("C06STATO").Caption = "Acquirente - Stato"
            GridViewQuinquies.Columns("C07CODICEIVA").Caption = "Acquirente - Codice IVA"
            GridViewQuinquies.Columns("C08AMMONTAREEURO").Caption = "Ammontare delle operazioni in euro"
            GridViewQuinquies.Columns("C09NUMEROFT").Caption = "Riferimenti fattura - Numero"
            GridViewQuinquies.Columns("C10DATAFT").Caption = "Riferimenti fattura - Data"
            GridViewQuinquies.Columns("C11CODICESERVIZIO").Caption = "Codice servizio"
            GridViewQuinquies.Columns("C12MODEROGAZIONE").Caption = "Modalità di erogazione"
            GridViewQuinquies.Columns("C13MODINCASSO").Caption = "Modalità di incasso"
            GridViewQuinquies.Columns("C14PAESEPAG").Caption = "Paese di pagamento"

            ' GridViewSexsies is configured only in this branch. Its two party pairs use the same
            ' STATO and CODICEIVA stems at different prefixes: C02 and C03 for the current
            ' recipient, C05 and C06 for the new one. Anything that finds columns by stem alone
            ' would match both pairs.
            GridViewSexsies.Columns("ID").Visible = False
            GridViewSexsies.Columns("CodiceAna").Visible = False
            GridViewSexsies.Columns("ANNO").Visible = False
            GridViewSexsies.Columns("PERIODICITA").Visible = False
            GridViewSexsies.Columns("PERIODO").Visible = False
            GridViewSexsies.Columns("C01PROGRESSIVO").Caption = "Prog."
            GridViewSexsies.Columns("C01PROGRESSIVO").Visible = False
            GridViewSexsies.Columns("C02STATO").Caption = "Destinatario - Stato"
            GridViewSexsies.Columns("C03CODICEIVA").Caption = "Destinatario - Codice IVA"
            GridViewSexsies.Columns("C04TIPOOPERAZIONE").Caption = "Tipo operazione"
            GridViewSexsies.Columns("C05STATO").Caption = "Nuovo destinatario - Stato"
            GridViewSexsies.Columns("C06CODICEIVA").Caption = "Nuovo destinatario - Codice IVA"
        Else
            ' In this branch GridViewSexsies gets no settings at all, so its columns keep whatever
            ' captions and visibility they had before this method ran.
            GridViewBis.Columns("ID").Visible = False
            GridViewBis.Columns("CodiceAna").Visible = False
            GridViewBis.Columns("ANNO").Visible = False
            GridViewBis.Columns("PERIODICITA").Visible = False
            GridViewBis.Columns("PERIODO").Visible = False
            GridViewBis.Columns("C01PROGRESSIVO").Caption = "Prog."
            GridViewBis.Columns("C01PROGRESSIVO").Visible = False
            GridViewBis.Columns("C02STATO").Caption = "Fornitore - Stato"
            GridViewBis.Columns("C03CODICEIVA").Caption = "Fornitore - Codice IVA"
            GridViewBis.Columns("C04AMMONTAREEURO").Caption = "Ammontare delle operazioni in euro"
            ' The same numeric prefix names a different field in each branch, because this set has
            ' extra currency-amount columns. Match columns by full field name, never by number.
            GridViewBis.Columns("C05AMMONTAREVALUTA").Caption = "Ammontare delle operazioni in valuta"
            GridViewBis.Columns("C06NATURATRANSA").Caption = "Natura trans A"
            GridViewBis.Columns("C07NATURATRANSB").Caption = "Natura trans B"
            GridViewBis.Columns("C08NOMENCLATURA").Caption = "Nomenclatura combinata"
            GridViewBis.Columns("C09MASSANETTA").Caption = "Massa netta"
            GridViewBis.Columns("C10UNITASUPPLEMENTARI").Caption = "Unità supplementare"
            GridViewBis.Columns("C11VALSTATEURO").Caption = "Valore statistico in euro"
            GridViewBis.Columns("C12CONCONS").Caption = "Cond. cons."
            GridViewBis.Columns("C13MODOTRASP").Caption = "Modo trasp."
            GridViewBis.Columns("C14PAESEPROV").Caption = "Paese prov."
            GridViewBis.Columns("C15PROVORIG").Caption = "Paese origine"
            GridViewBis.Columns("C16PROVDEST").Caption = "Prov. dest."
            GridViewBis.Columns("TipoCompilazione").Caption = "Tipo compilazione modello"
            GridViewBis.Columns("TipoCompilazione").Visible = False

            ' Both branches give GridViewTer twelve C-prefixed fields. The names are identical
            ' from C01PROGRESSIVO to C08AMMONTAREEURO and for C11 and C12; only the party captions
            ' and the C09/C10 pair change.
            GridViewTer.Columns("ID").Visible = False
            GridViewTer.Columns("CodiceAna").Visible = False
            GridViewTer.Columns("ANNO").Visible = False
            GridViewTer.Columns("PERIODICITA").Visible = False
            GridViewTer.Columns("PERIODO").Visible = False
            GridViewTer.Columns("C01PROGRESSIVO").Caption = "Prog."
            GridViewTer.Columns("C01PROGRESSIVO").Visible = False
            GridViewTer.Columns("C02MESE").Caption = "Periodo di riferimento - Mese"
            GridViewTer.Columns("C03TRIMESTRE").Caption = "Periodo di riferimento - Trimestre"
            GridViewTer.Columns("C04ANNO").Caption = "Periodo di riferimento - Anno"
            GridViewTer.Columns("C05STATO").Caption = "Rettifiche - Fornitore - Stato"
            GridViewTer.Columns("C06CODICEIVA").Caption = "Rettifiche - Fornitore - Codice IVA"
            GridViewTer.Columns("C07SEGNO").Caption = "Rettifiche - Segno"
            GridViewTer.Columns("C08AMMONTAREEURO").Caption = "Rettifiche - Ammontare delle operazioni in euro"
            ' Here C09 is the currency amount and C10NATURATRANS is a single field. In the other
            ' branch C09 and C10 are NATURATRANSA and NATURATRANSB.
            GridViewTer.Columns("C09AMMONTAREVALUTA").Caption = "Rettifiche - Ammontare delle operazioni in valuta"
            GridViewTer.Columns("C10NATURATRANS").Caption = "Rettifiche - Natura trans"
            GridViewTer.Columns("C11NOMENCLATURA").Caption = "Rettifiche - Nomenclatura combinata"
            GridViewTer.Columns("C12VALSTATEURO").Caption = "Rettifiche - Valore statistico in euro"

            ' Here C05AMMONTAREVALUTA sits between the euro amount and the invoice number. So
            ' C05NUMEROFT in the other branch becomes C06NUMEROFT here, and the list ends at
            ' C11PAESEPAG.
            GridViewQuater.Columns("ID").Visible = False
            GridViewQuater.Columns("CodiceAna").Visible = False
            GridViewQuater.Columns("ANNO").Visible = False
            GridViewQuater.Columns("PERIODICITA").Visible = False
            GridViewQuater.Columns("PERIODO").Visible = False
            GridViewQuater.Columns("C01PROGRESSIVO").Caption = "Prog."
            GridViewQuater.Columns("C01PROGRESSIVO").Visible = False
            GridViewQuater.Columns("C02STATO").Caption = "Fornitore - Stato"
            GridViewQuater.Columns("C03CODICEIVA").Caption = "Fornitore - Codice IVA"
            GridViewQuater.Columns("C04AMMONTAREEURO").Caption = "Ammontare delle operazioni in euro"
            GridViewQuater.Columns("C05AMMONTAREVALUTA").Caption = "Ammontare delle operazioni in valuta"
            GridViewQuater.Columns("C06NUMEROFT").Caption = "Riferimento fattura - Numero"
            GridViewQuater.Columns("C07DATAFT").Caption = "Riferimento fattura - Data"
            GridViewQuater.Columns("C08CODICESERVIZIO").Caption = "Codice servizio"
            GridViewQuater.Columns("C09MODEROGAZIONE").Caption = "Modalità di erogazione"
            GridViewQuater.Columns("C10MODINCASSO").Caption = "Modalità di incasso"
            GridViewQuater.Columns("C11PAESEPAG").Caption = "Paese di pagamento"

            ' The four Section 3 reference fields, C02 to C05, have the same names and captions in
            ' both branches, and so do C06 to C08. The shift caused by the currency column only
            ' starts at C09AMMONTAREVALUTA, where the other branch has C09NUMEROFT.
            GridViewQuinquies.Columns("ID").Visible = False
            GridViewQuinquies.Columns("CodiceAna").Visible = False
            GridViewQuinquies.Columns("ANNO").Visible = False
            GridViewQuinquies.Columns("PERIODICITA").Visible = False
            GridViewQuinquies.Columns("PERIODO").Visible = False
            GridViewQuinquies.Columns("C01PROGRESSIVO").Caption = "Prog."
            GridViewQuinquies.Columns("C01PROGRESSIVO").Visible = False
            GridViewQuinquies.Columns("C02SEZDOGANALE").Caption = "Sezione 3 da rettificare - Sezione doganale"
            GridViewQuinquies.Columns("C03ANNO").Caption = "Sezione 3 da rettificare - Anno"
            GridViewQuinquies.Columns("C04PROTOCOLLO").Caption = "Sezione 3 da rettificare - Protocollo Dichiarazione"
            GridViewQuinquies.Columns("C05PROGSEZ3").Caption = "Progr. Sez.3"
            GridViewQuinquies.Columns("C06STATO").Caption = "Fornitore - Stato"
            GridViewQuinquies.Columns("C07CODICEIVA").Caption = "Fornitore - Codice IVA"
            GridViewQuinquies.Columns("C08AMMONTAREEURO").Caption = "Ammontare delle operazioni in euro"
            GridViewQuinquies.Columns("C09AMMONTAREVALUTA").Caption = "Ammontare delle operazioni in valuta"
            GridViewQuinquies.Columns("C10NUMEROFT").Caption = "Riferimento fattura - Numero"
            GridViewQuinquies.Columns("C11DATAFT").Caption = "Riferimento fattura - Data"
            GridViewQuinquies.Columns("C12CODICESERVIZIO").Caption = "Codice servizio"
            GridViewQuinquies.Columns("C13MODEROGAZIONE").Caption = "Modalità di erogazione"
            GridViewQuinquies.Columns("C14MODINCASSO").Caption = "Modalità di incasso"
            GridViewQuinquies.Columns("C15PAESEPAG").Caption = "Paese di pagamento"
        End If
    End Sub


    ''' <summary>
    ''' Runs on every close request, because e.CloseReason is not checked, so closing from code or
    ''' Windows ending the session brings up the same prompt whenever ControllaUscita is True.
    ''' ControllaUscita and InviaFile are read here, at close time, so the values they hold when
    ''' closing starts decide what happens.
    ''' </summary>
    Private Sub frmModello_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim result As MsgBoxResult
        ' When ControllaUscita is False the form closes with no prompt and no save, and neither
        ' follow-up screen is opened.
        If ControllaUscita = True Then
            ' MsgBox blocks until the user answers and uses the form caption as its title. Because
            ' the dialog has a Cancel button, pressing Esc or the dialog's close box also returns
            ' Cancel, which keeps the form open.
            result = MsgBox("Salvo le modifiche?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, Me.Text)
            Select Case result
                ' vbYes and vbCancel have the same values as MsgBoxResult.Yes and
                ' MsgBoxResult.Cancel.
                Case vbYes
                    ' Salva runs before the follow-up screen is shown and before the form finishes
                    ' closing.
                    Call Salva()
                    ' This flag alone chooses between the two follow-up screens. The same choice
                    ' is repeated unchanged in the Case Else arm, so any change to it must be made
                    ' in both places.
                    If InviaFile = True Then
                        ' Show is called through the Visual Basic default instance of the form, so
                        ' the same instance is reused while it has not been disposed.
                        Call frmInvioTelematico.Show()
                    Else
                        Call frmGestioneModello.Show()
                    End If
                ' This is the only place the handler sets e.Cancel, so every other answer lets the
                ' close go ahead.
                Case vbCancel
                    ' Cancel keeps the form open. Nothing is saved and no other screen is shown.
                    e.Cancel = True
                ' This covers No and any other result. The form closes without saving but still
                ' opens the same follow-up screen as Yes.
                Case Else
                    If InviaFile = True Then
                        Call frmInvioTelematico.Show()
                    Else
                        ' Show opens the follow-up screen modelessly and returns at once. The
                        ' handler then ends and this form finishes closing while the new screen
                        ' stays open.
                        Call frmGestioneModello.Show()
                    End If
            End Select
        End If
    End Sub
End Class
