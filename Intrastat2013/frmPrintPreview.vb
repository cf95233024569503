Imports System.Drawing.Printing

''' <summary>
''' Anteprima di stampa di un documento (la stampa di una griglia) con la possibilità di mandarlo
''' alla stampante. Le pagine vengono generate subito in Show e tenute qui, così l'anteprima e la
''' stampa non dipendono dalla finestra che ha passato il documento, che può chiudersi subito dopo.
''' </summary>
Public Class frmPrintPreview

    ''' <summary>
    ''' Pagine del documento generate in Show.
    ''' </summary>
    Dim Pagine() As PreviewPageInfo
    Dim PaginaDaStampare As Integer

    ''' <summary>
    ''' Documento che ristampa le pagine generate, per l'anteprima e per la stampante.
    ''' </summary>
    Friend WithEvents docPagine As New PrintDocument

    Public Overloads Sub Show(ByVal document As PrintDocument, ByVal owner As Form, ByVal title As String)
        Dim Anteprima As New PreviewPrintController
        Dim ControlloreOriginale As PrintController = document.PrintController

        Me.Text = title
        Try
            document.PrintController = Anteprima
            document.Print()
            Pagine = Anteprima.GetPreviewPageInfo()
        Catch ex As Exception
            MsgBox("Errore durante la preparazione della stampa. " & ex.Message, MsgBoxStyle.Exclamation, title)
            Me.Dispose()
            Exit Sub
        Finally
            document.PrintController = ControlloreOriginale
        End Try

        docPagine.DocumentName = document.DocumentName
        docPagine.DefaultPageSettings.Landscape = document.DefaultPageSettings.Landscape

        ppcAnteprima.Document = docPagine
        ppcAnteprima.StartPage = 0
        AggiornaPagina()

        MyBase.Show(owner)
    End Sub

    Private Sub AggiornaPagina()
        lblPagina.Text = "Pagina " & (ppcAnteprima.StartPage + 1) & " di " & Pagine.Length
        cmdPrecedente.Enabled = ppcAnteprima.StartPage > 0
        cmdSuccessiva.Enabled = ppcAnteprima.StartPage < Pagine.Length - 1
    End Sub

    Private Sub docPagine_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles docPagine.BeginPrint
        PaginaDaStampare = 0
    End Sub

    Private Sub docPagine_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles docPagine.PrintPage
        If PaginaDaStampare < Pagine.Length Then
            e.Graphics.DrawImage(Pagine(PaginaDaStampare).Image, e.PageBounds)
        End If
        PaginaDaStampare = PaginaDaStampare + 1
        e.HasMorePages = PaginaDaStampare < Pagine.Length
    End Sub

    Private Sub cmdStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStampa.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' L'anteprima lascia sul documento il proprio controller: si torna alla stampante.
            docPagine.PrintController = New StandardPrintController
            docPagine.Print()
        Catch ex As Exception
            MsgBox("Errore durante la stampa. " & ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub cmdPrecedente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrecedente.Click
        If ppcAnteprima.StartPage > 0 Then ppcAnteprima.StartPage = ppcAnteprima.StartPage - 1
        AggiornaPagina()
    End Sub

    Private Sub cmdSuccessiva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSuccessiva.Click
        If ppcAnteprima.StartPage < Pagine.Length - 1 Then ppcAnteprima.StartPage = ppcAnteprima.StartPage + 1
        AggiornaPagina()
    End Sub

    Private Sub cmdChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChiudi.Click
        Me.Close()
    End Sub

End Class
