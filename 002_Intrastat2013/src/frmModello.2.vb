Imports System.Data.OleDb
Imports Intrastat2013.Controllo.VAT
Imports Intrastat2013.ModelliDll
Imports System.Xml.Schema
Imports Intrastat2013.DllModelli2013.Generale
Imports Intrastat2013.DllModelli2013
Imports ValroDor.Licenze

Partial Public Class frmModello
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form

    Dim TipoModello As String = ""
    Dim CodiceUAModello As String = ""
    Dim ControllaUscita As Boolean = True
    Dim InviaFile As Boolean = False

    Dim daBis As New OleDbDataAdapter
    Dim dsBis As New DataSet

    Dim daTer As New OleDbDataAdapter
    Dim dsTer As New DataSet

    Dim daQuater As New OleDbDataAdapter
    Dim dsQuater As New DataSet

    Dim daQuinquies As New OleDbDataAdapter
    Dim dsQuinquies As New DataSet

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose, not from the finalizer, and the
            ' container stays Nothing when the designer added none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is still disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
