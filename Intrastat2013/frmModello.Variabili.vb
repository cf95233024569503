' Holds the form's per-instance fields, its constructor and a Dispose override that releases
' designer components before base cleanup.
Imports System.Xml.Schema

Partial Public Class frmModello
    Inherits System.Windows.Forms.Form

    Dim TipoModello As String = ""
    Dim CodiceUAModello As String = ""
    Dim ControllaUscita As Boolean = True
    Dim InviaFile As Boolean = False

    Dim dsBis As New DataSet

    Dim dsTer As New DataSet

    Dim dsQuater As New DataSet

    Dim dsQuinquies As New DataSet

    ''' <summary>
    ''' Builds the designer controls before any other use of the form.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
