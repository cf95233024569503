' Helpers of the tests: a new database made by Conversioni, as frmStart does after the licence
' check, and an automaton that answers the program's modal dialogs and messages from a timer.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Ambiente

    ''' <summary>
    ''' Does what frmStart does after the licence check, on a new empty database file.
    ''' </summary>
    Public Function NuovoDatabase() As String
        Dim Cartella As String = IO.Path.Combine(IO.Path.GetTempPath(), "Intrastat2013Test", Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(Cartella)
        CartellaDtb = Cartella & "\Dati2013.mdb"
        ConnessioneVista = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & CartellaDtb & ";Mode=ReadWrite|Share Deny None;Persist Security Info=False;"
        Base = New ADODB.Connection
        Base.ConnectionString = ConnessioneVista
        Base.CursorLocation = ADODB.CursorLocationEnum.adUseServer
        Base.Open()
        Assert.True(Conversioni())
        CodAnaAzienda = ""
        Return Cartella
    End Function

    ''' <summary>
    ''' The first value of a query on the test database.
    ''' </summary>
    Public Function Valore(ByVal Sql As String) As Object
        Dim Rs As New ADODB.Recordset
        Rs.Open(Sql, Base, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Valore = If(Rs.EOF, Nothing, Rs(0).Value)
        Rs.Close()
    End Function

    ''' <summary>
    ''' Adds a row to a section of frmModello as a confirmed dialog does: Valori are Dato(2), Dato(3)...
    ''' </summary>
    Public Sub NuovaRiga(ByVal M As frmModello, ByVal Griglia As Janus.Windows.GridEX.GridEX, ByVal Importo As Double, ByVal ParamArray Valori() As String)
        Dim i As Integer
        For i = 0 To 16 : Dato(i) = "" : Next
        For i = 0 To Valori.Length - 1 : Dato(i + 2) = Valori(i) : Next
        DatoImportoVecchio = 0
        DatoImportoNuovo = Importo
        M.AggiungiRiga(Griglia, False)
    End Sub

    ''' <summary>
    ''' Closes frmModello, answering No to its "Salvo le modifiche?".
    ''' </summary>
    Public Sub ChiudiModello(ByVal M As frmModello)
        Using Risposte As New Automa
            Risposte.Rispondi("No")
            M.Close()
        End Using
    End Sub

    ' The program's default form instances (My.Forms of Intrastat2013).
    Friend ReadOnly Property Maschere As Global.Intrastat2013.My.MyProject.MyForms
        Get
            Return Global.Intrastat2013.My.MyProject.Forms
        End Get
    End Property

End Module

''' <summary>
''' Runs its steps, in order, on the forms that open while a test drives the program: each step
''' waits for a form of the given name (a MsgBox is "MessageBoxForm") and acts on it. Messages
''' are recorded with their text.
''' </summary>
Public Class Automa
    Implements IDisposable

    Private WithEvents Orologio As New Timer With {.Interval = 100}
    Private ReadOnly Passi As New Queue(Of KeyValuePair(Of String, Action(Of Form)))
    Public ReadOnly Messaggi As New List(Of String)

    Public Sub New()
        Orologio.Start()
    End Sub

    Public Function Quando(ByVal NomeForm As String, ByVal Azione As Action(Of Form)) As Automa
        Passi.Enqueue(New KeyValuePair(Of String, Action(Of Form))(NomeForm, Azione))
        Return Me
    End Function

    ''' <summary>
    ''' Answers the next message with the button of that text ("OK", "Yes", "No"...).
    ''' </summary>
    Public Function Rispondi(ByVal Pulsante As String) As Automa
        Return Quando("MessageBoxForm", Sub(f) Premi(f, Pulsante))
    End Function

    Public Shared Sub Premi(ByVal Contenitore As Control, ByVal Testo As String)
        For Each c As Control In Contenitore.Controls
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = Testo Then
                CType(c, Button).PerformClick()
                Exit Sub
            End If
            If c.HasChildren Then Premi(c, Testo)
        Next
    End Sub

    Private Sub Orologio_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Orologio.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.Visible AndAlso f.GetType().Name = "MessageBoxForm" AndAlso Not f.Tag Is "letto" Then
                f.Tag = "letto"
                Messaggi.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
            End If
            If Passi.Count = 0 AndAlso f.Visible AndAlso f.GetType().Name = "MessageBoxForm" Then
                ' A message no step expects is closed, so a test never hangs on it.
                f.BeginInvoke(New Action(AddressOf f.Close))
                Exit Sub
            End If
            If Passi.Count > 0 AndAlso f.Visible AndAlso (f.Name = Passi.Peek().Key OrElse f.GetType().Name = Passi.Peek().Key) Then
                ' The action runs from the message loop, not inside this tick, so that a message it
                ' opens can be answered by the next ticks.
                f.BeginInvoke(Passi.Dequeue().Value, f)
                Exit Sub
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Orologio.Dispose()
        Assert.True(Passi.Count = 0, "Passi non eseguiti: " & Passi.Count)
    End Sub
End Class
