' Builds and disposes the frmModello ribbon form, which keeps string and flag settings for each
' instance and five public DataSets that other code can reach directly.
Imports ADODB
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Intrastat2023.cls
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Intrastat2023.enumerators
Imports IntraUtility
Imports Intrastat2023.Module1

Partial Public Class frmModello
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Richiesto da Progettazione Windows Form

    Dim TipoModello As String = ""
    Dim CodiceUAModello As String = ""
    Private ControllaUscita As Boolean = True
    Dim InviaFile As Boolean = False
    ''' <summary>
    ''' Each DataSet is created empty along with the form, so callers can add tables without
    ''' creating it first.
    ''' </summary>
    Public dsBis As New DataSet()
    Public dsTer As New DataSet()
    Public dsQuater As New DataSet()
    Public dsQuiquies As New DataSet()
    Public dsSexsies As New DataSet()

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, and the Nothing check covers a form
        ' whose designer created no container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case so RibbonForm frees its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
