' Checks that a folder holds every PDF form template the class needs, returning False at the first
' missing one; the class fields keep shared state such as a progress form, a main PDF processor, a
' created-page count and a destination folder.
Imports ADODB
Imports DevExpress.Pdf.Drawing
Imports DevExpress.Pdf
Imports DevExpress.Images
Imports DevExpress.XtraEditors
Imports DevExpress.Docs

Partial Public Class clsCreaModelliDev

	Dim IDs As String = "" ' STringa di request comune a tutti gli oggetti
	''' <summary>
	''' Nothing if TEMP is not set.
	''' </summary>
	Dim StrTmp As String = Environment.GetEnvironmentVariable("TEMP")
	Dim PathModelli As String = ""

	Dim frmProg As New frmProgresso
	Dim PDFPrincipale As New PdfDocumentProcessor
	Dim NPagineCreate As Long
	Dim CartellaDestinazione As String

	Private Function ControllaEsistenzaModelli(Pathm As String) As Boolean
		On Error GoTo ERRORE

		' Each name starts with a backslash, so Pathm is joined without its own trailing
		' separator; eleven files are checked in order.
		If Not System.IO.File.Exists(Pathm & "\Allegato 1 Mod. INTRA-1.pdf") Then Return False
		If Not System.IO.File.Exists(Pathm & "\Allegato 2 Mod. INTRA-1 Bis.pdf") Then Return False
		If Not System.IO.File.Exists(Pathm & "\Allegato 3 Mod. INTRA-1 Ter.pdf") Then Return False
		If Not System.IO.File.Exists(Pathm & "\Allegato 4 Mod. INTRA-1 Quater.pdf") Then Return False
		If Not System.IO.File.Exists(Pathm & "\Allegato 5 Mod. INTRA-1 Quinques.pdf") Then Return False
		If Not System.IO.File.Exists(Pathm & "\Allegato 6 Mod. INTRA-2.pdf") Then Return False
		If Not System.IO.File.Exists(Pathm & "\Allegato 7 Mod. INTRA-2 Bis.pdf") Then Return False
		If Not System.IO.File.Exists(Pathm & "\Allegato 8 Mod. INTRA-2 Ter.pdf") Then Return False
		If Not System.IO.File.Exists(Pathm & "\Allegato 9 Mod. INTRA-2 Quater.pdf") Then Return False
		If Not System.IO.File.Exists(Pathm & "\Allegato 10 Mod. INTRA-2 Quinques.pdf") Then Return False
		If Not System.IO.File.Exists(Pathm & "\Allegato 13 Mod. INTRA-1 Sexies.pdf") Then Return False

		Return True

ERRORE:
		' Unless the handler answers "N", execution resumes after the failing statement; on "N"
		' the function ends returning False.
		If basGestioneErrore.GestioneERRORE(Err.Number, Err.Description, "DLLStampaModello - ControllaEsistenzaModelli", False) <> "N" Then Resume Next

	End Function

End Class
